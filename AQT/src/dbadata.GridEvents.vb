Option Strict Off
Option Explicit On

Imports System.Runtime.InteropServices
Imports Syncfusion
Imports Xceed
Imports System.ComponentModel

Imports Microsoft.Win32

Imports Xceed.Grid.Editors
Imports Xceed.Grid
Imports Xceed.Grid.Reporting
Imports System.Drawing.Printing

Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

    Private Sub dataRowTemplate1_EditBegun(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataRowTemplate1.EditBegun

        ' Errors are reported under the name "before_edit". Nothing here cancels the edit when
        ' that happens.
        On Error GoTo L0

        If fetching_data Then Exit Sub
        If Not upd_mode Then Exit Sub 'variable related to editing data
        If PasteRows Then Exit Sub ' if we are pasting rows, we do not want to do the following
        If Not (TypeOf sender Is Xceed.Grid.DataRow) Then Exit Sub
        If is_external_file Then Exit Sub
        Dim dr As Xceed.Grid.DataRow
        dr = sender
        ' "*" marks a row that was just inserted. Returning here keeps that marker from being
        ' replaced by a WHERE clause, and xgdata_UpdateRow relies on the marker to return True
        ' without sending an update.
        If ModString.get_obj_value(dr.Tag) = "*" Then Exit Sub 'this is set when the row is inserted and done before changing rows here
        Dim i As Short
        ' Key columns run from 1 to ind_num. A key cell still showing "(auto)" for a generated
        ' column has no real value to put in a WHERE clause. In that case the edit is left
        ' uncommitted and the row cannot be edited until the data is refreshed.
        For i = 1 To ind_num
            colno = key_column(i).Index
            If Not dr.Cells(colno).Value Is Nothing Then
                If dr.Cells(colno).Value.ToString = "(auto)" Then
                    If getautoval_xg(colno) Then
                        MsgBox("You must Refresh your data (F5) before you can edit this row")
                        If xgData.CurrentCell.IsBeingEdited Then
                            xgData.CurrentCell.LeaveEdit(False)
                        End If
                        Exit Sub
                    End If
                End If
            End If
        Next

        ' save all the values in the Tag so we can regenerate them again later
        For Each cell As Xceed.Grid.Cell In dr.Cells
            ' Keep a copy of each value from before the edit so the row can be regenerated later.
            cell.Tag = cell.Value
        Next

        ' The row Tag now holds the WHERE clause, built before any change is committed so it still
        ' matches the row as stored. xgdata_UpdateRow reads it, and treats a Tag of "*" as an
        ' inserted row.
        dr.Tag = gen_where(dr)
        ToolStripStatusLabel1.Text = "Hit Enter to update the row or F12 to cancel"

        ' disable mencopy menu button
        mencopy.Enabled = False
        meneby.Enabled = True

        Exit Sub
L0:
        Dim errproc As String
        errproc = "before_edit"
        err_msg_simple(errproc, Err.Description, "")
    End Sub

    ''' <summary>
    ''' Returns True when the row may leave edit mode. On an error the result stays False, because
    ''' it is set to False before any work.
    ''' </summary>
    Private Function xgdata_UpdateRow(ByVal dr As Xceed.Grid.DataRow, ByRef CancelEdit As Boolean) As Boolean

        ' Errors are reported under the name "before_upd".
        On Error GoTo L0
        ' Note: once updated, the CancelEdit flag is set to False

        xgdata_UpdateRow = False
        Dim update_choice As Boolean
        Dim msg As String
        msg = ""
        Dim rc As Short

        ' Note that dr.Tag holds the WHERE clause.
        If ModString.get_obj_value(dr.Tag) = "*" Then Return True ' if row was inserted, this is set in insert_row as part of "edit_begun"

        ' Whether apply_changes asks the user before updating comes from the edit_prompt_update
        ' option.
        update_choice = opt.edit_prompt_update.value

        update_sql = gen_changes_xg(dr, "update", msg)
        ' An empty statement means no column changed. The row counts as updated and no database
        ' call is made.
        If update_sql = "" Then
            xgdata_UpdateRow = True
            ToolStripStatusLabel1.Text = "Row not changed"
            Exit Function
        End If
        rc = apply_changes(update_sql, _
                           "update", _
                           update_choice, _
                           False, msg, False)
        ' apply_changes returns 0 for ok or no update, 1 for failed, 2 for skipped. Only a failure
        ' sets CancelEdit. A skipped update returns False with CancelEdit False.
        If rc = 0 Then ' ok or no update required
            xgdata_UpdateRow = True
            CancelEdit = False
        Else ' 1 = failed, 2 = skipped
            xgdata_UpdateRow = False
            CancelEdit = (rc = 1)
        End If
        Exit Function

L0:
        Dim errproc As String
        errproc = "before_upd"
        err_msg_simple(errproc, Err.Description, "")

    End Function


    Private Sub xgData_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgData.GotFocus
        On Error Resume Next
        If show_related Then set_buttons()
    End Sub

    'Copy features:
    '1. Copy active row. THis can have user-defined subsets of the row. First column is hidden (but it can be made visible again)

    Private Sub xgData_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xgData.KeyDown
        ' Column header clicks are handled through ConColOpt, so keys are ignored while colClick
        ' is set.
        If colClick Then Exit Sub
        On Error Resume Next
        If xgData.CurrentCell Is Nothing Then Exit Sub
        If Not My.Computer.Keyboard.AltKeyDown Then
            ' Codes above Insert and up to Z take in Delete, digits and letters. Outside edit mode
            ' this only shows a hint; the key itself still goes through.
            If Not My.Computer.Keyboard.ShiftKeyDown And e.KeyCode > Keys.Insert And e.KeyCode <= Keys.Z And Not upd_mode Then
                MsgBox("Note: if you want to update the row, hit Edit Data->Edit Mode (or Ctrl-E)")
            End If
        End If

        If e.KeyCode = Keys.Delete And Not xgData.CurrentCell.IsBeingEdited Then
            If upd_mode And opt.edit_allow_delete.value = True Then
                menerdel_Click(menerdel, New System.EventArgs)
            End If
        End If

        If My.Computer.Keyboard.CtrlKeyDown Then
            ' Ctrl+End and Ctrl+Home set scrolling. xgData_CurrentRowChanged then skips the
            ' related table refresh, and xgData_CurrentCellChanged does not treat Ctrl as a
            ' request to clear the selection.
            If e.KeyCode = Keys.End Then scrolling = True ' Move down, up, left, right or something else
            If e.KeyCode = Keys.Home Then scrolling = True ' Move down, up, left, right or something else
        End If

    End Sub
    Private Sub xgData_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgData.MouseDown
        On Error GoTo L0
        ' On an empty grid there is no current cell, so the row menu is shown at the mouse
        ' position directly.
        If xgData.DataRows.Count = 0 And e.Button = System.Windows.Forms.MouseButtons.Right Then
            xgData.ContextMenuStrip = conrowopt
            conrowopt.Show(sender, e.Location)
            Exit Sub
        End If
        If xgData.CurrentCell Is Nothing Then Exit Sub ' needed to avoid error when this event occurs also when no cell is selected

        If statinfo2.Visible Then statinfo2.Visible = False 'turn off any sum counter which may be there
        Dim rgt As Boolean
        If e.Button = MouseButtons.Right Then
            If colClick Then
                xgData.ContextMenuStrip = ConColOpt
                Exit Sub
            End If
            If gridsel.SingleCellSelected Then
                rgt = True
            End If
            ' rgt is set only for a single selected cell. Any larger selection gets the
            ' multi-selection menu below.
            If rgt Then
                If upd_mode Then ' if data has been changed by filter query, then no edit commands are possible
                    menecopy.Visible = False
                    _mened_2.Visible = True
                    If Not xgData.CurrentCell Is Nothing Then
                        menefr.Checked = xgData.CurrentColumn.Fixed
                    End If
                    xgData.ContextMenuStrip = cone
                Else
                    ' should we continue? In this case we can just view this one row. Can be very useful if the column widths are large.
                    ' but what about related tables? We must give that option.
                    If rowno < 1 Then Exit Sub
                    xgData.Focus()

                    If Not xgData.CurrentCell.Value Is Nothing Then
                        mencopyfile.Visible = (Strings.Left(xgData.CurrentCell.Value.ToString, 9) = "<aqtfile>")
                    End If
                    _menfr_0.Checked = xgData.CurrentColumn.Fixed
                    xgData.ContextMenuStrip = conrowopt

                End If

            Else

                ' in this case, we should have a filter which creates multiple selected
                If gridsel.GetStartCol = gridsel.GetEndCol Then
                    'we have highlighted a column while in visual mode - and here you can filter on other facets as well
                    datacolno = xgData.Columns.IndexOf(xgData.CurrentColumn)
                    If Not sql_done_split Then Call splitup_sql()
                    Dim i As Short
                    Dim coltype As Short
                    i = datacolno
                    coltype = getcoltype_xg(i)
                    ' select on current column
                    mencellsum.Visible = True
                End If
                mencellsum.Visible = True

                mendelm.Visible = upd_mode ' deletion is possible

                xgData.ContextMenuStrip = conselmult
            End If
        End If
        Exit Sub
L0:
        Dim errproc As String
        errproc = "sd_md"
        err_msg_simple(errproc, Err.Description, "")
    End Sub

    Private Sub statinfo_PanelClick(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles statinfo1.Click, statinfo2.Click, statinfo3.Click, statinfo4.Click, statinfo5.Click, statinfo6.Click, statinfo7.Click
        Dim statusbarpanel As ToolStripStatusLabel = eventSender
        Dim msg As String
        ' The panel may show SQL cut short. When its first 40 cleaned characters match the query,
        ' the full SQL is shown instead of the panel text.
        If clean_text(statusbarpanel.Text, 40) = clean_text(qinfo_Renamed.sql, 40) Then
            msg = qinfo_Renamed.sql
        Else
            msg = statusbarpanel.Text
        End If
        msg_box(msg, Me, "View Detail", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles ToolStripStatusLabel1.Click
        ' 40 is the same length used for the status panels. Shorter text is already fully visible.
        If Len(ToolStripStatusLabel1.Text) > 40 Then
            msg_box(ToolStripStatusLabel1.Text, Me, "View Detail", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        End If
    End Sub

    Private Sub init_collist_array(ByRef ca As collist_type)
        If ca Is Nothing Then ca = New collist_type
        ca.colname = ""
        ca.shown_Renamed = False
    End Sub

    Private Sub ts_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ts.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' we probably should have a related table context menu or even allow all context menus.
            ' but TreeView does not have it 
        End If
    End Sub

    Private Sub menfilt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menfilt.Click
        menquery_Click(sender, e)
    End Sub

    Private Sub menreport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menreport.Click
        Try

            If Not (regtype = "R" Or regtype = "X") Then
                MsgBox(unreg2)
                Exit Sub
            End If

            Dim sdir As String
            If opt.report_styles_directory.value <> "" Then
                sdir = opt.report_styles_directory.value
            Else
                sdir = file_dir(System.Windows.Forms.Application.ExecutablePath) & "ReportStyles"
            End If
            Dim form As New GenerateReportForm(xgData, sdir)
            form.ShowDialog()

        Catch ex As Exception
            MsgBox("Cannot run report" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, Nothing)
        End Try
    End Sub

    Private Sub menfilterrow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menfilterrow.Click
        ' this code is used to display the filter row in the template, provided the user has the rowLayout "displayHint.FilterMode"
        m_showGridFilter = Not m_showGridFilter
        FilterRow()
    End Sub
    Private Sub FilterRow()
        'displays the filter row if this has been implemented, in which case FilterRow is not nothing
        ' if the row is implemented and m_showGridFilter is false, then take it out
        ' if the row is not implemented and m_showGridfilter is true, then implement it.
        Dim i As Integer
        Dim rowimp As Boolean
        Dim filtrow As New FilterRow
        Dim textrowshown As Boolean
        If m_showGridFilter Then
            ' The text row is taken out before the filter row is added. It is put back at the end
            ' only if it was shown, so both rows keep their order.
            GridRemoveTextRow(xgData, True, m_textrow, textrowshown)
            ' m_filterRow is Nothing after the row was removed, so showing it again builds a new
            ' one.
            If m_filterRow Is Nothing Then
                AddFilterRow(xgData)
            End If
            For i = 0 To xgData.FixedHeaderRows.Count - 1
                If TypeOf xgData.FixedHeaderRows(i) Is FilterRow Then
                    xgData.FixedHeaderRows(i).ReadOnly = False
                    xgData.FixedHeaderRows(i).Visible = True
                    m_filterRow.FillFilters()
                    ' The style is applied again after the row is made visible, so the new filter
                    ' row takes the same look as the grid.
                    If stylesheet <> "" Then
                        GridApplyStyle(xgData, stylesheet, "AQT1") ' a theme is used instead
                    Else
                        GridApplyStyle(xgData, "", "AQT1") ' a theme is used instead
                    End If

                End If
            Next
            If textrowshown Then SetTextRow(xgData, Nothing, m_textrow, True) ' if the textrow is displayed, then need to put it back
        Else
            For Each row As Xceed.Grid.Row In xgData.FixedHeaderRows
                If TypeOf row Is FilterRow Then
                    rowimp = True
                    filtrow = row
                End If
            Next
            If rowimp Then
                xgData.FixedHeaderRows.Remove(filtrow)
                ' Clearing the reference makes the next show create a fresh filter row, and stops
                ' the filter handlers from acting.
                m_filterRow = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates the filter row and places it above the insertion row if there is one. Otherwise it
    ''' goes just before the last fixed header row.
    ''' </summary>
    Private Sub AddFilterRow(ByRef xg As Xceed.Grid.GridControl)
        ' create and add FilterRow to fixed header rows
        Dim ircpresent As Boolean
        Dim ircposition As Integer = 0 ' the default, if there is no InsertionRow currently displayed
        xg.BeginInit()

        ' While set, cell_ValueChanged does nothing, so value changes made during setup do not
        ' refill the filter lists.
        m_fillingGrid = True

        m_filterRow = New FilterRow()
        ' set properties
        m_filterRow.Height = 32

        ' if the insertion row is present, the place the filter row above it!
        For i As Short = 0 To xgData.FixedHeaderRows.Count - 1
            If TypeOf xgData.FixedHeaderRows(i) Is InsertionRow Then
                ircpresent = True
                ircposition = i
                Exit For
            End If
        Next
        If ircpresent Then
            xg.FixedHeaderRows.Insert(ircposition, m_filterRow)
        Else
            xg.FixedHeaderRows.Insert(xgData.FixedHeaderRows.Count - 1, m_filterRow)
        End If
        m_filterRow.Font = New System.Drawing.Font(m_filterRow.Font, System.Drawing.FontStyle.Regular)
        ' need an event handler for when edit are ended in the DataRowTemplate
        AddHandler DirectCast(xg.DataRowTemplate, CellRow).EditEnded, AddressOf DataRowTemplate_EditEnded
        For Each cell As Xceed.Grid.Cell In DirectCast(xg.DataRowTemplate, CellRow).Cells
            ' need an event handler for when cell values are changed in the DataRowTemplate
            AddHandler cell.ValueChanged, AddressOf cell_ValueChanged
        Next

        xg.EndInit()

        ' Filters are filled after EndInit, so they see the grid in its finished state.
        m_filterRow.FillFilters()

        ' need to apply the filters when the Group By is changed
        AddHandler xg.GroupingUpdated, AddressOf GroupingUpdated

        m_fillingGrid = False
    End Sub
    Private Sub GroupingUpdated(ByVal sender As Object, ByVal e As EventArgs)
        If m_filterRow Is Nothing Then Exit Sub
        m_filterRow.ApplyFilters()
    End Sub

    Private Sub DataRowTemplate_EditEnded(ByVal sender As Object, ByVal e As EventArgs)
        If m_filterRow Is Nothing Then Exit Sub
        m_filterRow.ApplyFilters()
    End Sub
    Private Sub cell_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' Skipped while the filter row is being built.
        If m_fillingGrid Then Exit Sub
        If m_filterRow Is Nothing Then Exit Sub
        Dim cell As Xceed.Grid.Cell

        cell = DirectCast(sender, Xceed.Grid.Cell)

        Dim filterCell As FilterCell = IIf(TypeOf DirectCast(m_filterRow, CellRow).Cells(cell.FieldName) Is FilterCell, _
            DirectCast(m_filterRow, CellRow).Cells(cell.FieldName), Nothing)
        filterCell.FillFilterList()
    End Sub
    Private Sub xgData_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgData.CurrentCellChanged
        'this is the main event to change rows using the keyboard
        If applyingLayout Then Exit Sub

        If fetching_data Then Exit Sub
        ' Read-only state follows upd_mode on every cell change, so toggling edit mode takes
        ' effect at the next cell move.
        If upd_mode Then
            xgData.ReadOnly = False
        Else
            xgData.ReadOnly = True
        End If
        Dim ri As Integer
        Dim maxri As Integer
        Dim xdebug As Boolean
        ' After a column header click only a new selection is started. Row handling and status
        ' info are skipped.
        If colClick Then
            gridsel.StartSel()
            Exit Sub
        End If
        If TypeOf xgData.CurrentRow Is FilterRow Then
            Exit Sub
        End If

        If xgData.CurrentCell Is Nothing Then Exit Sub
        xdebug = False
        If upd_mode Then
            ' After a row is added, the data row with the highest index is brought into view. The
            ' flag is cleared so this happens once.
            If RowAdded Then
                For Each dr As Xceed.Grid.DataRow In xgData.DataRows
                    ri = dr.Index
                    If ri > maxri Then maxri = ri
                Next
                xgData.DataRows(maxri).BringIntoView()
                RowAdded = False
            End If
        End If

        If TypeOf xgData.CurrentRow Is InsertionRow Then
            For Each cell As Xceed.Grid.Cell In InsertionRow1.Cells
                cell.ResetBackColor()
                If cell.IsCurrent Then
                    cell.BackColor = Drawing.Color.LightGray
                End If
            Next
            gridsel.StartSel()
        Else

            If TypeOf xgData.CurrentRow Is Xceed.Grid.DataRow Then
                If Not gridsel Is Nothing Then
                    ' Shift extends the selection. Ctrl, when it does not come from Ctrl+Home or
                    ' Ctrl+End, clears the current row. Otherwise a new selection starts at this
                    ' cell.
                    If My.Computer.Keyboard.ShiftKeyDown Then
                        gridsel.EndSelection()
                    Else
                        If My.Computer.Keyboard.CtrlKeyDown And Not scrolling Then ' we have asked for nothing to be selected (apparently it selects one item in each column!)
                            xdebug = True
                            xgData.CurrentRow = Nothing
                        Else
                            gridsel.StartSel()
                        End If
                    End If
                End If
            Else
                Exit Sub ' insertion row or other row
            End If
            If upd_mode Then
                'erase the background for the insertion row, since we need it to be white
                For Each cell As Xceed.Grid.Cell In InsertionRow1.Cells
                    cell.ResetBackColor()
                Next
            End If

            statmsg.Visible = True
            ShowSelectionInfo(xgData, gridsel)

            If xdebug Then
                ToolStripStatusLabel1.Text = "Note: use Shift to select a range of cells"
            End If

            currCellIndex = xgData.CurrentColumn.Index

        End If

    End Sub

    Private Sub ShowSelectionInfo(ByVal xg As Xceed.Grid.GridControl, ByVal grdSel As GridSelection)
        Dim hassum As Boolean
        Dim sumcell As Xceed.Grid.Cell
        Dim cellval As String
        Dim msg As String

        Try
            If grdSel Is Nothing Then Exit Sub

            If grdSel.SingleCellSelected Then
                statinfo2.Text = ""
                statinfo2.Visible = False
                ' Status hints for a single cell are shown only while the second panel is
                ' collapsed.
                If sc.Panel2Collapsed Then
                    If Not upd_mode Then
                        ToolStripStatusLabel1.Text = ""
                    End If
                    sumcell = xgData.CurrentCell
                    msg = "To view a row in detail hit F2, or right-click for other options"
                    If Not sumcell Is Nothing Then
                        If Not sumcell.Value Is Nothing Then
                            cellval = sumcell.Value.ToString
                            ' Values longer than 30 characters after trimming may not fit the
                            ' cell, so the hint points to double-click instead of F2.
                            If Len(Trim(cellval)) > 30 Then
                                msg = "Double-click to view the value in detail"
                            End If
                        End If
                    End If
                    If Not upd_mode Then
                        ToolStripStatusLabel1.Text = msg
                    End If
                End If
            Else
                ToolStripStatusLabel1.Text = grdSel.GetSelectionMessage
                statinfo2.Text = "Sum=" & grdSel.SumCells(hassum, xg).ToString
                ' The sum panel is shown only when the selection held values that could be summed.
                statinfo2.Visible = hassum
            End If
            SetContextMenu(xg, grdSel)

        Catch ex2 As Exception
            err_msg_simple("dabdata > ShowSelectionInfo: ", ex2.Message, "")
        End Try


    End Sub
    Private Sub SetContextMenu(ByVal xg As Xceed.Grid.GridControl, ByVal grdSel As GridSelection)
        Dim datamode As Boolean
        Try
            If grdSel Is Nothing Then Exit Sub
            If xg Is Nothing Then Exit Sub
            ' True for the main data grid. Any other grid is a related table and gets the related
            ' table menus.
            datamode = Object.Equals(xg, xgData)
            If datamode And colClick Then
                ' if a column header is clicked, also allow a column sort to be done
                ' if a column is clicked there should be no other right-click options, such as edit
                xgData.ContextMenuStrip = ConColOpt
            Else
                If grdSel.SingleCellSelected Then
                    If datamode Then
                        If upd_mode Then
                            xg.ContextMenuStrip = cone
                        Else
                            xg.ContextMenuStrip = conrowopt
                        End If
                    Else ' related table(s)
                        xg.ContextMenuStrip = ConRel
                    End If
                Else
                    ' multi-selection in data or related

                    If datamode Then
                        xg.ContextMenuStrip = conselmult
                    Else
                        xg.ContextMenuStrip = conselMultRel
                    End If
                End If

            End If
        Catch ex As Exception
            Exit Sub


        End Try
    End Sub
    Private Sub SelectRow(ByVal xg As Xceed.Grid.GridControl, ByVal grdSel As GridSelection)
        ' Spans every displayable column. With 5 displayable columns the selection runs from
        ' column 0 to 4 on the current rows.
        gridsel.SetSelection(gridsel.GetStartRow, gridsel.GetEndRow, 0, xgData.Columns.DisplayableColumnCount - 1)
        ShowSelectionInfo(xg, grdSel)
    End Sub

    Private Sub SelectAll(ByVal xg As Xceed.Grid.GridControl, ByVal grdSel As GridSelection)
        grdSel.SelectAll()
        ShowSelectionInfo(xg, grdSel)
    End Sub

    Private Sub SelectCol(ByVal xg As Xceed.Grid.GridControl, ByVal grdSel As GridSelection)
        Try
            ' Spans every data row. With 20 rows the selection runs from row 0 to 19 on the
            ' selected columns.
            gridsel.SetSelection(0, xgData.DataRows.Count - 1, gridsel.GetStartCol, gridsel.GetEndCol)
            ShowSelectionInfo(xg, grdSel)
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Function SumCells_unused_now_in_gridsel(ByRef hasvals As Boolean, ByVal xg As Xceed.Grid.GridControl) As Double
        Return 0
    End Function
    Private Sub CopyXG(ByVal xg As Xceed.Grid.GridControl, ByVal grdSel As GridSelection)

        ' the individual items should copied according to the selection.
        If xg.DataRows.Count < 1 Then Exit Sub
        ' When export is disabled for this database, the selection is cut down to the current cell
        ' before copying.
        If opt.DisableExport(db) Then
            grdSel.SetSelectionCurrent()
        End If
        do_copy_new_xg(xg, ToolStripStatusLabel1, Me, False, grdSel, False, False, False, False)

    End Sub
    Private Sub xgData_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgData.CurrentRowChanged
        ' need to also take care of related tables if selected 
        ' this code responds to entering a new cell and implements the related table functionality
        On Error GoTo L0

        If applyingLayout Then Exit Sub

        ' A Ctrl+Home or Ctrl+End jump, or a refresh, must not reload the related table.
        If scrolling Then Exit Sub ' came from a scroll, so we should not change the current cell
        If dbadata_refresh Then Exit Sub
        If show_related Then
            If cmbrel.SelectedItem Is Nothing Then Exit Sub
            ' Only a QTabJoin entry describes a relation that can be shown.
            If Not (TypeOf cmbrel.SelectedItem Is QTabJoin) Then Exit Sub
            Dim item As QTabJoin
            item = cmbrel.SelectedItem
            show_related_table(item)

        End If
        Exit Sub
L0:
        err_msg_simple("xg_currentrowchanged", Err.Description, "")
    End Sub

    Private Sub xgData_SortedColumnsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgData.SortedColumnsChanged
        If applyingLayout Then Exit Sub
        ' Sorting changes row order, so a selection kept by index would point at other cells.
        If Not gridsel Is Nothing Then gridsel.ResetSelection()
    End Sub
    Private Sub ResetSelection(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not gridsel Is Nothing Then gridsel.ResetSelection()

    End Sub

    Private Sub ColVisibleIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The selection is reset before the layout check, so it is cleared even while a layout
            ' is being applied.
            If Not gridsel Is Nothing Then gridsel.ResetSelection()
            If applyingLayout Then Exit Sub
            If pivot_display Then Exit Sub
            ' The SQL is rebuilt from the visible columns in their current order. Pivot displays
            ' keep their SQL.
            sql_changed_columns = True
            If Not sql_done_split Then Call splitup_sql()
            qinfo_Renamed.sql = sql_gen_simple()
            ' need to recreate the SQL
            set_buttons() 'qinfo.sql is correct
        Catch ex As Exception
            err_msg_simple("ColVisibleIndexChanged", ex, "")
        End Try

    End Sub
    Private Sub ColVisibleChanged()
        ColVisibleIndexChanged(Nothing, Nothing)
    End Sub

    Private Sub cone_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cone.Opening
        menecopy.Visible = False
        _mened_2.Visible = True

        If Not xgData.CurrentColumn Is Nothing Then
            menefr.Checked = xgData.CurrentColumn.Fixed
        End If
    End Sub


    Private Sub conrowopt_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles conrowopt.Opening
        If colClick Then Exit Sub
        Dim is_aqt_file As Boolean
        is_aqt_file = False
        If Not xgData.CurrentCell Is Nothing Then
            If TypeOf xgData.CurrentCell.Value Is String Then
                is_aqt_file = isaqtfile(xgData.CurrentCell.Value)
            End If
        End If
        mencopyfile.Visible = is_aqt_file
        If Not xgData.CurrentColumn Is Nothing Then
            _menfr_0.Checked = xgData.CurrentColumn.Fixed
        End If
    End Sub

    Private Sub conselmult_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles conselmult.Opening
        If colClick Then Exit Sub

        mendelm.Visible = upd_mode
        mencellsum.Visible = True
    End Sub

    Private Sub ColumnShowAll(ByVal sender As Object, ByVal e As System.EventArgs) Handles menundoha2.Click, menunhideall.Click, ConColHUndoAll.Click
        On Error GoTo L0

        Dim col As Xceed.Grid.Column
        'these are the columns that were hidden since the last top layer - no reversion into underlying layers
        For Each col In xgData.Columns
            col.Visible = True
        Next
        ' Every column is visible again, so there is nothing left to restore one by one.
        hidden_cols.Clear()
        ToolStripStatusLabel1.Text = "All hidden columns have been re-displayed"
        ColVisibleChanged()
        Exit Sub
L0:
        err_msg_simple("hide_undo", Err.Description, "")
    End Sub
    Private Sub ColumnShowLast(ByVal sender As Object, ByVal e As System.EventArgs) Handles menundoh2.Click, menunhideL.Click, ConColHUndoLast.Click
        On Error GoTo L0
        If hidden_cols.Count < 1 Then
            Exit Sub
        End If

        Dim col As Xceed.Grid.Column
        ' The last hidden column is at index Count, and removing that index undoes hides in
        ' reverse order.
        col = xgData.Columns.Item(hidden_cols.Item(hidden_cols.Count))
        If col Is Nothing Then
            Exit Sub
        End If
        col.Visible = True
        ToolStripStatusLabel1.Text = "Column " & col.Title & " has been re-displayed"
        hidden_cols.Remove(hidden_cols.Count)
        ColVisibleChanged()

        Exit Sub
L0:
        err_msg_simple("hide_undo", Err.Description, "")
    End Sub

    Private Sub ColumnHide(ByVal sender As Object, ByVal e As System.EventArgs) Handles menhidecol.Click, ConColH.Click
        HideColumn(xgData.CurrentColumn, True)

        ColVisibleChanged()
    End Sub


    Private Sub InsertionRow1_EditBegun(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertionRow1.EditBegun
        ' run this over the values for the InsertionRow
        Dim IR As Xceed.Grid.InsertionRow
        IR = TryCast(sender, Xceed.Grid.InsertionRow)
        ' When the insert is already done, the defaults and markers are not applied again.
        If Not rowinsert Then ' otherwise the insert is already done
            For Each cell As Xceed.Grid.InsertionCell In IR.Cells
                If Not cell.IdleValue Is Nothing Then
                    ' An idle default becomes a real value, so it is part of the inserted row.
                    cell.Value = cell.IdleValue
                End If
                If getautoval_xg(cell.ParentColumn.Index) Then
                    ' Generated columns show "(auto)", the same text dataRowTemplate1_EditBegun
                    ' looks for in key cells.
                    cell.NullText = "(auto)" 'just set this once. Should only be applied if the type is a timestamp or integer with variable=num_queries
                End If
            Next
        End If

        ToolStripStatusLabel1.Text = "Hit Enter to insert the row or F12 to cancel"

        meneby.Enabled = True

    End Sub

End Class
