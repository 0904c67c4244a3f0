' These are the menu and toolbar handlers of a data grid form. They fetch further rows of the
' current query, open the query GUI or the pivot dialog, load and save grid layouts, and toggle a
' related-data panel. They also paste clipboard text into the grid, either over existing rows as
' UPDATE statements or as new pending rows. The handlers share form state such as xgData, db,
' qinfo_Renamed, aqtq, upd_mode and the flags DoingGetMoreRows, PasteRows, applyingLayout and
' has_pending_changes. Each flag is raised only while the related work runs, so other code can
' tell what is in progress.
Imports Xceed.Grid
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports aqtdbinterface

Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

    'Get more row(s) from the database adding them to the bottom
    Sub GetMoreRows(ByVal appendrows As Boolean)
        ' Re-runs the query SQL starting at startrow plus the rows already shown. With appendrows
        ' it passes xgData and mode "A" so new rows land in the grid; otherwise it passes Nothing
        ' and mode "S". Afterwards it selects the first new row, reapplies the font and restores
        ' the update mode saved before the fetch.
        Dim msg As String
        Dim more, restoremore As Boolean
        Dim msg1 As String
        Dim querykilled, upd_mode_s As Boolean
        Dim ind_num_s As Short
        Dim qrynum As Integer
        Dim hide1 As Boolean
        Dim currentrowcount As Integer
        Dim gridfont As Font
        Dim q As AQTQueryReq

        ' Errors jump to ErrHand, which restores mult_blank if needed and resumes at NormalExit,
        ' so the close-query button is re-enabled and DoingGetMoreRows cleared on that path too.
        On Error GoTo ErrHand
        msg = ""
        querykilled = False
        msg1 = ""
        upd_mode_s = False
        ind_num_s = 0
        more = False
        hide1 = False
        currentrowcount = 0
        DoingGetMoreRows = True

        gridfont = xgData.Font

        ' These early exits bypass NormalExit, so they clear DoingGetMoreRows themselves; the
        ' close-query button has not been disabled yet, so nothing else needs undoing.
        If check_dbs_active() = False Then DoingGetMoreRows = False : Exit Sub
        If aqtq Is Nothing Then DoingGetMoreRows = False : Exit Sub

        'save update mode
        upd_mode_s = upd_mode
        ' The fetch may change upd_mode and ind_num, so both are saved here and put back after the
        ' fetch.
        ind_num_s = ind_num
        ' The first "=" assigns and the second compares, so hide1 is True when column 0 is hidden.
        hide1 = xgData.Columns(0).Visible = False

        butt_setenabled(ts, "closequery", False)

        If dbug Then mod_trace("getmore", "---------->", "", "", "", "", "", "", "")

        ' A paused query must be resumed before do_sql_new can read further rows through aqtq.
        aqtq.UnPauseQuery()

        ' q carries the query name and time into do_sql_new and comes back with the elapsed time
        ' in q.elap, used for the status text.
        q = New AQTQueryReq
        q.queryname = queryname
        q.querytime = querytime

        If appendrows Then
            ' mult_blank is switched off only for the append and put back straight after;
            ' restoremore tells ErrHand to restore it if do_sql_new raises in between.
            more = opt.mult_blank.value
            opt.mult_blank.value = False
            restoremore = True

            ' The row count before the fetch is the index of the first appended row.
            currentrowcount = xgData.DataRows.Count

            do_sql_new(db, qinfo_Renamed.sql, _
                opt.maxrows(db), opt.maxcol(db), xgData, _
                "A", querykilled, msg, qrynum, False, ToolStripStatusLabel1, _
                Nothing, aqtq, True, False, False, False, True, _
                Nothing, Me, False, False, 1, False, startrow + xgData.DataRows.Count, False, False, False, False, _
                True, False, False, False, Nothing, False, False, Nothing, _
                "", Nothing, Nothing, abortbutton, pausebutton, q, "", Nothing)

            opt.mult_blank.value = more
            restoremore = False
        Else
            do_sql_new(db, qinfo_Renamed.sql, _
                opt.maxrows(db), opt.maxcol(db), Nothing, _
                "S", querykilled, msg, qrynum, False, ToolStripStatusLabel1, _
                Nothing, aqtq, True, False, False, False, True, _
                Nothing, Me, False, False, 1, False, startrow + xgData.DataRows.Count, False, False, False, False, _
                True, False, False, False, Nothing, False, False, Nothing, _
                "", Nothing, Nothing, abortbutton, pausebutton, q, "", Nothing)
        End If

        set_buttons()

        If xgData.DataRows.Count > 0 Then
            ' With more_rows_append set and rows added, the index moves one further. Example: 100
            ' rows before and 150 after gives currentrowcount 101, so DataRows(101) becomes
            ' current.
            If opt.more_rows_append(db) Then
                If xgData.DataRows.Count > currentrowcount Then
                    currentrowcount = currentrowcount + 1
                End If
            End If
            If currentrowcount < xgData.DataRows.Count Then
                ' scrolling is True only for the duration of this CurrentRow assignment.
                scrolling = True
                xgData.CurrentRow = xgData.DataRows(currentrowcount)
                scrolling = False
                ' Making the selected row the first visible row scrolls it to the top of the grid.
                If xgData.CurrentRow IsNot Nothing Then xgData.FirstVisibleRow = xgData.CurrentRow
            End If
        End If

        ' Reapplies the font captured before the fetch, so the grid keeps the font it had.
        set_font_xg(xgData, gridfont)

        ' A zero elapsed time leaves msg1 empty, so the status shows "( secs)" with no number.
        If Not q.elap = 0 Then
            msg1 = format_elapsed(q.elap)
        Else
            msg1 = ""
        End If

        ToolStripStatusLabel1.Text = msg & " (" & msg1 & " secs)" & open_cursor_msg()

        ' Puts column 0 back as it was: hide1 True gives Visible False.
        xgData.Columns(0).Visible = hide1 = False

        'reset the update mode set above
        upd_mode = upd_mode_s
        ind_num = ind_num_s

        ' When update mode comes back on, the primary key columns are checked again. A failed
        ' check turns update mode off before the edit mode and buttons are reapplied.
        If upd_mode Then
            If check_pk_cols() = False Then
                upd_mode = False
            End If
            set_edit_mode_xg()
            set_buttons()

            ' Resetting edit mode can hide the row-number column, so the row-numbers handler is
            ' called to show it again.
            If Not xgData.Columns(0).Visible Then
                'redisplay the rownumbers as we've reset the edit mode
                menrownumbers_Click(Me.menrownumbers, New System.EventArgs())
            End If

            set_pk_cols()
        End If

NormalExit:
        butt_setenabled(ts, "closequery", True)
        DoingGetMoreRows = False
        Exit Sub

ErrHand:
        If restoremore Then opt.mult_blank.value = more
        err_msg_simple("getmore", Err.Description, "")
        Resume NormalExit
    End Sub

    ''' <summary>
    ''' Opens the GUI query form with this window's connection, query name, query time and SQL. The
    ''' form is linked back to this window and its SQL form, and uses query source "S".
    ''' </summary>
    Private Sub mengui_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mengui.Click
        Dim d As dbagui

        On Error GoTo errh

        If db Is Nothing Then
            MsgBox("Function not available.There is no connection to the database")
            Exit Sub
        End If

        d = dbamdi.getguiform(False, True)
        d.db = db
        d.queryname = queryname
        d.querytime = querytime

        d.query_read_only = False

        If db IsNot Nothing Then d.dbname = db.Name

        d.dbasql_form = dbadata_dbasql
        d.dbadata_form = Me
        d.query_source = "S"
        d.viewowner = ""

        d.setgui(db, qinfo_Renamed.sql, 0)
        d.Show()
        d.Activate()
        Exit Sub

errh:
        err_msg_simple("mengui", Err.Description, "")

    End Sub

    Private Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
        show_help(15)
    End Sub


    Private Sub unused_menlay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Shows a save or open dialog filtered to layout text files. An empty file name means the
    ''' dialog was cancelled and nothing happens. Otherwise the grid layout is saved to, or applied
    ''' from, that file.
    ''' </summary>
    Sub Layout_Load_Save(ByVal savemode As Boolean)


        Dim filespec, layoutpart, layoutfilename As String

        On Error GoTo ErrHand
        filespec = ""
        layoutpart = ""
        layoutfilename = ""


        ' Lets pending window messages run before the file dialog opens.
        System.Windows.Forms.Application.DoEvents()
        filespec = "All Files (*.*)|*.*|Layout Files (" & layoutpart & "*.txt)|lay*.txt"

        If savemode = True Then 'save

            layoutfilename = get_save_file_name(layout_file, filespec, 2, "Save Grid Layout", "", True)

            If layoutfilename = "" Then Exit Sub

            save_layout(layoutfilename)

            Exit Sub

        End If

        layoutfilename = get_open_file_name(layout_file, filespec, 2, "Load Grid Layout", dbamdi.dlgOpen, "")

        If layoutfilename = "" Then Exit Sub
        apply_layout(layoutfilename, True, False, True, False)

        Exit Sub

ErrHand:
        err_msg_simple("Unable to save/load the layout", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Applies the default layout file, falling back to layout_fileV8 when layout_file does not
    ''' exist. applyingLayout stays True for the whole apply_layout call.
    ''' </summary>
    Private Sub menlaya_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menlaya.Click
        Dim filename As String

        applyingLayout = True

        If fileexists(layout_file, True) = True Then
            filename = layout_file
        Else
            filename = layout_fileV8
        End If

        apply_layout(filename, False, False, True, True)

        applyingLayout = False

    End Sub


    ''' <summary>
    ''' Toggles the related-data panel. Turning it on needs a table name and an open connection. QB
    ''' is built once with this table, then the table's joins are loaded into cmbrel.
    ''' </summary>
    Private Sub menlinkb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menlinkb.Click
        Dim table As String
        Dim noloop As Boolean

        If fetching_data Then MsgBox("Function not available while data is being fetched") : Exit Sub

        If show_related = False Then
            'load the combo box in with all the relations under this table
            table = qinfo_Renamed.tab1
            If table = "" Then
                MsgBox("Function not available, as AQT is unable to determine the name of your table")
                Exit Sub
            End If

            If dbopen(db) = False Then
                MsgBox("No database connection")
                Exit Sub
            End If

            ' QB and tab are kept between calls, so the table is added only the first time.
            If QB Is Nothing Then
                QB = New aqtQB
                tab = QB.AddTable(db, table, True)
                If tab Is Nothing Then
                    emsg("menlinkb table " & table & " not found")
                    Exit Sub
                End If
            End If

            ' At most two passes. If the first finds no joins, the user may add a relationship,
            ' and the second pass clears gotfks to force a re-read. Example: no joins, the user
            ' adds one, the re-read finds it and the loop exits; if the re-read still finds none,
            ' the handler exits.
            Do While True

                If QB.QTabs.Count = 0 Then Exit Sub
                If tab Is Nothing Then tab = QB.QTabs(1)
                If noloop Then
                    tab.gotfks = False
                End If
                tab.GetAllJoinsForTable()

                If tab.TabJoins.Count = 0 Then
                    If noloop = True Then Exit Sub
                    cmbrel.Items.Clear()
                    If MsgBox("There are no relationships for this table. Do you wish to add one?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        show_udr(table)
                    End If
                    noloop = True
                Else
                    Exit Do
                End If

            Loop

            load_cmbrel(table)
        End If

        ' When show_related is already True, this only starts selection and flips the panel off.
        gridselRel.StartSel()

        show_related = Not show_related
        set_rel_buttons()

    End Sub


    Private Sub menlock_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menlock.Click
        dolock()
    End Sub
    Private Sub menole_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menole.Click
        On Error GoTo ErrHand
        Exit Sub

ErrHand:
        MsgBox(Err.Description)
    End Sub
    ''' <summary>
    ''' Opens the options dialog on the display tab, bound to this window's connection, with
    ''' opt_flag set to "N".
    ''' </summary>
    Private Sub menoptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menoptions.Click
        opt_flag = "N"

        dbaoptions.start_tab = "disp"

        dbaoptions.db = db

        'default the settings to this database
        dbaoptions.ShowDialog()

    End Sub


    ''' <summary>
    ''' Pastes clipboard text (rows split by CRLF, fields split by tab) over existing rows, starting
    ''' at the current cell. For a multi-row paste each row becomes one UPDATE, whose WHERE clause
    ''' is built from the row before any cell is changed.
    ''' </summary>
    Private Sub menpaste_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menpaste.Click

        Dim line, qst As String
        Dim qstcoll, wordcoll As Microsoft.VisualBasic.Collection
        Dim cellval As String
        Dim currentrow As Integer
        Dim r As Xceed.Grid.DataRow
        Dim sortedrows As Xceed.Grid.Collections.ReadOnlyDataRowList
        Dim mscolno As Integer
        Dim colnum, leftcolnum, rowstoupdate, i As Integer
        Dim colstoupdate As Short
        Dim additional_where, where_part, sqlstr, countsql, colname As String
        Dim updatecount As Integer
        Dim errval As Short
        Dim sqltype() As String
        Dim notallowed As Boolean

        Try

            ' Pasting onto the insertion row is not handled here.
            If TypeOf xgData.CurrentRow Is InsertionRow Then Exit Sub

            i = 0
            colnum = 0
            cellval = ""
            updatecount = 0
            sqlstr = ""
            mscolno = 0
            currentrow = 0
            colname = ""
            additional_where = ""
            countsql = ""
            where_part = ""
            rowstoupdate = 0
            colstoupdate = 0
            ReDim sqltype(1)

            cellval = clipboard_get()

            mscolno = xgData.Columns.IndexOf(xgData.CurrentColumn)

            If xgData.CurrentRow Is Nothing Then
                MsgBox("Select a cell first")
                Exit Sub
            End If

            ' sqltype is 1-based per grid column; only the type code "s" accepts an empty string
            ' as a value.
            grid_coltype_info(xgData, sqltype)

            ' While a cell is being edited, the text goes into that cell only, without splitting.
            If xgData.CurrentCell.IsBeingEdited Then
                Grid_Cell_Paste(xgData.CurrentCell, cellval)
                Exit Sub
            End If

            qstcoll = splitup_line_coll(cellval, vbCrLf, False, False, False, "", False, False, False, False, False)

            ' Rows follow the grid's sorted order, and the count is capped by the rows remaining.
            ' Example: 5 clipboard lines, 20 rows, current at sorted index 17 gives min(5, 3) = 3
            ' rows.
            sortedrows = xgData.GetSortedDataRows(True)
            currentrow = sortedrows.IndexOf(xgData.CurrentRow)
            rowstoupdate = minL(qstcoll.Count, (xgData.DataRows.Count - currentrow))

            For i = 1 To rowstoupdate

                r = sortedrows(currentrow + i - 1)

                line = qstcoll(i)
                wordcoll = splitup_line_coll(line, vbTab, False, False, False, "", False, False, False, False, False)
                ' Columns are capped the same way. Example: 4 fields, 10 columns, current column 8
                ' gives min(4, 2) = 2 columns.
                colstoupdate = minI(wordcoll.Count, (xgData.Columns.Count - mscolno))

                ' Confirmation is asked once, on the first row, and only when more than one row
                ' will be updated.
                If i = 1 Then
                    If rowstoupdate > 1 Then
                        If MsgBox("You are about to update " & format_word("row", rowstoupdate, False) & " (" & format_word("column", colstoupdate, False) & ").  Do you want this to proceed?", vbQuestion + vbYesNo) = vbNo Then
                            Exit Sub
                        End If
                    End If
                End If

                colname = ""
                additional_where = ""

                'added this after new rows feature added, because an extra blank row appears
                'to just let you type in.  It is tagged with *
                If get_obj_value(r.Tag) = "*" Then
                    GoTo nextrow
                End If

                xgData.CurrentRow = r
                r.BeginEdit()
                ' The WHERE text is built into Tag before any value changes, so it matches the row
                ' as stored; the "*" check above relies on Tag being read first.
                r.Tag = gen_where(r)

                For colnum = 1 To colstoupdate

                    leftcolnum = mscolno + colnum - 1

                    cellval = wordcoll(colnum)
                    notallowed = False

                    ' Null markers, and empty text in any column whose type is not "s", are stored
                    ' as Nothing.
                    If isnullstring(cellval) Then
                        notallowed = True
                    Else
                        If cellval = "" Then
                            If sqltype(leftcolnum + 1) <> "s" Then
                                notallowed = True
                            End If
                        End If
                    End If
                    If notallowed Then cellval = Nothing

                    r.Cells(leftcolnum).ErrorDescription = ""
                    ' The old value is kept both locally and in the cell Tag. If the user stops
                    ' after an error, the cell is reset to it.
                    Dim oldvalue As Object = r.Cells(leftcolnum).Value
                    r.Cells(leftcolnum).Tag = oldvalue

                    grid_set_cell_value(r.Cells(leftcolnum), cellval, sqltype(leftcolnum + 1))

                    If r.Cells(leftcolnum).ErrorDescription <> "" Then
                        If MsgBox("Error pasting """ & cellval & """ into column " & xgData.Columns(leftcolnum).Title & ". Do you wish to continue?", vbQuestion + vbYesNo + vbCritical) = vbNo Then
                            r.Cells(leftcolnum).ResetErrorDescription()
                            r.Cells(leftcolnum).Value = oldvalue
                            Exit Sub
                        End If
                    End If

                    colname = getcolname_xg(leftcolnum)
                    ' gen_upd returns the SET fragment for one column; the fragments are joined
                    ' with ", " into the row's SET list.
                    qst = gen_upd(colname, cellval)

                    additional_where = concat(additional_where, qst, ", ")

                Next colnum

                ' A single-row paste issues no UPDATE here: the row stays in edit with its WHERE
                ' text in Tag, and updatecount stays 0.
                If rowstoupdate > 1 Then
                    where_part = " WHERE " & r.Tag
                    sqlstr = "UPDATE " & qinfo_Renamed.tab1_quoted & " SET " & additional_where & where_part

                    countsql = "select count(*) from " & qinfo_Renamed.tab1_quoted & where_part

                    ' apply_changes also receives a count query over the same WHERE. Any result
                    ' other than 0 cancels this row's edit and stops the paste, reporting the rows
                    ' already updated.
                    errval = apply_changes(sqlstr, "update", opt.edit_prompt_update.value, False, countsql, True)

                    Select Case errval

                        Case 0
                            updatecount = updatecount + 1
                            r.Tag = Nothing
                            r.EndEdit()

                        Case Else
                            CancelEdit = True
                            r.CancelEdit()
                            ToolStripStatusLabel1.Text = "Update terminated after updating " & format_word("row", updatecount, True)

                            Exit Sub
                    End Select
                    meneby.Enabled = False
                End If
nextrow:

            Next i

            ToolStripStatusLabel1.Text = format_word("row", updatecount, False) & " updated"

        Catch ex As Exception
            ' Grid type-conversion errors are recognised by their message prefix and shown as a
            ' data type message.
            If ex.Message.StartsWith("The value of the cell") Then
                MsgBox("Cannot paste value as not compatible with the Data Type of the column", MsgBoxStyle.Exclamation)
            Else
                err_msg_simple("menpaste", ex, "")
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same paste as menpaste, routed through its handler.
    ''' </summary>
    Private Sub menpaste2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menpaste2.Click
        menpaste_Click(menpaste, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Appends each clipboard line as a new light-green grid row tagged "*". Such rows are pending
    ''' until applied or removed through the Edit Data menu, and menpaste skips them.
    ''' </summary>
    Private Sub menpastea_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menpastea.Click

        Dim colnum, currgridcol As Short
        Dim numcols As Integer
        Dim qstcoll As Microsoft.VisualBasic.Collection
        Dim cellval, line As String
        Dim currentrow As Integer
        Dim sqltype() As String
        Dim notalowed As Boolean


        Try
            colnum = 0
            currgridcol = 0
            numcols = 0
            ReDim sqltype(1)

            cellval = clipboard_get()

            currentrow = xgData.DataRows.Count - 1

            qstcoll = splitup_line_coll(cellval, vbCrLf, False, False, False, "", False, False, False, False, False)

            grid_coltype_info(xgData, sqltype)

            For Each line In qstcoll
                has_pending_changes = True
                ' PasteRows is True only while the row is created and committed to the grid.
                PasteRows = True

                Dim newrow As Xceed.Grid.DataRow = xgData.DataRows.AddNew()
                With newrow
                    .BackColor = Color.LightGreen
                    .EndEdit()
                End With

                PasteRows = False

                Dim qstcoll1 As Microsoft.VisualBasic.Collection

                'now put all the new text into the new row
                qstcoll1 = splitup_line_coll(line, vbTab, False, False, False, "", False, False, False, False, False)

                For colnum = 0 To xgData.Columns.Count - 1

                    ' Columns past the line's last field get the text "NULL", then pass through
                    ' the same null and empty-string rule as menpaste.
                    If colnum < qstcoll1.Count Then
                        cellval = qstcoll1(colnum + 1)
                    Else
                        cellval = "NULL"
                    End If

                    notalowed = False
                    If isnullstring(cellval) Then
                        notalowed = True
                    Else
                        If cellval = "" Then
                            If sqltype(colnum + 1) <> "s" Then
                                notalowed = True
                            End If
                        End If
                    End If
                    If notalowed Then cellval = Nothing

                    grid_set_cell_value(newrow.Cells(colnum), cellval, sqltype(colnum + 1))
                Next colnum

                ' Auto-value columns are cleared and show "(auto)" instead of any pasted text.
                For currgridcol = 0 To xgData.Columns.Count - 1
                    If getautoval_xg(currgridcol) = True Then
                        newrow.Cells(currgridcol).Value = Nothing
                        newrow.Cells(currgridcol).NullText = "(auto)"
                    End If
                Next

                newrow.Tag = "*"

                ' numcols counts lines, i.e. rows added. Example: three clipboard lines give
                ' numcols 3 for the message.
                numcols = numcols + 1

            Next

            set_buttons()

            MsgBox(format_word("new row", numcols, False) & " have been added to the grid. You can edit these values, then you must apply them to the database with Edit Data > Apply new rows, or remove them from the grid with Edit Data > Remove new rows", MsgBoxStyle.Information)
        Catch excep As System.Exception
            err_msg_simple("Dbadata > menpastea: ", excep.Message, "")
        End Try

    End Sub

    Private Sub menpastea2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menpastea2.Click
    End Sub
    ''' <summary>
    ''' Runs the pivot dialog, then builds the pivot in a new data window. Grouped grids are
    ''' refused. The dialog's result is dropped when no pivot is requested, no pivot column is set,
    ''' or no grouping columns are set.
    ''' </summary>
    Private Sub menpiv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menpiv.Click

        Dim Fieldx As Integer
        Dim ccol As aqtdbinterface.aqtcolinfo
        Dim msg As String
        Dim hold_qrows As Integer

        If xgData.Groups.Count > 0 Then MsgBox("Cannot run the Pivot Private Function  when the grouping is used") : Exit Sub

        dbapiv.Tname = qinfo_Renamed.tab1_quoted
        dbapiv.f = Me
        dbapiv.db = db

        dbapiv.ShowDialog()
        If pivot_options.do_pivot = False Then Exit Sub
        If pivot_options.pivot_col = "" Then Exit Sub
        If pivot_options.group_cols_num = 0 Then Exit Sub

        Dim d As dbadata
        ' The new window has no query name and no SQL form. Its grid Tag gets a fresh
        ' aqtsqlgridinfo with no LOB files, before setvars runs.
        d = dbamdi.getform(True, "Pivot Results", savesql, "Pivot", button_id)

        d.cleanup_lobfiles()
        d.dbadata_locked = opt.newdatawindow(db)

        d.queryname = ""
        d.dbadata_dbasql = Nothing
        d.set_qinfo()

        Dim fsiUnprocessed As New aqtsqlgridinfo
        fsiUnprocessed.grid_haslobfiles = False

        msg = "Pivot of " & pivot_options.pivot_col
        If pivot_options.analysis_col <> "" Then
            msg = msg & ". Analysis of " & pivot_options.analysis_col
        End If

        CType(d.xgData, Control).Tag = fsiUnprocessed
        d.setvars(Nothing, db, 0, msg, False, "", True, Nothing)

        d.set_pivot()

        d.Show()
        d.Activate()
        ' The new window's abort button is enabled and abort cleared only while do_pivot_xg copies
        ' this grid into the new grid.
        d.abortbutton.Enabled = True
        abort = False
        do_pivot_xg(db, xgData, d.xgData, d.ToolStripStatusLabel1, False, d.querycols)

        If querycols Is Nothing Then
            hold_qrows = 0
        End If

        For Fieldx = 0 To d.xgData.Columns.Count - 1
            If TypeOf d.xgData.Columns(Fieldx).Tag Is Xceed.Grid.Column Then
                ccol = CType(d.xgData.Columns(Fieldx).Tag, aqtdbinterface.aqtcolinfo)
            End If
        Next

        ' Columns and info are set after the pivot fills the grid; totals are then shown and
        ' checked on both the toolbar and the menu.
        d.setcols(Nothing)
        d.set_info()

        d.AfterLoad()

        butt_setchecked(d.ts, "totals", True)
        d.mentotals.Checked = True

        d.abortbutton.Enabled = False

    End Sub

    ''' <summary>
    ''' Opens the primary key dialog for this connection; without a connection it only shows a
    ''' message.
    ''' </summary>
    Private Sub menpk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menpk.Click

        If db Is Nothing Then
            MsgBox("Function not available.There is no connection to the database")
            Exit Sub
        End If

        dbapkuser.db = db
        dbapkuser.ShowDialog()

    End Sub


    Private Sub menprint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menprint.Click
        Grid_Print(xgData)
    End Sub

    ''' <summary>
    ''' Buttons are refreshed after close_query so they match the closed state.
    ''' </summary>
    Private Sub menqclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menqclose.Click
        close_query()
        set_buttons()
    End Sub

End Class
