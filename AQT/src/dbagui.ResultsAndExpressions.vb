' Backs the results tabs, the union statement navigation and the expression-table editing of the
' query builder form. Selecting a tab sets current_xg to the grid in that tab's Tag and
' current_grdSel to the selection helper held in that grid's aqtsqlgridinfo Tag. Most grid menu
' handlers then act on those two fields. Union handling keeps numbered statements 1 to NumQBs in
' QBall, with QBAll_current choosing the one shown through setgui. Expression tables are edited in
' a child dbagui given parent_window and parent_QTab, and child_sql_changed adds or updates that
' QTab here. Handlers that change QB or Qopt finish with gensql(db) so the generated SQL stays
' current.
Imports System.IO.Directory
Imports System.IO.Path
Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Tools
Imports Syncfusion.Windows.Forms.Diagram

Partial Friend Class dbagui
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A tab whose Tag is not a grid sets current_xg to Nothing, because CType of Nothing gives
    ''' Nothing; the first tab can host txtsql and is such a tab. Any exception is swallowed, so
    ''' fields assigned before the failure keep their new values.
    ''' </summary>
    Private Sub tc_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        Try
            Dim TabP As TabPage
            TabP = tc.SelectedTab
            If TabP Is Nothing Then
                current_xg = Nothing
                current_grdSel = Nothing
            Else
                current_xg = CType(TabP.Tag, Xceed.Grid.GridControl)
                If TabP.Tag Is Nothing Then
                    current_grdSel = Nothing
                Else
                    Dim p As aqtsqlgridinfo
                    p = CType(current_xg.Tag, aqtsqlgridinfo)
                    current_grdSel = p.grdsel
                    ' The status line shows the grid's database name in brackets, then the grid
                    ' SQL passed through clean_text with 200 as its second argument.
                    statmsg.Text = "(" & p.grid_dbname & ") " & clean_text(p.grid_sql, 200)
                End If
                ' The menu check mirrors whether this grid currently has a totals row, so the
                ' toggle in mentotals_Click starts from the grid's real state.
                mentotals.Checked = grid_get_total_row(current_xg) IsNot Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' These five items open the row window in modes 0 to 4. The mode goes straight to
    ''' Module1.OpenDbarowWindow with the current grid and this form.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        open_dbarow(0)
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        open_dbarow(1)
    End Sub
    Private Sub ToolStripMenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        open_dbarow(2)
    End Sub
    Private Sub ToolStripMenuItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        open_dbarow(3)
    End Sub
    Private Sub ToolStripMenuItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        open_dbarow(4)
    End Sub
    Private Sub open_dbarow(ByRef upmoden As Short)
        Module1.OpenDbarowWindow(upmoden, db, current_xg, dbarow_Window_GUI, Me, "")
    End Sub
    Private Sub conXglAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conXglAll.Click
        If current_grdSel IsNot Nothing Then current_grdSel.SelectAll()
    End Sub
    Private Sub ToolStripMenuItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        ' Exits when no cell is current. The value is converted to String by CType, whereas
        ' xg_MouseDoubleClick shows NullText for a Nothing value.
        If current_xg.CurrentCell Is Nothing Then Exit Sub
        msg_box(CType(current_xg.CurrentCell.Value, String), Me, "", True, True, False, True, current_xg, False, Nothing, False, 0, False, False, "", False)
    End Sub
    Private Sub conXgCol_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conXgCol.Click
        If current_xg.CurrentColumn Is Nothing Then Exit Sub
        ' Selection goes through current_grdSel, the helper belonging to the current grid, not
        ' through the grid itself.
        current_grdSel.SelectColumn(current_xg.CurrentColumn)
    End Sub
    Private Sub conXgRow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conXgRow.Click
        If current_xg.CurrentRow Is Nothing Then Exit Sub
        ' The current row is cast to DataRow, so this expects the current row to be a data row.
        current_grdSel.SelectRow(CType(current_xg.CurrentRow, Xceed.Grid.DataRow))
    End Sub
    Private Sub conXgCell_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles conXgCell.Click
        ' When export is disabled for the form's database, the selection is first set to the
        ' current position, so the copy covers that and not an earlier wider selection.
        If opt.DisableExport(db) Then current_grdSel.SetSelectionCurrent()
        do_copy_new_xg(current_xg, statmsg, My.Forms.dbamdi, False, current_grdSel, False, False, False, False)
    End Sub
    Private Sub SumCellsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SumCellsToolStripMenuItem.Click
        ColSumCells(current_xg, current_grdSel)
    End Sub
    ''' <summary>
    ''' Copies the current grid into a data display window and reuses the linked window while it is
    ''' unlocked. Otherwise it asks dbamdi.getform for one, then copies rows, grid info, columns and
    ''' timing into it.
    ''' </summary>
    Private Sub CopyToDataDisplayWindow(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo Err_Handler
        Dim d As dbadata = Nothing
        Dim caption As String = ""
        Dim query As String
        ' This local db hides the form's db field. It is resolved from the grid's stored database
        ' name, so the copy is tied to the database the grid was run against.
        Dim db As AQTDatabase = Nothing

        query = ""
        If current_xg Is Nothing Then Exit Sub
        Dim p As aqtsqlgridinfo
        p = CType(current_xg.Tag, aqtsqlgridinfo)
        db = Databases.GetDBWithName(p.grid_dbname)
        Dim qi As query_info
        qi = p.grid_queryinfo
        ' A saved query name gives the caption. Otherwise get_query_caption builds one from the
        ' grid's query info and procname.
        If Len(p.grid_queryname) > 0 Then
            caption = get_short_queryname(p.grid_queryname)
        Else
            caption = get_query_caption(db, qi, procname, 1, query)
        End If
        If dbug Then mod_trace("CopyToDataDisplayWindow", caption)

        ' A locked data window keeps its contents, and a new window is requested.
        If dbagui_dbadata IsNot Nothing Then
            If dbagui_dbadata.dbadata_locked = False Then
                d = dbagui_dbadata
            End If
        End If
        If d Is Nothing Then
            d = My.Forms.dbamdi.getform(False, caption, p.grid_sql, caption, button_id)
        End If
        ' getform can return Nothing, and then nothing is copied.
        If d Is Nothing Then Exit Sub
        d.grid_copy_xg(current_xg, p.q)
        d.set_gridinfo(p)
        ' The lock comes from opt.newdatawindow. With that option set, the next copy will not
        ' reuse this window and gets a new one.
        d.dbadata_locked = opt.newdatawindow.value
        d.num_parms = odbc_numparms
        d.dbadata_dbasql = Nothing
        d.dbadata_dbagui = Me
        ' Only with linking enabled does this window become the reuse target checked at the top of
        ' the next copy.
        If opt.linkdatawindow(db) Then
            dbagui_dbadata = d
        End If
        d.more_rows = False
        d.set_qinfo()
        d.setcols(p.q.Columns)
        d.aqtq = Nothing 'empty out previous results
        d.startrow = 1
        d.sqlsave_entry = p.grid_history_key
        db = Databases.GetDBWithName(p.grid_dbname)
        d.setvars(p.q, db, p.grid_elap, caption)
        ' Errors from showing and activating the window are ignored rather than sent to
        ' Err_Handler.
        On Error Resume Next
        d.Show()
        d.Activate()
        Exit Sub
Err_Handler:
        err_msg_simple("mencopygrid", Err.Description)
    End Sub
    Private Sub PrintToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Grid_Print(current_xg)
    End Sub
    ''' <summary>
    ''' Tracks range selection across cell moves. With Shift held the selection ends at the new
    ''' cell; otherwise a new selection starts there. Skipped during a column header click
    ''' (colClick) and while the grid is loading.
    ''' </summary>
    Private Sub xg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If colClick Then Exit Sub
            Dim xg As Xceed.Grid.GridControl
            xg = CType(sender, Xceed.Grid.GridControl)
            If GridLoading Then Exit Sub
            If xg.CurrentCell Is Nothing Then Exit Sub

            If current_grdSel IsNot Nothing Then
                If My.Computer.Keyboard.ShiftKeyDown Then
                    current_grdSel.EndSelection()
                Else
                    current_grdSel.StartSel()
                End If
            End If

        Catch ex As Exception
            err_msg_simple("dbasql_new > xg_CurrentCellChanged: ", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Sorting reorders the rows, so a stored selection would point at the wrong rows and is reset.
    ''' </summary>
    Private Sub xg_SortedColumnsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If current_grdSel Is Nothing Then Exit Sub
            current_grdSel.ResetSelection()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub mendispres_Clicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles mendispres.Click
        set_viewgrid_checked(Not DisplayQueryResultsOnThisWindow)
    End Sub
    ''' <summary>
    ''' changing_checkedstate stays True while the controls are updated. It is cleared after the Try
    ''' block, so it also resets when an exception is swallowed.
    ''' </summary>
    Private Sub set_viewgrid_checked(ByVal chked As Boolean)
        Try
            changing_checkedstate = True
            DisplayQueryResultsOnThisWindow = chked
            mendispres.Checked = chked
            butt_setchecked(ts, "viewg", chked)
            If DisplayQueryResultsOnThisWindow Then
                tc.Visible = True
                ' txtsql moves into the first results tab when results are shown, and into
                ' sc.Panel2 when the tab control is hidden, so the SQL editor stays visible either
                ' way.
                txtsql.Parent = tc.TabPages(0)
            Else
                txtsql.Parent = sc.Panel2
            End If
            tc.Visible = DisplayQueryResultsOnThisWindow
            menrefG.Enabled = DisplayQueryResultsOnThisWindow
            ' The preference is stored only outside setup. Showing deletes the stored value and
            ' hiding stores "n", so a missing setting stands for the shown state.
            If gui_setting_up = False Then
                If chked Then
                    Delete_Setting("Zalvitra", "Settings", "QBShowGrid")
                Else
                    Save_Setting("Settings", "QBShowGrid", "n")
                End If
            End If
        Catch ex As Exception
        End Try
        changing_checkedstate = False
    End Sub
    Private Sub xg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        'shows the contents of a cell in a message box (gui level only)
        On Error GoTo Err_Handler
        ' colClick filters out double clicks made on the column header row.
        If colClick Then Exit Sub
        Dim ce As Xceed.Grid.Cell
        ce = current_xg.CurrentCell
        ' Only a data row with a current cell is shown. Header and other non-data rows are
        ' ignored, as is a grid with no data rows.
        If current_xg.DataRows.Count < 1 Then Return
        If ce Is Nothing Then Exit Sub
        If Not TypeOf (current_xg.CurrentRow) Is Xceed.Grid.DataRow Then Exit Sub
        Dim txt As String
        If IsNothing(ce.Value) Then
            txt = ce.NullText
        Else
            txt = ce.Value.ToString
        End If
        msg_box(txt, Me, "", True, True, False, True, current_xg, False, Nothing, False, 0, False, False, "", False)
        Exit Sub
Err_Handler:
        err_msg_simple("dbasql_new > xg_MouseDoubleClick: ", Err.Description)
    End Sub
    Private Sub ColumnManagerRow1_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs)
        ' colClick is True between mouse down and mouse up on the column manager row. This
        ' suppresses the cell-change and double-click handlers during header clicks.
        colClick = True
    End Sub
    Private Sub ColumnManagerRow1_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        colClick = False
    End Sub
    Private Sub menrevert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menrevert.Click
        'revert sql to latest executed sql
        Dim p As aqtsqlgridinfo
        p = CType(current_xg.Tag, aqtsqlgridinfo)
        ' Loads FullSQL stored with the current grid's results back into the editor for the form's
        ' db.
        setgui(db, p.FullSQL, 0)
    End Sub
    Private Sub chkAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAS.CheckedChanged
        On Error GoTo Err_Handler
        ' Qopt is Nothing until the query options exist, so check changes before then are ignored.
        If Qopt Is Nothing Then Exit Sub
        Qopt.useAS = chkAS.Checked
        gensql(db)
        Exit Sub
Err_Handler:
        err_msg_simple("chkAS", Err.Description)
    End Sub
    ''' <summary>
    ''' Reruns the current grid's stored FullSQL in mode "S" into that same grid. It uses the
    ''' database named when the grid was filled, not rundb. It does nothing while results are not
    ''' displayed on this window.
    ''' </summary>
    Private Sub RefreshGrid()
        Try
            If current_xg Is Nothing Then Exit Sub
            If Not DisplayQueryResultsOnThisWindow Then Exit Sub
            Dim p As aqtsqlgridinfo
            Dim warned As Boolean = False
            p = CType(current_xg.Tag, aqtsqlgridinfo)
            Dim db As AQTDatabase
            db = get_db(p.grid_dbname)
            ' get_db finds no database under the stored name once that connection is gone, and the
            ' user is told instead.
            If db Is Nothing Then MsgBox("You are no longer connected to " & p.grid_dbname) : Exit Sub
            RunQuery(p.FullSQL, db, "S", p.grid_queryname, p.grid_querytime, current_xg)
            ' Totals are rebuilt after the rerun so they match the new rows.
            If mentotals.Checked Then grid_show_totals(current_xg, True)
        Catch ex As Exception
            err_msg_simple("dbasql.menref", ex.Message)
        End Try
    End Sub
    Private Sub menexport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menexport.Click
        ' The export check uses the form's db, but the query runs against rundb in mode "FP" with
        ' no target grid.
        If opt.DisableExport(db) Then Exit Sub
        RunQuery(txtsql.Text, rundb, "FP", queryname, querytime, Nothing)
    End Sub
    Private Sub mensynt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensynt.Click
        ' Runs the editor text against rundb in mode "X" without a target grid.
        RunQuery(txtsql.Text, rundb, "X", queryname, querytime, Nothing)
    End Sub
    Private Sub menref_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menref.Click
        RefreshGrid()
    End Sub
    ''' <summary>
    ''' Picking a database makes it rundb and at once runs the editor SQL against it. Items whose
    ''' Tag is not an AQTDatabase are ignored.
    ''' </summary>
    Private Sub menruna_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menruna.DropDownItemClicked
        Dim item As ToolStripMenuItem
        item = CType(e.ClickedItem, ToolStripMenuItem)
        If TypeOf (item.Tag) Is AQTDatabase Then
            rundb = CType(item.Tag, AQTDatabase)
            If butt_isvis(ts, "runag") Then
                ts.Items("runag").Text = item.Text
            End If
            statdb.Text = item.Text
            ' The status panel turns light green when the run database differs from the form's own
            ' db.
            If Equals(rundb, db) Then
                statdb.BackColor = Color.Transparent
            Else
                statdb.BackColor = Color.LightGreen
            End If
            RunQuery(txtsql.Text, rundb, "S", queryname, querytime, Nothing)
        End If
    End Sub
    Private Sub menruna_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menruna.DropDownOpening
        'add items to 'run query with'
        load_databases()
    End Sub
    ''' <summary>
    ''' The list is rebuilt each time the dropdown opens, so it reflects the current connections.
    ''' Each item's Tag carries its database for the click handler, and the item matching rundb is
    ''' checked.
    ''' </summary>
    Public Sub load_databases()
        Try
            menruna.DropDownItems.Clear()

            For Each dbx As AQTDatabase In Databases.Databases
                Dim new_item As ToolStripMenuItem

                new_item = New ToolStripMenuItem(dbx.Name)
                new_item.Tag = dbx
                menruna.DropDownItems.Add(new_item)
                If Equals(dbx, rundb) Then new_item.Checked = True
            Next
        Catch ex As Exception
        End Try
    End Sub
    Public Sub num_tables_message()
        ' Exactly one table gets the singular wording. Any other count, zero included, uses
        ' format_word lowercased.
        If QB.QTabs.Count <> 1 Then
            statmsg.Text = "There are " & format_word("table", QB.QTabs.Count).ToLower & " in the query"
        Else
            statmsg.Text = "There is 1 table in the query"
        End If
    End Sub
    ''' <summary>
    ''' Builds the bracketed label for an expression table. SQL over 30 characters is cleaned first
    ''' and then cut to 30 with "..." added, so a 45-character statement gives "(" plus the first 30
    ''' cleaned characters plus "...)". Shorter SQL is kept raw.
    ''' </summary>
    Function set_table_name_for_expressions(ByVal sql As String) As String
        If Len(sql) > 30 Then
            Return "(" & Strings.Left(clean_text(sql, 200), 30) & "...)"
        Else
            Return "(" & sql & ")"
        End If
    End Function
    Private Sub menshortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshortcut.Click
        Try
            Dim wform As New dbaShortcutKeys
            wform.menuname = windowname

            ' MdiParent must be a dbamdi; its main menu items are handed to the shortcut dialog.
            wform.tsCol = CType(MdiParent, dbamdi).MainMenu1.Items
            wform.ShowDialog(MdiParent)
        Catch ex As Exception
            err_msg_simple("dbasql > menshortcut_Click: ", ex.Message)
        End Try
    End Sub
    Private Sub txtcomm_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcomm.Leave
        ' Comments typed in txtcomm reach the query only when focus leaves the box, after passing
        ' through get_start_comments.
        QB.Comments = get_start_comments(db, txtcomm.Text)
        gensql(db)
    End Sub
    Private Sub btngo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub comexpqb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comexpqb.Click
        EditSQLInQueryBuilder(Nothing)
    End Sub
    ''' <summary>
    ''' expression_newtab is ByRef, so when it arrives as Nothing the caller gets back the QTab
    ''' created here. In both branches the QTab then remembers QBWindow, which comexpedqb_Click uses
    ''' to refocus that child.
    ''' </summary>
    Public Sub child_sql_changed(ByVal sql As String, ByRef expression_newtab As QTab, ByVal QBWindow As dbagui)
        'the sql has been loaded by the query builder of the parent window
        'expression_newtab is nothing if the table has not yet been used in the query
        'QBWindow is the query builder window which has loaded the sql
        Try
            Dim g As dbaguitab
            ' An empty SQL from the child is ignored and leaves the expression unchanged.
            If sql = "" Then Return
            If expression_newtab Is Nothing Then
                ' A new expression is added as a bracketed table, given its own tab, and the table
                ' list is rebuilt.
                expression_newtab = QB.AddTable(db, "(" & sql & ")")
                newtab(expression_newtab, db)
                opt_chgtabs = True
                build_tablist()
            Else
                ' For an existing expression, leading comments are stripped before storing, and
                ' its columns are recomputed from the new SQL.
                expression_newtab.Expression = remove_comments_from_start_of_sql(sql)
                expression_newtab.RedoCols()
                ' Only the first xgtabs row tagged with this QTab gets the new name.
                For Each c As Xceed.Grid.DataRow In xgtabs.DataRows
                    If Equals(c.Tag, expression_newtab) Then 'changing a tab
                        CType(c, Xceed.Grid.CellRow).Cells(0).Value = expression_newtab.TabName
                        Exit For
                    End If
                Next
                g = expression_newtab.guitab
                ' The table's gui tab, when present, is refreshed with the new name, correlation
                ' and columns.
                If Not g Is Nothing Then
                    g.set_info(Me, expression_newtab)
                    g.set_tabname(expression_newtab.formatted_name, expression_newtab.tabname_quoted, expression_newtab.Correl, Qopt.show_correl_first)
                    g.loadform()
                End If
            End If
            expression_newtab.QBWindow = QBWindow
            gensql(db)
        Catch ex As Exception
            err_msg_simple("child_sql_changed", ex)
        End Try
    End Sub
    Public Sub init()
        ' Clears the parent link, so a form from getguiform starts without one before
        ' EditSQLInQueryBuilder sets its own.
        parent_window = Nothing
    End Sub
    Private Sub comexpedqb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comexpedqb.Click
        Try
            ' Works only on an xgtabs row tagged with an expression QTab. If that expression's
            ' child window is still open it is focused; a disposed or missing window is replaced
            ' by a new one.
            If xgtabs.CurrentRow Is Nothing Then Exit Sub
            Dim expression_qtab As QTab
            expression_qtab = CType(CType(xgtabs.CurrentRow, Xceed.Grid.DataRow).Tag, QTab)
            If expression_qtab Is Nothing Then Exit Sub
            If Not expression_qtab.IsExpression Then Exit Sub
            If Not expression_qtab.QBWindow Is Nothing Then
                'if it has been deleted then isdisposed will be true and we will just restart it
                If Not expression_qtab.QBWindow.IsDisposed Then
                    expression_qtab.QBWindow.Focus()
                    Exit Sub
                End If
            End If
            EditSQLInQueryBuilder(expression_qtab)
        Catch ex As Exception
            err_msg_simple("comexpedqb_Click", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Opens another dbagui as a query builder for an expression table. It records this form and
    ''' the QTab on the child; a Nothing QTab means a new expression starting from empty SQL.
    ''' child_sql_changed accepts that same QTab back, Nothing included.
    ''' </summary>
    Private Sub EditSQLInQueryBuilder(ByVal Expression_QTab As QTab)
        Try
            Dim new_gui1 As dbagui

            new_gui1 = My.Forms.dbamdi.getguiform(True, True)
            ' init runs first so the parent fields set below are not overwritten.
            new_gui1.init()
            new_gui1.db = db
            new_gui1.queryname = ""
            new_gui1.querytime = ""
            new_gui1.query_read_only = False
            new_gui1.dbname = db.Name
            new_gui1.dbasql_form = Nothing
            new_gui1.parent_window = Me
            new_gui1.parent_QTab = Expression_QTab
            Dim Expression_SQL As String
            If Expression_QTab Is Nothing Then
                Expression_SQL = ""
            Else
                Expression_SQL = Expression_QTab.Expression
            End If
            new_gui1.query_source = "QB"
            new_gui1.viewowner = ""
            new_gui1.setgui(db, Expression_SQL)
            new_gui1.Show()
            new_gui1.Activate()
        Catch ex As Exception
            err_msg_simple("EdSQLinQB", ex.Message)
        End Try
    End Sub
    Private Sub mentotals_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mentotals.Click
        'show totals
        Try
            ' The check is flipped first and then applied, so the grid follows the new menu state.
            mentotals.Checked = Not mentotals.Checked
            grid_show_totals(current_xg, mentotals.Checked)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menrename_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menrename.Click
        'rename tab
        Dim pg As TabPage
        Dim txt As String
        Try
            If tc.SelectedTab Is Nothing Then Exit Sub
            pg = tc.SelectedTab
            txt = pg.Text
            'strip off any buttons
            Dim s As String
            ' The dialog reads and writes the shared dbarename_file. The trimmed name is its
            ' starting text, and whatever it holds afterwards becomes the tab text through
            ' set_tabcontrol_button_name.
            s = remove_last_char(txt, "x")
            pg.Text = txt
            dbarename_file = s.Trim
            dbarename.Text = "Rename Tab"
            dbarename.ShowDialog()
            tc.SelectedTab.Text = set_tabcontrol_button_name(dbarename_file)
        Catch ex As Exception
            err_msg_simple("dbagui > RenameTab: ", ex.Message)
        End Try
    End Sub
    Private Sub chkQualCol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkQualCol.CheckedChanged
        'represent columns as 'tablename.columnname' in the fields instead of just columnname 
        On Error GoTo Err_Handler
        If Qopt Is Nothing Then Exit Sub

        Qopt.QualCol = chkQualCol.Checked
        gensql(db)
        Exit Sub
Err_Handler:
        err_msg_simple("chkQualCol", Err.Description)
    End Sub
    Private Sub txtfetch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfetch.TextChanged
        ' Each keystroke stores the text in QB and regenerates the SQL, so the query tracks the
        ' box as the user types.
        QB.EndBit = txtfetch.Text
        gensql(db)
    End Sub
    Private Sub txtinitial_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtinitial.TextChanged
        QB.SelBit = txtinitial.Text
        gensql(db)
    End Sub
    Private Sub menrownum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menrownum.Click
        'show row numbers
        Try
            If current_xg Is Nothing Then Exit Sub
            ' The menu check for this toggle is refreshed from the grid in ConGrid_Opening.
            current_xg.RowSelectorPane.Visible = Not current_xg.RowSelectorPane.Visible

        Catch ex As Exception
        End Try
    End Sub
    Private Sub ConGrid_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ConGrid.Opening
        ' The menu checks are read from the current grid each time the menu opens, since each tab
        ' has its own grid state.
        Try
            If current_xg IsNot Nothing Then
                menrownum.Checked = current_xg.RowSelectorPane.Visible
                mengby.Checked = grid_get_groupby_box(current_xg).Visible
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tc_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles tc.DrawItem
        ' The tabs are owner-drawn with buttons. Mouse movement updates images and tooltips, and
        ' leaving resets the images and hides the tooltip.
        TabControl_DrawButton(tc, e)
    End Sub
    Private Sub tp_MouseMove(ByVal Sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        TabControl_MouseMove(tc, ToolTip1)
    End Sub
    Private Sub tc_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tc.MouseLeave
        TabControl_ResetImages(tc)
        ToolTip1.Hide(Me)
    End Sub
    Public Sub save_msg(ByVal fname As String, ByVal HasBeenUpLoadedToRepository As Boolean)
        statmsg.Text = "Note: query saved to " & fname
        ' The message names a DL file when the query was also uploaded to the repository.
        If HasBeenUpLoadedToRepository Then
            statmsg.Text = "Note: query saved to DL file " & fname
        Else
            statmsg.Text = "Note: query saved to " & fname
        End If
    End Sub
    Public Sub SetSQL_unused(ByVal insql As String, ByVal db As AQTDatabase)
        ' Splits the SQL into union statements held in a new QBall, then shows statement 1;
        ' numbering starts at 1.
        QBall = New aqtQBall
        splitsql_union(insql, db, QBall, Qopt)
        QBAll_current = 1
        Dim gueQB As aqtQB
        gueQB = GetQB(QBAll_current)
        setgui(gueQB)
        ' The union menu's visibility follows philc.
        menunion.Visible = philc
    End Sub
    Public Function GetQB(ByVal queryno As Short) As aqtQB
        ' queryno is 1-based, matching QBAll_current, which ranges from 1 to NumQBs.
        Return QBall.GetQB(queryno)
    End Function
    Private Sub menunnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menunnext.Click
        ' Table positions are saved before switching, so the statement being left keeps its
        ' layout. The index only moves within 1 to NumQBs.
        If QBAll_current < QBall.NumQBs() Then
            SaveTablePositions()
            QBAll_current += 1
            UnionMoveLeftRight(QBAll_current)
        End If
    End Sub
    Private Sub menunprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menunprev.Click
        If QBAll_current > 1 Then
            SaveTablePositions()
            QBAll_current -= 1
            UnionMoveLeftRight(QBAll_current)
        End If
    End Sub
    ''' <summary>
    ''' Existing tables are cleared from the display before the chosen statement loads.
    ''' SSTab_SelectedIndexChanged is then called with Nothing arguments to refresh the
    ''' tab-dependent view.
    ''' </summary>
    Private Sub UnionMoveLeftRight(ByVal Select_number As Short)
        QBAll_current = Select_number
        ClearTabsFromDisplay()
        Dim gueQB As aqtQB
        gueQB = GetQB(QBAll_current)      'SET TABLES
        setgui(gueQB)
        SSTab_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    Private Sub menunrem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menunrem.Click
        'Remove SQL Statement from union
        Try
            ' At least one statement is always kept. After removal the index steps back only if it
            ' is past the end. With 3 statements, removing statement 3 shows statement 2, while
            ' removing statement 2 keeps index 2, now the former third statement.
            If QBall.NumQBs = 1 Then
                MsgBox("Cannot remove last statement")
                Exit Sub
            End If
            ClearTabsFromDisplay()
            QBall.RemoveQB(QBAll_current)
            If QBAll_current > QBall.NumQBs Then QBAll_current -= 1
            Dim qb As aqtQB
            qb = GetQB(QBAll_current)
            setgui(qb)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menunadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menunadd.Click
        'Add SQL Statement to union
        Try
            ' A new blank statement is interpreted from empty SQL, appended and shown as the last
            ' one; failures are swallowed.
            ClearTabsFromDisplay()
            Dim qb As New aqtQB
            qb.InterpretSQL(db, "")

            QBall.AddQB(qb)
            QBAll_current = QBall.NumQBs
            qb = GetQB(QBAll_current)
            setgui(qb)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SetUnionButts(ByVal queryno As Short)
        Try
            If QBall Is Nothing Then Exit Sub
            ' Union controls appear only with more than one statement. Right is enabled below the
            ' last statement and left above the first. For statement 3 of 3 only left is enabled,
            ' and the status reads "Statement 3 of 3".
            Dim bool As Boolean = QBall.NumQBs > 1
            butt_setvis(ts, "right", bool)
            butt_setvis(ts, "left", bool)
            butt_setvis(ts, "union", bool)
            btnUnDel.Enabled = bool
            scunion.Panel2Collapsed = Not bool
            If bool Then
                butt_setenabled(ts, "right", queryno < QBall.NumQBs)
                butt_setenabled(ts, "left", queryno > 1)
                menunprev.Enabled = queryno > 1
                menunnext.Enabled = queryno < QBall.NumQBs
                statunion.Visible = True
                statunion.Text = "Statement " & queryno & " of " & QBall.NumQBs
            Else
                statunion.Visible = False
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub chktypes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktypes.CheckedChanged
        ' The checkboxes toggle xgcols columns 2 and 3 by position, so these indices follow that
        ' grid's column order.
        xgcols.Columns(2).Visible = chktypes.Checked
    End Sub
    Private Sub chkdesc_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdesc.CheckedChanged
        xgcols.Columns(3).Visible = chkdesc.Checked
    End Sub
    Private Sub chksortcols_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksortcols.CheckedChanged
        lstcols.Sorted = chksortcols.Checked
        ' Turning Sorted off does not restore the list's original order, so the columns are
        ' reloaded through cmbtabs_SelectedIndexChanged.
        If Not chksortcols.Checked Then cmbtabs_SelectedIndexChanged(Nothing, Nothing)
    End Sub
    Private Sub checkBox_activating(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        ' Attaches checkBox_CheckedChanged to the activated editor's checkbox control so its state
        ' changes reach that handler.
        Dim checkbox As Xceed.Editors.WinCheckBox = CType(e.Control, Xceed.Editors.WinCheckBox)
        AddHandler checkbox.CheckedChanged, AddressOf checkBox_CheckedChanged
    End Sub
End Class
