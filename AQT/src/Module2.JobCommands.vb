' Turns a parsed batch statement into module-level settings and then records options, connects,
' loads, compares or charts. Most functions take parallel arrays, where parmnum(i) says which
' parameter parmvalue(i) fills, and loop over entries 0 to numentries inclusive. find_parm gives a
' value's 1-based position in a comma list, or 0 when it is not found. The load, compare and chart
' functions work from a whole statement string or from module-level option objects instead. Each
' function returns an empty string on success or a message, and the On Error handler turns any
' runtime error into "Processing error: " plus its description.
Imports Microsoft.Office.Interop
Imports Xceed.Chart

Partial Module Module2
    ''' <summary>
    ''' Fills the shared complist from the parameters, checks the schema rules, then runs
    ''' do_tablist_compare. Its result is not checked. db1, db2, dbname2, filter and file are not
    ''' reset at the start, so they keep the values of an earlier call unless given again.
    ''' </summary>
    Function interpret_aqtcomm_compschema(ByRef numentries As Short, ByRef parmnum() As Short, ByRef parmvalue() As String) As String
        On Error GoTo err_renamed
        Dim rcod As Short
        ' complist is created once and reused by later calls.
        If complist Is Nothing Then complist = New AQTCompList

        ' The defaults are reset on every call: append mode, FAST compare, compare by column
        ' number, report all rows, and empty schemas and queries.
        complist.filerep = False
        complist.schema1 = ""
        complist.schema2 = ""
        complist.query1 = ""
        complist.query2 = ""
        complist.compcols = False
        complist.compbycol = True
        complist.reportall = True

        Dim res As String = ""
        Dim posn As Short
        Dim matchcode As String
        ' The loop runs to numentries inclusive, so both arrays need at least numentries+1
        ' elements.
        For rcod = 0 To numentries
            Select Case parmnum(rcod)
                Case 1
                    ' A database name that is not found sets res, and the check at the end of this
                    ' pass returns that message.
                    complist.db1 = Databases.GetDBWithName(parmvalue(rcod))
                    If complist.db1 Is Nothing Then
                        res = "Dbs " & parmvalue(rcod) & " not found"

                    End If
                Case 4
                    complist.db2 = Databases.GetDBWithName(parmvalue(rcod))
                    If complist.db2 Is Nothing Then
                        res = "Dbs " & parmvalue(rcod) & " not found"

                    End If
                Case 2
                    complist.schema1 = parmvalue(rcod)
                Case 5
                    complist.schema2 = parmvalue(rcod)
                Case 3
                    complist.query1 = parmvalue(rcod)
                Case 6
                    complist.query2 = parmvalue(rcod)
                Case 7
                    complist.dbname2 = parmvalue(rcod)
                Case 8
                    complist.filter_Renamed = parmvalue(rcod)
                Case 11
                    complist.file = parmvalue(rcod)

                Case 9
                    ' FAST gives position 1 and FULL gives 2, so only FULL turns on column
                    ' comparison. An invalid value also leaves compcols False, but res makes the
                    ' function return first.
                    matchcode = "FAST,FULL"
                    posn = find_parm(matchcode, parmvalue(rcod))
                    If posn = 0 Then
                        res = "Compare method " & UCase(parmvalue(rcod)) & " invalid. Specify one of: " & matchcode
                    End If
                    If posn = 2 Then
                        complist.compcols = True
                    Else
                        complist.compcols = False
                    End If
                Case 10
                    ' COLNO gives 1 and sets compbycol True, while NAME gives 2 and sets it False.
                    matchcode = "COLNO,NAME"
                    posn = find_parm(matchcode, parmvalue(rcod))
                    If posn = 0 Then
                        res = "Column compare method " & parmvalue(rcod) & " invalid. Specify one of: " & matchcode
                    End If
                    If posn = 1 Then
                        complist.compbycol = True
                    Else
                        complist.compbycol = False
                    End If
                Case 12
                    ' Only REPLACE (position 2) sets filerep, and anything else appends.
                    matchcode = "APPEND,REPLACE"
                    posn = find_parm(matchcode, parmvalue(rcod))
                    If posn = 0 Then
                        res = "File mode " & parmvalue(rcod) & " invalid. Specify one of: " & matchcode
                    End If
                    If posn = 2 Then
                        complist.filerep = True
                    Else
                        complist.filerep = False
                    End If
                Case 13
                    ' ALL gives position 1 and reports every row, while DIFF gives 2 and reports
                    ' only differences.
                    matchcode = "ALL,DIFF"
                    posn = find_parm(matchcode, parmvalue(rcod))
                    If posn = 0 Then
                        res = "Reporte " & parmvalue(rcod) & " invalid. Specify one of: " & matchcode
                    End If
                    If posn = 1 Then
                        complist.reportall = True
                    Else
                        complist.reportall = False
                    End If
            End Select
            ' The first invalid entry stops processing. Entries already read stay written into
            ' complist.
            If res <> "" Then Return res
        Next rcod
        ' A database with a non-empty dbms_owner requires a schema; otherwise any given schema is
        ' dropped. If db1 was never set, this member access raises an error, which goes to the
        ' handler.
        If Len(complist.db1.dbms_owner) > 0 Then
            If complist.schema1 = "" Then
                Return " Parameter SCHEMA1 must be given"
            End If
        Else
            complist.schema1 = ""
        End If

        If Len(complist.db2.dbms_owner) > 0 Then
            If complist.schema2 = "" Then
                Return " Parameter SCHEMA2 must be given"
            End If
        Else
            complist.schema2 = ""
        End If

        ' If QUERY2 is left out, both sides use the same table list query.
        If complist.query2 = "" Then complist.query2 = complist.query1


        do_tablist_compare(complist.db1, complist.query1, complist.schema1, complist.filter_Renamed, complist.db2, complist.query2, complist.schema2, complist.dbname2, complist.compcols, complist.compbycol, Nothing, Nothing, True, complist.file, complist.filerep, complist.reportall, Nothing)

        ' res can only be empty here, because every error path has already returned.
        Return res
err_renamed:
        Return "Processing error: " & Err.Description
    End Function

    ''' <summary>
    ''' Records how the program was started. batchapp and batchfileout are cleared on each call, but
    ''' batchfilein keeps its earlier value unless given.
    ''' </summary>
    Function interpret_aqtcomm_startup(ByRef numentries As Short, ByRef parmnum() As Short, ByRef parmvalue() As String) As String
        On Error GoTo err_renamed
        Dim rcod As Short
        Dim res As String = ""
        batchapp = ""
        batchfileout = ""
        Dim posn As Short
        Dim matchcode As String
        For rcod = 0 To numentries
            Select Case parmnum(rcod)
                Case 1
                    ' startupmode stores the position: BATCH=1, ONLINE=2, LINK=3, CONVERSE=4. Any
                    ' mode after BATCH clears batchmode, and BATCH leaves it unchanged. An invalid
                    ' value stores 0 before the loop exits.
                    matchcode = "BATCH,ONLINE,LINK,CONVERSE"
                    posn = find_parm(matchcode, parmvalue(rcod))
                    If posn = 0 Then
                        res = "Startup mode " & UCase(parmvalue(rcod)) & " invalid. Specify one of: " & matchcode
                    End If
                    If posn > 1 Then batchmode = False
                    startupmode = posn
                Case 2
                    batchapp = parmvalue(rcod)
                Case 3
                    batchfilein = parmvalue(rcod)
                Case 4
                    batchfileout = parmvalue(rcod)
            End Select
            If res <> "" Then Exit For
        Next rcod
        Return res
err_renamed:
        Return "Processing error: " & Err.Description
    End Function

    ''' <summary>
    ''' Applies option settings. An invalid YES/NO value, and each UR check, returns at once, so the
    ''' entries after it are not applied. Other problems set res and end the loop.
    ''' </summary>
    Function interpret_aqtcomm_options(ByRef numentries As Short, ByRef parmnum() As Short, ByRef parmvalue() As String, ByVal db As AQTDatabase, ByVal parm_name() As String) As String
        On Error GoTo err_renamed
        Dim rcod As Short
        Dim res As String = ""
        Dim posn As Short
        ' This is the shared suffix for YES/NO errors; for example "DEBUG" & okopt gives "DEBUG is
        ' invalid. Specify one of: YES,NO".
        Dim okopt As String = " is invalid. Specify one of: YES,NO"
        Dim matchcode As String
        Dim uncommread As Boolean
        Dim dfmt As String
        For rcod = 0 To numentries
            Select Case parmnum(rcod)
                Case 1
                    batch_delim = batch_delim_decode(parmvalue(rcod))
                Case 2
                    matchcode = "YES,NO"
                    posn = find_parm(matchcode, parmvalue(rcod))
                    If posn = 0 Then Return "STOPONERROR" & okopt
                    ' This is a comparison assigned to a Boolean: YES (position 1) gives True and
                    ' NO gives False.
                    batch_stoponerror = posn = 1
                Case 3
                    matchcode = "YES,NO"
                    posn = find_parm(matchcode, parmvalue(rcod))
                    If posn = 0 Then Return "DEBUG" & okopt
                    dbug = posn = 1
                    ' The debug file is announced only in batch mode and is initialised only when
                    ' debugging is turned on. dbenv.SetDebug is told about both on and off.
                    If dbug And batchmode Then
                        batch_message("Debug information will be written to " & dbugfile, "")
                    End If
                    If dbug Then init_dbug()
                    dbenv.SetDebug(dbug, dbugfile)
                Case 4
                    ' lobfiledir changes only when the directory exists.
                    If Not direxists(parmvalue(rcod)) Then
                        Return "Directory " & parmvalue(rcod) & " does not exist"
                    End If
                    lobfiledir = parmvalue(rcod)
                Case 5
                    matchcode = "YES,NO"
                    posn = find_parm(matchcode, parmvalue(rcod))
                    If posn = 0 Then Return "UR" & okopt
                    ' Uncommitted read needs a connection. The low bit of txn_option marks
                    ' support, so txn_option 2 gives 2 Mod 2 = 0 and the note for unsupported,
                    ' while 3 carries on.
                    uncommread = posn = 1
                    If db Is Nothing Then Return "Error: no database connection"
                    If uncommread And db.txn_option Mod 2 = 0 Then Return "Note: your database does not support Uncommitted Read. This setting will be ignored"
                    If db.dbobj.InTransaction() Then Return "Note: you cannot change the Isolation Level while in Transaction Mode"
                    ' db_isolation returns non-empty text on failure, and errmsg is added to the
                    ' note. The option value is stored only when the change succeeded.
                    If Len(db_isolation(db, uncommread)) > 0 Then
                        res = "Note: error changing Isolation level. Setting will not be changed" & vbCrLf & errmsg
                    Else
                        opt.uncommitted_read.value = uncommread
                    End If
                Case 6
                    dfmt = parmvalue(rcod)
                    ' A format missing yyyy, mm or dd only shows a message box and does not set
                    ' res, so the remaining entries are still processed.
                    If InStr(dfmt, "yyyy") = 0 Or InStr(dfmt, "mm") = 0 Or InStr(dfmt, "dd") = 0 Then
                        MsgBox("Date format must have: yyyy, mm (or mmm) and dd")
                    Else
                        opt.date_format.value = dfmt
                        ' mmm is replaced before mm, and Replace compares case-sensitively by
                        ' default. So "dd-mmm-yyyy" becomes "dd-MMM-yyyy" and is not touched
                        ' again, while "dd/mm/yyyy" becomes "dd/MM/yyyy".
                        opt.date_format.value = Replace(opt.date_format.value, "mmm", "MMM")
                        opt.date_format.value = Replace(opt.date_format.value, "mm", "MM")
                    End If
                    ' Every open database gets the current format, including when the new one was
                    ' rejected above.
                    For Each thisdb As AQTDatabase In Databases.Databases
                        thisdb.aqtopt.date_format = opt.date_format(thisdb)
                    Next
                Case 7
                    dfmt = parmvalue(rcod)
                    ' Time formats need hh, nn and ss; a rejected one is reported only by message
                    ' box.
                    If InStr(dfmt, "hh") = 0 Or InStr(dfmt, "nn") = 0 Or InStr(dfmt, "ss") = 0 Then
                        MsgBox("Time format must have: hh, nn and ss")
                    Else
                        opt.time_format.value = dfmt
                    End If
                    For Each thisdb As AQTDatabase In Databases.Databases
                        thisdb.aqtopt.time_format = opt.time_format(thisdb)
                    Next
                Case 8
                    matchcode = "YES,NO"
                    posn = find_parm(matchcode, parmvalue(rcod))
                    If posn = 0 Then Return "SETEXITCODE" & okopt
                    batch_setexitcode = posn = 1
                Case 9
                    ' A non-numeric MAXROWS is skipped without a message. Val followed by CInt
                    ' rounds, so "12.6" gives 13.
                    If IsNumeric(parmvalue(rcod)) Then
                        Dim i As Integer = CInt(Val(parmvalue(rcod)))
                        opt.maxrows.value = i
                    End If
                ' Parameter number 0 is an option looked up by its name in parm_name. The entry at
                ' index 0 is skipped by the rcod > 0 test.
                Case 0  'generic option
                    If rcod > 0 Then
                        Dim thishow As AQTOptionBase = opt.get_option_from_name(parm_name(rcod))
                        If Not thishow Is Nothing Then
                            If thishow.locked Then
                                res = "Option is Locked and cannot be changed"
                            Else
                                ' Numbers are stored through Val, so " 5 " is stored as "5".
                                ' Booleans are stored as "y" or "n", and color options are
                                ' refused. Any other type is left unchanged without a message.
                                Select Case thishow.OptionType
                                    Case "number"
                                        If IsNumeric(parmvalue(rcod)) Then
                                            thishow.valueS = CStr(Val(parmvalue(rcod)))
                                        Else
                                            res = "Value not numeric"
                                        End If
                                    Case "string"
                                        thishow.valueS = parmvalue(rcod)
                                        ' Changing the debug file name option also calls
                                        ' set_debug_file.
                                        If thishow.name = opt.DebugFileName.name Then
                                            set_debug_file()
                                        End If
                                    Case "boolean"
                                        matchcode = "YES,NO"
                                        posn = find_parm(matchcode, parmvalue(rcod))
                                        If posn = 0 Then Return parm_name(rcod) & okopt
                                        thishow.valueS = If(posn = 1, "y", "n")
                                    Case "color"
                                        res = "This type of option cannot be set"
                                End Select
                            End If
                        Else
                            Return "Unknown option """ & parm_name(rcod) & """"
                        End If
                    End If
            End Select
            If res <> "" Then Exit For
        Next rcod
        Return res
err_renamed:
        Return "Processing error: " & Err.Description
    End Function


    ''' <summary>
    ''' Sets include_fname and include_delim for an INCLUDE statement. include_delim is reset to
    ''' Nothing first, so leaving out DELIM clears any earlier delimiter.
    ''' </summary>
    Function interpret_aqtcomm_include(ByRef numentries As Short, ByRef parmnum() As Short, ByRef parmvalue() As String) As String
        'parmnum(0,1,2) = file,error (yes/no),DELIM=''
        On Error GoTo err_renamed
        Dim rcod As Short
        Dim res As String = ""
        Dim syntax_check As Boolean
        include_delim = Nothing
        For rcod = 0 To numentries
            Select Case parmnum(rcod)
                Case 1
                    include_fname = parmvalue(rcod)
                Case 2
                    syntax_check = is_yes(parmvalue(rcod))
                Case 3
                    include_delim = batch_delim_decode(parmvalue(rcod))
            End Select
            If res <> "" Then Exit For
        Next rcod
        ' Outside batch this only warns the user and carries on.
        If batchfile = "" Then
            MsgBox("INCLUDE statement ignored unless you are running in batch")
        End If

        ' A name with no directory part is taken as relative to batch_fdir, so "step2.sql" becomes
        ' batch_fdir & "step2.sql".
        If file_dir(include_fname) = "" Then include_fname = batch_fdir & include_fname
        ' A missing file returns an error only when the error flag was YES; otherwise it is
        ' reported as a batch message. In both cases include_fname is cleared.
        If fileexists(include_fname, True) = False Then
            Dim msg As String = "Error: file " & include_fname & " does not exist"
            If syntax_check Then
                res = msg
            Else
                batch_message(msg, "")
            End If
            include_fname = ""
        End If
        Return res
err_renamed:
        Return "Processing error: " & Err.Description
    End Function

    ''' <summary>
    ''' Builds 1-based column and null-value arrays from the module-level load_options, where index
    ''' 0 is not used, and passes them to ModLoad.load_data. load_rc and res are handed back through
    ''' ByRef.
    ''' </summary>
    Function interpret_aqtcomm_load(ByRef load_string As String, ByRef stat As System.Windows.Forms.ToolStripStatusLabel, ByRef ca As System.Windows.Forms.Button, ByRef abortbutton As System.Windows.Forms.ToolStripButton, ByRef res As String, ByRef load_rc As Short) As String
        On Error GoTo err_renamed
        Dim rc As String = ""

        load_rc = 0
        Dim i As Short
        Dim copy_col_list(1) As String
        Dim copy_col_nulls(1) As String
        Dim colcnt As Short
        ' splitup_line_simple fills the shared words array and returns the count. The column list
        ' is copied out before words is reused for the null list.
        colcnt = splitup_line_simple(load_options.column_spec_types, ",", 1000, words, True, False, True, True, "", False, False, False)
        If colcnt > 0 Then
            ReDim copy_col_list(colcnt)
            For i = 1 To colcnt
                copy_col_list(i) = words(i)
            Next i
        End If
        words_count = splitup_line_simple(load_options.column_null, ",", 1000, words, True, False, True, False, "", False, False, False)
        If words_count > 0 Then
            ' The null array is sized to the larger of the two counts, so every column index has
            ' an entry. For example, 2 nulls for 5 columns gives indexes up to 5, with the rest
            ' set by init_array.
            ReDim copy_col_nulls(maxI(words_count, colcnt))
            init_array(copy_col_nulls)
            For i = 1 To words_count
                copy_col_nulls(i) = words(i)
            Next i
        End If
        Dim except_rc As Boolean
        Dim procok As Boolean
        Dim xb As Excel.Application = Nothing
        Dim wb As Excel.Workbook = Nothing
        Dim ws As Excel.Worksheet = Nothing
        res = ModLoad.load_data(stat, ca, except_rc, copy_col_list, copy_col_nulls, procok, load_rc, xb, wb, ws, colcnt, "", Nothing, Nothing, abortbutton)
        ' A return code of 16 or procok False counts as failure. A general message is used if
        ' load_data gave none.
        If load_rc = 16 Or procok = False Then
            If res = "" Then res = "Error during load"
            Return res
        End If
        ' When the source type is "X", the Excel application in xa is shown after a successful
        ' load.
        If load_options.source_type = "X" And Not xa Is Nothing Then xa.Visible = True
        Return ("")
err_renamed:
        rc = "Processing error: " & Err.Description
        ' The controls are disabled when an error occurs, so an aborted load does not leave them
        ' usable.
        If Not ca Is Nothing Then
            ca.Enabled = False
        End If
        If Not abortbutton Is Nothing Then
            abortbutton.Enabled = False
        End If
        Return (rc)
    End Function

    ''' <summary>
    ''' Parses the statement into a local options object, which hides the module-level load_options,
    ''' and runs load_data_mult. A non-empty FromString result is a parse error and is returned
    ''' before anything runs.
    ''' </summary>
    Function interpret_aqtcomm_loadmult(ByRef load_string As String, ByRef stat As System.Windows.Forms.ToolStripStatusLabel, ByRef ca As System.Windows.Forms.Button, ByRef res As String) As String
        On Error GoTo err_renamed
        Dim reason_stopped As String
        Dim tempres As String = ""
        Dim load_options As New AQTLoadOptionsMult
        reason_stopped = load_options.FromString(load_string)
        If reason_stopped <> "" Then Return reason_stopped
        If ca Is Nothing Then
        Else
            ' The button is enabled only while the load runs and is disabled again afterwards,
            ' including on error.
            ca.Enabled = True
        End If
        tempres = ModLoad.load_data_mult(Nothing, load_options, stat, Nothing, Nothing)
        If Not ca Is Nothing Then ca.Enabled = False
        Return tempres

err_renamed:
        If Not ca Is Nothing Then ca.Enabled = False
        Return "Processing error: " & Err.Description

    End Function

    Function interpret_aqtcomm_datacomp(ByRef load_string As String, ByRef stat As System.Windows.Forms.ToolStripStatusLabel, ByRef ca As System.Windows.Forms.Button, ByRef res As String, ByRef procok As Boolean) As String
        On Error GoTo err_renamed

        Dim rc As Short
        ' Runs compare_data with the module-level datacomp_options, then adds a line for each
        ' output file.
        res = compare_data(True, rc, stat, ca, Nothing, Nothing)
        If datacomp_options.do_report Then res = res & vbCrLf & "Compare report has been written to " & datacomp_options.actual_reportfile
        If Not datacomp_options.gen_sql_flag = 0 Then
            ' A resync script is mentioned only when gen_filename(0) is non-empty on disk.
            If FileSize(datacomp_options.gen_filename(0)) > 0 Then
                res = res & vbCrLf & "Resync script has been written to " & datacomp_options.gen_filename(0)
            End If
        End If
        If datacomp_options.diff_file_in <> "" Then
            res = res & vbCrLf & "Difference file has been written to " & datacomp_options.diff_file
        End If
        ' Batch output is skipped while a multiple compare is running.
        If datacomp_options.doing_mult_compare = False And batchmode Then batch_message(res, "")
        ' procok is True only when compare_data returned code 0.
        procok = (rc = 0)
        Return res
err_renamed:
        Return "Processing error: " & Err.Description
    End Function

    Function interpret_aqtcomm_compmult(ByRef comp_string As String, ByRef stat As System.Windows.Forms.ToolStripStatusLabel, ByRef ca As System.Windows.Forms.Button, ByRef res As String) As String
        On Error GoTo err_renamed
        Dim tempres As String = ""
        Dim reason_stopped As String
        Dim compop As New AQTCompOptionsM
        ' reason_stopped first holds the parse error; after that, compare_data_mult refills it
        ' ByRef as its stop reason, which is shown in batch mode.
        reason_stopped = compop.FromString(comp_string)
        If reason_stopped <> "" Then Return reason_stopped
        If ca Is Nothing Then
        Else
            ca.Enabled = True
        End If


        tempres = compare_data_mult(Nothing, compop, ca, stat, Nothing, True, False, reason_stopped)
        If batchmode Then batch_message(reason_stopped, "")
        If ca IsNot Nothing Then ca.Enabled = False
        Return tempres
err_renamed:
        Return "Processing error: " & Err.Description

    End Function

    Function interpret_aqtcomm_connect(ByRef numentries As Short, ByRef parmnum() As Short, ByRef parmvalue() As String, ByRef db As AQTDatabase, ByRef batchonly As Boolean) As String
        ' batchonly is reset before the error handler is set up, so it is False even when the call
        ' fails.
        batchonly = False
        On Error GoTo err_renamed
        Dim rcod As Short
        Dim res As String = ""
        Dim posn As Short
        Dim password As String
        Dim userid_no_pw_string, userid_no_pw, ap_dsource, pw_prompt_type As String
        Dim uid_frm, uid_dbs As String
        Dim uid_pw As Integer
        userid_no_pw_string = ""
        userid_no_pw = ""
        ap_dsource = ""
        password = ""
        uid_frm = ""
        uid_dbs = ""
        For rcod = 0 To numentries
            Select Case parmnum(rcod)
                Case 1
                    userid_no_pw_string = parmvalue(rcod)
                Case 2
                    userid_no_pw = parmvalue(rcod)
                Case 3
                    ap_dsource = parmvalue(rcod)
                Case 4
                    password = parmvalue(rcod)
                Case 5
                    ' Value 5 is decoded by do_dec. A non-empty input that decodes to an empty
                    ' string is refused.
                    password = do_dec(parmvalue(rcod))
                    If parmvalue(rcod) <> "" And password = "" Then
                        Return "Password invalid"
                    End If
                Case 6
                    uid_frm = parmvalue(rcod)
                Case 7
                    ' Prompt modes map NONE, MISSING and ALWAYS to 0, 1 and 2 for do_connect.
                    pw_prompt_type = "NONE,MISSING,ALWAYS"
                    posn = find_parm(pw_prompt_type, parmvalue(rcod))
                    Select Case posn
                        Case 1
                            uid_pw = 0
                        Case 2
                            uid_pw = 1
                        Case 3
                            uid_pw = 2
                        Case Else
                            Return "Prompt " & UCase(parmvalue(rcod)) & " invalid. Specify one of: " & pw_prompt_type
                    End Select
                Case 8
                    uid_dbs = parmvalue(rcod)
                Case 9
                    batchonly = is_yes(parmvalue(rcod))
            End Select

        Next rcod
        ' A CONN string or a DBS name is required.
        If userid_no_pw_string = "" And userid_no_pw = "" Then
            Return ("Must specify either CONN or DBS")
        End If
        If batchonly And batchmode = False Then
            Return ("Statement not run as BATCHONLY specified")
        End If

        ' newtab is cleared first, so a value after do_connect means the connect produced a tab
        ' that must be shown and initialised.
        dbamdi.newtab = Nothing
        If batchmode = False Then Cursor.Current = Cursors.WaitCursor

        ' Without CONN, the separate DBS, source, password and prompt values are used. With CONN,
        ' only the connection string, the DBS value and the prompt mode are passed.
        If userid_no_pw_string = "" Then
            res = do_connect("", userid_no_pw, ap_dsource, password, uid_frm, uid_pw, dbamdi, Nothing, False, False, uid_dbs, False, "", "", "", Nothing, "", Nothing, False)
        Else
            res = do_connect(userid_no_pw_string, userid_no_pw, "", "", "", uid_pw, dbamdi, Nothing, False, False, "", False, "", "", "", Nothing, "", Nothing, False)
        End If
        If batchmode = False Then Cursor.Current = Cursors.Default
        If res = "" Then
            ' On success, the database most recently added to Databases is returned as the
            ' connection.
            db = Databases.GetLastDB()
            If dbamdi.newtab Is Nothing Then
            Else
                dbamdi.newtab.Show()
                dbamdi.newtab.After_Load()
            End If
        Else
            interpret_aqtcomm_connect = res
            db = Nothing
        End If
        Return res
err_renamed:
        Return "Processing error: " & Err.Description
    End Function

    ''' <summary>
    ''' In batch mode, or when the statement has saveas or exportfile, the chart is built off-screen
    ''' and written out. Otherwise the statement opens a chart window. The searches ignore case but
    ''' need the leading comma.
    ''' </summary>
    Function interpret_aqtcomm_chart(ByRef chart_string As String, ByVal db As AQTDatabase, ByRef stat As System.Windows.Forms.ToolStripStatusLabel, ByRef ca As System.Windows.Forms.Button, ByRef res As String) As String
        On Error GoTo err_renamed
        Dim res1 As String = ""
        Dim statres As Boolean = batchmode
        If InStr(chart_string, ",saveas=", CompareMethod.Text) > 0 Then statres = True
        If InStr(chart_string, ",exportfile=", CompareMethod.Text) > 0 Then statres = True
        If statres = False Then
            Dim dba As New dbachart
            dba.db = db
            dba.xg = Nothing
            dba.setvars("", "", "", True, db, chart_string, "", "", "", False)
            dba.Show()
        Else
            Dim ch As New ChartControl
            Dim acl As New AQTChart(ch)
            ' The script becomes a temporary layout that is loaded, filled from SQL and drawn. A
            ' data error is returned before anything is exported.
            Dim temp_layout As String = acl.FromScript(chart_string, True)
            acl.LoadLayoutFile(ch, temp_layout, False, False, True)
            acl.get_data_from_sql = True
            res1 = acl.get_data(ch, Nothing, Nothing, Nothing, Nothing, False)
            If res1 <> "" Then Return res1
            acl.DrawChart(ch)
            If acl.ExportFile <> "" Then
                ' The export size is 800x600 unless ExportImageSize gives "width,height". The
                ' chart gets one eighth of each, for example 100 by 75 for the default.
                Dim img_size As New System.Drawing.Size(800, 600)
                If acl.ExportImageSize <> "" Then
                    split_two_num(acl.ExportImageSize, ",", img_size.Width, img_size.Height)
                End If
                ch.Charts(0).Width = img_size.Width / 8
                ch.Charts(0).Height = img_size.Height / 8
                ch.Size = img_size
                ch.Refresh()
                res1 = acl.ExportChart(ch, acl.ExportFile, img_size)
                If res1 <> "" Then Return res1
            End If
            ' The chart is saved whenever a save file name was set, independently of any export.
            If acl.saveFileName <> "" Then
                acl.SaveChart(ch)
            End If
        End If
        Return ""
err_renamed:
        Return "Processing error: " & Err.Description

    End Function

End Module
