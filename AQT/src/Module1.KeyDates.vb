' Handles startup and licensing support for the application. It checks trial and registration keys
' by decoding dates packed into fixed character positions, sets up default folders and moves work
' files into them for a new user, and copies per-database options into a query-options object. It
' also fills grids and combo boxes from saved queries, saved charts, Access view definitions and
' lookup SQL. check_user_date is the shared decoder behind each release and activation check.
' get_access_viewdefn reports failures through the module-level errmsg rather than its return
' value.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.Office.Interop

Partial Module Module1

    '26 letters


    Public Function check_trial_key(ByRef kval As String, Optional ByRef style As Short = 0) As Boolean
        Dim lic_date As String

        ' Returns True for an empty key or the literal "Trial". Otherwise three two-character
        ' slices are joined into a six-digit day serial, and the key is accepted only when that
        ' serial's date is not later than today.
        check_trial_key = False

        If kval = "" Or kval = "Trial" Then
            check_trial_key = True
        Else

            ' Style 0 and other styles read the slices from different positions. Each branch first
            ' requires a minimum key length so that the Mid$ calls can reach the slices.
            If style = 0 Then
                '2 digits
                '12 to 13
                '18 to 19
                '6 to 7
                If Len(kval) < SQL_ACCESSIBLE_PROCEDURES Then
                    check_trial_key = False
                    Exit Function
                End If
                ' The slice order matters: positions (a, b, 6) produce the string slice_a &
                ' slice_b & slice_6, and that string is read as one number. For example
                ' "12"+"34"+"56" gives 123456.
                lic_date = Mid$(kval, SQL_ODBC_SAG_CLI_CONFORMANCE, 2) & Mid$(kval, SQL_DBMS_VER, 2) & Mid$(kval, 6, 2)
            Else
                '8 to 9
                '15 to 16
                '1 to 2
                If Len(kval) < SQL_DBMS_VER Then
                    check_trial_key = False
                    Exit Function
                End If
                lic_date = Mid$(kval, 8, 2) & Mid$(kval, SQL_ODBC_SQL_CONFORMANCE, 2) & Mid$(kval, 1, 2)

            End If
            ' Comparison binds tighter than Not, so this reads Not (Len = 6). A slice that runs
            ' past the end of the key comes back short, so the combined string fails this test.
            ' Non-digit text fails IsNumeric.
            If Not Len(lic_date) = 6 Or Not IsNumeric(lic_date) Then
                check_trial_key = False
                Exit Function
            End If
            ' Val turns the six digits into an OLE Automation day count, and FromOADate turns that
            ' count into a date. A key whose date is after today is rejected.
            If System.DateTime.FromOADate(Val(lic_date)) > Today Then
                check_trial_key = False
                Exit Function
            End If

            check_trial_key = True
        End If

    End Function

    Public Function copy_workfiles(ByRef fromdir As String, ByRef todir As String) As Boolean

        ' With Resume Next, a step that raises an error skips its assignment. The result then
        ' keeps its previous value: False at the first step, or True from the step before it.
        On Error Resume Next

        ' The debug file goes first, then the four wildcard groups. The chain stops at the first
        ' step that reports False, so later groups are not touched after a failure.
        copy_workfiles = movefile("aqtdebug.txt", fromdir, todir, True)
        If copy_workfiles = False Then
            Exit Function
        End If

        copy_workfiles = move_files("aqt_history*.txt", fromdir, todir, 0, True)
        If copy_workfiles = False Then
            Exit Function
        End If

        copy_workfiles = move_files("aqt_prochistory*.txt", fromdir, todir, 0, True)
        If copy_workfiles = False Then
            Exit Function
        End If

        copy_workfiles = move_files("*.udr", fromdir, todir, 0, True)
        If copy_workfiles = False Then
            Exit Function
        End If

        copy_workfiles = move_files("fav*.txt", fromdir, todir, 0, True)
        If copy_workfiles = False Then
            Exit Function
        End If

    End Function

    Public Sub disp_savedquery_info_xg(ByRef xg As Xceed.Grid.GridControl, ByRef fname As String)

        ' Only sql is declared As String here; dummy is an Object.
        Dim dummy, sql As String
        Dim r As Int32
        Dim ncols As Int32
        Dim rows As Int32
        Dim dbname As String
        Dim query As String
        Dim cell As String

        query = ""
        rows = 0
        ncols = 0
        dbname = ""
        cell = ""

        ' saved_results_sql fills dbname, rows, ncols and query through its ByRef arguments and
        ' returns the SQL text. The values are seeded first so that unset outputs still display as
        ' empty or zero.
        Call grid_resize_rows_xg(xg, Nothing)
        sql = saved_results_sql(fname, False, cell, dbname, rows, ncols, query)

        'reset it - bug fix 436
        xg.DataRows.Clear()
        For r = 1 To 5
            With xg.DataRows.AddNew
                .EndEdit()
            End With
        Next r

        ' Each row holds a label in column 0 and its value in column 1.
        xg.DataRows.Item(0).Cells(0).Value = "Database"
        xg.DataRows.Item(0).Cells(1).Value = dbname


        xg.DataRows.Item(1).Cells(0).Value = "Query or Table"
        xg.DataRows.Item(1).Cells(1).Value = query

        xg.DataRows.Item(2).Cells(0).Value = "Rows"
        xg.DataRows.Item(2).Cells(1).Value = CStr(rows)

        xg.DataRows.Item(3).Cells(0).Value = "Cols"
        xg.DataRows.Item(3).Cells(1).Value = CStr(ncols)

        xg.DataRows.Item(4).Cells(0).Value = HIST_SQL
        xg.DataRows.Item(4).Cells(1).Value = sql

        Call resize_grid_xg(xg, 1.4)

    End Sub

    Public Sub disp_savedchart_info(ByVal xc As Xceed.Chart.ChartControl, ByVal chartname As String, ByRef xg As Xceed.Grid.GridControl, ByRef fname As String)

        Dim chart As AQTChart
        Dim maxnumvals, numvals As Int32
        Dim series, sql, dbname, dat As String
        Dim disp_rows As String
        Dim s As AQTChartSeries
        Dim e As AQTChartEx

        Try
            chart = New AQTChart(xc)
            ' The layout file supplies the chart definition, its data and its SQL. Clearing
            ' get_data_from_sql makes get_data use that stored data instead of running the query
            ' again.
            chart.LoadLayoutFile(xc, fname, True, True, False)

            'data and sql are already in the layout file
            chart.get_data_from_sql = False
            Call chart.get_data(xc, xg, Nothing, Nothing, Nothing, False)

            maxnumvals = 0
            numvals = 0
            sql = ""
            dbname = ""
            dat = ""

            'reset it - bug fix 436
            xg.DataRows.Clear()

            series = ""
            For Each s In chart.chart_series_active
                ' The comma is added only when series already holds text, so active columns A and
                ' B give "A,B" with no leading separator.
                series = series & IIf(series <> "", ",", "") & s.ColName
            Next s
            grid_add_row(xg, "Series Columns", series)
            grid_add_row(xg, "Label Column", chart.LabelColumnName)

            grid_add_row(xg, "Database", chart.dbname)
            grid_add_row(xg, HIST_SQL, chart.sql)

            grid_add_row(xg, "Time", chart.DataTime)

            grid_add_row(xg, "#Values", CStr(chart.GetNumValues(xc)))

            ' ChartAll wins over the other flags. Otherwise, for example, ChartHighest with
            ' ChartNumVals 10 shows "Highest 10 values", and the same setting without ChartHighest
            ' shows "First 10 values".
            If chart.ChartAll Then
                disp_rows = "All rows"
            Else
                If chart.ChartHighest Then
                    disp_rows = "Highest "
                Else
                    disp_rows = "First "
                End If
                disp_rows = disp_rows & chart.ChartNumVals & " values"
            End If

            grid_add_row(xg, "Show", disp_rows)
            For Each e In chart.ExcludeVals
                ' Column, operator and value are joined with no separator, so one grid row appears
                ' per exclusion.
                grid_add_row(xg, "Exclude", e.ExcludeCol & e.ExcludeOp & e.ExcludeVal)
            Next e

            Call resize_grid_xg(xg, 1.4)
        Catch ex As Exception
            ' Any failure while loading or filling is reported once. The grid keeps whatever rows
            ' were added before the failure.
            Call err_msg_simple("disp_savedchart_info", ex.Message)
        End Try

    End Sub

    Public Function get_access_viewdefn(ByRef db As AQTDatabase, ByRef viewname As String) As String

        On Error GoTo errhandler

        Dim wspace As DAO.Workspace
        Dim mdb As DAO.Database
        Dim qdef As DAO.QueryDef
        Dim sql As String
        Dim dbname As String
        Dim dbq As String
        Dim lastchar As String
        Dim uid_pwd As String

        ' On any failure the result stays "" and the reason goes into the shared errmsg, which is
        ' cleared here so that callers can tell success from failure.
        get_access_viewdefn = ""

        errmsg = ""

        dbq = "DBQ="
        lastchar = ";"

        ' The database file path is the text after "DBQ=" up to the next ";" in the connection
        ' info. With no path, or no view name, the function returns "" before opening anything.
        dbname = text_between(db.dbinfo, dbq, lastchar)
        If dbname = "" Or viewname = "" Then
            Exit Function
        End If

        ' Credentials go into the connect string only when both user and password are set.
        If db.uid <> "" And db.pwd <> "" Then
            uid_pwd = ";" & "uid=" & db.uid & ";" & "pwd=" & db.pwd
        Else
            uid_pwd = ""
        End If

        wspace = DAODBEngine_definst.Workspaces.Item(0)
        ' The database is opened through the engine's first workspace, not exclusive and
        ' read-only, and the view is looked up by name among its stored QueryDefs.
        mdb = wspace.OpenDatabase(dbname, False, True, uid_pwd)
        qdef = mdb.QueryDefs(viewname)

        sql = qdef.SQL

        ' The trailing line break is stripped before the trailing ";". That order lets a semicolon
        ' sitting just before the final CRLF also be removed.
        lastchar = vbCrLf
        sql = remove_last_char(sql, lastchar)
        lastchar = ";"
        sql = remove_last_char(sql, lastchar)

        get_access_viewdefn = sql

cleanup:
        ' Resume Next lets cleanup run even when mdb was never opened, because the error jumped
        ' here before OpenDatabase finished.
        On Error Resume Next

        mdb.Close()
        wspace.Close()

        Exit Function

errhandler:

        If dbug Then
            Call mod_trace("Get_access_view", dbname, viewname, Err.Description)
        End If

        ' Error 3265 is reported as the view not being found. Every other error keeps DAO's own
        ' description.
        If Err.Number = 3265 Then
            errmsg = "Error: View definiton could not be found for " & viewname
        Else
            errmsg = "Error in get_access_view " & Err.Description
        End If

        GoTo cleanup

    End Function

    Public Sub get_data_cmb(ByRef db As AQTDatabase, ByVal maxrows As Int32, ByRef cmb As ComboBox, ByRef sql As String, ByRef comabort As Button, ByRef statmsg As ToolStripStatusLabel, Optional ByRef clear_combo As Boolean = True, Optional ByRef cmb2 As ComboBox = Nothing, Optional ByVal allow_idparm As Boolean = False)

        On Error GoTo errhandler

        Dim c As String
        Dim error_ind As Boolean
        Dim err_msg As String
        Dim saved_cursor As System.Windows.Forms.Cursor
        Dim msg As String
        Dim tfn As String
        Dim row() As String
        Dim q As aqtdbinterface.aqtquery = Nothing
        Dim ncols As Int16

        err_msg = ""
        msg = ""
        tfn = ""

        tfn = "get_data_cmb"
        If dbug Then
            Call mod_trace(tfn, AQT_MSG_HIGHLIGHT, get_dbname(db), sql)
        End If

        ' cmb takes precedence: cmb2 is cleared and filled only when cmb is Nothing. The clearing
        ' happens even when db is Nothing and the sub then exits with an empty list.
        If clear_combo Then
            If Not cmb Is Nothing Then
                cmb.Items.Clear()
            Else
                cmb2.Items.Clear()
            End If
        End If

        If db Is Nothing Then
            Exit Sub
        End If

        ' The current cursor is saved so that cleanup can restore it on success, on query failure
        ' and on error paths alike.
        saved_cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        msg = "Getting drop-down data for dropdown list...."
        If Not statmsg Is Nothing Then
            statmsg.Text = msg
        End If

        ' The query is run with the caller's row limit and the per-database column width, and the
        ' open cursor comes back in q. In this code, error_ind True means the query succeeded.
        Call do_sql_new(db, sql, maxrows, opt.maxcol.Item(db), Nothing, "P", error_ind, err_msg, ncols, False, statmsg, comabort, q)

        If Not error_ind Then
            msg = "Error loading drop-down list: " & err_msg
            GoTo cleanup
        End If

        If Not statmsg Is Nothing Then
            statmsg.Text = msg
        End If

        ' row is sized 0..ncols and filled from index 1, so row(1) is the first column and row(2)
        ' the second.
        ReDim row(ncols)
        ' FetchOne returns 0 for each fetched row, and any other value ends the loop.
        While q.FetchOne(row, opt.maxcol.Item(db), Nothing) = 0

            c = row(1)
            If c Is Nothing Then
                c = opt.null_display.Item(db)
            End If

            ' When id parameters are allowed and the query returns at least two columns, each item
            ' pairs the first column's display text with the second column's value. Otherwise only
            ' the first column is added as plain text.
            If ncols > 1 And allow_idparm Then
                Dim id As String = row(2)
                If id Is Nothing Then
                    id = opt.null_display.Item(db)
                End If
                Dim t As New twovals(c, id)

                If Not cmb Is Nothing Then
                    cmb.Items.Add(t)
                Else
                    cmb2.Items.Add(t)
                End If
            Else

                If Not cmb Is Nothing Then
                    cmb.Items.Add(c)
                Else
                    cmb2.Items.Add(c)
                End If
            End If
        End While

        ' msg is cleared on success, so cleanup blanks the status label. On failure it carries the
        ' error text instead.
        msg = ""

cleanup:

        ' The query is closed and released on every exit path that reaches cleanup, including
        ' errors raised inside the fetch loop.
        If Not q Is Nothing Then
            q.CloseQuery(tfn, True)
            q = Nothing
            If dbug Then
                Call mod_trace_spacer()
            End If
        End If

        If Not statmsg Is Nothing Then
            statmsg.Text = msg
        End If

        System.Windows.Forms.Cursor.Current = saved_cursor

        Exit Sub

errhandler:

        Call err_msg_simple(tfn, Err.Description)

        GoTo cleanup

    End Sub

    Public Sub get_data_Wincmb_unused(ByRef db As AQTDatabase, ByRef WinCmb As Xceed.Editors.WinComboBox, ByRef sql As String, ByRef comabort As Button, ByRef statmsg As ToolStripStatusLabel, Optional ByRef clear_combo As Boolean = True, Optional ByRef Wincmb2 As Xceed.Editors.WinComboBox = Nothing)

        On Error GoTo errhandler

        Dim c As String
        Dim error_ind As Boolean
        Dim err_msg As String
        Dim saved_cursor As System.Windows.Forms.Cursor
        Dim msg As String
        Dim tfn As String
        Dim row() As String
        Dim q As aqtdbinterface.aqtquery = Nothing
        Dim ncols As Int16

        err_msg = ""
        msg = ""
        tfn = ""

        ' The trace name is shared with get_data_cmb, so trace output and error messages from this
        ' routine carry that label.
        tfn = "get_data_cmb"
        If dbug Then
            Call mod_trace(tfn, AQT_MSG_HIGHLIGHT, get_dbname(db), sql)
        End If

        If clear_combo Then
            If Not WinCmb Is Nothing Then
                WinCmb.Items.Clear()
            Else
                Wincmb2.Items.Clear()
            End If
        End If

        If db Is Nothing Then
            Exit Sub
        End If

        saved_cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        msg = "Getting drop-down data for dropdown list...."
        If Not statmsg Is Nothing Then
            statmsg.Text = msg
        End If

        ' This variant has no maxrows parameter and takes the row limit from the per-database
        ' options. It always adds plain text from the first column, with no id pairing.
        Call do_sql_new(db, sql, opt.maxrows.Item(db), opt.maxcol.Item(db), Nothing, "P", error_ind, err_msg, ncols, False, statmsg, comabort, q)

        If Not error_ind Then
            ' The failure text is put on a separate line from its heading.
            msg = "Error loading drop-down list " & vbCrLf & err_msg
            GoTo cleanup
        End If

        If Not statmsg Is Nothing Then
            statmsg.Text = msg
        End If

        ReDim row(ncols)
        While q.FetchOne(row, opt.maxcol.Item(db), Nothing) = 0

            c = row(1)
            If c Is Nothing Then
                c = opt.null_display.Item(db)
            End If

            If Not WinCmb Is Nothing Then
                WinCmb.Items.Add(c)
            Else
                Wincmb2.Items.Add(c)
            End If
        End While

        msg = ""

cleanup:

        If Not q Is Nothing Then
            q.CloseQuery(tfn, True)
            q = Nothing
            If dbug Then
                Call mod_trace_spacer()
            End If
        End If

        If Not statmsg Is Nothing Then
            statmsg.Text = msg
        End If


        System.Windows.Forms.Cursor.Current = saved_cursor

        Exit Sub

errhandler:

        Call err_msg_simple(tfn, Err.Description)

        GoTo cleanup

    End Sub

    Public Function AQT_Version() As String

        Dim v As String

        ' The assembly version supplies the build part of the returned string, taken from what
        ' text_after returns after the "." separator.
        v = My.Application.Info.Version.ToString

        AQT_Version = "AQT v10.1.1 (build " & text_after(v, ".") & ")"

    End Function

    Public Sub setup_aqtoptions(ByVal dbopt As aqtdbinterface.aqtoptions, ByVal db As AQTDatabase)

        'copy options to aqtoptions
        Try
            ' Each per-database option is read with the database as key. A failure on any line
            ' skips every later assignment, because the Catch only logs the error.
            dbopt.do_unicode = opt.do_unicode.Item(db)
            dbopt.deferred_prepare = opt.deferred_prepare.Item(db)

            dbopt.unicode_cols = opt.unicode_cols.Item(db)

            dbopt.Use_GetData = opt.use_getdata_all.Item(db)
            dbopt.showblob = opt.blob_showblob.Item(db)
            dbopt.show_blobs = opt.blob_blob.Item(db)
            dbopt.show_clobs = opt.blob_clob.Item(db)
            dbopt.show_longvarchar = opt.blob_char.Item(db)
            dbopt.BindAsChar = opt.bind_as_char.Item(db)
            dbopt.cont_on_fetch_err = opt.cont_on_fetch_err.Item(db)
            dbopt.always_use_period_delim = opt_always_use_period_delim

            dbopt.replace_hex00 = opt.replace_hex00.Item(db)

            Dim maxcol As Int32
            maxcol = opt.maxcol.Item(db)
            ' The column width is never passed below 50: a stored 30 becomes 50, while 80 stays
            ' 80.
            If maxcol < 50 Then
                maxcol = 50
            End If
            dbopt.maxcol = maxcol

            dbopt.optbin = CShort(opt.binary_display.Item(db))

            ' Formatting 1.2 with the current culture shows whether the locale uses a comma as its
            ' decimal separator, for example "1,2" under such a locale.
            dbopt.use_comma_dec_delimiter = (Format(1.2, "") = "1,2")

            dbopt.show_varchar_len = opt.showlen.Item(db)
            dbopt.date_format = opt.date_format.Item(db)
            dbopt.time_format = opt.time_format.Item(db)
            dbopt.lobfiledir = lobfiledir

            dbopt.show_zero_time = opt.showzerotime.Item(db)
            dbopt.AsyncMode = CShort(opt.asyncmode.Item(db))
            dbopt.SupportUnSignedColumns = opt.support_unsigned_integers.Item(db)

            dbopt.BindTimestampToChar = opt.bind_to_char_timestamp.Item(db)
            dbopt.OnlyShowLOBSBiggerThan = CLng(opt.LOBSizeLimit.Item(db))
            dbopt.BinaryData_AddSpace = opt.HexDisplayAddSpace.Item(db)

            dbopt.BitDisplayOption = opt.BitDisplayOption.Item(db)

        Catch ex As Exception
            Call err_msg_debug("setup_aqtoptions", ex.Message)
        End Try


    End Sub

    Public Function amend_idms_explain_sql(ByVal sql As String, ByVal acc_plan As String, ByVal acc_code As String) As String
        Dim newsql As String

        ' The plan is substituted first and then the code, into the literal placeholders. Text
        ' without a placeholder is returned unchanged.
        newsql = Replace(sql, "<access_plan>", acc_plan)
        newsql = Replace(newsql, "<access_code>", acc_code)

        amend_idms_explain_sql = newsql
    End Function

    Public Function check_user_date(ByRef reghash As String, Optional ByVal date_key_issued As Boolean = False) As Date

        Dim str As String
        Dim pos As Int32
        Dim cnt As Int32
        Dim ustbid As String

        On Error GoTo errhandler

        ' The default OADate-zero date is the "no date" result for an empty hash, for an
        ' undecodable hash and for any error, because errhandler leaves the value untouched.
        check_user_date = System.DateTime.FromOADate(0)

        If reghash <> "" Then

            ' Issued-date decoding reads characters 1 to 3. The other mode reads characters 5 to 7
            ' and decodes them only when characters 8 to 10 are "NNN".
            If date_key_issued Then

                'the first 3 characters are the date registered
                ustbid = UCase(Mid$(reghash, 1, 3))
            Else

                'the second 3 characters are the date registered
                ustbid = UCase(Mid$(reghash, 5, 3))
            End If


            If UCase(Mid$(reghash, 8, 3)) = "NNN" Or date_key_issued Then

                ' Each letter's 1-based position in REG_ALPHA, minus one, is weighted as a digit.
                ' For example, positions 2, 1 and 1 give 1*676 + 0 + 0 = 676 days. A character
                ' missing from REG_ALPHA has position 0 and counts as -1.
                cnt = CInt((InStr(REG_ALPHA, Mid$(ustbid, 1, 1)) - 1)) * CInt(676) + CInt((CInt(InStr(REG_ALPHA, Mid$(ustbid, 2, 1))) - 1) * SQL_DEFAULT_TXN_ISOLATION) + (CInt(InStr(REG_ALPHA, Mid$(ustbid, 3, 1))) - 1)

                'if date_key_issued base date is 01/01/2000
                'if not date_key_issued is, (for v9 onwards), the date the key was issued.
                'for the moment it is 01/01/2000... same approach as ustb.
                check_user_date = DateAdd(Microsoft.VisualBasic.DateInterval.Day, cnt, CDate("2000-01-01"))

                Exit Function

            End If

        Else
            check_user_date = System.DateTime.FromOADate(0)
        End If

        Exit Function

errhandler:

    End Function

    Public Function check_v9date(ByRef reghash As String) As Boolean
        If reghash = "" Then
            check_v9date = False
            Exit Function
        End If
        ' Decodes the issued date from the first three characters and compares it with a fixed
        ' cutoff. The same pattern is used by the v10 and activation checks, each with its own
        ' cutoff.
        check_v9date = (check_user_date(reghash, True) >= DateSerial(2010, 3, 1))
    End Function

    Public Function check_v10date(ByRef reghash As String) As Boolean
        If reghash = "" Then
            check_v10date = False
            Exit Function
        End If
        check_v10date = (check_user_date(reghash, True) >= DateSerial(2014, 7, 1))
    End Function

    Public Function check_v11date(ByRef reghash As String) As Boolean
        ' Returns False for every input.
        Return False
    End Function

    Public Function check_activation_date(ByRef reghash As String) As Boolean
        If reghash = "" Then
            check_activation_date = False
            Exit Function
        End If
        check_activation_date = (check_user_date(reghash, True) >= DateSerial(2014, 7, 2))
    End Function

    Public Function Is_Licensed_for_this_release(ByRef reghash As String) As Boolean

        ' The current release's license test is the v10 cutoff check.
        Is_Licensed_for_this_release = check_v10date(reghash)

    End Function


    Public Function get_default_directory(ByRef dirtype As String) As String
        Try
            ' The configuration folder sits under the executable's folder, while work files,
            ' queries and batch folders sit under appdir. Any unrecognised code returns the
            ' executable folder itself.
            Select Case dirtype
                Case "c"
                    Return My.Application.Info.DirectoryPath & "\cfg"
                Case "d"
                    Return appdir & "\workfiles"
                Case "q"
                    Return appdir & "\queries"
                Case "j"
                    Return appdir & "\batch"
                Case Else
                    Return My.Application.Info.DirectoryPath

            End Select

        Catch ex As Exception
            Call do_msg("get_default_directory " & dirtype & " " & ex.Message, Nothing)
            get_default_directory = ""
        End Try

    End Function

    Public Function get_driver_from_conn_string(ByRef conn As String) As String


        ' The first pass takes the value after "driver=" up to ";". The second pass keeps only
        ' what lies between the braces around it.
        get_driver_from_conn_string = text_between(conn, "driver=", ";")
        get_driver_from_conn_string = text_between(get_driver_from_conn_string, "{", "}")

    End Function

    Public Sub init_newuser()

        ' With Resume Next, a failure in any step is ignored and setup continues with the next
        ' step.
        On Error Resume Next

        ' Each default folder is stored in the options and also persisted as a setting before the
        ' folders are created. This lets later runs find the paths.
        opt.inidir.value = get_default_directory("c")
        Call Save_Setting(OPTIONS, "CfgDir", opt.inidir.value)

        opt.querydir.value = get_default_directory("q")
        Call Save_Setting(OPTIONS, "QueryDir", opt.querydir.value)

        opt.defdir.value = get_default_directory("d")
        Call Save_Setting(OPTIONS, "DefDir", opt.defdir.value)

        Call Create_Dir_If_Doesnt_Exist(appdir)
        Call Create_Dir_If_Doesnt_Exist(opt.querydir.value)
        Call Create_Dir_If_Doesnt_Exist(opt.defdir.value)

        ' The configuration folder is created only when .cfg files exist beside the executable,
        ' and those files are then moved into it.
        If NumFilesInDir(My.Application.Info.DirectoryPath, "*.cfg") > 0 Then
            Call Create_Dir_If_Doesnt_Exist(opt.inidir.value)
            Call move_files("*.cfg", My.Application.Info.DirectoryPath, opt.inidir.value, 0, True)
        End If

        ' Work files go from the executable folder into the new default work folder. This runs
        ' after that folder has been created above.
        Call copy_workfiles(My.Application.Info.DirectoryPath, opt.defdir.value)


    End Sub


    Public Sub init_v9_upgrade()

        On Error Resume Next

        ' Any error raised while carrying options over is ignored.
        Call set_options_from_v8()

    End Sub


End Module
