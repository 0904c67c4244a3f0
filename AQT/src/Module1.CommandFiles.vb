' Collects helpers for the main program. They open the row-display window for a grid's current
' row, read license parameters and deactivation commands from files in the program directory, list
' a database's tables, pick the select expression for a column, build fonts, split column type
' text, find foreign-key partners, and test whether a query reads one table. read_command_file
' parses its file and passes each delkey line to read_command_deactivate, which rebuilds stored
' keys with reg_full_key before clearing them. read_license_file fills the shared aqtlic_coll, and
' set_form_font records forms in the shared fonts_changed. Many routines swallow exceptions and
' return defaults instead of raising.
Option Strict Off
Option Explicit On
Imports CodeVendor.Controls.Grouping
Imports System.Data.Odbc
Imports System.IO
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports System.Drawing.Printing
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Partial Module Module1


    ''' <summary>
    ''' Opens a row window for the grid's current row, or reuses the one passed in. It first checks
    ''' the connection, the kind of row and the selection, then works out the mode, the table and
    ''' whether the window may be fixed to the row. dbarow_window is ByRef, so the caller's variable
    ''' ends up holding the window actually used.
    ''' </summary>
    Public Sub OpenDbarowWindow(ByRef upmoden As Short, ByVal db As AQTDatabase, ByVal xg As Xceed.Grid.GridControl, ByRef dbarow_window As dbarownew, ByVal f As Form, Optional ByVal tabname As String = "")

        On Error GoTo ErrHandler

        Dim readonlymode As Boolean
        Dim mode As String
        Dim dbawindow_fix_row As Boolean

        readonlymode = False
        ' Without an active connection, mode 0 continues in read-only mode; every other mode stops
        ' here.
        If check_db_active(db, False) = False Then
            If upmoden = 0 Then
                readonlymode = True
            Else
                MsgBox("There is no connection to the database - you can only display the row.")
                Exit Sub
            End If
        End If

        If TypeOf xg.CurrentRow Is Xceed.Grid.GroupManagerRow Then
            MsgBox("Option not valid on Group-by header")
            Exit Sub
        End If
        If TypeOf xg.CurrentRow Is Xceed.Grid.InsertionRow Then
            MsgBox("Option not valid on InsertionRow")
            Exit Sub
        End If
        ' Mode 4 may go on with no current row, because the window then tries to show the last
        ' inserted row.
        If xg.CurrentRow Is Nothing Then
            If upmoden <> 4 Then 'do not display the msg below if mode = 4 (last insert) - in such case it will try to show the last inserted row
                MsgBox("Please select a row first")
                Exit Sub
            End If
        End If

        ' The row window may be fixed to the row only when a database is given, allow_update is
        ' not updateoptions.no_ and the read-only option is off.
        dbawindow_fix_row = True
        If db IsNot Nothing Then
            If db.allow_update = updateoptions.no_ Or opt.readonlymode.Item(db) Then
                dbawindow_fix_row = False
            End If
        Else
            dbawindow_fix_row = False
        End If
        ' upmoden picks one letter of "*UDIN": 0 gives "*", 1 "U", 2 "D", 3 "I", 4 "N". A value
        ' above 4 runs past the end and gives an empty mode.
        mode = Mid$("*UDIN", upmoden + 1, 1)
        ' mode can be changed to "*" by setvars procedure
        Dim xgi As aqtsqlgridinfo
        ' With Option Strict Off the grid's Tag is cast implicitly; a Tag of another type raises
        ' an error and jumps to ErrHandler.
        xgi = xg.Tag
        Dim tabs As QTab
        Dim qb As aqtQB

        ' With no table name given, the name comes from the grid's query: the cached QB if there
        ' is one, otherwise a fresh parse of grid_sql. The first table (Collection index 1) is
        ' used, and an empty name is used when the query lists none.
        If tabname = "" Then
            qb = xgi.QB
            If qb Is Nothing Then
                qb = New aqtQB
                qb.InterpretSQL(db, xgi.grid_sql, False)
            End If
            If qb.QTabs.Count > 0 Then
                tabs = qb.QTabs.Item(1)
                tabname = tabs.tabname_quoted
            Else
                tabname = ""
            End If

        End If

        ' A disposed window cannot be shown again, so it is dropped and a new one is created.
        If Not dbarow_window Is Nothing Then
            If dbarow_window.IsDisposed Then dbarow_window = Nothing
        End If
        If dbarow_window Is Nothing Then
            dbarow_window = New dbarownew
        Else
            If dbarow_window.has_made_changes Then
                ' Answering No skips setvars and Show, so the window keeps its unsaved changes and
                ' is only brought to the front.
                If MsgBox("You have a Data Display window open with unsaved changes. Do you want to continue and lose the changes?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then GoTo ErrHandler2
            End If
        End If
        Dim dbname As String
        ' SetUpdbaLoad runs before setvars, which then sets the mode, table and read-only flags
        ' for this display.
        dbarow_window.SetUpdbaLoad(xg, db, Nothing, Nothing)
        If db Is Nothing Then
            dbname = ""
        Else
            dbname = db.Name
        End If

        dbarow_window.setvars(f, xg, db, tabname, mode, upmoden, True, dbname, readonlymode, tabname, dbawindow_fix_row, False, Nothing)

        dbarow_window.Show()
' Reached both after Show and when the user declines to lose changes; errors from here on are
' ignored so restoring the window cannot reach the error handler.
ErrHandler2:
        On Error Resume Next
        dbarow_window.BringToFront()
        If dbarow_window.WindowState = FormWindowState.Minimized Then dbarow_window.WindowState = FormWindowState.Normal
        Exit Sub
' Any error in the steps above ends here and is reported through err_msg_simple; the window is not
' brought forward.
ErrHandler:
        Dim procname As String
        procname = "OpenDbarowWindow"
        err_msg_simple(procname, Err.Description, "")

    End Sub

    ''' <summary>
    ''' Returns False for Nothing or for text shorter than 10 characters. A fourth character of h,
    ''' i, j or k returns True; any other value is decided by check_activation_date.
    ''' </summary>
    Friend Function reg_is_single_key_license(ByVal reghash As String) As Boolean
        Dim keytype As String

        If reghash Is Nothing Then Return False
        If Len(reghash) < 10 Then Return False
        keytype = Mid$(reghash, 4, 1)
        If keytype = "h" Or keytype = "i" Or keytype = "j" Or keytype = "k" Then
            Return True
        End If

        If check_activation_date(reghash) Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Builds five hyphen-separated groups, each made of 2 characters of keyhash followed by 4 of
    ''' keycode. For example, keyhash "AABBCCDDEE" with keycode "11112222333344445555" gives
    ''' "AA1111-BB2222-CC3333-DD4444-EE5555". Shorter inputs give shorter groups, because Mid
    ''' returns only what is there; neither argument is changed despite ByRef.
    ''' </summary>
    Friend Function reg_full_key(ByRef keycode As String, ByRef keyhash As String) As String
        Dim full_key As String
        full_key = Mid(keyhash, 1, 2) & Mid$(keycode, 1, 4) & "-" & Mid$(keyhash, 3, 2) & Mid$(keycode, 5, 4) & "-" & Mid$(keyhash, 5, 2) & Mid$(keycode, 9, 4) & "-" & Mid$(keyhash, 7, 2) & Mid$(keycode, 13, 4) & "-" & Mid$(keyhash, 9, 2) & Mid$(keycode, 17, 4)

        Return full_key
    End Function

    ''' <summary>
    ''' Maps key type k, v or u to its base registry name; any other type gives "". keyseq 1 or a
    ''' negative keyseq gives the base name, 2 or more appends the number (v with 3 gives "KeyAV3"),
    ''' and 0 gives "".
    ''' </summary>
    Friend Function reg_get_regkey(ByVal keytype As String, ByVal keyseq As Integer) As String
        Dim s As String

        Select Case keytype
            Case "k"
                s = "KeyA"
            Case "v"
                s = "KeyAV"
            Case "u"
                s = "KeyAU"
            Case Else
                Return ""
        End Select

        If keyseq > 1 Then
            s = s & keyseq
        End If
        If keyseq = 0 Then s = ""
        Return s
    End Function

    ''' <summary>
    ''' Parses name=value lines from every *.lic file into the shared aqtlic_coll, in file order and
    ''' keeping duplicates. Any exception stops reading silently and leaves the entries collected so
    ''' far.
    ''' </summary>
    Public Sub read_license_file() 'reads parameters from the *.lic files in the program directory

        Dim fname As String
        Dim flist As Collection
        Dim parmname As String
        Dim parmval As String
        Dim aqtlic_parmx As aqtlic_parm

        Try
            Dim flist_count As Integer
            flist = GetFilesInDir(My.Application.Info.DirectoryPath, "*.lic")

            flist_count = flist.Count
            ' With no license files the sub exits before aqtlic_coll is recreated, so any earlier
            ' contents stay.
            If flist_count = 0 Then
                Exit Sub
            End If

            parmname = ""
            parmval = ""
            aqtlic_coll = New Collection
            For Each fname In flist
                Dim cfile As Collection
                cfile = read_file_lines(fname)
                Dim s As String

                For Each s In cfile
                    ' Empty lines and lines starting with an apostrophe are comments and are
                    ' skipped.
                    If s = "" Or s.StartsWith("'") Then
                    Else
                        ' split_two fills parmname and parmval through ByRef arguments for each
                        ' new entry.
                        split_two(s, "=", parmname, parmval, True)
                        aqtlic_parmx = New aqtlic_parm
                        aqtlic_parmx.parmname = parmname
                        aqtlic_parmx.parmval = parmval

                        aqtlic_coll.Add(aqtlic_parmx)
                    End If
                Next
            Next

        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Reads aqt_command1.txt from the program directory. Each line is a command name followed by
    ''' comma-separated name=value options; a missing file or any other error is swallowed.
    ''' </summary>
    Public Sub read_command_file()

        Try
            Dim fname As String
            Dim parmname As String
            Dim parmval As String
            Dim cfile As Collection
            Dim s As String

            fname = My.Application.Info.DirectoryPath & "\aqt_command1.txt"

            parmname = ""
            parmval = ""
            cfile = read_file_lines(fname)
            Dim s2 As String
            Dim acoll As Collection
            Dim cmdname As String
            Dim c_inc As String
            Dim c_exc As String
            Dim c_usr As String

            For Each s In cfile
                s = s.Trim()
                ' Lines are trimmed first, so indented comments and blank lines with spaces are
                ' skipped too.
                If s = "" Or s.StartsWith("'") Then
                Else
                    'expected format: delkey,include=...,exclude=...,user=...
                    acoll = splitup_line_coll(s, ",", True, False, False, "", False, False, False, False, False)
                    cmdname = ""
                    c_inc = ""
                    c_exc = ""
                    c_usr = ""
                    For Each s2 In acoll
                        If cmdname = "" Then
                            cmdname = s2
                        Else
                            split_two(s2, "=", parmname, parmval, True)
                            Select Case parmname.Trim.ToLower
                                Case "include"
                                    c_inc = parmval
                                Case "exclude"
                                    c_exc = parmval
                                Case "user"
                                    c_usr = parmval
                                Case Else

                            End Select
                        End If
                    Next
                    ' Only delkey (case-insensitive) is acted on; lines with any other command are
                    ' parsed and dropped.
                    If cmdname.Trim.ToLower = "delkey" Then
                        read_command_deactivate(c_inc, c_exc, c_usr)
                    End If
                End If
            Next
        Catch ex As Exception
            'do nothing
        End Try
    End Sub
    ''' <summary>
    ''' Deactivates the three stored key slots (Name4/Key4/Keyh, NameU/KeyU/KeyhU, NameV/KeyV/KeyhV)
    ''' when the options select them. For each slot that holds a name, the full key is rebuilt from
    ''' the descrambled key and its hash, then checked against the include and exclude values.
    ''' </summary>
    Private Sub read_command_deactivate(inc As String, exc As String, usr As String)
        Try
            Dim x As String
            Dim keytype4 As String
            Dim keytypeU As String
            Dim keytypeV As String
            Dim fullkey4 As String
            Dim fullkeyU As String
            Dim fullkeyV As String
            Dim showed_window As Boolean
            Dim username As String
            Dim ok As Boolean
            Dim keycode As String
            Dim keyhash As String

            username = My.User.Name
            username = text_after(username, "\")
            showed_window = False
            ' An empty usr applies the command to every user; otherwise the current user name must
            ' match it, ignoring case.
            If usr <> "" And username.ToLower() <> usr.ToLower Then Exit Sub

            keytype4 = Get_Registration_Key("Name4", True)
            keytypeU = Get_Registration_Key("NameU", True)
            keytypeV = Get_Registration_Key("NameV", True)


            If keytype4 <> "" Then
                keycode = descramble(Get_Registration_Key("Key4", True))
                keyhash = Get_Registration_Key("Keyh", True)
                fullkey4 = reg_full_key(keycode, keyhash)
                ok = True
                ' A non-empty include lets only the exactly matching key through, and a non-empty
                ' exclude stops the exactly matching key. With both empty, every stored key is
                ' deactivated.
                If inc <> "" And fullkey4 <> inc Then
                    ok = False
                End If
                If exc <> "" And fullkey4 = exc Then
                    ok = False
                End If
                If ok Then
                    x = Get_Registration_Key("KeyA", True)
                    ' reg_deactivate_one is called only when an activation value is stored; the
                    ' slot's name, key and hash are cleared either way.
                    If x <> "" Then
                        reg_deactivate_one(keytype4, "", "k", "", username, AUTO_Renamed, False, fullkey4)
                        showed_window = True
                    End If
                    Save_Registration_Key("Key4", "")
                    Save_Registration_Key("Name4", "")
                    Save_Registration_Key("Keyh", "")
                    ' reg_del_activation_code_all clears this slot's activation codes last, after
                    ' reg_deactivate_one has already run on the full key.
                    reg_del_activation_code_all("k")
                End If
            End If
            If keytypeU <> "" Then
                keycode = descramble(Get_Registration_Key("KeyU", True))
                keyhash = Get_Registration_Key("KeyhU", True)
                fullkeyU = reg_full_key(keycode, keyhash)
                ok = True
                If inc <> "" And fullkeyU <> inc Then
                    ok = False
                End If
                If exc <> "" And fullkeyU = exc Then
                    ok = False
                End If
                If ok Then
                    x = Get_Registration_Key("KeyAU", True)
                    If x <> "" Then
                        reg_deactivate_one(keytypeU, "", "u", "", username, AUTO_Renamed, False, fullkeyU)
                        showed_window = True
                    End If
                    Save_Registration_Key("NameU", "")
                    Save_Registration_Key("KeyU", "")
                    Save_Registration_Key("KeyhU", "")
                    reg_del_activation_code_all("u")
                End If
            End If
            If keytypeV <> "" Then
                keycode = descramble(Get_Registration_Key("KeyV", True))
                keyhash = Get_Registration_Key("KeyhV", True)
                fullkeyV = reg_full_key(keycode, keyhash)
                ok = True
                If inc <> "" And fullkeyV <> inc Then
                    ok = False
                End If
                If exc <> "" And fullkeyV = exc Then
                    ok = False
                End If
                If ok Then
                    x = Get_Registration_Key("KeyAV", True)
                    If x <> "" Then
                        reg_deactivate_one(keytypeV, "", "v", "", username, AUTO_Renamed, False, fullkeyV)
                        showed_window = True
                    End If
                    Save_Registration_Key("NameV", "")
                    Save_Registration_Key("KeyV", "")
                    Save_Registration_Key("KeyhV", "")
                    reg_del_activation_code_all("v")
                End If
            End If

            ' Waits one second, but only when at least one reg_deactivate_one call was made.
            If showed_window Then Sleep(1000)
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    ''' <summary>
    ''' Returns the table list for db. Without a dbms_owner the schema argument is ignored and the
    ''' list cached on db is used; it is reloaded when it is missing or empty, or when refresh is
    ''' set. Otherwise the schema object supplies the list. Errors are logged and give Nothing.
    ''' </summary>
    Public Function GetTableCollection(ByVal db As AQTDatabase, ByVal schema As String, Optional ByVal refresh As Boolean = False) As Collection
        Dim oracoll As Collection = Nothing
        Const procname As String = "GetTableCollection"

        Dim red As Boolean
        Try
            If db.dbms_owner = "" Then

                red = False
                If db.tablist Is Nothing Then
                    red = True
                Else
                    If db.tablist.Count = 0 Then red = True
                End If
                If refresh Then red = True
                If red Then
                    ' GetODBCTables_xg is expected to refill db.tablist, which is read right
                    ' after.
                    GetODBCTables_xg(db, Nothing, "", "TABLE,VIEW,ALIAS,SYNONYM", "Z", "")
                End If
                oracoll = db.tablist
            Else
                Dim schobj As schemaobj
                schobj = get_schemaobj(db, schema)
                If schobj Is Nothing Then
                    err_msg_debug(procname, "schobj is nothing", "")
                    ' An unknown schema returns Nothing without raising, so callers must test the
                    ' result.
                    Return Nothing
                End If
                oracoll = schobj.dbtables(DLIM, True, refresh)
            End If

        Catch ex As Exception
            err_msg_debug(procname, ex.Message, "")
        End Try
        GetTableCollection = oracoll

    End Function

    ''' <summary>
    ''' Reduces GetTableCollection's entries to their tabname strings. With tablesonly, only entries
    ''' whose imagename is "table" (any case) are kept. The result is never Nothing: a missing list
    ''' gives an empty collection, and an error gives the names added so far.
    ''' </summary>
    Public Function GetTableCollection2(ByVal db As AQTDatabase, ByVal schema As String, Optional ByVal refresh As Boolean = False, Optional ByVal tablesonly As Boolean = True) As Collection
        Dim coll2 As New Collection
        Dim coll As Collection
        Dim add_it As Boolean
        Dim schtab As schematab

        Try

            coll = GetTableCollection(db, schema, refresh)
            If coll Is Nothing Then Return coll2
            For Each schtab In coll
                If tablesonly Then
                    add_it = (schtab.imagename.ToLower = "table")
                Else
                    add_it = True
                End If
                If add_it Then
                    coll2.Add(schtab.tabname)
                End If
            Next

        Catch ex As Exception
            err_msg_debug("GetTableCollection2", ex.Message, "")
        End Try

        Return coll2
    End Function

    ''' <summary>
    ''' Joins the ToString text of every ODBC column type of the group, each followed by ";" and a
    ''' line break.
    ''' </summary>
    Public Function ShowColtypes(ByVal dbg As AQTDBGroup) As String 'for debug purposes

        Dim s As String
        s = ""

        For Each col1 As ODBC_ColType In dbg.ODBC_ColTypes
            s = s & col1.ToString() & ";" & vbCrLf
        Next

        Return s
    End Function
    ''' <summary>
    ''' Chooses the select expression and alias for one column, or Nothing when it needs no special
    ''' handling. The first matching rule wins, in this order: hidden LOBs, the group's configured
    ''' display types, Oracle special cases, then AS400 column headings. Any error also yields
    ''' Nothing.
    ''' </summary>
    Public Function column_function(ByVal db As AQTDatabase, ByVal cinfo As column_type, ByVal cname As String) As Column_function_type
        Dim col_type As String
        column_function = Nothing
        Try
            Dim f As display_coltype
            col_type = cinfo.type
            If db.aqt_type = "O" Then
                ' For Oracle (aqt_type "O") the type text passes through removeinbrak before every
                ' comparison below.
                col_type = removeinbrak(col_type)
            End If
            If opt.exclude_blob.Item(db) Then
                If islobtype(db, col_type, cinfo.len_Renamed) Then
                    column_function = New Column_function_type("'(LOB value, not displayed)'", cname, False)
                    Exit Function
                End If
            End If
            Dim pos As Short
            For Each f In db.db_group.display_coltypes
                If StrComp(col_type, f.coltype, CompareMethod.Text) = 0 Then
                    ' Taking pos as the start of " as ", the text before it becomes the expression
                    ' and the text after it the alias. "upper(:) as NAME" has pos 9 and splits
                    ' into "upper(:)" and "NAME"; without " as " the whole function is used with
                    ' ":" as the alias.
                    pos = findstring(f.func, 1, outlen, " as ", True, "", False, "", False, False, False)
                    If pos = 0 Then
                        column_function = New Column_function_type(f.func, ":", False)
                    Else
                        column_function = New Column_function_type(Left(f.func, pos).Trim(), Mid$(f.func, pos + 4).Trim(), False)
                    End If
                    Exit Function
                End If
            Next f

            If db.aqt_type = "O" Then
                ' These Oracle checks only run when no configured display type matched the column.
                If StrComp(col_type, "nclob", vbTextCompare) = 0 Then
                    column_function = New Column_function_type("to_clob(:)", cname, False)
                    Exit Function
                End If
                If opt.oracle_tochar_tstamp.Item(db) Then
                    If InStr(1, col_type, AQT_TIMESTAMP, CompareMethod.Text) > 0 Or InStr(1, col_type, "interval", CompareMethod.Text) > 0 Then
                        column_function = New Column_function_type("to_char(:)", cname, False)
                        Exit Function
                    End If
                End If
                If StrComp(col_type, "xmltype", CompareMethod.Text) = 0 Then
                    ' XMLType is read through its getClobval method, qualified with the alias z
                    ' and the column name.
                    column_function = New Column_function_type("z." & cname & ".getClobval()", cname, True)
                    Exit Function
                End If
                ' A non-empty type_schema marks a user-defined Oracle type, which is replaced by a
                ' literal text instead of its value.
                If Not cinfo.type_schema = "" Then
                    column_function = New Column_function_type("'(user-defined type, not displayed)'", cname, False)
                    Exit Function
                End If
                If opt.OracleNumberFix.Item(db) Then
                    If StrComp(col_type, "decimal", CompareMethod.Text) = 0 Or StrComp(col_type, "number", CompareMethod.Text) = 0 Then
                        ' With the number option on, decimal or number columns whose LenScaleNull
                        ' is set are fetched as text via to_char.
                        If cinfo.LenScaleNull Then
                            column_function = New Column_function_type("to_char(:)", cname, False)
                            Exit Function
                        End If
                    End If
                End If

            End If

            ' For AS400 (aqt_type "4") with headings on, type_schema is the alias, falling back to
            ' Desc when it is empty or equals the column name. A heading equal to the name adds
            ' nothing and is skipped; clean_text3 limits it to SQL_MAX_COLUMN_NAME_LEN.
            If db.aqt_type = "4" And opt.as400_show_headers.Item(db) Then
                Dim s As String
                s = cinfo.type_schema
                If s = "" Or s = cname Then s = cinfo.Desc

                If s <> "" And s <> cname Then
                    column_function = New Column_function_type(":", clean_text3(s, SQL_MAX_COLUMN_NAME_LEN, False), False)
                    Exit Function
                End If
            End If

        Catch ex As Exception
            'do nothing - just skip the problematic column
        End Try
    End Function

    ''' <summary>
    ''' Val reads the leading number of fontsize, so "10.5pt" gives 10.5.
    ''' </summary>
    Public Function GetFont(ByVal fontname As String, ByVal fontsize As String, ByVal fontscript As String, ByVal fontbold As Boolean) As System.Drawing.Font

        Dim fsize As Single
        Dim fstyle As FontStyle

        fsize = CSng(Val(fontsize))

        If fontbold Then
            fstyle = FontStyle.Bold
        Else
            fstyle = FontStyle.Regular
        End If

        Dim f As System.Drawing.Font

        ' Without a script the size is in points, the Font constructor's default; with a script
        ' the size is taken in pixels and the script becomes the GDI character set.
        If (fontscript = "") Or (fontscript = "0") Then
            f = New System.Drawing.Font(fontname, fsize, fstyle)
        Else
            Dim fs As Byte
            ' CByte raises an error for a non-numeric script or one outside 0 to 255, and that
            ' error reaches the caller.
            fs = CByte(fontscript)
            f = New System.Drawing.Font(fontname, fsize, fstyle, GraphicsUnit.Pixel, fs)
        End If

        Return f

    End Function

    ''' <summary>
    ''' Splits full type text into name, length and decimals, and sets coltype_short by passing the
    ''' name through col_type_rev and then col_type2. collen and coldec stay 0 when there is no
    ''' bracketed part; an error leaves the outputs as set so far and leaves coltype_short
    ''' unchanged.
    ''' </summary>
    Public Sub unformat_column_type(ByVal db As AQTDatabase, ByVal coltypefull As String, ByRef coltype As String, ByRef coltype_short As String, ByRef collen As Integer, ByRef coldec As Integer)
        collen = 0
        coldec = 0
        coltype = ""

        Dim s As String
        Try
            coltype = text_before(coltypefull, "(")
            s = text_between_brak(coltypefull, 1)
            If s <> "" Then
                ' split_two_num fills collen and coldec from the bracket contents, which are split
                ' at the comma.
                split_two_num(s, ",", collen, coldec)

            End If
            coltype_short = col_type2(col_type_rev(db.db_group, coltype, False))
        Catch ex As Exception
            'do nothing - leave the strings as they are
        End Try
    End Sub

    Public Sub GetFKForColumn(ByVal db As AQTDatabase, ByVal tab As QTab, ByVal colname As String, ByRef rtab As String, ByRef rcol As String)
        'colname is a column in tab
        'this procedure will return the rel_tabname and rel_colname for the FK relationship that uses colname in tab (if there are multiple FK relationships with colname in tab then it will take the first one)
        rtab = ""
        rcol = ""
        tab.GetAllJoinsForTable()
        'the joins of the table may not have been loaded yet, so load them first
        Dim t As QTabJoin
        ' Joins are scanned in collection order, so the first foreign-key join that uses the
        ' column wins; column names are compared with =, which is case-sensitive under the default
        ' binary compare.
        For Each t In tab.TabJoins
            If t.isfkjoin Then
                Dim j As QTabJoinCol
                For Each j In t.JoinCols
                    If j.colname = colname Then
                        ' rtab is the related table name that the join gives for db.
                        rtab = t.Item(db)
                        rcol = j.rel_colname
                        Exit Sub
                    End If
                Next j
            End If
        Next
    End Sub

    ''' <summary>
    ''' Counts the rows of table_name and treats an empty string from SQLExecD as success.
    ''' table_name goes into the SQL unchanged, so it must already be quoted as the database needs.
    ''' </summary>
    Public Function table_exists(ByVal db As AQTDatabase, ByVal table_name As String) As Boolean
        Dim sql As String
        sql = "select count(*) from " & table_name
        Dim rc As String
        rc = SQLExecD(db, sql, False, "", True, True, Nothing, 0, Nothing)
        If rc = "" Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Function recent_signon_entry() As String
        Return "Signon"
    End Function
    ''' <summary>
    ''' Shrinks the fonts of a form's controls only once per form name, using the shared
    ''' fonts_changed list. A second form with the same Name is never adjusted.
    ''' </summary>
    Friend Sub set_form_font(ByVal f As Form)
        If fonts_changed Is Nothing Then
            fonts_changed = New Collection
        End If

        For Each formx As String In fonts_changed
            If formx = f.Name Then
                Exit Sub
            End If
        Next
        fonts_changed.Add(f.Name)
        For Each c As Control In f.Controls
            set_control_font(c)
        Next

    End Sub
    ''' <summary>
    ''' Recurses through child controls and changes only those without children, so container fonts
    ''' stay the same.
    ''' </summary>
    Private Sub set_control_font(ByVal c As Control)
        If c.Controls.Count > 0 Then
            For Each c2 As Control In c.Controls
                set_control_font(c2)
            Next
        Else
            ' Each leaf control drops two units in size, for example 10 to 8, keeping its family
            ' and style.
            c.Font = New System.Drawing.Font(c.Font.FontFamily, c.Font.Size - 2, c.Font.Style)
        End If
    End Sub
    ''' <summary>
    ''' A query counts as updateable only when it reads exactly one table with no union and no group
    ''' by; tabname then gets that table's quoted name. hasOrderBy is set even when False is
    ''' returned, unless parsing itself throws, in which case it is left unchanged and False is
    ''' returned.
    ''' </summary>
    Friend Function IsUpdateableQuery(ByVal db As AQTDatabase, ByVal sql As String, ByRef hasOrderBy As Boolean, Optional ByRef tabname As String = "") As Boolean
        Dim qtmp As aqtQB
        Dim tabs As QTab
        tabname = ""

        Try
            qtmp = New aqtQB
            qtmp.InterpretSQL(db, sql, False)
            hasOrderBy = qtmp.HasOrderByClause
            If qtmp.QTabs.Count <> 1 Or qtmp.IsUnion Or qtmp.GroupBy Then
                Return False
            End If
            tabs = qtmp.QTabs.Item(1)
            tabname = tabs.tabname_quoted
            Return True
        Catch ex As Exception
            'error in reading query
            Return False
        End Try
    End Function
End Module
