' Gathers helpers shared by the program: constants and advapi32 declarations for the Windows
' CryptoAPI, recognition of "object exists" database errors, key descrambling and naming, and
' pivot-table support. The pivot routines all work through the shared pivot_options structure.
' do_pivot_save_options writes it out as a one-line "--aqt pivot" spec. do_pivot_load_options
' resets it with do_pivot_set_defaults and then refills it from such a line. do_pivot_slots_xg
' reads it to build the pivot column labels, either from bucket bounds or from the distinct values
' in a grid. Other shared state is the query parameter arrays filled by get_query_text and the
' GetEnvVariables cache.
Partial Module Module2
    Public save_settingerrmsg As Boolean


    '
    ' Encryption stuff
    '
    Const MS_DEF_PROV As String = "Microsoft Base Cryptographic Provider v1.0"
    Const PROV_RSA_FULL As Short = 1
    Const CRYPT_NEWKEYSET As Short = 8
    Const PP_CONTAINER As Short = 6
    Const AT_KEYEXCHANGE As Short = 1
    Const AT_SIGNATURE As Short = 2
    Const SIMPLEBLOB As Short = &H1
    Const ALG_CLASS_DATA_ENCRYPT As Short = (3 * 8192)
    Const ALG_CLASS_HASH As Integer = (4 * 8192)
    Const ALG_TYPE_ANY As Short = 0
    Const ALG_TYPE_BLOCK As Short = (3 * 512)
    Const ALG_TYPE_STREAM As Short = (4 * 512)
    Const ALG_SID_RC2 As Short = 2
    Const ALG_SID_RC4 As Short = 1
    Const ALG_SID_MD5 As Short = 3
    ''' <summary>
    ''' Algorithm ids are built by OR-ing class, type and sub-id, e.g. CALG_RC4 = 24576 Or 2048 Or 1
    ''' = &amp;H6801, the same value as ENCRYPT_ALGORITHM, and CALG_RC2 = 24576 Or 1536 Or 2 =
    ''' &amp;H6602.
    ''' </summary>
    Const CALG_MD5 As Integer = ((ALG_CLASS_HASH Or ALG_TYPE_ANY) Or ALG_SID_MD5)
    Const CALG_RC2 As Integer = ((ALG_CLASS_DATA_ENCRYPT Or ALG_TYPE_BLOCK) Or ALG_SID_RC2)
    Const CALG_RC4 As Integer = ((ALG_CLASS_DATA_ENCRYPT Or ALG_TYPE_STREAM) Or ALG_SID_RC4)
    Const CALG_DES As Integer = &H6601
    Const NTE_NO_KEY As Integer = &H8009000D
    Const NTE_BAD_SIGNATURE As Integer = &H80090006
    Const CFB_BUSY As Short = 0
    Const CFB_READY As Short = 1
    Const CFB_VALID As Short = 2
    Const ENCRYPT_ALGORITHM As Integer = &H6801 'RC4 Stream Cipher
    Const ENCRYPT_BLOCK_SIZE As Short = &H1
    Const CRYPT_EXPORTABLE As Short = &H1
    '
    ' dll declares for encrytion stuff 
    Private Declare Function CryptAcquireContext Lib "advapi32.dll" Alias "CryptAcquireContextA" (ByRef phProv As System.IntPtr, ByVal pszContainer As String, ByVal pszProvider As String, ByVal dwProvType As Integer, ByVal dwFlags As Integer) As Integer
    Private Declare Function CryptCreateHash Lib "advapi32.dll" (ByVal hProv As System.IntPtr, ByVal Algid As Integer, ByVal hKey As System.IntPtr, ByVal dwFlags As Integer, ByRef phHash As System.IntPtr) As Integer
    Private Declare Function CryptDeriveKey Lib "advapi32.dll" (ByVal hProv As System.IntPtr, ByVal Algid As Integer, ByVal hBaseData As System.IntPtr, ByVal dwFlags As Integer, ByRef phKey As System.IntPtr) As Integer
    Private Declare Function CryptDestroyHash Lib "advapi32.dll" (ByVal hHash As System.IntPtr) As Integer
    Private Declare Function CryptDestroyKey Lib "advapi32.dll" (ByVal hKey As System.IntPtr) As Integer
    Private Declare Function CryptEncrypt Lib "advapi32.dll" (ByVal hKey As System.IntPtr, ByVal hHash As Integer, ByVal Final As Integer, ByVal dwFlags As Integer, ByVal pbData As String, ByRef pdwDataLen As Integer, ByVal dwBufLen As Integer) As Integer
    Private Declare Function CryptDecrypt Lib "advapi32.dll" (ByVal hKey As System.IntPtr, ByVal hHash As Integer, ByVal Final As Integer, ByVal dwFlags As Integer, ByVal pbData As String, ByRef pdwDataLen As Integer) As Integer
    Private Declare Function CryptHashData Lib "advapi32.dll" (ByVal hHash As System.IntPtr, ByVal pbData As String, ByVal dwDataLen As Integer, ByVal dwFlags As Integer) As Integer
    Private Declare Function CryptReleaseContext Lib "advapi32.dll" (ByVal hProv As System.IntPtr, ByVal dwFlags As Integer) As Integer
    Public Const DT_RIGHT As Short = 2
    ''' <summary>
    ''' Returns True when the error text contains a code substring chosen by the database's
    ''' aqt_type, or the word "already" for any type. InStr does a plain substring match, so a code
    ''' also matches when it is embedded in a longer number. A type other than A, D, O or E relies
    ''' on the "already" test alone.
    ''' </summary>
    Function check_object_exists(ByRef db As AQTDatabase, ByRef error_msg As String) As Boolean
        Dim tmp As Boolean
        tmp = False
        Select Case db.aqt_type
            Case "A"
                If InStr(error_msg, "-1314") > 0 Then tmp = True
            Case "D"
                If InStr(error_msg, "42710") > 0 Then tmp = True
                If InStr(error_msg, "42723") > 0 Then tmp = True
            Case "O"
                If InStr(error_msg, "ORA-00955") > 0 Then tmp = True
            Case "E"
                If InStr(error_msg, "2714") > 0 Then tmp = True
        End Select
        '
        ' add additional test in case have changed
        '
        If InStr(error_msg, "already") > 0 Then tmp = True
        check_object_exists = tmp
    End Function
    ''' <summary>
    ''' Keys starting with "TEMP-" are returned unchanged. Any other key is passed through Translate
    ''' with regkey1 and regkey2, and every hyphen is then stripped from the result.
    ''' </summary>
    Function descramble(ByRef rkey As String) As String

        If Left(rkey, 5) = "TEMP-" Then  'allow temporary keys
            descramble = rkey
        Else
            descramble = Translate(rkey, regkey1, regkey2)
            descramble = Replace(descramble, "-", "")
        End If
    End Function
    ''' <summary>
    ''' Produces the spec that do_pivot_load_options parses, so each key written here must stay one
    ''' that the loader's Select Case accepts.
    ''' </summary>
    Function do_pivot_save_options() As String

        Dim g As String

        g = "--aqt pivot"
        ' Group columns are joined and wrapped in parentheses, e.g. group columns A and B give
        ' roughly "--aqt pivot,group=(A,B),pivot=..."; the loader removes the brackets with
        ' removebrak.
        g = g & ",group=(" & delimited_list(pivot_options.group_cols, ",", pivot_options.group_cols_num, True) & ")"
        g = g & ",pivot=" & pivot_options.pivot_col
        g = g & ",anal=" & pivot_options.analysis_col
        g = g & ",sort=" & set_yn(pivot_options.sort_cols, False)
        If pivot_options.no_anal_col Then
            g = g & ",noanal=y"
        End If


        g = g & ",pivot_coltype=" & pivot_options.pivot_col_type

        If pivot_options.tabulation Then
            g = g & ",tabulation=y"
        End If
        ' Bucket options are written only when buckets are in use, so a reloaded spec without
        ' "slots" keeps use_buckets False from the defaults.
        If pivot_options.use_buckets Then
            g = g & ",slots=(" & delimited_list(pivot_options.bucket_vals, ",", pivot_options.num_buckets, True) & ")"
            If pivot_options.buckets_inc_null Then
                g = g & ",incnull=y"
            End If
            If pivot_options.buckets_inc_last Then
                g = g & ",incend=y"
            End If

        End If
        Return g

    End Function
    ''' <summary>
    ''' Returns "" on success, "Not an AQT pivot spec" when the prefix is missing, or "Unknown
    ''' parameter: x" naming the last unrecognised key. s is ByRef and is cut down in place, so the
    ''' caller's string loses its prefix.
    ''' </summary>
    Public Function do_pivot_load_options(ByRef s As String) As String

        Dim tmp As String
        Dim i, n As Short
        Dim s1, s2 As String

        On Error GoTo errhandle
        do_pivot_load_options = ""
        s1 = ""
        s2 = ""

        If Left(s, 11) = "--aqt pivot" Then
            ' Mid from position 13 skips the 11-character "--aqt pivot" plus the comma that
            ' follows it.
            s = Mid(s, 13)
        Else
            Return "Not an AQT pivot spec"
        End If
        ' Defaults are applied first so that any key absent from the spec keeps its default value
        ' rather than a value from a previous load.
        Call do_pivot_set_defaults()
        '
        ' Do the parsing of the line suppluied. Assume always comma delimited
        ' where the -- string appears.
        '
        Call splitup_line(s, ",", True, True)
        ' words and words_count are filled by splitup_line on the line above; each word is then
        ' split at "=" into the key s1 and the value s2.
        For n = 1 To words_count

            Call split_two(words(n), "=", s1, s2, True)
            Select Case s1
                Case "group"
                    '
                    ' remove paren 
                    '
                    tmp = removebrak(s2)
                    '
                    ' get group columns
                    '
                    pivot_options.group_cols_num = splitup_line_simple(tmp, ",", 10, pivot_options.group_cols, True, False, True, False, "", False, False, False)
                    '
                    ' strip quotes
                    '
                    For i = 1 To pivot_options.group_cols_num

                        pivot_options.group_cols(i) = removechar(pivot_options.group_cols(i), """", False)
                    Next
                Case "pivot"
                    pivot_options.pivot_col = removechar(s2, """", False)
                Case "anal"
                    pivot_options.analysis_col = removechar(s2, """", False)
                Case "sort"
                    ' Every flag is True unless its value is "n" in any case, so "y", "Y" or an
                    ' empty value all count as True.
                    pivot_options.sort_cols = (LCase(s2) <> "n")
                Case "pivot_coltype"
                    pivot_options.pivot_col_type = s2
                Case "noanal"
                    pivot_options.no_anal_col = (LCase(s2) <> "n")
                Case "incnull"
                    pivot_options.buckets_inc_null = (LCase(s2) <> "n")
                Case "incend"
                    pivot_options.buckets_inc_last = (LCase(s2) <> "n")
                Case "tabulation"
                    pivot_options.tabulation = (LCase(s2) <> "n")
                Case "slots"
                    tmp = removebrak(s2)
                    ' The array is sized from the comma count before splitting, e.g. "(10,20,30)"
                    ' has 2 commas, so it gets room for 3 values.
                    i = count_char(tmp, ",") + 1
                    ReDim pivot_options.bucket_vals(i)
                    pivot_options.num_buckets = splitup_line_simple(tmp, ",", i, pivot_options.bucket_vals, True, False, False, False, "", False, False, False)
                    For i = 1 To pivot_options.num_buckets

                        pivot_options.bucket_vals(i) = removechar(pivot_options.bucket_vals(i), """", False)
                    Next
                    pivot_options.use_buckets = True
                Case Else
                    ' Parsing continues after an unknown key, and a later unknown key overwrites
                    ' this message.
                    do_pivot_load_options = "Unknown parameter: " & s1

            End Select
        Next
        Exit Function
' A runtime error is reported through err_msg_simple, and the function returns whatever message it
' held at that point, usually "".
errhandle:
        err_msg_simple("pivot_load_options", Err.Description, "")
    End Function
    ''' <summary>
    ''' Sets the baseline used before each load.
    ''' </summary>
    Sub do_pivot_set_defaults()

        pivot_options.sort_cols = True
        pivot_options.analysis_col = ""
        pivot_options.group_cols_num = 0
        pivot_options.use_buckets = False
        pivot_options.group_cols_num = 0
        pivot_options.no_anal_col = False
        pivot_options.pivot_col_type = "C"
        pivot_options.buckets_inc_last = True
        pivot_options.buckets_inc_null = False
        pivot_options.tabulation = False
    End Sub
    ''' <summary>
    ''' Fills pivot_slots (1-based) with pivot column labels and returns True only when the
    ''' distinct-value limit is hit. On that path a message box is shown and the slot list is left
    ''' partial. All other paths return False, and On Error Resume Next makes runtime errors pass
    ''' silently.
    ''' </summary>
    Function do_pivot_slots_xg(ByVal db As AQTDatabase, ByRef from_xg As Xceed.Grid.GridControl, ByRef numrows_to_read As Integer, ByRef pivot_colno As Short, ByRef pivot_slots_count As Short, ByRef pivot_slots() As String, ByRef setgrid As Boolean) As Boolean

        '
        ' this is the collection version for xgrid, which means that bucket results will need to do
        ' an external sort and then can be added to pivot, whetehr it is bucketed or not
        '
        ' if buckets are used then can use noncuded value as is. 
        ' if they = null, then set to "Null" so can ref in array.
        ' if have to sort the cols then will need to create a separate sort key.
        ' Not that first result regs are always returned even if for null because nulls are sorted first.
        '
        ' if have to build pivot array, then will use key to directly ref the array, and also add the value
        ' to the array is=f key is null(ie null represented by blanks for multicol).
        '
        On Error Resume Next
        Dim rowctr_xg As Integer
        Dim slot_ctr As Integer
        Dim s As String

        Dim maxslots As Short
        maxslots = 2000
        do_pivot_slots_xg = False
        ' Bucketed numeric, date, S and T columns get labels built from the bucket bounds, without
        ' reading the grid. Every other case collects distinct values from the grid.
        If (pivot_options.pivot_col_type = "N" Or pivot_options.pivot_col_type = "D" Or pivot_options.pivot_col_type = "S" Or pivot_options.pivot_col_type = "T") And pivot_options.use_buckets Then
            '
            ' populate directly with expected buckets. 
            '
            pivot_slots_count = pivot_options.num_buckets
            '
            ' increment the counts to set up array based on number of slots
            '
            If pivot_options.buckets_inc_last Then
                ' Worked example: bounds 10,20,30 with incend on and incnull off give 4 slots,
                ' labelled "<=10", ">10 to 20", ">20 to 30" and ">30".
                pivot_slots_count = pivot_slots_count + 1
            End If
            If pivot_options.buckets_inc_null Then
                pivot_slots_count = pivot_slots_count + 1
            End If
            ReDim pivot_slots(pivot_slots_count)
            '
            ' assume will allow a null as a distinct slot in its own right if selected
            '
            '
            ' set first slot
            '
            pivot_slots(1) = "<=" & pivot_options.bucket_vals(1)
            For slot_ctr = 2 To pivot_options.num_buckets

                Select Case pivot_options.pivot_col_type

                    Case "N"
                        pivot_slots(slot_ctr) = ">" & pivot_options.bucket_vals(slot_ctr - 1) & " to " & pivot_options.bucket_vals(slot_ctr)

                    Case "D"
                        If IsDate(pivot_options.bucket_vals(slot_ctr - 1)) Then
                            ' For dates, a range starts one day after the previous bound (OADate +
                            ' 1), formatted yyyy-MM-dd. If the previous bound is not a date, the
                            ' slot stays unset.
                            pivot_slots(slot_ctr) = Format(Date.FromOADate(CDate(pivot_options.bucket_vals(slot_ctr - 1)).ToOADate + 1), "yyyy-MM-dd") & " to " & pivot_options.bucket_vals(slot_ctr)

                        End If
                    Case "S", "T"
                        If IsDate(pivot_options.bucket_vals(slot_ctr - 1)) Then
                            pivot_slots(slot_ctr) = pivot_options.bucket_vals(slot_ctr - 1) & " to " & pivot_options.bucket_vals(slot_ctr)
                        End If
                End Select

            Next
            If pivot_options.buckets_inc_last Then
                ' After the loop, slot_ctr is num_buckets + 1, so slot_ctr - 1 indexes the last
                ' bound. With a single bound the loop is skipped and slot_ctr is 2, which gives
                ' the same index.
                pivot_slots(pivot_options.num_buckets + 1) = ">" & pivot_options.bucket_vals(slot_ctr - 1)
            End If
            If pivot_options.buckets_inc_null Then
                ' Null takes the last slot: num_buckets + 2 when incend is also on, otherwise
                ' num_buckets + 1.
                pivot_slots(pivot_slots_count) = "Null"
            End If
        Else
            ' Distinct values are collected from visible rows in the grid's sorted order, so slot
            ' order follows the current grid sort.
            ReDim pivot_slots(maxslots)

            pivot_slots_count = 0

            rowctr_xg = 0

            For Each row_xg As Xceed.Grid.DataRow In from_xg.GetSortedDataRows(False)
                If row_xg.Visible Then

                    s = CStr(row_xg.Cells(pivot_colno).Value)
                    ' A cell that converts to Nothing is stored as the database's null display
                    ' text, so it can be matched and labelled like any other value.
                    If s Is Nothing Then
                        s = opt.null_display(db)
                    End If
                    '
                    ' look for matching slot
                    '
                    For slot_ctr = 1 To pivot_slots_count

                        If pivot_slots(slot_ctr) = s Then
                            GoTo nextrow_xg
                        End If
                    Next
                    ' The cap is 2000 distinct values, matching the array size set above. Each row
                    ' is checked with a linear search over the slots found so far.
                    If pivot_slots_count = maxslots Then
                        MsgBox("Pivot column " & pivot_options.pivot_col & " takes more than " & maxslots & " values " & vbCrLf & " - use a different Pivot column", MsgBoxStyle.Exclamation)
                        do_pivot_slots_xg = True
                        Exit Function
                    End If
                    pivot_slots_count += 1

                    slot_ctr = pivot_slots_count
                    pivot_slots(pivot_slots_count) = s
nextrow_xg:
                    ' When setgrid is set, each row's Tag records its 1-based slot index: the
                    ' matching existing slot, or the new slot just added.
                    If setgrid Then
                        row_xg.Tag = slot_ctr
                    End If
                    rowctr_xg += 1
                    If rowctr_xg > numrows_to_read Then
                        Exit For
                    End If

                End If

            Next
            '
            '
            ' Now have the list of discrete column values
            '
        End If

    End Function
    ''' <summary>
    ''' Maps codes 0 to 4 to fixed labels; any other value is returned as its number in text.
    ''' </summary>
    Function format_txn_capable(ByRef txn_capable As Short) As String

        Select Case txn_capable
            Case 0
                Return "None"
            Case 1
                Return "DML"
            Case 2
                Return "ALL"
            Case 3
                Return "DDL_Commit"
            Case 4
                Return "DDL_Ignore"
            Case Else
                Return CStr(txn_capable)
        End Select
    End Function
    ''' <summary>
    ''' Returns "" for a Nothing database, so callers can compare the type without a null check.
    ''' </summary>
    Function get_aqt_type(ByRef db As AQTDatabase) As String

        If db Is Nothing Then
            Return ""
        Else
            Return db.aqt_type
        End If
    End Function
    ''' <summary>
    ''' The version text defaults to "8 ". The later checks override the earlier ones, so "11 " wins
    ''' whenever check_v11date passes. For example, KeyCode "U" with only the v10 check passing
    ''' returns "Edition Upgrade to v10 ". Unlisted codes return "".
    ''' </summary>
    Public Function get_key_name(ByRef KeyCode As String, ByVal KeyHash As String) As String

        Dim s As String

        If (check_v9date(KeyHash)) Then
            s = "9 "
        Else
            s = "8 "
        End If
        If (check_v10date(KeyHash)) Then
            s = "10 "
        End If
        If (check_v11date(KeyHash)) Then
            s = "11 "
        End If
        Select Case LCase(KeyCode)
            Case "x", "b", "i", "n"
                Return "Extended Edition"
            Case "s", "r", "a", "h", "m"
                Return "Standard Edition"
            Case "u", "q"
                Return "Edition Upgrade to v" & s
            Case "v"
                Return "Version " & s & " Upgrade"
            Case "c", "j"
                Return "Edition Upgrade to v" & s
            Case "d", "k", "p"
                Return "Version " & s & " Upgrade"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Object types are compared case-insensitively. The loop does not stop at a match, so the last
    ''' matching entry's Desc is used. Returns "" when nothing matches.
    ''' </summary>
    Function get_objname_from_type(ByRef dbg As AQTDBGroup, ByRef objtype As String, ByRef doplural As Boolean) As String

        Dim a As AQTCfgObjectTypes
        get_objname_from_type = ""
        For Each a In dbg.object_types
            If StrComp(a.type, objtype, CompareMethod.Text) = 0 Then
                get_objname_from_type = a.Desc
                If doplural Then get_objname_from_type = sysadmin.adm_get_object_title_plural(get_objname_from_type)
            End If

        Next
    End Function
    ''' <summary>
    ''' get_query_parms strips parameter definitions from the text and fills the shared numparms,
    ''' parms_desc and parms_value. Any empty result, including an empty file, is reported as the
    ''' query not being found.
    ''' </summary>
    Function get_query_text(ByRef fname As String, ByRef errm As String, Optional ByVal maxbytes As Integer = Nothing) As String

        '
        '   rest of query may contain continuation characters as well
        '
        errm = ""
        get_query_text = read_file(fname, maxbytes, False, True, False, True, True, "")
        get_query_text = get_query_parms(get_query_text, numparms, parms_desc, parms_value)
        If get_query_text = "" Then errm = "Query " & fname & " can not be found"
    End Function
    ''' <summary>
    ''' Returns Nothing when the variable is not set; any error is suppressed.
    ''' </summary>
    Function GetEnvVariable(ByRef varname As String) As String

        On Error Resume Next
        Return System.Environment.GetEnvironmentVariable(varname)
    End Function
    ''' <summary>
    ''' Each name's value is looked up once and cached in the shared GetEnvVariables collection,
    ''' matched case-insensitively. Later changes to the environment are therefore not seen, and a
    ''' missing variable is cached as Nothing. Any exception returns "".
    ''' </summary>
    Function GetEnvVariableCached(ByRef varname As String) As String

        Try
            If GetEnvVariables Is Nothing Then
                GetEnvVariables = New Collection
            End If
            For Each w As twovals In GetEnvVariables
                If (w.s1.ToLower = varname.ToLower) Then
                    Return w.s2
                End If
            Next
            GetEnvVariableCached = GetEnvVariable(varname)
            GetEnvVariables.Add(New twovals(varname, GetEnvVariableCached))
        Catch ex As Exception
            GetEnvVariableCached = ""
        End Try
    End Function
    ''' <summary>
    ''' Clicking the column already sorted reverses the order; clicking a new column sorts it
    ''' ascending. lv.Sort applies the ListView's own ListViewItemSorter, so lvso has an effect only
    ''' if the caller has installed it there.
    ''' </summary>
    Sub lv_sort(ByRef lv As System.Windows.Forms.ListView, ByVal Col As Integer, ByVal lvso As ListViewColumnSorter)

        On Error Resume Next

        If Col = lvso.SortColumn Then
            ' Reverse the current sort direction for this column.
            If lvso.Order = SortOrder.Ascending Then
                lvso.Order = SortOrder.Descending
            Else
                lvso.Order = SortOrder.Ascending
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            lvso.SortColumn = Col
            lvso.Order = SortOrder.Ascending
        End If

        ' Perform the sort with these new sort options.
        lv.Sort()
    End Sub
End Module
