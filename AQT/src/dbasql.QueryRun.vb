' Runs SQL from the query editor window against a database connection and reports the outcome in
' the window's status line. do_sql is the central path: it splits the editor text into statements
' through get_sql_text, which fills the shared words array and words_count. Tool commands go to
' interpret_aqtcomm, explain requests go to do_expl, and ordinary statements go one by one to
' do_sql_new, which fills a grid. Multi-statement scripts are handed to the log form instead.
' Afterwards do_sql writes the status text, autosaves, writes the history record and checks for
' open transactions. The remaining routines rebuild the column list, the undo history, the action
' menu, the database combo and the window caption from shared form state such as db, queryname and
' dbasql_tab.
Imports AQTDBInterface
Imports System.Windows.Forms
Imports System.IO
Imports Xceed.Grid
Imports System.ComponentModel

Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Mode values handled here include "X" (explain), "S", "MP", "FT", "FP" and "W". Note that
    ''' smode may change mid-loop, and the new mode holds for every later statement in the same run.
    ''' </summary>
    Sub do_sql(ByRef sql As String, ByVal smode As String, ByRef qname As String, ByRef qtime As String, Optional ByRef onlyonestmt As Boolean = False, Optional ByVal processed_ok As Boolean = True, Optional ByVal run_result As String = "", Optional DisplayGrid As Xceed.Grid.GridControl = Nothing, Optional DisplayDB As AQTDatabase = Nothing, Optional get_explain_cost As Boolean = False)

        ' Any runtime error jumps to errproc, which reports it, re-enables comrunnew and clears
        ' runningquery and GridLoading, since these flags would otherwise stay set after a failed
        ' run.
        On Error GoTo errproc

        Dim i As Short

        Dim explain As Object

        Dim RecordsAffected As Integer
        Dim retcode As String
        Dim rc1 As Boolean

        retcode = ""
        RecordsAffected = 0

        i = 0

        ' elap stays empty unless a statement is run through do_sql_new, so the status text only
        ' shows a time for real executions.
        elap = ""

        Dim db1 As AQTDatabase = Nothing
        Dim get_txt As Boolean = False
        Dim doexplain2 As Boolean = False
        Dim expmsg As String = ""
        Dim savesql As Boolean
        processed_ok = True
        run_result = ""
        sql_layoutfile = ""
        Dim qid As String = ""

        ' GridLoading is cleared at the normal end, in errproc and at L1.
        GridLoading = True

        ' qr carries the button, window, query name and time, and target grid into do_sql_new; its
        ' elap value is read back afterwards to format the run time.
        Dim qr As New AQTQueryReq
        qr.button_id = button_id
        qr.sql_window = Me
        qr.queryname = qname
        qr.querytime = qtime
        qr.DisplayGrid = DisplayGrid

        ' Without an explicit target, the window's current connection db is used.
        If DisplayDB Is Nothing Then DisplayDB = db

        procname = ""


        outseq = 0

        If Len(Trim(sql)) = 0 Then GoTo L1

        If DisplayDB Is Nothing Then MsgBox("No database connection", MsgBoxStyle.Exclamation) : statsql.Text = "No database connection" : processed_ok = False : run_result = "No database connection" : Exit Sub

        savesql = True

        ' Rerunning identical trimmed text on the same database, when it has not been saved under
        ' another name, does not add a second history record.
        If SQLHistory.sqltext = Trim(sql) And SQLHistory.dbs = DisplayDB.Name And SQLHistory.savedas = "" Then savesql = False

        If smode = "X" And DisplayDB.aqt_type = "O" And DisplayDB.aqt_type = "3" Then
            savesql = True
        End If

        SQLHistory.have_written_record = False
        SQLHistory.runfrom = "SQL"
        ' The history record is initialised before any statement runs, so that called routines can
        ' write it themselves; have_written_record is checked at the end to avoid writing it
        ' twice.
        SQLHistory.Init(DisplayDB, sql, queryname, querytime)

        gotparms = False

        If strLeft(sql, 6) = "<file>" Then

            do_sql_runfromfile(sql, smode)

        Else

            ' With onlyonestmt the whole text becomes the single statement. Otherwise get_sql_text
            ' splits it, and a False result sends the statements to the log form path below.
            If onlyonestmt Then

                get_txt = True

                words_count = 1

                words(1) = sql

            Else

                get_txt = get_sql_text(False, DisplayDB, False, qid)

            End If

            If words_count = 0 Or (words_count = 1 And words(1) = "") Then GoTo L1

            If get_txt Then
                ' ws is a snapshot of the statements, and the loop reads only ws. Later changes to
                ' the shared words array by called routines therefore do not alter which
                ' statements run.
                Dim ws() As String
                ReDim ws(words_count)

                For i = 1 To words_count
                    ws(i) = words(i)
                Next

                For i = 1 To words_count
                    Dim w As String
                    w = ws(i)
                    ' Tool commands are ignored entirely in explain mode. A non-empty retcode from
                    ' the interpreter stops all remaining statements, and an output command
                    ' switches the rest of the run to "FP".
                    If isaqtcomm(w) Then
                        If smode <> "X" Then
                            If opt_enable_parms Then

                                w = parms_replace(w)

                            End If
                            retcode = interpret_aqtcomm(w, DisplayDB, db1, expmsg, statsql, comabort, Me.abortbutton, explain)

                            If is_output_stmt Then smode = "FP"

                            elap = ""
                            setmode()

                            If Len(retcode) > 0 Then
                                Exit For
                            End If

                        End If
                    Else

                        ' In "MP" mode the statement is wrapped as a quoted literal; for example,
                        ' show x becomes SELECT "tdm: sql show x". It then runs as a normal query,
                        ' and "S" stays in effect for later statements.
                        If smode = "MP" Then
                            w = "SELECT " & Chr(34) & "tdm: sql " & w & Chr(34)
                            smode = "S"
                        End If

                        ' For MySQL types or "R", explain runs as an ordinary query so its result
                        ' lands in the grid. smode stays "S", so later statements in the loop run
                        ' unexplained.
                        If smode = "X" And (DisplayDB.MySQLType Or DisplayDB.aqt_type = "R") Then
                            w = "explain " & w
                            smode = "S"
                        End If

                        If smode <> "X" Then

                            If dbug Then mod_trace("run_sql", "---------->")

                            runningquery = True

                            ' "FT" first shows the table export dialog with a proposed table name
                            ' of tabname_quoted plus "_new", or "newtable" without a table.
                            ' Cancelling leaves the whole routine with runningquery cleared.
                            If smode = "FT" Then
                                My.Forms.dbatabexp.db = DisplayDB
                                Dim c1 As Integer = ec.Lines.Length
                                My.Forms.dbatabexp.sql = w
                                If dbasql_tab Is Nothing Then
                                    My.Forms.dbatabexp.txttable.Text = "newtable"
                                Else
                                    My.Forms.dbatabexp.txttable.Text = dbasql_tab.tabname_quoted & "_new"
                                End If
                                My.Forms.dbatabexp.ShowDialog()
                                If Not dbatabexp_ok Then
                                    runningquery = False
                                    Exit Sub
                                End If
                            End If

                            ' A locked data window is detached from this window, so Nothing is
                            ' passed to do_sql_new and the results do not go into the locked
                            ' window.
                            If Not dbasql_dbadata Is Nothing Then
                                If dbasql_dbadata.dbadata_locked Then dbasql_dbadata.dbadata_dbasql = Nothing : dbasql_dbadata = Nothing
                            End If


                            ' Leading comments are stripped only when neither comment-keeping
                            ' option is set for this database.
                            If Not opt.remove_comments(DisplayDB) And Not opt.sql_retain_comments_at_top(DisplayDB) Then

                                w = remove_comments_from_start_of_sql(w)
                            End If

                            Dim maxrows As Integer = GetMaxRows(DisplayDB)

                            ' last_xg is cleared first, so afterwards it is non-Nothing only if
                            ' this statement produced a grid.
                            last_xg = Nothing

                            qr.queryname = qname
                            qr.querytime = qtime

                            If Not pausebutton Is Nothing Then
                                pausebutton.Visible = opt.allow_more_rows(DisplayDB) And Not showdata
                            End If

                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

                            ' Outcome is read back afterwards from rc1 (success), retcode
                            ' (message), qr.elap and last_xg.
                            do_sql_new(DisplayDB, w, maxrows, opt.maxcol(DisplayDB), Nothing, smode, rc1, retcode, RecordsAffected, False, statsql, comabort, Nothing, False, sql_syntax, True, False, True, Me, dbasql_dbadata, False, False, 1, False, 1, False, doexplain2, True, False, True, False, False, False, Nothing, False, False, Nothing, sql_layoutfile, Nothing, Nothing, Me.abortbutton, Me.pausebutton, qr, "", explain)

                            System.Windows.Forms.Cursor.Current = Cursors.Default

                            ' When a query's data is shown, the first cell is selected and
                            ' xg_CurrentCellChanged is called directly to refresh the column
                            ' details. Mouse handlers are attached to the header cells, a reorder
                            ' handler to each column, and, if the option is set, drag-select
                            ' handlers to the data row template cells.
                            If showdata And smode = "S" Then

                                If Not qr Is Nothing Then
                                    elap = qr.elap.ToString("F2")
                                End If

                                If Not last_xg Is Nothing Then

                                    If last_xg.DataRows.Count > 0 Then
                                        last_xg.CurrentCell = CType(last_xg.DataRows(0), Xceed.Grid.CellRow).Cells(0)
                                        xg_CurrentCellChanged(Nothing, Nothing)
                                    End If

                                    Dim c1 As Cell
                                    For Each c1 In CType(grid_get_column_manager_row(last_xg), CellRow).Cells
                                        AddHandler c1.MouseDown, AddressOf ColumnManagerRow1_MouseDown
                                        AddHandler c1.MouseUp, AddressOf ColumnManagerRow1_MouseUp
                                    Next

                                    For Each c3 As Column In last_xg.Columns
                                        AddHandler c3.VisibleIndexChanged, AddressOf ColVisibleIndexChanged
                                    Next
                                    If opt.enable_drag_select.value Then
                                        Dim xc1 As Cell
                                        For Each xc1 In CType(last_xg.DataRowTemplate, CellRow).Cells
                                            AddHandler xc1.MouseMove, AddressOf xg_Cell_MouseMove
                                        Next
                                    End If

                                End If

                            Else

                            End If

                            If Not pausebutton Is Nothing Then pausebutton.Visible = False
                            If Not abortbutton Is Nothing Then abortbutton.Enabled = False
                            Me.comabort.Enabled = False
                            ' elap is formatted with two decimals; for example, 1.234 seconds
                            ' gives "1.23".
                            If Not qr Is Nothing Then elap = qr.elap.ToString("F2")
                            runningquery = False

                            ' The procedure-parameters menu is shown only when the run returned
                            ' parameters.
                            dbasql_return_parms = return_parms
                            menproc2.Visible = return_parms <> ""
                            processed_ok = rc1
                            run_result = retcode
                            If opt.MsgOnError(db) And Not rc1 And retcode <> "" Then
                                MsgBox(retcode, vbOKOnly)
                            End If

                        Else
                            'explain

                            retcode = do_expl(w, savesql, qr, get_explain_cost)
                        End If

                    End If
                Next
            Else

                ' Scripts that get_sql_text did not return as runnable statements go to the log
                ' form, which is loaded with qid and shown modeless. Explain is refused here
                ' because it needs a single statement.
                If smode = "X" Then
                    MsgBox("Cannot do EXPLAIN with multiple SQL statements. Select a single statement")
                    Exit Sub
                End If
                dbalog_file = False
                dbalog_run = False

                My.Forms.dbalog.smode = smode
                My.Forms.dbalog.queryname = get_short_queryname(qname)
                My.Forms.dbalog.queryname_full = qname
                My.Forms.dbalog.db = DisplayDB
                My.Forms.dbalog.syntaxonly = sql_syntax
                My.Forms.dbalog.dbasql_called = Me
                ' Abort is enabled only while the log grid loads.
                set_abort_enabled(True)
                My.Forms.dbalog.xgLog.DataRows.Clear()
                My.Forms.dbalog.loadgrid_xg(qid, False, True)

                set_abort_enabled(False)


                My.Forms.dbalog.qr = qr
                My.Forms.dbalog.button_id = button_id

                My.Forms.dbalog.Show()
                My.Forms.dbalog.Activate()

                retcode = "Ran multiple statements"
                elap = ""
                ' smode is cleared so that no mode-specific reporting follows for the script.
                smode = ""
                If opt.hist_inc_script(DisplayDB) Then savesql = False
            End If

        End If

        ' outseq is reset to zero at the start; a positive value, outside "W" mode, triggers the
        ' data file message.
        If outseq > 0 And smode <> "W" Then

            get_data_file_msg(explain)

        End If

        ' When no statement produced a message, the status falls back to the command interpreter's
        ' message.
        If Len(retcode) = 0 Then
            retcode = expmsg
        End If

        ' Messages with more than three CRLF breaks have them replaced by Chr(1) for the status
        ' text; the history record turns them back into CRLF.
        If count_char(retcode, vbCrLf) > 3 Then
            retcode = Replace(retcode, vbCrLf, Chr(1))

        End If
        ' With a time, a message shows as, for example, "5 rows (0.42 secs)". With a time but no
        ' message, the status is blank; with no time, it shows the message alone.
        If Len(elap) = 0 Then
            statsql.Text = retcode
        Else
            If Len(retcode) = 0 Then
                statsql.Text = ""
            Else
                statsql.Text = retcode & " (" & elap & " secs)"
            End If
        End If

        ' rc1 is set only by do_sql_new, so autosave follows only a successful ordinary statement.
        If opt.autosave(DisplayDB) And rc1 And queryname <> "" Then

            sql_query_save(queryname, ec.Text)
        End If

        ' Called routines may have written the history record already, in which case it is not
        ' written again.
        If savesql Then
            If Not SQLHistory.have_written_record Then
                SQLHistory.result = Replace(retcode, Chr(1), vbCrLf)
                SQLHistory.elapsed = elap
                history_write_one(history_filename_new, SQLHistory.To_String(opt.hist_sql_length.value))
            End If
        End If

        ' Syntax-only mode applies to one run and is reset here.
        sql_syntax = False

        ' After the run, an open transaction with updated rows raises message code 4 when the
        ' prompt option is set.
        If Not (DisplayDB Is Nothing) And opt.prompt_tran.value Then
            If Not DisplayDB.dbobj Is Nothing Then
                If DisplayDB.dbobj.InTransaction And DisplayDB.dbobj.NumRowsUpdated > 0 Then
                    Dim rc As Short
                    rc = 4
                    MsgBox(do_msg(rc, DisplayDB))

                End If
            End If
        End If

        GridLoading = False
        Exit Sub
errproc:

        err_msg_simple("dbasql_do_sql", Err.Description)

        comrunnew.Enabled = True

        runningquery = False
        GridLoading = False

        Exit Sub

L1:

        statsql.Text = "Query is blank"

        GridLoading = False

    End Sub

    ''' <summary>
    ''' Moves the caret to the end of the whole editor text.
    ''' </summary>
    Sub ed_goto_endline()

        ec.MoveToEnd()

    End Sub
    ''' <summary>
    ''' Moves the caret to the end of the current line; reset_sql calls it after loading table SQL.
    ''' </summary>
    Sub ed_goto_end()

        ec.MoveToLineEnd()


    End Sub

    ''' <summary>
    ''' Always returns an empty string; maxlines is ignored.
    ''' </summary>
    Private Function unused_get_text(Optional ByRef maxlines As Integer = 0) As String

        Return ""

    End Function
    ''' <summary>
    ''' Builds tlist as a comma-separated list of the selected columns, each passed through
    ''' format_col_name and prefixed by the table id when usetabid is set and txttabid is non-empty.
    ''' For example, selected A and B with id t give "t.A, t.B". With nothing selected, the current
    ''' list text is used without a prefix.
    ''' </summary>
    Private Sub get_tlist(ByRef usetabid As Boolean)

        Dim i As Short

        tlist = ""

        Dim c As String
        Dim prefix As String


        If usetabid And Len(txttabid.Text) > 0 Then
            prefix = txttabid.Text & "."
        Else
            prefix = ""
        End If

        For i = 0 To lstcol.Items.Count - 1

            c = format_col_name(db, VB6GetItemString(lstcol, i))

            If prefix <> "" Then c = prefix & c

            If lstcol.GetSelected(i) Then


                tlist = tlist & IIf(Len(tlist) = 0, "", ", ") & c
            End If
        Next

        If tlist = "" Then

            tlist = format_col_name(db, lstcol.Text)
        End If

    End Sub

    ''' <summary>
    ''' Restores an earlier editor text by change number from undo_hist slots 0 to 10; i still holds
    ''' the matching slot at got_it. A value of zero does nothing, and numbers above max_change_no
    ''' are rejected before the search.
    ''' </summary>
    Private Sub get_undoredo(ByRef cno As Short)

        If cno > max_change_no Then
            statsql.Text = "Change " & cno & " too high"
            Exit Sub
        End If
        If cno = 0 Then Exit Sub

        Dim i As Short
        For i = 0 To 10
            If undo_hist(i).change_no = cno Then
                GoTo got_it
            End If
        Next i

        statsql.Text = "Change " & cno & " not found"

        Exit Sub

got_it:

        statsql.Text = "Change " & cno & " retrieved"

        curr_change_no = cno

        ec.Text = undo_hist(i).txt
        set_query(undo_hist(i).qname)

        comrunnew.Focus()


    End Sub
    ''' <summary>
    ''' Rebuilds the action menu only when the database group differs from the one cached in
    ''' actions_dbg. The fixed DDL item is tagged "c", each admin action is tagged with its
    ''' actionno, and the menu is visible only if at least one action exists.
    ''' </summary>
    Private Sub load_actions()

        Dim actions As Collection
        Dim act As admactionobj
        Dim rc As Short
        Dim new_menu_item As System.Windows.Forms.ToolStripItem

        Dim i As Short
        Dim cnt As Short

        Dim timexit As Short
        Dim t As String
        Dim stamps(10) As Short

        On Error GoTo errproc
        init_array_int(stamps)

        If db Is Nothing Then Exit Sub

        ' The group check compares object references with Is, not names.
        If actions_dbg Is db.db_group Then Exit Sub
        actions_dbg = db.db_group

        actions = New Collection
        sysadmin.get_actions_for_obj(db, "sql", actions)


        mencret.DropDownItems.Clear()

        new_menu_item = mencret.DropDownItems.Add("Generate query table DDL")
        new_menu_item.Visible = True
        new_menu_item.Tag = "c"

        new_menu_item = Nothing


        For Each act In actions

            cnt = cnt + 1

            new_menu_item = mencret.DropDownItems.Add("&" & act.title)

            new_menu_item.Visible = True
            new_menu_item.Tag = act.actionno

            new_menu_item = Nothing

        Next

        mencret.Visible = cnt > 0

        Exit Sub


        '========================== 
errproc:

        err_msg_simple("load_actions: ", Err.Description)

    End Sub
    ''' <summary>
    ''' Fills the database combo from Databases and drops db when the current connection is not
    ''' selected in it. The change handler is attached after loading, so loading itself does not
    ''' call dbs_clicked.
    ''' </summary>
    Private Sub load_dbs_list()

        On Error GoTo errproc

        If ts.Items("dbslist") Is Nothing Then Exit Sub

        Dim l As ToolStripComboBox
        Dim c As ComboBox

        l = ts.Items("dbslist")

        c = l.ComboBox

        dbasql_cmbdbs_changed = False

        Databases.LoadComboBox(c, db)
        If c.SelectedItem Is Nothing Then
            db = Nothing
        End If

        AddHandler c.SelectedIndexChanged, AddressOf Me.dbs_clicked
        Set_CMB_Width(c)

        Exit Sub

errproc:

        err_msg_simple("ld_dbs", Err.Description)

    End Sub

    ''' <summary>
    ''' The editor selection is saved before switching the connection and restored afterwards, so
    ''' the switch keeps what the user had selected.
    ''' </summary>
    Private Sub dbs_clicked(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim s_line As Integer
        Dim s_column As Integer
        Dim e_line As Integer
        Dim e_column As Integer

        Try
            Dim c1 As ComboBox
            Dim sel As Boolean
            c1 = sender
            sel = False

            If Not ec.Selection Is Nothing Then
                s_column = ec.Selection.Start.VirtualColumn
                s_line = ec.Selection.Start.VirtualLine
                e_column = ec.Selection.End.VirtualColumn
                e_line = ec.Selection.End.VirtualLine

                sel = True
            End If

            set_database(Databases.GetComboItem(c1))

            If sel Then ec.SetSelection(s_column, s_line, e_column, e_line)

        Catch ex As Exception

            err_msg_simple("dbasql_new > dbs_clicked: ", ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Copies the non-empty entries of slots 1 to 30 of lstsql_array and lstop_array into their
    ''' lists; slot 0 is not read.
    ''' </summary>
    Private Sub load_lists()

        Dim i As Short
        lstsql.Items.Clear()

        For i = 1 To 30
            If Len(lstsql_array(i)) > 0 Then lstsql.Items.Add(lstsql_array(i))
        Next

        lstop.Items.Clear()

        For i = 1 To 30
            If Len(lstop_array(i)) > 0 Then lstop.Items.Add(lstop_array(i))
        Next

    End Sub
    ''' <summary>
    ''' Lists the table's columns that match the filter, records the table in collist_tab, and
    ''' resets everything that depended on a previously selected column.
    ''' </summary>
    Private Sub loadcollist(ByVal tab As QTab, Optional ByVal filter As String = "")

        lstcol.Items.Clear()

        Dim c As QTabCol
        Dim cols As Collection

        cols = GetColumnList(tab, cols_sorted)

        If Not cols Is Nothing Then

            For Each c In cols

                If matches_filter(filter, c.Colname) Then lstcol.Items.Add(c)

            Next
        End If

        collist_tab = tab


        Me.comvals.Enabled = False
        Me.comconsts.Enabled = False

        comex.Enabled = False
        selected_col = Nothing
        ctype_Renamed = ""

        lstval.Items.Clear()


        statcol1.Text = ""
        statcol2.Text = ""
        statcol3.Text = ""

        set_col_buttons()


    End Sub

    ''' <summary>
    ''' Loads text into the editor and resets change tracking and undo before recording the query.
    ''' Ordinary files pass their timestamp and set query_read_only when read-only, while DL files
    ''' are always marked writable. An empty fname stops before any query is set.
    ''' </summary>
    Private Sub open_query(ByRef fname As String, ByRef sql As String, Optional ByRef clearundo As Boolean = True)

        On Error GoTo errproc

        ec.Text = sql
        ec.MoveToBeginning()
        ResetChanges()
        Call set_undoredo()

        If Len(fname) = 0 Then Exit Sub
        If Not IsDLFile(fname) Then
            set_query(fname, FileDateTimeS(fname))
            If FileReadOnly(fname) Then
                query_read_only = True
            End If
        Else
            set_query(fname)
            query_read_only = False
        End If
        build_query_hist()

        Exit Sub
errproc:

        MsgBox("Unable to open query " & fname & vbCrLf & Err.Description)

    End Sub

    ''' <summary>
    ''' Stops if check_file_save returns True or no table is available. A table with no columns is
    ''' reported as not found; otherwise its SQL replaces the editor text and the query name is
    ''' cleared.
    ''' </summary>
    Private Sub reset_sql()

        If check_file_save() Then Exit Sub

        If Not check_dbasql_tab() Then Exit Sub

        If dbasql_tab.Cols.Count = 0 Then

            statsql.Text = "Could not find table " & dbasql_tab.tabname_quoted

            Exit Sub

        End If

        set_item_text(dbasql_tab.SQL)
        set_query("", "")

        ed_goto_end()

        lastinsert = ""

    End Sub

    ''' <summary>
    ''' Builds a caption of the form "Run SQL (n) - table - query* - database" and a shorter toolbar
    ''' text in newbut. It also sets the save state and the database-specific menus.
    ''' </summary>
    Sub set_caption(Optional ByVal Saved As Boolean = False)

        On Error GoTo errproc

        'can be called with db = nothing

        Dim caption As String
        caption = "Run SQL"
        Dim modified As Boolean

        If dbasql_num > 1 Then

            caption = caption & " (" & dbasql_num & ")"

        End If


        Dim nw As Boolean

        Static newbut As String

        ' Mid from position 5 drops "Run "; for example, "Run SQL (2)" gives "SQL (2)".
        newbut = Mid(caption, 5)

        My.Forms.dbamdi.set_caption(db)


        If Not dbasql_tab Is Nothing Then

            If dbasql_tab.IsExpression Then

                caption = caption & " - (expression)"
            Else
                caption = caption & " - " & trunc(dbasql_tab.tabname_quoted, 30)

                If dbasql_tab.tabname_quoted <> "" Then
                    If opt.dbasql_use_queryname_in_toolbar.value Then
                        newbut = dbasql_tab.tabname_quoted
                    End If
                End If
            End If

        End If

        If Len(queryname) > 0 Then

            Dim ln As Integer

            ' ln points past the " - " separator to where the query name starts; for example, a
            ' caption of length 7 gives 11. The toolbar text then holds only the name.
            ln = Len(caption) + 4

            caption = caption & " - " & get_short_queryname(queryname)

            If opt.dbasql_use_queryname_in_toolbar.value Then newbut = Mid(caption, ln)


            If ec.IsModified And Not Saved Then
                caption = caption & "*"
                modified = True
                If statsql.Text.StartsWith("Note: query saved") Then statsql.Text = ""
            End If

        End If

        ' is_modified follows only the Saved argument, not the editor state.
        is_modified = Not Saved

        If Not db Is Nothing Then
            caption = caption & " - " & db.Name
        End If

        If Not sbutt Is Nothing Then

            sbutt.ToolTipText = caption

            ' A user-set window name overrides the computed toolbar text; the asterisk is still
            ' appended when the text has been modified.
            If window_renamed <> "" Then newbut = window_renamed

            If modified Then newbut = newbut & "*"

            My.Forms.dbamdi.set_button_caption(sbutt, newbut)

        End If


        Me.Text = caption

        ' Save is enabled for unnamed queries, or for named ones when the call does not mark them
        ' as saved.
        If Len(queryname) = 0 Then
            nw = True
        Else
            nw = Not (Saved)
        End If

        mensave.Enabled = nw

        butt_setenabled(ts, "save", nw)

        Dim f As Boolean

        If db Is Nothing Then
            f = False
        Else
            f = ShowExplain(db)
        End If

        menexpl.Visible = f

        If Not db Is Nothing Then
            menexplain2.Visible = db.db_group.explain_cost > 0
        End If

        menexpl3.Visible = f


        If dbug And Not db Is Nothing Then
            mod_trace(caption, get_dbname(db))
        End If

        If Not db Is Nothing Then
            mensqlplus.Visible = db.aqt_type = "O"
        Else
            mensqlplus.Visible = False
        End If

        nw = db2_button_visible()

        mendb2.Visible = nw

        butt_setvis(ts, "db2", nw)

        If Not db Is Nothing Then
            mensqlmp.Visible = db.aqt_type = "MP"
        End If

        set_queryinfo()

        Exit Sub

' Errors end the update silently, leaving the caption partly set.
errproc:
    End Sub


End Class
