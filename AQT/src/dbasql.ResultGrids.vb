' Manages the form's result-grid tabs and the menus that act on them and on the SQL editor.
' get_display_grid makes or reuses a tab page whose Tag holds a new grid, and setup_new_grid
' stores that grid's GridSelection inside an aqtsqlgridinfo in the grid's own Tag and wires its
' handlers. tcgrid_SelectedIndexChanged follows those two Tags to set the shared current_xg and
' current_grdSel, which the copy, select, sum and display-window commands then read, so a grid
' must pass through setup_new_grid before it can become current. Other handlers fill the editor's
' context choice lists, open charts, summaries and sqlplus, and close tabs.
Option Strict Off
Option Explicit On
Imports syncfusion.windows.forms.edit
Imports Xceed.Grid
Imports System.Windows.Forms
Imports Xceed.Editors
Imports Syncfusion.Windows.Forms.Edit.Enums
Imports Xceed.ToolTip
Imports Xceed.Grid.Reporting
Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "

#End Region 
	
	''' <summary>
	''' Walks the selected rectangle one row at a time and, within each row, left to right in
	''' displayed column order. Each cell becomes a SQL literal and the literals are joined by
	''' commas, so two rows by two columns yield "v11,v12,v21,v22" once the trailing comma is
	''' removed. That text is pasted into the editor.
	''' </summary>
	Private Sub CopyCellValuesToSQL()
		
		Try
			Dim s As String
            Dim row As Short
            Dim colnum As Integer
            Dim collow, colhi As Long
            Dim coltype As Short
            Dim rows As Xceed.Grid.Collections.ReadOnlyDataRowList
            Dim r As Xceed.Grid.DataRow
            Dim c As Xceed.Grid.Cell
            Dim pstr, val As String
            If current_grdSel Is Nothing Then Exit Sub
            ' When export is disabled, SetSelectionCurrent is applied first, so only what it
            ' leaves selected is copied.
            If opt.DisableExport(db) Then
                current_grdSel.SetSelectionCurrent()
            End If
            If current_grdSel.GetStartRow < 0 Then
                'No rows selected
                MsgBox("Select some cells first", MsgBoxStyle.Information)
                Exit Sub
            End If
            collow = current_grdSel.GetStartCol
            colhi = current_grdSel.GetEndCol
            ' Row positions in the selection are looked up against the sorted row list, so they
            ' refer to rows in the order the grid shows them.
            rows = current_xg.GetSortedDataRows(True)
            pstr = ""
            For row = current_grdSel.GetStartRow To current_grdSel.GetEndRow
                For colnum = collow To colhi
                    ' The column type comes from the aqtcolinfo held in the column's Tag; Val
                    ' turns non-numeric text into 0.
                    coltype = Conversion.Val(CType(current_xg.Columns.GetColumnAtDisplayableIndex(colnum).Tag, aqtdbinterface.aqtcolinfo).coltype)
                    r = rows.Item(row)
                    ' Cells are indexed by the column's own Index, not its displayed position,
                    ' because the two differ once columns are moved.
                    c = CType(r, Xceed.Grid.CellRow).Cells.Item(current_xg.Columns.GetColumnAtDisplayableIndex(colnum).Index)
                    ' A cell with no value becomes the bare keyword NULL and is not sent through
                    ' format_literal.
                    If c.Value Is Nothing Then
                        s = "NULL"
                    Else
                        s = format_literal(db, c.GetDisplayText, coltype, 0, False, False)
                        ' For aqt_type "O" and column type 11, the display text is replaced by
                        ' format_date_todate applied to the raw value, and that value is then
                        ' written back to the cell.
                        If db.aqt_type = "O" And coltype = 11 Then
                            'must convert display version back to something for the database to process
                            val = c.Value
                            s = ODBCCode.format_date_todate(db, val, True)
                            c.Value = val
                        End If
                    End If
                    pstr = pstr & s & ","
                Next 
            Next 
            do_paste_Net(remove_last_char(pstr, ","), True)
            ' lastinsert is cleared after the paste.
            lastinsert = ""
		Catch ex As Exception
			err_msg_simple("dbasql_new > CopyCellValuesToSQL: ", ex.Message)
		End Try
    End Sub
	
	Private Sub CopyColumnNameToSQLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyColumnNameToSQLToolStripMenuItem.Click
		CopyColNamesToSQL()
	End Sub
	
	''' <summary>
	''' A single selected column uses the current column's title. A range is walked by displayed
	''' position and its titles are joined with ", ", so columns A, B and C give "A, B, C". A start
	''' column below 0 means no selection, so nothing is added.
	''' </summary>
	Private Sub CopyColNamesToSQL()
		Try
            If current_grdSel.GetStartCol < 0 Then Exit Sub

            Dim colname As String

            If current_grdSel.GetStartCol = current_grdSel.GetEndCol Then
                colname = current_xg.CurrentColumn.Title
            Else
                Dim colnum As Short
                colname = ""
                For colnum = CShort(current_grdSel.GetStartCol) To current_grdSel.GetEndCol
                    If colname <> "" Then colname = colname & ", "
                    colname = colname & current_xg.Columns(current_xg.Columns.GetColumnAtDisplayableIndex(colnum).Index).Title
                Next
            End If
            addcolname_new(colname)
        Catch ex As Exception
            err_msg_simple("dbasql_new > CopyColNamesToSQL: ", ex.Message)
		End Try
	End Sub
	
	''' <summary>
	''' Sends the current grid to a data display window, reusing the linked window unless it is
	''' locked, otherwise asking dbamdi for one. It copies the grid and its query state across, then
	''' shows the window. Errors before the show go to the handler at the end; errors during Show
	''' and Activate are ignored.
	''' </summary>
	Private Sub CopyToDataDisplayWindowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencopygrid.Click
		
		On Error GoTo mencopygrid_error
		Dim dform As dbadata = Nothing
		Dim button_caption As String = ""
        Dim db2 As AQTDatabase = Nothing
		Dim category_name As String = ""
        Dim qi As query_info
		If current_xg Is Nothing Then Exit Sub
		Dim xgt As aqtsqlgridinfo = CType(current_xg.Tag, aqtsqlgridinfo)
		With xgt
            qi = .grid_queryinfo
            db2 = Databases.GetDBWithName(.grid_dbname)
            ' A stored query name gives a short caption; otherwise the caption is built from the
            ' query info.
            If Len(.grid_queryname) > 0 Then
                button_caption = get_short_queryname(.grid_queryname)
            Else
                ' db2 has already been resolved from grid_dbname here and at opt.linkdatawindow.
                button_caption = get_query_caption(db2, qi, procname, 1, category_name)
            End If

            ' A locked window is never reused, so a new one is requested below.
            If Not dbasql_dbadata Is Nothing Then
                If Not dbasql_dbadata.dbadata_locked Then
                    dform = dbasql_dbadata
                End If
            End If

            If dform Is Nothing Then dform = dbamdi.getform(False, button_caption, .grid_sql, button_caption, button_id)
            ' If no form can be had, the command ends without a message.
            If dform Is Nothing Then
                Exit Sub
            End If

            ' The query info is given the grid's SQL so it matches the copied results.
            If Not qi Is Nothing Then qi.sql = .grid_sql

            dform.grid_copy_xg(current_xg, .q)
            ' The lock follows the newdatawindow option, so when it is set the next copy gets a
            ' fresh window.
            dform.dbadata_locked = opt.newdatawindow.value
            dform.set_gridinfo(xgt)
            dform.num_parms = ODBCCode.odbc_numparms
            dform.dbadata_dbasql = Me
            dform.dbadata_dbagui = Nothing
            ' Only when linking is enabled for this database does the form become the one reused
            ' by later copies.
            If opt.linkdatawindow(db2) Then dbasql_dbadata = dform
            dform.more_rows = False
            dform.set_qinfo()
            dform.setcols(.q.Columns)
            dform.aqtq = Nothing
            dform.startrow = 1
            dform.sqlsave_entry = .grid_history_key
            db2 = Databases.GetDBWithName(.grid_dbname)
            dform.setvars(.q, db2, .grid_elap, button_caption, False, "", False)
        End With

        On Error Resume Next
        dform.Show()
        dform.Activate()
        Exit Sub
mencopygrid_error:
        err_msg_simple("mencopygrid", Err.Description)

	End Sub
	
	Private Sub menchart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menchart.Click
		chart_sql()
	End Sub
	
	''' <summary>
	''' Takes the editor's words in order and stops after the first one that isaqtcomm rejects.
	''' Leading commands plus the first statement are charted; for words [command, stmt1, stmt2] the
	''' SQL is command and stmt1 joined by vbCrLf.
	''' </summary>
	Private Sub chart_sql()
		
		Dim sql As String
        Dim i As Short
		Call get_sql_text(False, db, False)
		sql = ""
        For i = 1 To words_count
            sql = concat(sql, words(i), vbCrLf)
            If Not isaqtcomm(words(i)) Then Exit For
        Next
		chart_sql((sql))
	End Sub
	
	''' <summary>
	''' Requires a database and non-blank SQL. The SQL is split into query info only to get its
	''' first table. The chart is given the SQL and table but no grid.
	''' </summary>
	Private Sub chart_sql(ByVal sql As String)
		
		Dim tab1 As String
		Dim thischart As dbachart
		
		Try
			If Not check_database Then Exit Sub
			If sql = "" Then
				MsgBox("Query is blank", MsgBoxStyle.Information)
				Exit Sub
			End If
			Dim qi As query_info = Nothing
			init_query_info_type(qi)
			splitsql_queryinfo(db, sql, qi)
			tab1 = qi.tab1

			thischart = New dbachart
			thischart.db = db
			thischart.xg = Nothing
			thischart.setvars(tab1, queryname, sql, True, db, "", button_id)
			thischart.Show()
		Catch ex As Exception
			err_msg_simple("chart_sql", ex.Message)
		End Try
	End Sub
	
	''' <summary>
	''' Any exception escaping SummarizeData is swallowed here; SummarizeData reports its own
	''' errors.
	''' </summary>
	Private Sub mensumm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensumm.Click
		Try
            Call SummarizeData()
        Catch
        End Try
	End Sub
    ''' <summary>
    ''' parse_sql fills s from the editor's lines, and the summary form receives the database, that
    ''' SQL, this form and the abort button before it is shown.
    ''' </summary>
    Private Sub SummarizeData()
        Try
            Dim s As String = ""
            Call parse_sql(ec.Lines.Length, s)
            dbasumm.button_id = button_id
            dbasumm.setvars(db, s, Me, Nothing, abortbutton)
            dbasumm.Show()
            dbasumm.Focus()
        Catch exc As Exception
            err_msg_simple("dbasql_new > SummarizeData: ", exc.Message)
        End Try
    End Sub
	
	Private Sub menrunall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menrunall.Click
        Dim sql As String

        ' While a query is running, the command is ignored.
        If runningquery Then Exit Sub
        sql = ModEdit.GetSQLText_Net(ec, get_sql_text_partial)
        do_sql(sql, "S", queryname, querytime, True, True)
	End Sub
	
	Private Sub cmsql_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsql.Opening
        Dim tsi As System.Windows.Forms.ToolStripItem

        Try
            ' Undo and redo are found by position as the first two items; the right-to-left item
            ' is found by its "lr" Tag. Errors are ignored so the menu still opens.
            cmsql.Items.Item(0).Enabled = ec.CanUndo
            cmsql.Items.Item(1).Enabled = ec.CanRedo
            For Each tsi In cmsql.Items
                If tsi.Tag = "lr" Then
                    CType(tsi, ToolStripMenuItem).Checked = ec.RenderRightToLeft
                    Exit For
                End If
            Next

        Catch ex As Exception

        End Try
	End Sub
	
	Private Sub menedit_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menedit.DropDownOpening
		menundo.Enabled = ec.CanUndo
		menredo.Enabled = ec.CanRedo
		menlr.Checked = ec.RenderRightToLeft
	End Sub

    Private Sub menintcol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menintcol.Click
        Dim previous_char As String
        ' ContextUserList, ContextType and doing_manual_context_open are set only around
        ' ShowContextChoice and reset afterwards, so context lists raised by typing are not
        ' affected.
        ContextUserList = "col"
        doing_manual_context_open = True
        ContextType = ShowContextType.Column
        'for pervasive when they type
        'schema.table.colname SERVFAULTs for a column list if there are no aliases
        '     so if this is a table name, just show them the fields for the table. Same
        '   as above, but just the table and not the schema.
        'Beware that the context can be different if we are probing for a schema.table.column,
        '  or if we just want a table in that schema, or if we want ones owned by the public schema (null schema)
        previous_char = get_previous_char()
        ' After a dot the list switches to "col2", so the word before the dot is treated as a
        ' table and its columns are listed.
        If previous_char = "." Then ContextUserList = "col2"
        ec.ShowContextChoice()
        doing_manual_context_open = False
        ContextType = ShowContextType.None
        ContextUserList = ""
    End Sub
	
	Private Sub meninttab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meninttab.Click
        Dim previous_char As String
        ContextUserList = "schema"
        ContextType = ShowContextType.Schema
        doing_manual_context_open = True
		'for pervasive when they type
		'schema.table SERVFAULTs for a schema list if there are no aliases
        previous_char = get_previous_char()
        ' After a dot the "tab" list is used instead of schemas.
        If previous_char = "." Then ContextUserList = "tab"
        ec.ShowContextChoice()
        ContextUserList = ""
        doing_manual_context_open = False
        ContextType = ShowContextType.None
	End Sub
	
	Private Sub menintkey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menintkey.Click
        ' Keyword lists need no user list, so only the flag and the context type are set and
        ' reset.
        doing_manual_context_open = True
        ContextType = ShowContextType.Keyword
        ec.ShowContextChoice()
        doing_manual_context_open = False
        ContextType = ShowContextType.None
	End Sub
	
	''' <summary>
	''' Returns Nothing when showdata is off. A request that already carries a grid gets that grid
	''' back. Otherwise a new tab is added when multiple grids are allowed or none exist, and if
	''' not, the last tab is emptied and reused. A new grid named "xg" plus the tab count goes in
	''' it, so the third tab's grid is "xg3".
	''' </summary>
	Public Function get_display_grid(ByVal getnew As Boolean, ByVal query_caption As String, ByVal button_caption As String, ByRef fdata As dbadata, ByVal qr As AQTQueryReq) As Xceed.Grid.GridControl
        Dim tp As TabPage
        Dim xg As Xceed.Grid.GridControl
        
        If showdata Then
            If Not qr Is Nothing Then
                If Not qr.DisplayGrid Is Nothing Then
                    Return qr.DisplayGrid
                End If
            End If
            ' fdata is cleared only on this path, which builds a grid.
            fdata = Nothing
            If showMultipleGrids Or tcgrid.TabPages.Count < 1 Then
                tp = New TabPage
                tcgrid.TabPages.Add(tp)
            Else
                tp = tcgrid.TabPages(tcgrid.TabPages.Count - 1)
                ' Clearing the reused page drops its old grid before the new one is added.
                tp.Controls.Clear()
            End If
            tp.Text = set_tabcontrol_button_name(button_caption)
            xg = New Xceed.Grid.GridControl
            tp.Controls.Add(xg)
            ' The tab's Tag holds its grid; tab selection, closing and the display button all find
            ' the grid through it.
            tp.Tag = xg
            tp.ToolTipText = query_caption
            tp.BorderStyle = BorderStyle.FixedSingle
            xg.Name = "xg" & tcgrid.TabPages.Count.ToString
            last_xg = xg
            setup_new_grid(xg)

            tcgrid.SelectedTab = tp
            get_display_grid = xg
            last_tab_created = tp
            Grid_Add_Numbers(xg)
            xg.RowSelectorPane.Visible = opt.showrownum(db)
        Else
            get_display_grid = Nothing
        End If
	End Function
	
	''' <summary>
	''' Applies the "simple" grid setup and adds a hidden group-by row and a column manager row as
	''' fixed headers. The GridSelection is stored through an aqtsqlgridinfo in the grid's Tag,
	''' where the tab handler and the display window copy look for it. The grid's handlers are wired
	''' here.
	''' </summary>
	Public Sub setup_new_grid(ByVal xg As Xceed.Grid.GridControl)
        Dim cmr As Xceed.Grid.ColumnManagerRow
        Dim gr As Xceed.Grid.GroupByRow
        Dim grdSel As GridSelection
        Dim xgt As aqtsqlgridinfo
        Dim dt, bg As Boolean
        Try
            cmr = New Xceed.Grid.ColumnManagerRow
            gr = New Xceed.Grid.GroupByRow
            dt = True
            bg = True
            grid_setup_xg(xg, dt, bg, "simple")
            With xg
                .ContextMenuStrip = ConGrid
                .Dock = DockStyle.Fill
                .BorderStyle = BorderStyle.None
                .FixedHeaderRows.Add(gr)
                .FixedHeaderRows.Add(cmr)
            End With
            gr.Visible = False
			grdSel = New GridSelection(True)
			xgt = New aqtsqlgridinfo
			grdSel.SetGrid(xg)
			xgt.grdsel = grdSel
			xg.Tag = xgt
            AddHandler xg.SortedColumnsChanged, AddressOf xg_SortedColumnsChanged
            AddHandler xg.CurrentCellChanged, AddressOf xg_CurrentCellChanged
            AddHandler xg.MouseDoubleClick, AddressOf xg_MouseDoubleClick
            AddHandler xg.GotFocus, AddressOf xg_GotFocus
            AddHandler xg.MouseDown, AddressOf xg_mousedown
            ' The mouse-move handler is attached to the data row template's cells, from which the
            ' grid's data rows are built.
            For Each c As Cell In xg.DataRowTemplate.Cells
                AddHandler c.MouseMove, AddressOf xg_Cell_MouseMove
            Next
            ' With a single tab, the selection handler is called directly so current_xg and
            ' current_grdSel point at this grid. Both Tags are already set here, which that
            ' handler depends on.
            If tcgrid.TabCount = 1 Then tcgrid_SelectedIndexChanged(Nothing, Nothing)
        Catch ex As Exception
            err_msg_simple("setup_grid_new", ex.Message)
        End Try
    End Sub
    Private Sub xg_mousedown(ByVal sender As System.Object, ByVal e As MouseEventArgs)
        ' A right click shows the grid menu at the click point.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ConGrid.Show(CType(sender, Control), e.Location)
        End If
    End Sub
    ''' <summary>
    ''' After a sort the stored row positions point at other rows, so the selection is reset.
    ''' </summary>
    Private Sub xg_SortedColumnsChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If Not current_grdSel Is Nothing Then current_grdSel.ResetSelection()
        Catch
        End Try
    End Sub
	Private Sub tcgrid_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcgrid.MouseLeave
        TabControl_ResetImages(tcgrid, Nothing)
        ToolTip1.Hide(Me)
	End Sub

	''' <summary>
	''' Follows the tab's Tag to the grid and the grid's Tag to its selection. The status bar shows
	''' "(dbname) sql" with the SQL cut by clean_text to 1000. The totals check mirrors whether the
	''' grid has a total row. A Nothing tab clears both shared references, and errors are ignored.
	''' </summary>
	Private Sub tcgrid_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcgrid.SelectedIndexChanged
        Dim tp As TabPage
        Dim xgt As aqtsqlgridinfo
        Try
            tp = tcgrid.SelectedTab
            If tp Is Nothing Then
                current_xg = Nothing
                current_grdSel = Nothing
            Else
                current_xg = CType(tp.Tag, Xceed.Grid.GridControl)
                xgt = CType(current_xg.Tag, aqtsqlgridinfo)
                current_grdSel = xgt.grdsel
                statsql.Text = "(" & xgt.grid_dbname & ") " & clean_text(xgt.grid_sql, 1000)
                mentotals.Checked = Not grid_get_total_row(current_xg) Is Nothing
            End If
            object_with_focus = current_xg
        Catch
        End Try
	End Sub
    Private Sub old_Tc_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs)
        'need sender as TABCONTROL
        Try
            Dim img As New Bitmap(dbamdi.imglAQT.Images("close"))
            Dim r As Rectangle = e.Bounds
            Dim imgLocation As New Point(13, 2)
            Dim imgSize As New Point(20, 2)
            r = Me.tcgrid.GetTabRect(e.Index)
            r.Offset(2, 2)
            Dim TitleBrush As Brush = New SolidBrush(Color.Black)
            Dim f As Font = Me.Font
            Dim title As String = Me.tcgrid.TabPages(e.Index).Text
            e.Graphics.DrawString(title, f, TitleBrush, New PointF(r.X, r.Y))
            e.Graphics.DrawImage(img, New Point(r.X + (Me.tcgrid.GetTabRect(e.Index).Width - imgSize.X), imgSize.Y))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the click's distance from the right edge of the selected tab: under 20 closes it, 20 to
    ''' 39 opens the display window when that button is enabled, and further left does nothing. With
    ''' a right edge at 200, x 190 closes and x 170 opens the display. A middle click closes the
    ''' tab; a right click is ignored.
    ''' </summary>
    Private Sub TabControl1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tcgrid.MouseClick
        Dim tc As TabControl = CType(sender, System.Windows.Forms.TabControl)
        Dim p As System.Drawing.Point = e.Location
        Dim tp As TabPage
        Dim r As Rectangle
        Dim relx As Short
        Dim imgLocation As New Point(13, 2)
        Dim imgSize As New Point(15, 5)

        Try
            If e.Button = Windows.Forms.MouseButtons.Middle Then
                'a middle click closes the tab
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                Exit Sub
            Else
                r = Me.tcgrid.GetTabRect(tc.SelectedIndex)
                relx = r.Left + r.Width - e.X
                If relx < 20 Then
                    'the close image closes the tab
                ElseIf relx < 40 Then
                    If opt.SQLShowDisplayButton.value Then
                        ' current_xg is set first because the display window copy reads it.
                        current_xg = CType(tc.TabPages(tc.SelectedIndex).Tag, Xceed.Grid.GridControl)
                        CopyToDataDisplayWindowToolStripMenuItem_Click(Nothing, Nothing)
                    End If
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If

            tp = tc.TabPages(tc.SelectedIndex)
            CloseTab(tc, tp)

        Catch ex As Exception
            err_msg_simple("tcmc", ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Clears the tab's contents and removes it, then selects the same index, or the one before if
    ''' the last tab was closed. With three tabs, closing index 2 selects 1, and closing index 0
    ''' selects the former second tab at 0.
    ''' </summary>
    Private Sub CloseTab(ByVal tc As TabControl, ByVal tp As TabPage)
        Dim last As Short
        Try
            ClearOneTab(tp)
            last = tc.SelectedIndex()
            tc.TabPages.Remove(tp)
            ' last_tab_created is cleared so get_display_grid won't try to reuse a removed page.
            If Equals(tp, last_tab_created) Then last_tab_created = Nothing
            If tc.TabCount > 0 Then
                If last = tc.TabCount Then
                    tc.SelectedIndex = last - 1
                Else
                    tc.SelectedIndex = last
                End If
            End If
            System.GC.Collect()
        Catch
        End Try
    End Sub


    ''' <summary>
    ''' Shows the current cell's full value, or its NullText when empty, in a message box. It does
    ''' nothing during a header click, when there are no rows or no current cell, or when the
    ''' current row is not a data row.
    ''' </summary>
    Private Sub xg_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        On Error GoTo XGDoubleClick_Error
        Dim txt As String
        If colClick Then Exit Sub
        Dim ctl As Xceed.Grid.Cell = current_xg.CurrentCell
        If (current_xg.DataRows.Count < 1) Then Return
        If (ctl Is Nothing) Then Return
        If Not TypeOf current_xg.CurrentRow Is Xceed.Grid.DataRow Then Return

        If IsNothing(ctl.Value) Then
            txt = ctl.NullText
        Else
            txt = ctl.Value.ToString
        End If

        msg_box(txt, Me, "", True, True, False, True, current_xg)

        Exit Sub
XGDoubleClick_Error:
        err_msg_simple("dbasql_new > xg_MouseDoubleClick: ", Err.Description)
    End Sub
	Private Sub xg_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The focused grid is recorded as the object with focus.
        object_with_focus = sender
    End Sub
	''' <summary>
	''' A header press makes that column current by field name and sets colClick so the double-click
	''' handler skips it; MouseUp clears the flag.
	''' </summary>
	Private Sub ColumnManagerRow1_MouseDown(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            current_xg.CurrentColumn = current_xg.Columns(CType(sender, Xceed.Grid.ColumnManagerCell).FieldName)
            colClick = True
        Catch
        End Try
    End Sub
	Private Sub ColumnManagerRow1_MouseUp(ByVal sender As Object, ByVal e As System.EventArgs)
		colClick = False
    End Sub
    Private Sub menintopt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menintopt.Click
        ' Opens the options dialog on its "int" tab with opt_flag set to "N".
        opt_flag = "N"
        dbaoptions.start_tab = "int"
        dbaoptions.db = db
        dbaoptions.ShowDialog()
    End Sub

    Private Sub mensqlplus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensqlplus.Click
        Dim s, sqlcommfile, batchcommand, dbname, save_msg As String

        On Error GoTo mensqlplus_error
        ' Writes the editor's SQL plus ";" to sqlplus.sql in the temp folder, with long text split
        ' at 2450 and replaced control characters restored. sqlplus is then launched with
        ' uid/pwd@name, the name read between "DBQ=" and ";" in dbinfo, so "DBQ=sales;" gives
        ' "@sales". If saving fails, a message appears and nothing runs.
        sqlcommfile = wintempdir & "sqlplus.sql"
        DeleteFile(sqlcommfile)
        s = ModEdit.GetSQLText_Net(ec, ec.Lines.Length, get_sql_text_partial) & ";"
        s = split_to_len(s, 2450)
        s = adm_unreplace_ctl_chars(s)
        save_msg = save_file(sqlcommfile, s)

        If save_msg = "" Then
            dbname = text_between(db.dbinfo, "DBQ=", ";")
            batchcommand = "sqlplus " & db.uid & "/" & db.pwd & "@" & dbname & " @" & sqlcommfile
            Shell(batchcommand, AppWinStyle.NormalFocus)
        Else
            MsgBox("Unable to save text " & save_msg, MsgBoxStyle.Exclamation)
        End If
        Exit Sub

mensqlplus_error:
        err_msg_simple("mensqlplus_Click", Err)
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Keeps the selected columns and stretches the selection over every data row.
        current_grdSel.SetSelection(0, current_xg.DataRows.Count - 1, current_grdSel.GetStartCol, current_grdSel.GetEndCol)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Keeps the selected rows and stretches the selection over every column.
        current_grdSel.SetSelection(current_grdSel.GetStartRow, current_grdSel.GetEndRow, 0, current_xg.Columns.Count - 1)
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ' Under disabled export, SetSelectionCurrent is applied to the selection before the grid,
        ' status text and selection go to do_copy_new_xg.
        If opt.DisableExport(db) Then
            current_grdSel.SetSelectionCurrent()
        End If

        do_copy_new_xg(current_xg, statsql, dbamdi, False, current_grdSel)
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        CopyCellValuesToSQL()
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        CopyColNamesToSQL()
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        ' The current grid and its selection are passed to ColSumCells.
        ColSumCells(current_xg, current_grdSel)
    End Sub
    ''' <summary>
    ''' Sets the grid's right-click menu to ConGrid when one cell is selected and to conselMultRel
    ''' otherwise. A missing selection changes nothing.
    ''' </summary>
    Private Sub ShowSelectionInfo(ByVal xg As Xceed.Grid.GridControl, ByVal grdSel As GridSelection)
        Dim ctl As Xceed.Grid.Cell 
        Try
            If grdSel Is Nothing Then Exit Sub

            If grdSel.SingleCellSelected Then
                ctl = xg.CurrentCell
                xg.ContextMenuStrip = ConGrid
            Else
                xg.ContextMenuStrip = conselMultRel
            End If
        Catch ex As Exception
            err_msg_simple("dbasql_new > ShowSelectionInfo: ", ex.Message)
        End Try
    End Sub

End Class
