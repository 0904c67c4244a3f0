Imports Xceed.Grid
Imports Xceed.Grid.Reporting
Imports Xceed.Grid.Printing
Imports Xceed.Grid.Collections
Imports Xceed.Grid.Interactivity
Imports Xceed.Utils.Format

Imports aqt_database_module.database_module

Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

#Region "Variables"

    'these connect this part of the form object to everything else and is needed to maintain state of the form

    'for column hide list

    'These variables now replicate the link between the form object and AQTDatabase

#End Region
#Region "Controls"
    Public WithEvents menrelnew As ToolStripMenuItem
#End Region
#Region "hide and show"
    Private Sub UnHideRows()
        Try
            'This procedure shows all hidden rows which may have been highlighted previous by Find, its then Refresh or recalculated

            Dim dr As DataRow
            For Each dr In xgData.DataRows
                dr.Visible = True
                ' Cell colours are reset only when Find set them. Row highlight colours are left
                ' alone.
                If FindHighlight Then
                    Dim c As Cell
                    For Each c In dr.Cells
                        c.ResetBackColor()
                    Next
                End If
            Next
            hasfilter = False
            FindHighlight = False
            ' Totals depend on which rows are visible, so they are recalculated after rows are
            ' reshown.
            CalcColumnTotals(xgData)
            ToolStripStatusLabel1.Text = ""
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menrowhigh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menrowhigh.Click, HighlightCurrentRowToolStripMenuItem.Click
        Try
            gridsel.ResetSelection()
            If xgData.CurrentRow IsNot Nothing Then
                ' This toggles the highlight. A row in any other colour is overwritten with the
                ' highlight colour.
                If xgData.CurrentRow.BackColor = opt.grid_highlighted_row_color.value Then
                    xgData.CurrentRow.ResetBackColor()
                Else
                    xgData.CurrentRow.BackColor = opt.grid_highlighted_row_color.value
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menrowunhighA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menrowunhighA.Click, UnHighlightAllRowsToolStripMenuItem.Click
        Try
            Dim dr As DataRow
            For Each dr In xgData.DataRows
                dr.ResetBackColor()
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub AfterLoad()
        'this reads in all the options info from AQT options etc

        If opt.enable_drag_select.value Then
            'this how we say that cell mouse move events handled here
            For Each d As Cell In xgData.DataRowTemplate.Cells
                ' Handlers go on the template's cells so that every data row built from the
                ' template raises them.
                AddHandler d.MouseMove, AddressOf Cell_MouseMove
            Next
        End If

        'read options for what should be seen
        menfixedsplit.Checked = opt.grid_show_splitter.value

        xgData.ContextMenuStrip = conrowopt
        group_header_text = opt.group_header_text.value
    End Sub

    'this identifies a drag select
    Private Sub Cell_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        Dim c As Cell
        Dim sumok As Boolean

        'this has to be a drag action - and the left mouse is down
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub

        ' This is checked again because handlers stay attached even if the option is later turned
        ' off.
        If Not opt.enable_drag_select.value Then Exit Sub
        If Not TypeOf (sender) Is Cell Then Exit Sub

        c = DirectCast(sender, Cell)
        ' Each move with the left button down extends the selection to the cell under the mouse.
        gridsel.EndSelection(c)

        SetContextMenu(xgData, gridsel)
        ShowSelectionInfo(xgData, gridsel)

        If gridsel.SingleCellSelected Then
            statinfo2.Visible = False
        Else
            ' SumCells reports through sumok whether the selection could be summed. The label is
            ' shown only when it could.
            statinfo2.Text = "Sum=" & gridsel.SumCells(sumok, xgData).ToString
            statinfo2.Visible = sumok
        End If
    End Sub

    Private Sub menunhiderows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menunhiderows.Click
        UnHideRows()
    End Sub
    Private Sub menhidecols_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menhidecols.Click
        Try
            Dim c As Collection
            c = gridsel.GetCols()
            Dim a As Column
            For Each a In c
                'This procedure hides all selected columns. (this calls subs that can also be invoked from other routines)
                If Not grid_check_number_nohidden_cols(xgData) Then Exit Sub
                a.Visible = False
                ' hidden_cols records column indexes so that hidden columns can be found again to
                ' reshow them.
                hidden_cols.Add(a.Index)
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menhiderows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menhiderows.Click
        HideRows()
    End Sub
    Public Sub HideRows()
        'This procedure hides all selected rows.
        Try
            Dim c As Collection
            c = gridsel.GetRows()
            Dim a As DataRow
            For Each a In c
                a.Visible = False
            Next
        Catch ex As Exception
        End Try
    End Sub

    'called from multiple places
    Public Sub SetSelectionColor()
        gridsel.SetSelectionColors(True)
        gridselRel.SetSelectionColors(True)
    End Sub

    Private Sub menhidec_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menhidec.Click
        'This is low level menu click,a low level function is called to hide a column, followed by a screen level function
        HideColumn(xgData.CurrentColumn)
        ColVisibleChanged()
    End Sub
    Private Sub HideColumn(ByVal col As Column, Optional ByVal showmsg As Boolean = True)
        Try

            If col Is Nothing Then Exit Sub
            If Not grid_check_number_nohidden_cols(xgData) Then Exit Sub
            col.Visible = False
            hidden_cols.Add(col.Index)

            Dim s As String
            ' The reshow hint is added only when the unhide menu item has a shortcut.
            s = ShortCutName(menunhideL)
            If s <> "" Then s = " Use " & s & " to reshow it. "
            If showmsg Then ToolStripStatusLabel1.Text = "Column """ & col.Title & """ has been hidden." & s
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menhidenull_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menhidenull.Click
        'hide if column is only null
        HideRowsWhere(True)
    End Sub
    Private Sub menhidew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menhidew.Click
        ' hide if column contains (you give the value)
        HideRowsWhere(False)
    End Sub

    Private Sub HideRowsWhere(ByVal HideWhereNull As Boolean)
        On Error GoTo err
        Dim val As String = "", value As String, ncolsh As Short
        Dim s As String, coll As Collection
        Dim cols As String = ""

        ' With no data rows the per-column test below would never clear f, so every visible column
        ' would be hidden.
        If xgData.DataRows.Count = 0 Then Exit Sub

        If HideWhereNull = False Then
            ' The last entry is loaded from settings only once per form, and later prompts start
            ' from what was last typed.
            If HideAllColsWhere Is Nothing Then HideAllColsWhere = Get_Setting("Settings", "HideAllColsWhere", "")
            Dim msg1 As String = "Enter a value. Columns will be hidden if they contain only this value." & vbCrLf & _
            "Enter <b> to represent a blank, null for Null" & vbCrLf & _
            "You can enter multiple values delimited with a semi-colon"
            val = InputBox(msg1, "Hide all cols where...", HideAllColsWhere)

            ' A cancelled or empty InputBox returns "", so nothing is hidden and the saved setting
            ' is left as it was.
            If val = "" Then Exit Sub

            HideAllColsWhere = val
            Save_Setting("Settings", "HideAllColsWhere", HideAllColsWhere)
        End If
        coll = splitup_line_coll(val, ";")
        If val = "<b>" Then val = ""

        Cursor.Current = Cursors.WaitCursor

        ncolsh = 0
        Dim i As Short
        Dim dr As DataRow
        Dim f As Boolean 'stays true while every row matches, then this column is hidden
        ' Columns are counted from 1 but the grid is indexed from 0, so every lookup uses i - 1.
        For i = 1 To xgData.Columns.Count
            ' Columns that are already hidden are neither tested nor counted again.
            If Not xgData.Columns(i - 1).Visible Then Continue For

            f = True
            For Each dr In xgData.DataRows
                value = CType(dr.Cells(i - 1).Value, String)
                If HideWhereNull Then
                    'looking to see if entire column is null
                    If Not value Is Nothing Then f = False : Exit For 'this column contains real data
                Else
                    ' Each row must match at least one entered value. The first row that matches
                    ' none keeps the column visible.
                    f = False
                    For Each s In coll
                        If s = "<b>" Then s = "" 'blank
                        If s = "null" Then 'looking for a column that only contains a null
                            If value Is Nothing Then f = True
                        Else
                            ' VB string equality treats Nothing as "", so a <b> entry also matches
                            ' null cells.
                            If s = value Then f = True
                        End If
                    Next
                    If Not f Then Exit For 'this column contains real data
                End If
            Next

            If f Then
                ncolsh = ncolsh + 1
                HideColumn(xgData.Columns(i - 1), True) 'hide the column
                cols = concat(cols, xgData.Columns(i - 1).Title, ", ")
            End If
        Next

        ' Visibility side effects run once after the whole pass, not once per hidden column.
        ColVisibleChanged()

        ' Both success and error paths reach finished, so the cursor is always restored and the
        ' status count is always written.
        GoTo finished
err:
        err_msg_simple("menhide", Err.Description)
finished:
        Cursor.Current = Cursors.Default
        If cols <> "" Then cols = " (" & cols & ")"
        ToolStripStatusLabel1.Text = format_word("column", ncolsh) & " hidden" & cols
    End Sub
#End Region
    Private Sub menlaysave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menlaysave.Click
        Layout_Load_Save(True)
    End Sub
    Private Sub menlayload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menlayload.Click
        Layout_Load_Save(False)
    End Sub

    '---------------------------------EXPAND COLLAPSE
    'this handles if a column is fixed
    Public Sub FixedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        '130724 this identifies of a col is marked as fixed, background color changed
        Try
            Dim col As Column
            ' sender must be a Column. Any other sender fails the cast, and the exception is
            ' swallowed.
            col = CType(sender, Column)
            If col.Fixed Then
                col.BackColor = opt.grid_fixedcols_back.value
            Else
                col.ResetBackColor()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub menfixedsplit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menfixedsplit.CheckedChanged
        Try
            xgData.FixedColumnSplitter.Visible = menfixedsplit.Checked
            butt_setchecked(ts, "colsplit", xgData.FixedColumnSplitter.Visible)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menexp2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menexp2.Click
        GroupExpandCollapse(True, True)
    End Sub

    Public Sub GroupExpandCollapseAll(ByVal g As Group, ByVal collapse As Boolean)
        Try
            For Each g2 As Group In g.Groups
                If collapse Then
                    g2.Collapse()
                Else
                    g2.Expand()
                End If
                ' Nested groups at every depth get the same state as their parent.
                GroupExpandCollapseAll(g2, collapse)
            Next
        Catch ex As Exception
        End Try
    End Sub
    Private Sub menexp3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menexp3.Click
        GroupExpandCollapse(False, True)
    End Sub
    Public Sub GroupExpandCollapseAll(ByVal g As Group, ByVal collapse As Boolean, ByVal colname As String)

        Try
            For Each g2 As Group In g.Groups
                If g2.GroupByRowTitle = colname Then
                    If collapse Then
                        g2.Collapse()
                    Else
                        g2.Expand()
                    End If
                End If
                ' Recursion goes on even when this group's title does not match, because groups
                ' for colname can sit deeper.
                GroupExpandCollapseAll(g2, collapse, colname)
            Next
        Catch ex As Exception
        End Try
    End Sub
    Public Function is_group_collapsed(ByVal g As Group, ByVal colname As String) As Boolean 'return false if error or not found
        is_group_collapsed = False
        Try
            If g.GroupByRowTitle = colname Then
                is_group_collapsed = g.Collapsed
            ElseIf g.Groups.Count > 0 Then
                ' Only the first subgroup is followed at each level. Siblings are assumed to group
                ' by the same column, so one branch shows the state. Not found or an error gives
                ' False.
                is_group_collapsed = is_group_collapsed(g.Groups(0), colname)
            End If
        Catch ex As Exception
        End Try
    End Function
    '-----------------------------------

    Public Sub setup_conrel_menu()
        'note rows.count is always 1 since must either be new row or empty
        Dim e As Boolean
        e = xgRel.DataRows.Count > 0

        Dim m As ToolStripItem
        For Each m In ConRel.Items
            ' Every context item follows whether xgRel has rows. The two items after this loop are
            ' then re-enabled, so that order matters.
            m.Enabled = e
        Next

        '5/12/2011 href/deref, new row always available
        menrelnew.Enabled = True
        menrelref.Enabled = True
    End Sub

    '------------------------------------------
    Private Sub dataRowTemplate1_EndingEdit(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dataRowTemplate1.EndingEdit
        'Occurs when the data row is ending editing
        'this triggers all the submits to the database
        Dim dr As DataRow
        Dim cancel As Boolean
        Try
            ' These guards decide whether an edit reaches the database. Nothing is written while
            ' loading, outside update mode, during a multi-row paste, or for a file-backed grid.
            If fetching_data Then Exit Sub ' this handles if not finished updating some treeview info
            If Not upd_mode Or PasteRows Then Exit Sub
            If Not TypeOf sender Is DataRow Then Exit Sub
            If is_external_file Then Exit Sub

            dr = CType(sender, DataRow)
            If dr Is Nothing Then Exit Sub
            If dr.Tag Is Nothing Then Exit Sub
            ' Rows tagged "*" are title rows, not data, and are never saved.
            If get_obj_value(dr.Tag) = "*" Then Exit Sub 'this is title row

            ' No save is attempted while the form is closing.
            If CloseForm Then Exit Sub

            'call the function that manages the updates
            If Not xgdata_UpdateRow(dr, cancel) Then
                ' The flag is kept for the ValidationError handler, which reads it to decide
                ' whether the user's edits are dropped. e.Cancel keeps the row from leaving edit.
                CancelEdit = cancel
                e.Cancel = True
                Exit Sub
            End If

        Catch ex As Exception
        End Try
    End Sub

    Private Sub dataRowTemplate1_ValidationError(ByVal sender As Object, ByVal e As Xceed.Grid.RowValidationErrorEventArgs) Handles dataRowTemplate1.ValidationError
        ' This uses whatever the last failed update left in CancelEdit.
        e.CancelEdit = CancelEdit
    End Sub

    ''' <summary>
    ''' Nothing maps to "aqtnull" so that a null and an empty string compare as different. Dates use
    ''' db.dformat, so db must be set when either side is a Date.
    ''' </summary>
    Public Function CellValueToString(ByVal o As Object) As String
        If o Is Nothing Then
            Return "aqtnull"
        ElseIf TypeOf o Is Date Then
            Return CDate(o).ToString(db.dformat)
        Else
            Return o.ToString
        End If
    End Function

    Public Sub edit_set_cell_colours(ByVal dr As DataRow)
        'act on edit to tag
        Try
            If dr Is Nothing Then Exit Sub
            For Each c As Cell In dr.Cells
                edit_set_cell_colour(c)
            Next
        Catch ex As Exception

        End Try
    End Sub
    Public Sub edit_reset_cell_colors(ByVal dr As DataRow)
        Try
            If dr Is Nothing Then Exit Sub
            For Each c As Cell In dr.Cells
                c.ResetBackColor()
            Next
        Catch ex As Exception
        End Try
    End Sub
    Public Sub edit_set_cell_colour(ByVal c As Cell)
        '130528 rewitten
        'this is called when the undo has been done to reverse the current edit. The sub has a tag that represents the last action
        'getting here the tag should have been set by calling sub

        If CellValueToString(c.Tag) <> CellValueToString(c.Value) Then
            c.BackColor = Drawing.Color.LightGreen
        Else
            c.ResetBackColor()
        End If
    End Sub

    Private Sub mencolexp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencolexp.Click
        'used to set the text of the actual column being a short hand name or using the query editor's header text
        '131030 ok not sure what "the query editor header text", this must be a later remark!
        'the full query name tag needs to have been set in the screen's tag
        'NOTE the text removing the modifiers (eg k:, h:) has already been done

        Dim col As aqtdbinterface.aqtcolinfo

        Try

            ' Retrieved queries and grids without a connection cannot switch titles. File-opened
            ' grids have db set to Nothing, so they stop at the next check.
            If dbadata_retrieved Then
                MsgBox("This cannot be done for a Retrieved Query")
                Exit Sub
            End If

            If db Is Nothing Then
                MsgBox("Function not available.There is no connection to the database")
                Exit Sub
            End If

            'if sel query and from the database then now should have a query that is analysed
            If Not sql_done_split Then splitup_sql()
            For Each c As Column In xgData.Columns
                col = CType(c.Tag, aqtdbinterface.aqtcolinfo)
                ' Columns without an aqtcolinfo tag keep their current title.
                If col Is Nothing Then Continue For

                'This takes alls columns in the current query.
                If mencolexp.Checked Then
                    c.Title = CStr(col.Tag)
                Else
                    c.Title = col.colname       'obtains the DBase table column name
                End If
                'Put in this order to avoid the template tag being replaced with a new colinfo record
            Next

            ' Widths are recomputed because the new titles can be longer or shorter.
            GridSetColWidthH(xgData, opt.maxwidth(db))

        Catch ex As Exception
        End Try
    End Sub
    Private Sub mencellhigh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencellhigh.Click
        Try
            dbacellhigh.f = Me
            dbacellhigh.ShowDialog()

        Catch ex As Exception
        End Try
    End Sub
    Public Sub SetCellHigh(ByVal cellhigh As Collection, ByVal cellhigh_onlyshow As Boolean)
        cellhighlights = cellhigh
        Me.cellhighlight_onlyshow = cellhigh_onlyshow
        ' The selection object gets the same collection, so both see later changes to it.
        gridsel.SetCellHigh(cellhighlights)
    End Sub
    Public Function ApplyCellHigh() As Long
        Cursor.Current = Cursors.WaitCursor
        ApplyCellHigh = GridHighlightCells(xgData, cellhighlights, cellhighlight_onlyshow)
        Cursor.Current = Cursors.Default
    End Function

    'Completed :File Open 080408
    Private Sub menshowanother_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshowanother.Click
        'alternative to mousedown in taskbaritem
        ShowHideRows(3)
    End Sub
    Private Sub menopenxml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menopenxml.Click
        'Completed :File Open 080408
        'Reads in xml file, and shows it in the grid
        'The file is not converted to a recordset for this XML based grid

        Try
            Dim s As String, f As String

            ' The dialog starts in the query directory with a suggested name.
            f = opt.querydir.value & "\table.xml"
            s = get_open_file_name(f, "XML Files (*.xml)|*.xml|All Files (*.*)|*.*", 1, "Open XML File", Nothing, "")

            If s = "" Then Exit Sub
            OpenXMLFile(s)
            If db Is Nothing Then is_external_file = True 'Reset

        Catch ex As Exception

        End Try

    End Sub
    Public Sub OpenXMLFile(ByVal xmlfilename As String)
        'this opens an xml file
        Dim xml As String
        Dim tab As String = ""

        Try

            xml = read_file(xmlfilename, 0, False, True, False, True, True, "") 'read file to text even if blank file
            ' read_file returns "" for a missing file as well as for an empty one. Both stop here
            ' with the grid unchanged.
            If xml = "" Then
                MsgBox("XML file is not found or empty")
                Exit Sub
            End If

            ' Dropping db detaches the grid from any database, so database-only functions refuse
            ' to run on the file data.
            db = Nothing
            XML_ShowInGrid(xml, xgData, tab)

            Dim e As New aqtsqlgridinfo, qi As New query_info
            e.grid_dbname = ""
            e.grid_queryinfo = qi
            e.grid_queryname = tab
            ' The node name stands in for the table name in the grid title and in save file names.
            qinfo_Renamed.tab1_quoted = tab

            dbadata_caption = xmlfilename
            xml_node_name = tab
            ' For an external file dbadata_sql holds the file name instead of SQL.
            dbadata_sql = xmlfilename

            set_caption()
            ' The grid info is attached only after the grid has been filled.
            xgData.Tag = e

            ' AfterLoad runs after the grid is built, since it attaches handlers to the template's
            ' cells.
            AfterLoad()

            ' Marking the grid as external makes EndingEdit skip database updates.
            is_external_file = True

        Catch ex As Exception
            err_msg_simple("OpenXMLFile", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Unlike OpenXMLFile, this neither sets is_external_file nor the caption. The menu handler
    ''' sets the flag after the call.
    ''' </summary>
    Public Sub OpenJSONFile(ByVal jsonfilename As String)
        'this opens a json file
        Try

            Dim json As String

            json = read_file(jsonfilename, 0, False, True, False, True, True, "") 'read file to text even if blank file
            If json = "" Then
                MsgBox("JSON file is not found or empty")
                Exit Sub
            End If

            db = Nothing
            JSON_ShowInGrid(json, xgData)

            Dim e As New aqtsqlgridinfo, qi As New query_info
            e.grid_dbname = ""
            e.grid_queryinfo = qi

            xgData.Tag = e

            AfterLoad()

        Catch ex As Exception
            err_msg_simple("OpenJSONFile", ex.Message)
        End Try
    End Sub

    Private Sub _mened_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mened_0.Click
        'this is the menu item, this code is the same, uses a different menu, the array is an historical change from how this button window was first implemented
        mened_Click(0)
    End Sub
    Private Sub _mened_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mened_1.Click
        mened_Click(1)
    End Sub
    Private Sub _mened_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mened_2.Click
        mened_Click(2)
    End Sub

    ''' <summary>
    ''' Indexes 1 to 9 map to their own item. Any other value, including 0 or a negative, returns
    ''' _s_10.
    ''' </summary>
    Private Function s(ByVal index As Short) As ToolStripMenuItem
        Select Case index
            Case 1 : Return _s_1
            Case 2 : Return _s_2
            Case 3 : Return _s_3
            Case 4 : Return _s_4
            Case 5 : Return _s_5
            Case 6 : Return _s_6
            Case 7 : Return _s_7
            Case 8 : Return _s_8
            Case 9 : Return _s_9
            Case Else : Return _s_10
        End Select
    End Function
    Private Sub menopenjson_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menopenjson.Click
        'Completed :File Open 080408
        'Reads in json file, and shows it in the grid
        'The file is not converted to a recordset for this JSON based grid

        Try
            Dim s As String, f As String
            f = opt.querydir.value & "\table.json"
            s = get_open_file_name(f, "JSON Files (*.json)|*.json|All Files (*.*)|*.*", 1, "Open JSON File", Nothing, "")

            If s = "" Then Exit Sub
            OpenJSONFile(s)
            If db Is Nothing Then is_external_file = True 'Reset

        Catch ex As Exception

        End Try
    End Sub
End Class
