' A window that lists SQL statements in a grid, one per row, and runs the checked rows in order
' against db. Rows come from the module-level words array, or from a file or the caller's editor:
' splitup_sql_file cuts the text into statements and passes each one to put_stmt_xg. comrun_Click
' runs each row marked to run through do_sql_new. It writes the elapsed time, result, SQL state,
' Y/N status and row count back into the row, and records Y or N in results_string. Depending on
' the stop option it halts on an error and leaves rowno for comskip_Click. On close,
' results_string is turned into results for the calling administration form.
Imports System.Math
Imports Microsoft.VisualBasic.ControlChars
Imports VB = Microsoft.VisualBasic
Imports Syncfusion.Windows.Forms.Edit

Friend Class dbalog
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Set by Pause. Before running each row, comrun_Click checks it, marks that row Paused, stops
    ''' and clears the flag, so the next Run resumes at the paused row.
    ''' </summary>
    Private sqlpause As Boolean
    ''' <summary>
    ''' Zero-based index of the row comrun_Click last marked Running. It is -1 until a row starts,
    ''' and comskip_Click and the error handler check it is in range before using it.
    ''' </summary>
    Private rowno As Integer
    ''' <summary>
    ''' Count of statements executed since the last reset, shown in the completion message. Run All,
    ''' the start-row box and loadgrid_xg set it back to zero.
    ''' </summary>
    Dim ns As Integer
    Public db As AQTDatabase
    Public dbasql_called As dbasql
    Public queryname As String
    Public queryname_full As String
    Public syntaxonly As Boolean ' run in syntax only mode
    Public smode As String
    Public from_admtab As Boolean
    Public from_admsing As Boolean
    Public from_admmult As Boolean
    Public from_admauth As Boolean
    ''' <summary>
    ''' One character per row present when loadgrid_xg finished, set to spaces there. comrun_Click
    ''' writes Y or N at position row index + 1, and set_results and the admmult caller read it when
    ''' the form closes.
    ''' </summary>
    Private results_string As String
    ''' <summary>
    ''' True only when the form was opened from admtab or admsing (set in Load). It is passed to
    ''' do_sql_new with every statement.
    ''' </summary>
    Private doexec As Boolean
    ''' <summary>
    ''' Failed statements in the current run. When above zero, it adds "(n errors)" to the status
    ''' text.
    ''' </summary>
    Private numerrs As Integer
    ''' <summary>
    ''' Fixed row height (17, set in Load) that rows are forced back to while variable row height is
    ''' off.
    ''' </summary>
    Dim rowHeight As Integer
    Public calling_admtab As admtab
    Public calling_admsing As admsing
    Public calling_admmult As admmult
    Public calling_admauth As admauth
    Public button_id As String = ""
    ''' <summary>
    ''' Result grid handed to do_sql_new with each statement. After each statement it is tested to
    ''' decide whether later results are appended into the same window.
    ''' </summary>
    Dim xg As Xceed.Grid.GridControl
    ''' <summary>
    ''' Becomes True after the first statement whose results can share a window. From then on smode
    ''' is switched to "A" so later statements append to that window.
    ''' </summary>
    Dim appendmode As Boolean
    ''' <summary>
    ''' dbadata form that owns xg once appending starts. Run All and loadgrid_xg clear it.
    ''' </summary>
    Dim f As dbadata
    Dim gridsel As GridSelection
    ''' <summary>
    ''' True while rows are being added. It stops xgLog_CurrentCellChanged from treating those
    ''' changes as selection clicks.
    ''' </summary>
    Dim gridloading As Boolean = False
    ''' <summary>
    ''' When present, it receives the button id, a query name per statement and the elapsed time
    ''' that fills the Elapsed column. loadgrid_xg clears it.
    ''' </summary>
    Public qr As AQTQueryReq
    ''' <summary>
    ''' Created and loaded from the saved export settings on the first Run, then reused. It is
    ''' passed to do_sql_new and to get_data_file_msg.
    ''' </summary>
    Private export_options As ModExport.export_options_type

    ''' <summary>
    ''' Fills the grid for a new session and resets the run state. With appendmode it only appends
    ''' statements from Module1.dbalog_fname and returns at once. Otherwise rows come either from
    ''' the words array or, when dbalog_file or read_sv is set, from the file or from the caller's
    ''' editor. Inside this method appendmode means the parameter, not the field of the same name.
    ''' </summary>
    Public Sub loadgrid_xg(ByVal delim As String, _
        Optional ByRef appendmode As Boolean = False, _
        Optional ByRef read_sv As Boolean = False)

        Try
            Dim i As Integer

            Dim stmp As String

            If appendmode Then
                splitup_sql_file(Module1.dbalog_fname, delim, ToolStripStatusLabel1, comhalt, True)
                Exit Sub
            End If

            ' outseq counts export outputs. finish_run reports export files only when it is above
            ' zero, so it starts each session at zero.
            outseq = 0
            txtsql.Text = ""
            comhalt.Enabled = False
            lblmode.Text = ""

            f = Nothing
            ' The commit radio buttons are set to match the connection's current transaction
            ' state. Checking one raises optcommit_CheckedChanged, which begins or ends a
            ' transaction only when the state differs from the button chosen.
            If Not db Is Nothing Then
                If db.dbobj.InTransaction() Then
                    lblmode.Text = "Transaction mode set"
                End If
                If db.dbobj.InTransaction() Then
                    _optcommit_1.Checked = True
                Else
                    _optcommit_0.Checked = True
                End If
            End If
            sqlpause = False
            comrun.Enabled = True
            ' The default stop option lets failed DROP statements pass without stopping the run.
            _optstop_1.Checked = True 'ignore errors on drops
            chksyntax.CheckState = IIf(syntaxonly, CheckState.Checked, CheckState.Unchecked)
            ns = 0
            numerrs = 0
            ' The columns are built once. Later loads reuse them and only clear the rows.
            If xgLog.Columns.Count = 0 Then
                setup_grid_log()
            End If
            If Not appendmode Then xgLog.DataRows.Clear()
            ' The words array is used only when neither a script file nor the editor is the
            ' source.
            If Not dbalog_file And Not read_sv Then
                gridloading = True
                For i = 1 To words_count
                    Dim b As Boolean = False
                    words(i) = Trim(words(i))
                    ' Trim removes spaces only, so this loop strips leading tabs, CRs and LFs one
                    ' at a time and re-trims after each. For example, a tab, a line feed, a space
                    ' and "select 1" becomes "select 1".
                    Do While Not b
                        b = True
                        stmp = strLeft(words(i), 1)
                        If stmp = vbTab Or stmp = vbCr Or stmp = vbLf Then
                            words(i) = Trim(Mid(words(i), 2))
                            b = False
                        End If
                    Loop
                    ' Entries that are empty after stripping make no row. Every row starts checked
                    ' ("Y") with empty result columns, which menshow_Click treats as not run yet.
                    If Len(words(i)) > 0 Then 'it's a valid row
                        Dim row As Xceed.Grid.DataRow = xgLog.DataRows.AddNew
                        row.Cells(0).Value = "Y"
                        row.Cells(2).Value = words(i).TrimStart
                        row.Cells(3).Value = ""
                        row.Cells(4).Value = ""
                        row.Cells(5).Value = ""
                        row.Cells(6).Value = ""
                        ' Each run-flag cell gets its own click handler, so clicking it toggles
                        ' Y/N through cell_SingleClick.
                        AddHandler CType(row.Cells(0), Xceed.Grid.VisualGridElement).Click, AddressOf cell_SingleClick
                        row.EndEdit()
                        row = Nothing
                    End If
                Next i
                gridloading = False
            Else
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' read_sv reads the statements from the dbasql editor rather than the file. The
                ' caller's status label and abort button show the progress.
                If read_sv Then
                    splitup_sql_file(Module1.dbalog_fname, delim, dbasql_called.statsql, dbasql_called.comabort, , read_sv, dbasql_called.ec)
                Else
                    If Not dbasql_called Is Nothing Then
                        splitup_sql_file(Module1.dbalog_fname, delim, dbasql_called.statsql, dbasql_called.comabort)
                    Else
                        splitup_sql_file(Module1.dbalog_fname, delim, ToolStripStatusLabel1, comhalt)
                    End If
                End If
                ' abort is set by comhalt_Click during the load. It is cleared below so it does
                ' not cancel the next run.
                If abort Then
                    ToolStripStatusLabel1.Text = "Aborted after loading " & xgLog.DataRows.Count.ToString & " statements from file " & Module1.dbalog_fname
                Else

                    ToolStripStatusLabel1.Text = "Loaded " & xgLog.DataRows.Count.ToString & " statements from file " & Module1.dbalog_fname
                End If
                If Not dbasql_called Is Nothing Then
                    dbasql_called.statsql.Text = ToolStripStatusLabel1.Text
                End If

                abort = False
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            End If

            lblmode.Text = "Click on RUN to run your SQL statements"
            ' One space per loaded row, meaning "not run". For example, 4 rows give 4 spaces until
            ' comrun_Click writes Y or N.
            results_string = Space(xgLog.DataRows.Count)

            '7-feb-05 - Some checks on calling procs
            If Module1.dbalog_run Then
                If from_admtab Or from_admsing Or from_admauth Then
                    _optstop_1.Checked = True 'ignore errors on drops
                Else
                    _optstop_2.Checked = True ' i.e. 'No' - don't stop on errors
                End If
                Me.Show()
                comrun_Click(comrun, New System.EventArgs())
            End If

            lblmode.Visible = True
            ' "FP" marks a run that exports its results. comall_Click keeps this mode, and
            ' comrun_Click sets it when a statement reports is_output_stmt.
            If smode = "FP" Then
                lblmode.Text = "Export Data has been specified. You will be prompted for Export options when you run the first query that produces some data"
            End If
            gridloading = False
            qr = Nothing

        Catch ex As System.Exception
            Module1.err_msg_simple("dbalog > loadgrid_xg: ", ex.Message, "")

        End Try
    End Sub
    ''' <summary>
    ''' Adds one statement as a checked grid row and stores the line number l in the Line No column.
    ''' It empties s and sets strpos back to 1 through their references, so the caller's buffer is
    ''' reset for the next statement.
    ''' </summary>
    Public Sub put_stmt_xg(ByRef s As String, _
            ByRef l As Integer, _
            ByRef r As Integer, _
            ByRef strpos As Integer)
        'L      - linecount
        'R      - row number

        On Error GoTo check_err


        gridloading = True

        ' The first statement into an empty grid also builds the columns and installs a numbered
        ' row selector, so rows show their numbers.
        If xgLog.Columns.Count = 0 Then
            setup_grid_log()
            xgLog.RowSelectorPane.Visible = True
            Dim drt As New Xceed.Grid.DataRow(New NumberedRowSelector)
            xgLog.DataRowTemplate = drt

        End If
        Dim row As Xceed.Grid.DataRow = xgLog.DataRows.AddNew
        row.Cells(0).Value = "Y" 'executing this statement
        row.Cells(1).Value = CStr(l) 'line no
        row.Cells(2).Value = s.TrimStart
        row.Cells(3).Value = "" 'state
        row.Cells(4).Value = "" 'result
        AddHandler CType(row.Cells(0), Xceed.Grid.VisualGridElement).Click, AddressOf cell_SingleClick
        row.EndEdit()
        row = Nothing
        gridloading = False

        s = ""
        strpos = 1
        Exit Sub

check_err:

        err_msg_simple("put_stmt", Err.Description, "")

    End Sub
    ''' <summary>
    ''' Removes comments from a whole statement line by line, not only from its start. On any error
    ''' it returns the input unchanged.
    ''' </summary>
    Public Function remove_comments_from_sql(ByRef sql As String) As String
        'Does exactly the same as Module30.remove_comments_from_start_of_sql
        'But this allows single quotes in comments - removing everything after the first white quote
        'In admin/dbscript programs, that isn't a problem since these programs
        'always have white space on each line before the comments start
        On Error GoTo check_err

        Dim sqlnew As String = ""
        Dim sqlstmp As String
        Dim eof As Boolean = False
        Dim p As Integer = 1
        Dim inquo As Boolean = False
        Dim indblquo As Boolean = False

        ' Each line is split on LF and loses a trailing CR. The lines are re-joined with CRLF, so
        ' the output always uses CRLF line ends.
        Do While Not eof
            sqlstmp = get_line(sql, vbLf, p, eof, False, False, False, "", False)
            sqlstmp = remove_last_char(sqlstmp, vbCr)
            'Now remove comments at the end of the line. This allows for single quotes
            sqlstmp = sql_remove_comment(db, sqlstmp, inquo, indblquo)
            sqlnew = concat(sqlnew, sqlstmp, vbCrLf)
        Loop

        remove_comments_from_sql = sqlnew
        Exit Function

check_err:
        remove_comments_from_sql = sql
        err_msg_simple("remove_comments_from_sql", Err.Description, "")


    End Function

    ''' <summary>
    ''' Puts the database name in the title when db is set, and colours the form for db.
    ''' </summary>
    Public Sub set_database()
        Try
            If Not db Is Nothing Then
                Me.Text = db.Name & " - Run Multiple SQL Statements"
            End If
            set_backcolor(Me, db)
        Catch ex As System.Exception
            err_msg_simple("dbalog > set_database: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Turns results_string into results for the adm_sql entries, matched by position: entry i
    ''' reads character i and grid row i - 1. "Y" gives "OK", "N" gives the row's Result text, and a
    ''' space gives "NR". For example, "Y N" gives OK, NR and then the third row's error text. Any
    ''' other character leaves the entry as it was.
    ''' </summary>
    Public Sub set_results()
        Dim i As Short
        Dim res As String
        Try
            For i = 1 To sysadmin.adm_sql_count
                res = Mid(results_string, i, 1)
                If res = "Y" Then
                    sysadmin.adm_sql(i).result = "OK"
                ElseIf res = "N" Then
                    sysadmin.adm_sql(i).result = CStr(xgLog.DataRows(i - 1).Cells(4).Value)
                ElseIf res = " " Then
                    sysadmin.adm_sql(i).result = "NR" 'not run.
                End If
            Next i
        Catch ex As System.Exception
            err_msg_simple("dbalog > set_results: ", ex.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' Column 5 (SQLState) follows opt_log_show_state and column 7 (#Rows) follows
    ''' opt_log_show_num, with the menu ticks kept in step.
    ''' </summary>
    Sub show_cols()
        Try
            xgLog.Columns(5).Visible = opt_log_show_state
            menstate.Checked = opt_log_show_state
            xgLog.Columns(7).Visible = opt_log_show_num
            menrows.Checked = opt_log_show_num
        Catch ex As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Cuts a script into statements and adds each one as a grid row. With read_sv the text comes
    ''' from ec, limited to its selection when there is one. Otherwise the file is read, parameter
    ''' placeholders are replaced, and a delimiter declared in the file overrides delim. It checks
    ''' abort while reading, so the abort button can stop a long load.
    ''' </summary>
    Public Sub splitup_sql_file(ByRef fname As String, ByVal delim As String, ByRef sb As System.Windows.Forms.ToolStripStatusLabel, ByRef ca As System.Windows.Forms.Button, Optional ByRef appendmode As Boolean = False, Optional ByRef read_sv As Boolean = False, Optional ByRef ec As Syncfusion.Windows.Forms.Edit.EditControl = Nothing)
        '--------------------------------------------------------------------------------
        'Routine:   splitup_sql_file
        'Parameters: fname - name of the file
        'delim - delimiter (e.g. ';' so the routine knows where the end of an SQL statement
        'occurs from

        On Error GoTo check_err

        Dim eof As Boolean
        Dim pos As Integer
        Dim eofs As Boolean = False
        Dim strpos As Integer = 0
        Dim fdata As String = ""
        Dim strin As String = ""
        Dim temp_delim As String
        Dim got_delim As Boolean
        Dim parameters_union As Collection
        Dim nxt_str As String = ""

        Dim x1, y1, x2, y2, l2 As Integer
        Dim is_selection As Boolean

        If Not read_sv Then
            sb.Text = "Reading file...."
            'V9 - $PARM
            '--------------------------------------------------------------------------------
            fdata = read_file(fname, 0, False, True, False, True, True, "")

            'Get parameters into an array - this replaces {AQTPARM placeholders with nice names
            fdata = modunicode.get_query_parms(fdata, numparms, parms_desc, parms_value)

            ' A delimiter found in the file wins over the one passed in. If none is found, delim
            ' stays as given.
            temp_delim = sql_get_delim(fdata, db, got_delim) 'try to get delim from file
            If got_delim Then
                delim = temp_delim
            End If
        End If

        eof = False
        pos = 0
        abort = False
        Dim input_row_count As Integer
        If appendmode Then
            input_row_count = xgLog.DataRows.Count
        Else
            input_row_count = 0
        End If
        Dim linecount As Integer = 0
        Dim stmt_line As Integer = 0
        If read_sv Then
            ' A selection counts only if it spans more than one line or has at least 6 characters.
            ' For example, y1 = y2 = 3 with x1 = 4 and x2 = 8 is a 4-character difference, so the
            ' whole editor is used instead.
            is_selection = Not ec.SelectedText = ""
            If is_selection Then
                ec_get_selected_rowcol(ec, y1, y2, x1, x2)
                If y1 = y2 And (x2 - x1) < 6 Then
                    is_selection = False 'not selected more than 5 chars, so ignore it all.
                End If
            End If

            l2 = ec.Lines.Length
            If Not is_selection Then
                y1 = 1
                y2 = l2
                x1 = 1
                x2 = 0
            End If
            linecount = y1 - 1 'first line to execute. Linecount is pointer to number of lines processed so far

            fd_start = 0
        End If

        ' For a file with fd_start above 1, lines up to fd_start are read first. linecount then
        ' starts at fd_start, and the last line read is left in strin for the loop below.
        If Not read_sv And fd_start > 1 Then
            For i As Integer = 1 To fd_start
                strin = get_line(fdata, vbLf, pos, eof, True, False, False, "", False)
                If eof Then
                    Exit For
                End If
            Next
            strin = remove_last_char(strin, vbCr)
            linecount = fd_start
        End If
        ' For the editor source, the editor text split on LF is passed to the statement reader.
        ' Otherwise the collection stays empty.
        parameters_union = New Collection
        If read_sv Then
            parameters_union = splitup_line_coll(ec.Text, vbLf, False, False, False, "", False, False, False, False, False)
        End If
        ' The loop continues after end of file while strin still holds unprocessed text, so the
        ' final statement is not lost.
        Do While Not eof Or Len(strin) > 0
            nxt_str = get_next_sql_stmt_Net(db, fdata, delim, pos, False, eof, ec, l2, strin, linecount, stmt_line, y1, x1, y2, x2, eofs, parameters_union, sb)
            nxt_str = Trim(nxt_str)
            If Len(nxt_str) > 0 Then 'may have blank line at the end of the file
                ' Blank statements, such as trailing blank lines, are skipped. put_stmt_xg empties
                ' nxt_str once the row is added.
                put_stmt_xg(nxt_str, stmt_line, input_row_count, strpos)
            End If
            ' stmt_line becomes the line number recorded for the next statement. It is 0 when no
            ' text is pending.
            If Len(strin) > 0 Then
                stmt_line = linecount
            Else
                stmt_line = 0
            End If

            ' When linecount is a multiple of 100 (0, 100, 200 and so on), the abort button is
            ' enabled, the progress text is updated and DoEvents runs. That lets a click on Abort
            ' set abort, which ends the loop below.
            If linecount Mod 100 = 0 Then
                If Not ca.Enabled Then
                    ca.Enabled = True
                End If
                sb.Text = "Reading SQL statements. " & CStr(linecount) & " lines read so far. Click on Abort to stop."
                System.Windows.Forms.Application.DoEvents()
            End If
            If abort Then
                Exit Do
            End If
        Loop

        ' Because put_stmt_xg clears the string it adds, this adds only statement text that was
        ' not already placed in the grid.
        If Len(nxt_str) > 0 Then
            put_stmt_xg(nxt_str, stmt_line, input_row_count, strpos)
        End If

        SetRowSelectorWidth(xgLog)

        ' The final count covers every row in the grid, including rows that were there before an
        ' append.
        sb.Text = format_word("statement", xgLog.DataRows.Count, False) & " loaded"
        ca.Enabled = False

        Exit Sub

check_err:
        err_msg_simple("splitup_sql_file", Err.Description, "")

    End Sub
    Private Sub cmdMore_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMore.Click

        Try

            menerrcodes_Click(menerrcodes, New System.EventArgs())

        Catch ex As System.Exception

        End Try

    End Sub
    ''' <summary>
    ''' Checks every visible row and resets the error and statement counters and the appending state
    ''' for a fresh run. An export mode ("FP") is kept; any other mode becomes single statement
    ''' ("S").
    ''' </summary>
    Private Sub comall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comall.Click
        Try

            Dim i As Integer
            For i = 0 To xgLog.DataRows.Count - 1
                If xgLog.DataRows(i).Visible Then
                    xgLog.DataRows(i).Cells(0).Value = "Y"
                End If
            Next i
            outseq = 0
            appendmode = False
            numerrs = 0
            ns = 0
            f = Nothing
            If smode <> "FP" Then 'if doing export print
                smode = "S"
            End If

        Catch ex As System.Exception
            err_msg_simple("dbalog > comall_Click: ", ex.Message, "")
        End Try
    End Sub
    Private Sub comexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexit.Click, menexit.Click


        Me.Close()
    End Sub
    ''' <summary>
    ''' abort stops the loops in splitup_sql_file. AbortQuery is passed comhalt.Tag for a query
    ''' already running.
    ''' </summary>
    Private Sub comhalt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhalt.Click
        ' halt further processing
        abort = True
        Database.AbortQuery(db, CStr(comhalt.Tag))
    End Sub
    ''' <summary>
    ''' Only visible rows change, so a filtered view unchecks just the rows shown.
    ''' </summary>
    Private Sub comnone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comnone.Click
        ' turn off all checkboxes
        Try

            Dim i As Integer
            For i = 0 To xgLog.DataRows.Count - 1
                If xgLog.DataRows(i).Visible Then
                    xgLog.DataRows(i).Cells(0).Value = "N"
                End If
            Next i
        Catch

        End Try

    End Sub
    ''' <summary>
    ''' The flag takes effect only when comrun_Click reaches its next row. The statement already
    ''' running finishes first.
    ''' </summary>
    Private Sub compause_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles compause.Click
        Try

            sqlpause = True
            comexit.Enabled = True
        Catch ex As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' A row left as "Error" starts with E, which comrun_Click runs again, so Retry re-executes the
    ''' failed statement as it now stands.
    ''' </summary>
    Private Sub comret_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comret.Click
        ' retry the same query again
        Try

            comrun.Enabled = True
            comrun_Click(comrun, New System.EventArgs())
        Catch ex As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs every row whose run flag starts with Y, P or E, in grid order. Rows marked "Completed",
    ''' "Skipped", "Running" or "N" are passed over. That is how Retry, Skip and resume after Pause
    ''' continue from the right row.
    ''' </summary>
    Private Sub comrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrun.Click

        Dim numrows As Integer
        Dim chk As String
        Dim s As String
        Dim db_for_query As AQTDatabase
        Dim msg As String
        Dim sql_to_execute, sql_run, temps, rowstr, linestr As String
        Dim lineno As Integer
        Dim sql_ok As Boolean

        On Error GoTo check_err
        ' rowno starts at -1 so the error handler and Skip can tell that no row has started yet.
        rowno = -1
        comskip.Visible = False
        lblmode.Visible = False
        compause.Enabled = True
        comexit.Enabled = False
        Module1.gotparms = False
        is_output_stmt = False 'V1 run statement.

        appendmode = False
        ' While the run is going, Enter presses Pause. finish_run gives Enter back to Run.
        AcceptButton = compause
        Dim f1 As Form = Nothing
        msg = ""
        rowstr = ""
        Dim errmsg As String = ""
        If Not qr Is Nothing Then
            qr.button_id = button_id
        End If
        ' Export options are loaded only once per form and kept for later runs.
        If export_options Is Nothing Then
            export_options = New ModExport.export_options_type(False)
            export_options.GetSavedOptions(False)
        End If

        For row_index As Integer = 0 To xgLog.DataRows.Count - 1
            s = Microsoft.VisualBasic.Left(CStr(xgLog.DataRows(row_index).Cells(0).Value), 1) 'might be 'R
            If s = "Y" Or s = "P" Or s = "E" Then
                ' row_index is zero-based, so the first statement shows as "Running statement 0 of
                ' n".
                ToolStripStatusLabel1.Text = "Running statement " & row_index.ToString & " of " & xgLog.DataRows.Count.ToString & msg

                xgLog.DataRows(row_index).Cells(0).Value = "Running"
                rowno = row_index
                ' The pause takes effect here, after the row is marked Running and before anything
                ' executes. The row is left as "Paused", so the next Run starts with it.
                If sqlpause Then
                    sqlpause = False
                    lblmode.Text = "Processing paused. Hit Run to continue"
                    ToolStripStatusLabel1.Text = lblmode.Text
                    lblmode.Visible = True

                    xgLog.DataRows(row_index).Cells(0).Value = "Paused"
                    GoTo finish_run
                End If
                ' Only visible rows become the current row, which scrolls them into view and lets
                ' the user scroll once several statements are done.
                If xgLog.DataRows(row_index).Visible Then
                    xgLog.CurrentRow = xgLog.DataRows(row_index) 'need to do this so we can use the scroll bars when we've completed multiple statements
                    xgLog.CurrentRow.BringIntoView()
                End If

                xgLog.SelectedRows.Clear()
                xgLog.SelectedRows.Add(xgLog.DataRows(row_index))

                ' The line number stored with the row moves the caller's editor to that statement.
                ' Text that is not a number leaves the editor where it is.
                If Not dbasql_called Is Nothing Then
                    'double check that the line no is still valid and positions cursor on that line.
                    linestr = CStr(xgLog.DataRows(row_index).Cells(1).Value)
                    If IsNumeric(linestr) Then
                        lineno = CInt(Val(linestr))
                        dbasql_called.ec.GoTo(lineno)
                    End If
                End If
                sql_to_execute = CStr(xgLog.DataRows(row_index).Cells(2).Value)
                txtsql.Text = sql_to_execute
                lblerr.Text = ""

                'figure out the actual name of the query to display on log files
                If queryname <> "" Then
                    ' Each statement is logged under the query name followed by its row index, for
                    ' example "myquery(2)". Without a query name the log name is empty.
                    temps = queryname & "(" & CStr(row_index) & ")"
                Else
                    temps = ""
                End If

                'dbadata needs to be told about database changes etc
                If Not Microsoft.VisualBasic.Left(smode, 1) = "F" Then
                    ' Unless exporting ("F..."), a single-statement mode "S" is run as "T". Once
                    ' appending has started the mode becomes "A", but it falls back to "S" when
                    ' there is no result grid to append to.
                    If smode = "S" Then 'single stmnt
                        smode = "T"
                    End If
                    If appendmode Then
                        smode = "A"
                    End If
                    If smode = "A" And xg Is Nothing Then
                        smode = "S"
                    End If

                End If

                SQLHistory.runfrom = "Script"

                'reset gotparms so we prompt for parameters again if necessary (used in dbasql.vb)
                If chkparms.CheckState = CheckState.Checked Then
                    ' With the prompt box checked, parameters are asked for again for every
                    ' statement.
                    Module1.gotparms = False
                End If

                ' Cleared so only a database returned by this statement can trigger the switch
                ' below.
                db_for_query = Nothing
                'strip out comments from the start of the statement (not needed for ddls as done in the calling routine.
                'but for ad hoc queries?
                If opt.remove_comments(db) And Not from_admsing Then
                    ' The remove-comments option strips comments anywhere in the statement, except
                    ' for admsing runs. Otherwise only leading comments are removed, unless the
                    ' option to keep them is on. Admin callers always have leading comments
                    ' removed.
                    sql_run = remove_comments_from_sql(sql_to_execute) 'take out comments in middle of query, in addition to the start.
                Else
                    If Not opt.sql_retain_comments_at_top(db) Or from_admsing Or from_admtab Or from_admauth Or from_admmult Then
                        'Remove comments if sql_retain_comments_at_top(db) set to No on Options .. OToption, but for administrator, 
                        'you must remove the comments, otherwise the adm_sql_xxxx_ins won't work.
                        sql_run = remove_comments_from_start_of_sql(sql_to_execute)
                    Else
                        sql_run = sql_to_execute
                    End If
                End If

                'do sql & display the info
                '-------------------------------------------------------------------
                errmsg = ""
                ' The Elapsed, Result and SQLState cells are cleared before the run, so a failure
                ' leaves no stale values. DoEvents repaints the row.
                xgLog.DataRows(row_index).Cells(3).Value = "" 'state column
                xgLog.DataRows(row_index).Cells(4).Value = "" 'result column error msg
                xgLog.DataRows(row_index).Cells(5).Value = "" 'state column
                System.Windows.Forms.Application.DoEvents()

                ' An empty statement, for example one made only of comments, is not sent. It
                ' counts as success with "No SQL statement" and zero rows.
                If Len(sql_run) > 0 Then
                    ' do_sql_new runs the statement with the form's mode, grid, syntax-only
                    ' setting and history option. It returns success, the result text, rows, any
                    ' error message and possibly a different database.
                    If Not qr Is Nothing Then
                        qr.queryname = temps
                        qr.querytime = "" 'now
                    End If
                    'do own sql.. dbadata isn't called from here.
                    do_sql_new(db, sql_run, _
                        opt.maxrows(db), opt.maxcol(db), xg, _
                        smode, sql_ok, rowstr, numrows, False, _
                        ToolStripStatusLabel1, comhalt, Nothing, _
                        Module1.gotparms, _
                        chksyntax.CheckState = System.Windows.Forms.CheckState.Checked, _
                        False, False, True, Nothing, f, _
                        False, False, _
                        1, doexec, _
                        1, opt.hist_inc_script(db), _
                        False, False, False, _
                        True, False, False, _
                        from_admsing, Nothing, False, True, _
                        db_for_query, "", Nothing, Nothing, Nothing, Nothing, qr, _
                        errmsg, export_options
                         )

                Else
                    sql_ok = True
                    errmsg = ""
                    rowstr = "No SQL statement"
                    sqlexec_numrows = 0
                    If Not qr Is Nothing Then qr.elap = 0
                End If

                ' A statement such as USE can move the session to another database. The form then
                ' takes it over, retitles and recolours itself, and reports the change when it
                ' succeeded.
                If Not db_for_query Is Nothing And Not Equals(db, db_for_query) Then
                    'database changed due to use command.
                    db = db_for_query
                    set_database()
                    If sql_ok Then
                        rowstr = "Database changed to " & db.Name
                    End If
                End If
                'the following does alright for multiple statements with different SQL and with no errors
                'but of course results don't wrap up properly.. so it's OK-ish.
                If Not xg Is Nothing And opt.mult_same_window2(db) And Not appendmode And Not opt.grid_format(db) Then
                    appendmode = True
                    f1 = xg.FindForm()
                    If TypeOf f1 Is dbadata Then
                        f = CType(f1, dbadata)
                    End If
                End If
                ' A statement that set is_output_stmt switches the rest of the run to export mode.
                If is_output_stmt Then
                    smode = "FP"
                End If
                ns = ns + 1
                'grid update (only if this was executed as opposed to failing validation
                xgLog.DataRows(row_index).Cells(4).Value = rowstr
                ' Columns 4 to 7 hold the result text, the error message (SQLState column), Y/N
                ' status and the row count. menshow_Click filters on the status and row-count
                ' columns.
                xgLog.DataRows(row_index).Cells(5).Value = errmsg
                xgLog.DataRows(row_index).Cells(6).Value = IIf(sql_ok, "Y", "N") 'status column
                xgLog.DataRows(row_index).Cells(7).Value = sqlexec_numrows.ToString '#rows
                lblerr.Text = rowstr
                If Not qr Is Nothing Then
                    ' The Elapsed column shows qr.elap to two decimals, for example 1.5 as "1.50".
                    ' It is filled only when qr is set.
                    xgLog.DataRows(row_index).Cells(3).Value = qr.elap.ToString("F2") 'time taken
                End If
                ' "Completed" starts with C, so a later Run skips this row unless it is checked
                ' again.
                xgLog.DataRows(row_index).Cells(0).Value = "Completed"
                System.Windows.Forms.Application.DoEvents()

                If sql_ok Then
                    ' Rows beyond the length of results_string, such as rows appended after
                    ' loadgrid_xg, are not recorded there. With 3 loaded rows, row index 3 is
                    ' skipped.
                    If row_index < Len(results_string) Then
                        Mid(results_string, row_index + 1, 1) = "Y"
                    End If
                Else
                    If row_index < Len(results_string) Then
                        Mid(results_string, row_index + 1, 1) = "N"
                    End If
                    ' Every failure counts, even when the run goes on past it.
                    numerrs = numerrs + 1
                    If numerrs > 0 Then
                        msg = " (" & CStr(numerrs) & " errors)"
                    End If

                    ' "No" on the stop option continues past every failure.
                    If _optstop_2.Checked Then 'No, don't stop
                        Continue For 'carry on
                    End If
                    'see if we are to carry on processing
                    chk = Trim(ModString.remove_comments(sql_to_execute, False))
                    ' With "ignore errors on drops", a failed statement whose text without
                    ' comments begins with "drop " is passed over. Both branches below continue
                    ' the run.
                    If _optstop_1.Checked And chk.StartsWith("drop ", StringComparison.OrdinalIgnoreCase) Then
                        'yes - if drop command
                        'still need to check that the next char is a space, tab or cr (so that the VB substring works)
                        If Mid(sql_to_execute, 5, 1) = " " Or Mid(sql_to_execute, 5, 1) = vbTab Then
                            Continue For 'ok
                        End If
                        Continue For
                    End If
                    If opt_errcodes <> "" Then
                        ' Any failure whose error message appears in the saved error-code list is
                        ' passed over. An empty error message matches too, because InStr returns 1
                        ' for an empty search string.
                        If InStr(opt_errcodes, errmsg) > 0 Then
                            Continue For
                        End If
                    End If
                    'display error message and set button status
                    xgLog.DataRows(row_index).Cells(0).Value = "Error"
                    ' The run stops at this row as "Error", with the Skip button shown. Skip marks
                    ' it "Skipped" and Run retries it.
                    lblmode.Text = "Processing stopped. Click on SKIP to bypass this statement, or amend it and click on RUN"
                    lblmode.Visible = True
                    ToolStripStatusLabel1.Text = lblmode.Text
                    comskip.Visible = True
                    GoTo finish_run

                End If
            End If
            'Row selectors get messed up with the col move.
            SetRowSelectorWidth(xgLog)

        Next row_index
        ' Reached only when every row has been visited, so paused or stopped runs keep their own
        ' status text.
        ToolStripStatusLabel1.Text = "Completed processing " & CStr(ns) & " statements" & msg
        ' If results were appended into one window, that window is shown and brought to the front
        ' at the end.
        If appendmode And Not f1 Is Nothing Then
            f1.Show()
            f1.Activate()
        End If

' Shared end for completion, pause and error stop. It re-enables Exit and, when exports were
' written, reports the data files.
finish_run:

        compause.Enabled = False
        comexit.Enabled = True

        ' output buttons
        AcceptButton = comrun
        If outseq > 0 Then
            get_data_file_msg(export_options)
        End If

        ' Errors from here on are ignored so Activate cannot re-enter the handler.
        On Error Resume Next
        Activate()
        Exit Sub

' An unexpected error ends the run. The row still marked Running becomes "Error", so Retry and
' Skip can act on it.
check_err:
        err_msg_simple("dbalog_run", Err.Description, "")
        If rowno >= 0 And rowno < xgLog.DataRows.Count Then
            If CStr(xgLog.DataRows(rowno).Cells(0).Value) = "Running" Then
                xgLog.DataRows(rowno).Cells(0).Value = "Error"
            End If
        End If
        compause.Enabled = False
        comexit.Enabled = True
        AcceptButton = comrun

    End Sub

    Private Sub comskip_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comskip.Click
        ' function to skip query if error is encountered, and to go to next one


        Try
            If rowno < 0 Or rowno >= xgLog.DataRows.Count Then Exit Sub

            ' comrun_Click records each row it marks Running in rowno, so after a stop this
            ' is the failed row. "Skipped" begins with S, so the rerun below passes it over.
            xgLog.DataRows(rowno).Cells(0).Value = "Skipped"

            comrun.Enabled = True
            comrun_Click(comrun, New System.EventArgs())

        Catch ex As System.Exception
            err_msg_simple("dbalog > comskip_Click: ", ex.Message, "")

        End Try
    End Sub

    ''' <summary>
    ''' Sets up the form and the grid, restores the saved column widths, and starts grid selection
    ''' tracking. The start box is set to 1 when rows exist, and the options come from saved
    ''' settings.
    ''' </summary>
    Private Sub dbalog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo check_err

        Dim xres As String

        initialise_form(Me, False)

        set_database()  'set form name

        ' Restores the window position saved under "RunMultiple". FormClosed saves it back.
        window_setpos_simple(Me, 3, 29, "RunMultiple", True, False, 0, 0, 0, 0, False)

        If xgLog.Columns.Count = 0 Then
            setup_grid_log()
        End If

        rowHeight = 17
        'set grid sizes
        'default widths if not in registry
        xres = Module2.Get_Setting("Screen Positions V9", "RunMultipleWidths", "", False, False)

        ' Column widths come from the "RunMultipleWidths" setting. FormClosed writes it again from
        ' the current grid.
        grid_set_colwidths(xgLog, xres)

        ' Setting the start box raises txtstart_TextChanged. With "1" it ends up checking every
        ' visible row. The height handler keeps rows at rowHeight.
        If xgLog.DataRows.Count > 0 Then
            AddHandler CType(xgLog.DataRowTemplate, Xceed.Grid.Row).HeightChanged, AddressOf DataRowTemplate_HeightChanged
            txtstart.Text = "1" 'if there are stmnts to execute, start from stmt 1
        End If

        gridsel = New GridSelection(False)
        gridsel.SetGrid(xgLog)
        gridsel.StartSel()

        _menshow_0.Checked = True 'show all
        outseq = 0 'initialising a new session
        chkparms.CheckState = opt_always_prompt
        menblank.Checked = opt_script_blank
        _menscript_0.Enabled = Not (dbasql_called Is Nothing)
        show_cols()
        ' The error-code list is read from settings only once, then kept in opt_errcodes and
        ' got_errcodes.
        If Not got_errcodes Then
            opt_errcodes = Module2.Get_Setting("Options", "ErrCodes", "", False, False)
            got_errcodes = True
        End If
        doexec = from_admtab Or from_admsing
        Exit Sub
check_err:
        err_msg_simple("Form_Load", Err.Description, "")

    End Sub
    ''' <summary>
    ''' Rebuilds the eight log columns, in order: Run?, Line No, Statement, Elapsed, Result,
    ''' SQLState, Status, #Rows. Other code reaches the cells by these positions, so the order must
    ''' stay as it is. Sorting is turned off so row order stays the run order.
    ''' </summary>
    Public Sub setup_grid_log()
        Try
            xgLog.Columns.Clear()
            grid_setup_xg(xgLog, True, True, "simple")

            grid_setcols_xg(xgLog, "Run?,Line No,Statement,Elapsed,Result,SQLState,Status,#Rows", "70,70,300,70,250,70,100,70,70,70", False, "", "", "", True, "", False, "")
            ColumnManagerRow1.AllowSort = False
            xgLog.RowSelectorPane.Visible = True 'otherwise we cannot see row numbers.
            Grid_Add_Numbers(xgLog)
            'Stmt length can be very large
            xgLog.Trimming = System.Drawing.StringTrimming.EllipsisCharacter
            ' Status and #Rows start hidden. show_cols can show #Rows again, and the filters still
            ' read Status while it is hidden.
            With xgLog 'status and #rows not needed so don't display
                .Columns(6).Visible = False
                .Columns(7).Visible = False
            End With
        Catch ex As System.Exception
            err_msg_simple("dbalog > setup_grid_log: ", ex.Message, "")

        End Try

    End Sub
    ''' <summary>
    ''' Sets abort so any load loop stops, and saves the parameter-prompt choice. It warns if rows
    ''' were updated inside an open transaction, then passes results back to the admin form that
    ''' opened this one. Errors are ignored so the close always completes.
    ''' </summary>
    Private Sub dbalog_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        On Error Resume Next

        abort = True
        sqlpause = False

        opt_always_prompt = chkparms.CheckState

        dbalog_fname = ""

        If Not dbasql_called Is Nothing Then
            dbasql_called.setmode()
        End If

        ' The warning appears only when the prompt option is on, a transaction is open and rows
        ' have been updated.
        If Not db Is Nothing And opt.prompt_tran.value Then
            If db.dbobj.InTransaction() And db.dbobj.NumRowsUpdated Then
                Const EXCL As Short = 4
                MsgBox(do_msg(EXCL, db))
            End If
        End If

        ' Admtab, admsing and admauth callers get results through set_results, while admmult gets
        ' the raw results_string. The flags are then cleared so a later use of the form does not
        ' report back again.
        If from_admtab Or from_admsing Or from_admauth Then
            'administrator.. set the results for the associated administrator table
            'first get the results
            set_results()
            If from_admtab Then
                calling_admtab.process_results()
            End If
            If from_admsing Then
                calling_admsing.process_results()
            End If
            If from_admauth Then
                calling_admauth.process_results()
            End If

        End If
        If from_admmult Then
            'administrator.. set the results for the associated administrator table
            'first get the results
            calling_admmult.process_results(results_string)
        End If

        from_admtab = False
        from_admsing = False
        from_admauth = False
        from_admmult = False

        ' A window reduced to 100 pixels high or less does not overwrite the saved position.
        If Me.Height > 100 Then
            window_savepos_simple(Me, 3, 29, False, 0, 0)
        End If
        Module2.Save_Setting("Screen Positions V9", "RunMultipleWidths", grid_save_colwidths(xgLog), False, False, False)
    End Sub

    ''' <summary>
    ''' Only flips the option and its tick. Copy_Script reads opt_script_blank when it builds the
    ''' script.
    ''' </summary>
    Public Sub menblank_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menblank.Click
        ' function toggle the status of including a blank line between statements when copying

        Try

            opt_script_blank = Not opt_script_blank
            menblank.Checked = opt_script_blank
        Catch ex As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' A non-empty return from db_commit signals a failure, and the message shown is
    ''' Module1.errmsg. menroll_Click does the same with db_rollback.
    ''' </summary>
    Private Sub mencomm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencomm.Click

        Try
            If Len(Database.db_commit(db, True, True)) > 0 Then
                ToolStripStatusLabel1.Text = Module1.errmsg
            End If
        Catch ex As System.Exception

        End Try
    End Sub
    ''' <summary>
    ''' Copies the whole log grid. mencop_Click passes gridsel so that only the selection is copied.
    ''' </summary>
    Public Sub mencopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencopy.Click
        'Copy here always uses the clipboard 

        Try

            do_copy_new_xg(xgLog, ToolStripStatusLabel1, Me, False, Nothing, False, False, False, False)
        Catch
        End Try
    End Sub
    Public Sub menerrcodes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menerrcodes.Click

        Try
            dbalogcode.ShowDialog()
        Catch ex As System.Exception

        End Try
    End Sub
    Public Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try

            sqlpause = False
            Me.Close()
        Catch ex As System.Exception

        End Try
    End Sub
    Public Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click

        Try
            show_help(250)
        Catch

        End Try
    End Sub
    Public Sub menprintg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menprint.Click
        Try

            Grid_Print(xgLog)

        Catch ex As System.Exception
            err_msg_simple("dbalog > menprintg_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub menroll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menroll.Click
        Try

            If Len(Database.db_rollback(db, True, True)) > 0 Then
                ToolStripStatusLabel1.Text = Module1.errmsg
            End If
        Catch ex As System.Exception

        End Try
    End Sub
    Public Sub menrows_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrows.Click
        Try

            opt_log_show_num = Not opt_log_show_num
            show_cols()
        Catch

        End Try
    End Sub
    Public Sub menrunsql_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrunsql.Click
        Try

            comrun_Click(comrun, New System.EventArgs())
        Catch

        End Try
    End Sub
    Public Sub menscript_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' copy the script back into the SQL run window

    End Sub
    Public Sub mensellall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensellall.Click
        Try

            gridsel.SelectAll()
        Catch ex As System.Exception
            err_msg_simple("dablog > mensellall_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Filters rows by outcome. Index 0 shows all, 1 shows Status "N", 2 shows Status "Y", 3 shows
    ''' empty Status (never run since loading) and 4 shows #Rows "0". Hidden rows are left alone by
    ''' Run All, None, the start box and Copy_Script.
    ''' </summary>
    Public Sub menshow_Click(ByVal index As Integer)
        ' function to show certain errors only
        On Error GoTo check_err
        Dim v As String = ""
        'V9 - move managed - old code didn't really work anyway.
        Select Case index
            Case 0 ' show all
                Dim r As Xceed.Grid.DataRow
                For Each r In xgLog.DataRows
                    r.Visible = True 'show all
                Next
            Case 1 ' show failed
                Dim r As Xceed.Grid.DataRow
                For Each r In xgLog.DataRows
                    If CType(r, Xceed.Grid.CellRow).Cells(6).Value <> "N" Then
                        r.Visible = False
                    Else
                        r.Visible = True
                    End If
                Next
            Case 2 ' show successes
                Dim r As Xceed.Grid.DataRow
                For Each r In xgLog.DataRows
                    If CType(r, Xceed.Grid.CellRow).Cells(6).Value <> "Y" Then
                        r.Visible = False
                    Else
                        r.Visible = True
                    End If
                Next
            Case 3 ' show not run yet
                Dim r As Xceed.Grid.DataRow
                For Each r In xgLog.DataRows
                    If CType(r, Xceed.Grid.CellRow).Cells(6).Value <> "" Then
                        r.Visible = False
                    Else
                        r.Visible = True
                    End If
                Next
            Case 4 ' show affected zero rows
                Dim r As Xceed.Grid.DataRow
                For Each r In xgLog.DataRows
                    If CType(r, Xceed.Grid.CellRow).Cells(7).Value <> "0" Then
                        r.Visible = False
                    Else
                        r.Visible = True
                    End If
                Next
        End Select
        ' The menu tick follows the filter chosen.
        menshowClick(index)
        Exit Sub
check_err:
        err_msg_simple("menshow", Err.Description, "")
    End Sub
    Public Sub menshowClick(ByVal i As Integer)
        Try

            _menshow_0.Checked = False
            _menshow_1.Checked = False
            _menshow_2.Checked = False
            _menshow_3.Checked = False
            _menshow_4.Checked = False
            Select Case i ' show all
                Case 0
                    _menshow_0.Checked = True ' show all
                Case 1
                    _menshow_1.Checked = True ' show failed
                Case 2
                    _menshow_2.Checked = True ' show successes
                Case 3
                    _menshow_3.Checked = True ' show not run yet
                Case 4
                    _menshow_4.Checked = True ' show affected zero rows
            End Select
        Catch ex As System.Exception

        End Try
    End Sub
    Public Sub menstate_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menstate.Click
        Try

            opt_log_show_state = Not opt_log_show_state
            show_cols()
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' On, rows wrap and may grow up to 100 pixels, and the handler that pins their height is
    ''' removed. Off, every row is put back to rowHeight and the handler is added again.
    ''' </summary>
    Public Sub menvar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menvar.Click
        Try

            menvar.Checked = Not menvar.Checked
            If menvar.CheckState <> System.Windows.Forms.CheckState.Unchecked Then
                CType(xgLog.DataRowTemplate, Xceed.Grid.Row).MaxHeight = 100
                CType(xgLog.DataRowTemplate, Xceed.Grid.GridElement).WordWrap = True
                RemoveHandler CType(xgLog.DataRowTemplate, Xceed.Grid.Row).HeightChanged, AddressOf DataRowTemplate_HeightChanged
            Else
                For Each r As Xceed.Grid.DataRow In xgLog.DataRows
                    r.Height = rowHeight
                Next
                AddHandler CType(xgLog.DataRowTemplate, Xceed.Grid.Row).HeightChanged, AddressOf DataRowTemplate_HeightChanged
                CType(xgLog.DataRowTemplate, Xceed.Grid.GridElement).WordWrap = False
            End If
        Catch ex As System.Exception
            err_msg_simple("dablog > menvar_Click: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Any height change made while the handler is attached is undone, so rows stay at rowHeight.
    ''' </summary>
    Private Sub DataRowTemplate_HeightChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            CType(sender, Xceed.Grid.DataRow).Height = rowHeight
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Index 0 is auto-commit (no transaction) and index 1 is transaction mode. It starts or ends a
    ''' transaction on db only when the current state differs, and shows Commit and Rollback only in
    ''' transaction mode.
    ''' </summary>
    Private Sub optcommit_CheckedChanged(ByVal Checked As Boolean, ByVal index As Integer)
        ' auto commit options (on or off)


        If Not Checked Then
            ' Both radio buttons raise CheckedChanged when the choice moves, so the unchecked one
            ' is ignored.
            Exit Sub
        End If

        On Error GoTo check_err
        mencomm.Visible = (index = 1)
        menroll.Visible = (index = 1)
        ' With no database, only the menus change.
        If db Is Nothing Then Exit Sub


        If index = 0 Then
            If db.dbobj.InTransaction() Then
                If Len(Database.db_trans(db, False, True)) > 0 Then
                    ToolStripStatusLabel1.Text = Module1.errmsg
                Else
                    ToolStripStatusLabel1.Text = "Transaction mode switched off"
                End If
            End If
        Else
            ' A txn_capable of 0 means no transactions. The choice goes back to auto-commit, which
            ' raises this handler again for index 0.
            If db.txn_capable = 0 Then
                MsgBox("Your database does not support transactions. Option ignored.")
                _optcommit_0.Checked = True
                Exit Sub
            End If
            ' Not binds tighter than And, so this tests whether the 2 bit of txn_capable is clear.
            ' If it is, the warning is shown.
            If Not db.txn_capable And 2 Then
                MsgBox("Warning: you can only run Data Manipulation statements (Update/Delete/Insert) if you have Auto Commit Off")
            End If
            If Not db.dbobj.InTransaction() Then
                If Len(Database.db_trans(db, True, True)) > 0 Then
                    ToolStripStatusLabel1.Text = Module1.errmsg
                Else
                    ToolStripStatusLabel1.Text = "Transaction mode switched on"
                End If
            End If
        End If

        If index = 0 Then
            _optcommit_0.Checked = True
        Else
            _optcommit_1.Checked = True
        End If

        ' The label reports the transaction state actually found on the connection after the
        ' switch, not only the button chosen.
        lblmode.Text = "Transaction mode "

        If db.dbobj.InTransaction() Then
            lblmode.Text = lblmode.Text & "set"
        Else
            lblmode.Text = lblmode.Text & "switched off"

        End If

        Exit Sub
check_err:
        err_msg_simple("optcommit_Click", Err.Description, "")

    End Sub
    Private Sub pictdiv_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
    End Sub
    Private Sub pictdiv2_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
    End Sub
    ''' <summary>
    ''' Toggles only cells in the Run? column. A "Y" becomes "N", and any other value, such as
    ''' "Completed" or "Error", becomes "Y", so the row runs again.
    ''' </summary>
    Private Sub cell_SingleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            If xgLog.Columns(xgLog.Columns.IndexOf(xgLog.CurrentColumn)).Index = 0 Then
                If CType(sender, Xceed.Grid.Cell).Value = "Y" Then
                    xgLog.CurrentCell.Value = "N"
                Else
                    xgLog.CurrentCell.Value = "Y"
                End If
            End If
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' A shift-click extends the grid selection from its anchor, and any other click starts a new
    ''' one. Changes made while loading are ignored.
    ''' </summary>
    Private Sub xgLog_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgLog.CurrentCellChanged

        If gridloading Then Exit Sub
        If xgLog.CurrentCell Is Nothing Then Exit Sub
        If Not gridsel Is Nothing Then
            If My.Computer.Keyboard.ShiftKeyDown Then
                gridsel.EndSelection()
            Else
                gridsel.StartSel()
            End If
        End If

    End Sub
    ''' <summary>
    ''' Shows the current row's statement and result below the grid, and moves the caller's editor
    ''' to the row's line when it is above 0. Setting txtsql raises txtsql_TextChanged, which writes
    ''' the same text back.
    ''' </summary>
    Private Sub xgLog_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgLog.CurrentRowChanged

        Try
            If xgLog.DataRows.Count < 1 Then Exit Sub
            If xgLog.CurrentRow Is Nothing Then Exit Sub
            Dim l As Integer = xgLog.DataRows.IndexOf(CType(xgLog.CurrentRow, Xceed.Grid.DataRow))

            txtsql.Text = xgLog.DataRows(l).Cells(2).Value.ToString
            lblerr.Text = xgLog.DataRows(l).Cells(4).Value.ToString
            If Not dbasql_called Is Nothing Then
                Dim sp As Integer
                ' Val gives 0 for an empty or non-numeric line, so such rows do not move the
                ' editor.
                sp = CInt(Val(xgLog.DataRows(l).Cells(1).Value))
                If sp > 0 Then
                    dbasql_called.ec.GoTo(sp)

                End If
            End If
        Catch ex As System.Exception
            err_msg_simple("dablog > xgLog_CurrentRowChanged: ", ex.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' Edits in the statement box are written straight into the current row. The next Run executes
    ''' the edited text.
    ''' </summary>
    Private Sub txtsql_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsql.TextChanged

        Try
            ' IndexOf runs before the null check. A missing current row raises an error that the
            ' empty Catch absorbs.
            Dim l As Integer = xgLog.DataRows.IndexOf(CType(xgLog.CurrentRow, Xceed.Grid.DataRow))
            If Not xgLog.CurrentRow Is Nothing Then
                xgLog.DataRows(l).Cells(2).Value = txtsql.Text
            End If
        Catch
        End Try

    End Sub
    Private Sub txtsql_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsql.Click

        ToolStripStatusLabel1.Text = "Double-click for a larger editing window"
    End Sub
    ''' <summary>
    ''' The detail dialog gets its text through the shared txtdetail variable. The text comes back
    ''' the same way, and setting txtsql writes it into the row.
    ''' </summary>
    Private Sub txtsql_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsql.DoubleClick
        '  big screen

        Try

            txtdetail = txtsql.Text
            dbatxtdetail.ShowDialog()
            txtsql.Text = txtdetail

        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Makes the typed row number the first to run. Visible rows before it are unchecked and
    ''' visible rows from it onward are checked. Non-numbers and 0 change nothing, and values above
    ''' the row count are lowered to it, which raises this handler again.
    ''' </summary>
    Private Sub txtstart_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtstart.TextChanged

        ' function to select the starting query in the list, if not the first one
        Dim i As Integer

        On Error GoTo check_err

        If Not IsNumeric(txtstart.Text) Then Exit Sub
        If Val(txtstart.Text) > xgLog.DataRows.Count Then
            txtstart.Text = xgLog.DataRows.Count.ToString
        End If
        Dim limit As Integer = CInt(Val(txtstart.Text))
        If limit = 0 Then Exit Sub

        ' For example, "3" unchecks rows 0 to 2, and then the second loop checks rows 2 onward, so
        ' rows 0 and 1 end unchecked.
        For i = 0 To limit - 1
            If xgLog.DataRows(i).Visible Then
                xgLog.DataRows(i).Cells(0).Value = "N"
            End If
        Next
        For i = limit - 1 To xgLog.DataRows.Count - 1
            If xgLog.DataRows(i).Visible Then
                xgLog.DataRows(i).Cells(0).Value = "Y"
            End If
        Next
        numerrs = 0
        ns = 0

        Exit Sub

check_err:
        err_msg_simple("strt_chg", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Moves the start row by one: "u" adds 1 and anything else subtracts 1. The result is clamped
    ''' to 1 through the row count. The new text raises txtstart_TextChanged.
    ''' </summary>
    Private Sub VScroll1_Change(ByVal dir As String)
        Try

            If Not IsNumeric(txtstart.Text) Then Exit Sub

            Dim i As Integer = Integer.Parse(txtstart.Text)

            If dir = "u" Then
                i = i + 1
            Else
                i = i - 1
            End If

            ' With an empty grid the value is clamped to 1 and then to 0, which
            ' txtstart_TextChanged ignores.
            If i < 1 Then
                i = 1
            End If

            If i > xgLog.DataRows.Count() Then
                i = xgLog.DataRows.Count()
            End If

            txtstart.Text = String.Format(CStr(i))


        Catch ex As System.Exception
            err_msg_simple("dbalog > VScroll1_Change: ", ex.Message, "")

        End Try
    End Sub

    Private Sub VScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll

        Try

            Select Case eventArgs.Type
                ' SmallIncrement lowers the start row and SmallDecrement raises it.
                Case System.Windows.Forms.ScrollEventType.SmallIncrement
                    VScroll1_Change("d")
                Case System.Windows.Forms.ScrollEventType.SmallDecrement
                    VScroll1_Change("u")
            End Select
        Catch ex As System.Exception

        End Try

    End Sub

    Private Sub _menscript_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menscript_0.Click
        Try

            Copy_Script(0)

        Catch ex As System.Exception
        End Try
    End Sub
    Private Sub _menscript_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menscript_1.Click
        Try

            Copy_Script(1)

        Catch ex As System.Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds a script from the visible rows. It adds the statement delimiter from put_semidelim
    ''' except where isaqtcomm is true, and a line break, plus a blank line if opt_script_blank,
    ''' after every row but the grid's last. Index 0 puts the text in the caller's editor and index
    ''' 1 saves it to a file chosen by the user.
    ''' </summary>
    Private Sub Copy_Script(ByVal index As Short)

        Dim outfile As String = ""
        Dim i As Short
        Dim s, s1 As String
        Dim sout As String
        Dim line As Integer

        On Error GoTo check_err

        ' A file run started part way through holds only part of the file, so the user is warned
        ' that the copy is partial.
        If dbalog_file And fd_start > 1 Then
            MsgBox("Note: because you have started your script at line " & fd_start & ", this will not copy the entire script", MsgBoxStyle.Exclamation)
        End If

        ' The suggested file name is the script file, else the last saved name, else script.sql in
        ' the query folder. A cancelled dialog returns "", which ends the copy.
        If index = 1 Then 'copy to file
            Dim f As String, g As String, h As Short, msg As String
            If dbalog_fname <> "" Then
                outfile = dbalog_fname
            Else
                If queryname_full <> "" Then
                    outfile = queryname_full
                Else
                    outfile = opt.querydir.value & "\script.sql"
                End If
            End If
            f = "SQL Files (*.sql)|*.sql|DDL Files (*.ddl)|*.ddl|All Files (*.*)|*.*"
            h = 1 'sql filter 
            msg = ""
            outfile = modFile.get_save_file_name(outfile, f, h, msg, "", True)
            If outfile = "" Then
                Exit Sub
            Else
                queryname_full = outfile
                ' A read-only target is refused before anything is built. queryname_full already
                ' holds the chosen name, so it is suggested next time.
                If FileReadOnly(outfile) Then
                    MsgBox("Cannot save a Read Only file", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
        End If

        sout = ""
        line = 1
        s1 = put_semidelim(db)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        For i = 0 To xgLog.DataRows.Count() - 1
            If xgLog.DataRows(i).Visible Then
                s = CStr(xgLog.DataRows(i).Cells(2).Value)
                ' isaqtcomm statements are written without a delimiter. Every other statement gets
                ' the delimiter for db.
                If isaqtcomm(s) Then
                Else
                    s = s & s1
                End If

                ' The break is left off only after the grid's last row. If that row is hidden, the
                ' script ends with a break.
                If i < xgLog.DataRows.Count() - 1 Then
                    s = s & vbCrLf
                    If opt_script_blank Then  '3.68
                        s = s & vbCrLf
                    End If
                End If
                ' addstring advances line as text is added. The result is then cut to its first
                ' line - 1 characters, and nothing added gives an empty script.
                addstring(sout, s, line)
            End If
        Next i
        If line > 1 Then
            sout = Microsoft.VisualBasic.Left(sout, line - 1)
        Else
            sout = ""
        End If
        ' Index 0 replaces the whole editor text and moves to its start. Errors from Activate are
        ' ignored.
        If index = 0 Then 'copy to dbasql
            dbasql_called.ec.Text = sout
            dbasql_called.ec.MoveToBeginning()
            On Error Resume Next
            dbasql_called.Activate()
        Else 'copy to file
            save_to_file_net(outfile, sout, True, True, False)
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Exit Sub

check_err:
        err_msg_simple("menscript", Err.Description, "")

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub _menshow_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menshow_0.Click
        Try

            menshow_Click(0)
        Catch
        End Try
    End Sub

    Private Sub _menshow_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menshow_1.Click
        Try

            menshow_Click(1)
        Catch

        End Try
    End Sub

    Private Sub _menshow_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menshow_2.Click
        Try

            menshow_Click(2)
        Catch

        End Try
    End Sub

    Private Sub _menshow_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menshow_3.Click
        Try

            menshow_Click(3)
        Catch

        End Try
    End Sub

    Private Sub _menshow_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _menshow_4.Click
        Try

            menshow_Click(4)
        Catch

        End Try
    End Sub


    ''' <summary>
    ''' A double-click on the Statement column opens the detail dialog, as a double-click on the
    ''' text box does.
    ''' </summary>
    Private Sub xgLog_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgLog.MouseDoubleClick

        Dim cell As Xceed.Grid.Cell = xgLog.CurrentCell


        Try

            If xgLog.DataRows.Count < 1 Then Exit Sub
            If cell Is Nothing Then Exit Sub
            If Not TypeOf xgLog.CurrentRow Is Xceed.Grid.DataRow Then Exit Sub
            If xgLog.Columns(xgLog.Columns.IndexOf(xgLog.CurrentColumn)).Index = 2 Then 'statement
                txtdetail = txtsql.Text
                dbatxtdetail.ShowDialog()
                txtsql.Text = txtdetail
            End If


        Catch


        End Try
    End Sub

    Private Sub mencop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencop.Click
        If xgLog.DataRows.Count < 1 Then Exit Sub
        Try
            Call do_copy_new_xg(xgLog, ToolStripStatusLabel1, Me, False, gridsel, False, False, False, False)

        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Removes comments from every row's statement, not only the visible or selected ones. It then
    ''' refreshes the text box from the current row.
    ''' </summary>
    Private Sub menrcomm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menrcomm.Click
        ' remove comments from selected SQLs
        Dim s As String

        Try
            For Each row As Xceed.Grid.DataRow In xgLog.DataRows
                s = CStr(CType(row, Xceed.Grid.CellRow).Cells(2).Value)
                s = remove_comments(s, True)
                CType(row, Xceed.Grid.CellRow).Cells(2).Value = s
            Next
            xgLog_CurrentRowChanged(Nothing, Nothing)
        Catch ex As System.Exception
            err_msg_simple("RemoveComm", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the full result text in a message box, since the label may cut it off.
    ''' </summary>
    Private Sub lblerr_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblerr.DoubleClick
        '  big screen

        Try

            With lblerr
                msg_box(.Text, Me, "Result", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
            End With
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Each radio button passes its own state and index. optcommit_CheckedChanged ignores the call
    ''' from the button being unchecked.
    ''' </summary>
    Private Sub _optcommit_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optcommit_0.CheckedChanged
        optcommit_CheckedChanged(_optcommit_0.Checked, 0)
    End Sub

    Private Sub _optcommit_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optcommit_1.CheckedChanged
        optcommit_CheckedChanged(_optcommit_1.Checked, 1)
    End Sub

End Class
