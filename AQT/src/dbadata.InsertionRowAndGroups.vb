' Handles, on the dbadata form, the grid's insertion row, its group footer totals and mouse clicks
' on the grid and its column headers. insertionCell_LeavingEdit records the values typed into
' insertion cells in values. EndingEdit turns the row into an insert through gen_changes_xg and
' apply_changes. EditCanceled either resets after a successful insert, which rowinsert signals, or
' writes the recorded values back as idle values. ApplyGroupCalc walks xgData.Groups, lets
' GroupRecursiveSummary or GroupRecursiveTextrow rebuild nested footers before the top-level ones,
' then reapplies the stylesheet while keeping the text row in place. The colClick flag is shared:
' column manager events set and clear it, and the grid click handlers return early while it is
' set.
Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

#Region "Insertion row events "
    ''' <summary>
    ''' Reacts to a cancelled insertion-row edit. When rowinsert is set, EndingEdit has already
    ''' inserted the row, so only the flag and the recorded values are reset. Otherwise each value
    ''' captured by insertionCell_LeavingEdit is written back as its cell's IdleValue, so the user's
    ''' entries stay visible in the empty insertion row rather than being lost. Then the edit is
    ''' ended and values is cleared.
    ''' </summary>
    Private Sub InsertionRow1_EditCanceled(ByVal sender As Object, ByVal e As System.EventArgs) Handles InsertionRow1.EditCanceled
        Try
            If rowinsert Then
                rowinsert = False
                values.Clear()
                Exit Sub
            End If
            ' Nothing was typed, so there is nothing to restore and no status message is shown.
            If values.Count = 0 Then
                Exit Sub
            End If
            Dim ir As Xceed.Grid.InsertionRow = TryCast(sender, Xceed.Grid.InsertionRow)
            Dim objvalue As Object = Nothing
            If ir IsNot Nothing Then
                For Each key As String In values.Keys
                    If values.TryGetValue(key, objvalue) = True Then
                        ' The keys are field names recorded by insertionCell_LeavingEdit, so
                        ' ir.Cells(key) finds the same column the value was typed into.
                        DirectCast(ir.Cells(key), Xceed.Grid.InsertionCell).IdleValue = objvalue
                    End If
                Next
            End If
            ' The sender is stored back into InsertionRow1 before EndEdit is called on it.
            InsertionRow1 = ir
            InsertionRow1.EndEdit()
            values.Clear()
            ToolStripStatusLabel1.Text = "Row insertion cancelled"
        Catch ex As Exception
            err_msg_simple("dbadata > InsertionRow1_EditCanceled: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the insertion row is committed. gen_changes_xg builds the insert statement and a
    ''' message, with rs passed as Nothing for the insert case. apply_changes executes it, prompting
    ''' according to opt.edit_prompt_insert, and a return of 0 means success. On success the
    ''' recorded and idle values are wiped and rowinsert is set, so a following EditCanceled only
    ''' resets. On failure the edit is cancelled and the layout steps below are skipped.
    ''' </summary>
    Private Sub InsertionRow1_EndingEdit(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles InsertionRow1.EndingEdit
        On Error GoTo err_handler
        ' No insert is attempted while the form is closing.
        If CloseForm Then Exit Sub
        Dim apply As Short = 0
        Dim tSQL, tmsg As String
        tSQL = ""
        tmsg = ""
        Dim editcancel As Boolean
        Dim ir As Xceed.Grid.InsertionRow = TryCast(sender, Xceed.Grid.InsertionRow)
        Dim rs As Xceed.Grid.DataRow = Nothing
        tSQL = gen_changes_xg(rs, "insert", tmsg)
        apply = apply_changes(tSQL, "insert", opt.edit_prompt_insert.value, 0, tmsg, False)
        If apply = 0 Then 'Everything OK
            RowAdded = True
            rowinsert = True
            values.Clear()
            If ir IsNot Nothing Then
                ' Clearing each IdleValue empties the insertion row for the next entry.
                For Each cell As Xceed.Grid.InsertionCell In ir.Cells
                    cell.IdleValue = Nothing
                Next
            End If
            ToolStripStatusLabel1.Text = "Row inserted OK"
        Else
            RowAdded = False
            rowinsert = False
            If ir IsNot Nothing Then
                ir.CancelEdit()
            End If
            Exit Sub
        End If
        ' After an insert the layout is redone with applyingLayout held True. The text row is
        ' taken out and the "AQT1" style is reapplied with an empty stylesheet name. The text row
        ' is put back only when editcancel is True after GridRemoveTextRow, and the primary-key
        ' columns are set again.
        has_pending_changes = False
        set_buttons()
        applyingLayout = True
        editcancel = False
        GridRemoveTextRow(xgData, True, Me.m_textrow, editcancel)
        GridApplyStyle(xgData, "", "AQT1")
        If editcancel Then SetTextRow(xgData, Nothing, Me.m_textrow, True)
        set_pk_cols_xg()
        applyingLayout = False
        Exit Sub

' Errors are reported through err_msg_simple under the "menapply_Click" label.
err_handler:
        err_msg_simple("menapply_Click", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Fires as the user leaves an insertion cell, except while dbadata_refresh is set. The new
    ''' value is pushed into InsertionRow1's cell of the same field and recorded in values under the
    ''' field name. A later entry for the same field overwrites the earlier one, so values holds the
    ''' last entry per column.
    ''' </summary>
    Private Sub insertionCell_LeavingEdit(ByVal sender As Object, ByVal e As Xceed.Grid.LeavingEditEventArgs)
        Try
            If dbadata_refresh Then Exit Sub
            Dim icell As Xceed.Grid.InsertionCell = TryCast(sender, Xceed.Grid.InsertionCell)
            If icell IsNot Nothing Then InsertionRow1.Cells(icell.FieldName).Value = e.NewValue : values(icell.FieldName) = e.NewValue
        Catch ex As Exception
            err_msg_simple("dbadata > insertionCell_LeavingEdit: ", ex.Message, "")
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Builds group footers with totals for the columns listed in groupcals, a 1-based collection
    ''' of GroupCalc items, each naming a column and an Xceed StatFunction. With groupcalsTxtRow
    ''' False, each footer gets one visible light-grey SummaryRow. With it True, each footer gets a
    ''' hidden SummaryRow that holds the statistics, plus a TextRow showing groupcalsText with its
    ''' placeholders filled. Nested groups are built first by the recursive helpers. The top-level
    ''' footer is then rebuilt, so it follows groupcalsShowWhenCollapsed instead of the helpers'
    ''' fixed True. Nothing changes when groupcals is Nothing.
    ''' </summary>
    Sub ApplyGroupCalc()
        Try
            If groupcals Is Nothing Then Exit Sub
            Dim cnt As Integer
            Dim colname As String
            Dim findRow As Xceed.Grid.TextRow
            Dim stylesheet_current As String
            If groupcalsTxtRow = False Then
                If xgData.Groups.Count > 0 Then
                    For Each g As Xceed.Grid.Group In xgData.Groups
                        GroupRecursiveSummary(g)
                        ' Clearing first leaves exactly one summary row per footer, even when the
                        ' method runs again on the same groups.
                        g.FooterRows.Clear()
                        Dim sr As Xceed.Grid.SummaryRow = New Xceed.Grid.SummaryRow
                        sr.CanBeCurrent = False
                        g.FooterRows.Add(sr)
                        sr.BackColor = Color.LightGray
                        sr.ForeColor = Color.Black
                        ' Only columns named in groupcals get a StatFunction, and the other cells
                        ' of the row stay empty. Visibility is set inside this loop, so with an
                        ' empty groupcals the row keeps its default visibility.
                        For cnt = 1 To groupcals.Count
                            Dim cell As Xceed.Grid.SummaryCell = New Xceed.Grid.SummaryCell()
                            cell = CType(sr.Cells.Item(CType(groupcals.Item(cnt), GroupCalc).colname), Xceed.Grid.SummaryCell)
                            cell.StatFunction = CType(CType(groupcals.Item(cnt), GroupCalc).statistic, Xceed.Grid.StatFunction)
                            sr.Visible = True
                            sr.VisibleWhenCollapsed = groupcalsShowWhenCollapsed
                        Next
                    Next
                End If
            Else 'groupcalsTxtRow = True
                Dim txtrow As Xceed.Grid.TextRow
                txtrow = Nothing
                Dim sumrow As Xceed.Grid.SummaryRow
                If xgData.Groups.Count > 0 Then
                    For Each g As Xceed.Grid.Group In xgData.Groups
                        GroupRecursiveTextrow(g)
                        ' The footer is rebuilt as a summary row followed by a text row. The loop
                        ' below finds them by type, hides the summary row and shows the text row,
                        ' so only the formatted text is displayed.
                        g.FooterRows.Clear()
                        Dim newsumrow As New Xceed.Grid.SummaryRow
                        g.FooterRows.Add(newsumrow)
                        Dim newtxtrow As New Xceed.Grid.TextRow
                        newtxtrow.CanBeCurrent = False
                        g.FooterRows.Add(newtxtrow)
                        Dim row_cnt As Short
                        For row_cnt = 0 To g.FooterRows.Count - 1
                            If TypeOf g.FooterRows(row_cnt) Is Xceed.Grid.TextRow Then
                                txtrow = CType(g.FooterRows(row_cnt), Xceed.Grid.TextRow)
                                txtrow.Visible = True
                                txtrow.VisibleWhenCollapsed = groupcalsShowWhenCollapsed
                            End If
                            If TypeOf g.FooterRows(row_cnt) Is Xceed.Grid.SummaryRow Then
                                sumrow = CType(g.FooterRows(row_cnt), Xceed.Grid.SummaryRow)
                                sumrow.Visible = False
                                sumrow.VisibleWhenCollapsed = groupcalsShowWhenCollapsed
                            End If
                        Next
                        ' Each "GroupCalc(n)" placeholder in groupcalsText is replaced by the
                        ' formatted value of the n-th calculation. Example: "Total: GroupCalc(1)"
                        ' with a value of 1234.567 in a cell formatted "c" becomes "Total:
                        ' $1234.57". A "p" cell always gives "NA %", and a null value gives an
                        ' empty string. "GroupCalc(1)" does not match inside "GroupCalc(10)"
                        ' because the closing parenthesis is part of the pattern.
                        Dim ftext As String = groupcalsText
                        Dim replval As String
                        For cnt = 1 To groupcals.Count
                            Dim cell As New Xceed.Grid.SummaryCell
                            cell.BackColor = Color.LightGray
                            cell.ForeColor = Color.Black
                            cell = CType(newsumrow.Cells.Item(CType(groupcals.Item(cnt), GroupCalc).colname), Xceed.Grid.SummaryCell)
                            cell.StatFunction = CType(CType(groupcals.Item(cnt), GroupCalc).statistic, Xceed.Grid.StatFunction)
                            If cell.FormatSpecifier = "c" Then
                                replval = "$" & Decimal.Round(CType(cell.Value, Decimal), 2).ToString
                            ElseIf cell.FormatSpecifier = "p" Then
                                replval = "NA %"
                            Else
                                If cell.Value IsNot Nothing Then
                                    replval = cell.Value.ToString
                                    ' Numeric text is formatted again when the specifier contains
                                    ' "##". For example, "#,##0.00" turns "1234.5" into
                                    ' "1,234.50", with separators that depend on the current
                                    ' culture.
                                    If cell.FormatSpecifier.Contains("##") Then
                                        If IsNumeric(replval) Then
                                            replval = CType(replval, Decimal).ToString(cell.FormatSpecifier)
                                        End If
                                    End If
                                Else
                                    replval = ""
                                End If
                            End If
                            colname = "GroupCalc(" & cnt.ToString & ")"
                            ftext = ftext.Replace(colname, replval)
                        Next
                        If txtrow IsNot Nothing Then
                            txtrow.WordWrap = True
                            txtrow.Text = ftext
                        End If
                    Next
                End If
            End If
            ' The text row found here is removed before the style is applied and inserted again at
            ' index 0 of FixedHeaderRows, so it ends up first among the fixed header rows.
            findRow = ModGrid.grid_get_textrow(xgData)
            If findRow IsNot Nothing Then
                ModGrid.grid_remove_headerrow(xgData)
            End If
            ' When the form has no stylesheet of its own, the name stored in opt.stylesheet_name
            ' for db is used.
            If stylesheet Is Nothing Or stylesheet = "" Then
                stylesheet_current = opt.stylesheet_name.Item(db)
            Else
                stylesheet_current = stylesheet
            End If
            ModGrid.GridApplyStyle(xgData, stylesheet_current, "AQT1")
            If findRow IsNot Nothing Then
                xgData.FixedHeaderRows.Insert(0, findRow)
            End If
        Catch ex As Exception
            MsgBox("Dbadata > ApplyGroupCalc - Error applying totals: " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Builds summary-row footers bottom-up, handling subgroups before their parent. For a parent,
    ''' the footer is cleared and rebuilt once per child inside the loop, so after the loop it holds
    ''' a single summary row. Rows built here are always VisibleWhenCollapsed, whatever
    ''' groupcalsShowWhenCollapsed holds.
    ''' </summary>
    Private Sub GroupRecursiveSummary(g As Xceed.Grid.Group)
        Dim cnt As Integer
        Try
            If g.Groups.Count > 0 Then
                For Each groupitem As Xceed.Grid.Group In g.Groups
                    GroupRecursiveSummary(groupitem)
                    g.FooterRows.Clear()
                    Dim sr As Xceed.Grid.SummaryRow = New Xceed.Grid.SummaryRow
                    sr.CanBeCurrent = False
                    g.FooterRows.Add(sr)
                    sr.BackColor = Color.LightGray
                    sr.ForeColor = Color.Black
                    For cnt = 1 To groupcals.Count
                        Dim cell As Xceed.Grid.SummaryCell = New Xceed.Grid.SummaryCell()
                        cell = CType(sr.Cells.Item(CType(groupcals.Item(cnt), GroupCalc).colname), Xceed.Grid.SummaryCell)
                        cell.StatFunction = CType(CType(groupcals.Item(cnt), GroupCalc).statistic, Xceed.Grid.StatFunction)
                        sr.Visible = True
                        sr.VisibleWhenCollapsed = True
                    Next
                Next
            Else
                g.FooterRows.Clear()
                Dim sr As Xceed.Grid.SummaryRow = New Xceed.Grid.SummaryRow()
                sr.CanBeCurrent = False
                g.FooterRows.Add(sr)
                sr.BackColor = Color.LightGray
                sr.ForeColor = Color.Black
                For cnt = 1 To groupcals.Count
                    Dim cell As Xceed.Grid.SummaryCell = New Xceed.Grid.SummaryCell()
                    cell = CType(sr.Cells.Item(CType(groupcals.Item(cnt), GroupCalc).colname), Xceed.Grid.SummaryCell)
                    cell.StatFunction = CType(CType(groupcals.Item(cnt), GroupCalc).statistic, Xceed.Grid.StatFunction)
                    sr.Visible = True
                    sr.VisibleWhenCollapsed = True
                Next
            End If
        Catch ex As Exception
            MsgBox("Dbadata > GroupRecursiveSummary - Error applying totals: " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Text-row version of GroupRecursiveSummary with the same bottom-up order. Each footer gets a
    ''' hidden SummaryRow that holds the statistics and a visible TextRow carrying groupcalsText
    ''' with its placeholders replaced. Values follow the "c" and "p" rules but are inserted as
    ''' plain ToString text without the "##" reformat, and the rows are always VisibleWhenCollapsed.
    ''' </summary>
    Private Sub GroupRecursiveTextrow(g As Xceed.Grid.Group)
        Try
            Dim cnt As Integer
            Dim txtrow As Xceed.Grid.TextRow
            txtrow = Nothing
            Dim sumrow As Xceed.Grid.SummaryRow
            If g.Groups.Count > 0 Then
                For Each groupitem As Xceed.Grid.Group In g.Groups
                    GroupRecursiveTextrow(groupitem)
                    g.FooterRows.Clear()
                    Dim newsumrow As New Xceed.Grid.SummaryRow
                    g.FooterRows.Add(newsumrow)
                    Dim newtxtrow As New Xceed.Grid.TextRow
                    newtxtrow.CanBeCurrent = False
                    g.FooterRows.Add(newtxtrow)
                    Dim row_cnt As Integer
                    ' The footer was just cleared, so it holds only the two new rows and txtrow
                    ' ends up as newtxtrow.
                    For row_cnt = 0 To g.FooterRows.Count - 1
                        If TypeOf g.FooterRows(row_cnt) Is Xceed.Grid.TextRow Then
                            txtrow = CType(g.FooterRows(row_cnt), Xceed.Grid.TextRow)
                            txtrow.Visible = True
                        End If
                        If TypeOf g.FooterRows(row_cnt) Is Xceed.Grid.SummaryRow Then
                            sumrow = CType(g.FooterRows(row_cnt), Xceed.Grid.SummaryRow)
                            sumrow.Visible = False
                        End If
                    Next
                    Dim ftext As String = groupcalsText
                    Dim colname, replval As String
                    For cnt = 1 To groupcals.Count
                        Dim cell As New Xceed.Grid.SummaryCell
                        cell.BackColor = Color.LightGray
                        cell.ForeColor = Color.Black
                        cell = CType(newsumrow.Cells.Item(CType(groupcals.Item(cnt), GroupCalc).colname), Xceed.Grid.SummaryCell)
                        cell.StatFunction = CType(CType(groupcals.Item(cnt), GroupCalc).statistic, Xceed.Grid.StatFunction)
                        If cell.FormatSpecifier = "c" Then
                            replval = "$" & Decimal.Round(CType(cell.Value, Decimal), 2).ToString
                        ElseIf cell.FormatSpecifier = "p" Then
                            replval = "NA %"
                        Else
                            If cell.Value IsNot Nothing Then
                                replval = cell.Value.ToString
                            Else
                                replval = ""
                            End If
                        End If
                        colname = "GroupCalc(" & cnt.ToString & ")"
                        ftext = ftext.Replace(colname, replval)
                    Next
                    If txtrow IsNot Nothing Then
                        txtrow.WordWrap = True
                        txtrow.Text = ftext
                        txtrow.VisibleWhenCollapsed = True
                    End If
                Next
            Else
                g.FooterRows.Clear()
                Dim newsumrow As New Xceed.Grid.SummaryRow
                g.FooterRows.Add(newsumrow)
                Dim newtxtrow As New Xceed.Grid.TextRow
                newtxtrow.CanBeCurrent = False
                g.FooterRows.Add(newtxtrow)
                Dim row_cnt As Integer
                For row_cnt = 0 To g.FooterRows.Count - 1
                    If TypeOf g.FooterRows(row_cnt) Is Xceed.Grid.TextRow Then
                        txtrow = CType(g.FooterRows(row_cnt), Xceed.Grid.TextRow)
                        txtrow.Visible = True
                        txtrow.VisibleWhenCollapsed = True
                    End If
                    If TypeOf g.FooterRows(row_cnt) Is Xceed.Grid.SummaryRow Then
                        sumrow = CType(g.FooterRows(row_cnt), Xceed.Grid.SummaryRow)
                        sumrow.Visible = False
                    End If
                Next
                Dim ftext As String = groupcalsText
                Dim colname, replval As String
                For cnt = 1 To groupcals.Count
                    Dim cell As New Xceed.Grid.SummaryCell
                    cell.BackColor = Color.LightGray
                    cell.ForeColor = Color.Black
                    cell = CType(newsumrow.Cells.Item(CType(groupcals.Item(cnt), GroupCalc).colname), Xceed.Grid.SummaryCell)
                    cell.StatFunction = CType(CType(groupcals.Item(cnt), GroupCalc).statistic, Xceed.Grid.StatFunction)
                    If cell.FormatSpecifier = "c" Then
                        replval = "$" & Decimal.Round(CType(cell.Value, Decimal), 2).ToString
                    ElseIf cell.FormatSpecifier = "p" Then
                        replval = "NA %"
                    Else
                        If cell.Value IsNot Nothing Then
                            replval = cell.Value.ToString
                        Else
                            replval = ""
                        End If
                    End If
                    colname = "GroupCalc(" & cnt.ToString & ")"
                    ftext = ftext.Replace(colname, replval)
                Next
                If txtrow IsNot Nothing Then
                    txtrow.WordWrap = True
                    txtrow.Text = ftext
                    txtrow.VisibleWhenCollapsed = True
                End If
            End If
        Catch ex As Exception
            MsgBox("Dbadata > GroupRecursiveSummary - Error applying totals: " & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Handles two kinds of double-click and does nothing while colClick or upd_mode is set or the
    ''' grid has no data rows. On the group-by row it toggles the groups of the field under the
    ''' pointer. On a data cell it either sends the value to the default send-to target or shows it
    ''' in a detail box.
    ''' </summary>
    Private Sub xgData_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles xgData.MouseDoubleClick
        If colClick Then Exit Sub
        On Error GoTo err_handler
        Dim curcell As Xceed.Grid.Cell = xgData.CurrentCell
        If upd_mode Then Exit Sub
        If xgData.DataRows.Count < 1 Then Exit Sub
        Dim cnt As Short
        Dim dispval, grouptitle As String
        ' The title comes from the group-by cell whose rectangle contains the pointer. If no cell
        ' contains it, nothing is toggled.
        If TypeOf xgData.GetVisualGridElementAtPoint(e.Location) Is Xceed.Grid.GroupByRow Then
            grouptitle = ""
            For Each groupcell As Xceed.Grid.GroupByRow.GroupByCell In GroupByRow1.GetCells()
                If groupcell.DisplayRectangle.Contains(e.Location) Then
                    grouptitle = groupcell.Title
                End If
            Next
            If grouptitle <> "" Then
                Dim isCollapsed As Boolean
                ' The collapsed state is read once from the first top-level group and used for
                ' every group, so all groups with this title move to the same state. Each
                ' top-level group is then passed to GroupExpandCollapseAll with the opposite of
                ' that state.
                If xgData.Groups.Count > 0 Then
                    isCollapsed = is_group_collapsed(xgData.Groups(0), grouptitle)
                End If
                For Each group As Xceed.Grid.Group In xgData.Groups
                    If group.GroupByRowTitle = grouptitle Then
                        If isCollapsed Then
                            group.Expand()
                        Else
                            group.Collapse()
                        End If
                    End If
                    GroupExpandCollapseAll(group, Not isCollapsed, grouptitle)
                Next
            End If
            Exit Sub
        End If
        If curcell Is Nothing Then Exit Sub
        If TypeOf xgData.CurrentRow IsNot Xceed.Grid.DataRow Then Exit Sub
        dispval = curcell.GetDisplayText
        ' When get_aqtfile returns a non-empty result, the first of sendto(1) to sendto(10) marked
        ' default_Renamed runs through sclick. If none is marked, the value is shown in the detail
        ' box like any other cell.
        If get_aqtfile(dispval) <> "" Then
            For cnt = 1 To 10
                If sendto(cnt).default_Renamed = True Then
                    sclick(cnt)
                    Exit Sub
                End If
            Next
        End If
        msg_box(dispval, Me, "Detail of Data Value", True, True, False, True, xgData, False, Nothing, False, 0, False, False, "", False)
        Exit Sub

err_handler:
        err_msg_simple("grid_dclick", Err.Description, "")
    End Sub

    Private Sub xgData_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles xgData.MouseClick
        ' While the pointer is over the column manager row, colClick is set and the click is left
        ' to the column manager handlers.
        If colClick Then Exit Sub
        Dim s As String
        If xgData.ContextMenuStrip Is Nothing Then s = "Nothing" Else s = xgData.ContextMenuStrip.Name
    End Sub

#Region "Column manager events"

    Private Sub ColumnManagerRow1_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles ColumnManagerRow1.DragDrop
    End Sub

    ''' <summary>
    ''' A right-click on a column header makes that column current and switches the grid's context
    ''' menu to ConColOpt. The column-sum item appears only for column types "n" and "i", and the
    ''' fixed-column item mirrors the column's Fixed state. Other buttons clear the selection held
    ''' in gridsel. Either way colClick is set, so the grid's click and double-click handlers ignore
    ''' this click.
    ''' </summary>
    Private Sub ColumnManagerRow1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles ColumnManagerRow1.MouseDown
        Try
            If e.Button = MouseButtons.Right Then
                colClick = True
                ' The sender is cast to the ColumnManagerCell that was clicked, and its FieldName
                ' picks the column.
                xgData.CurrentColumn = xgData.Columns(CType(sender, Xceed.Grid.ColumnManagerCell).FieldName)
                Dim coltype As String = grid_get_coltype(xgData.CurrentColumn)
                If coltype = "n" Or coltype = "i" Then
                    ConColsum.Visible = True
                Else
                    ConColsum.Visible = False
                End If
                If xgData.CurrentColumn.Fixed Then
                    ConColf.Checked = True
                Else
                    ConColf.Checked = False
                End If
                xgData.ContextMenuStrip = Me.ConColOpt
            Else
                If gridsel IsNot Nothing Then
                    gridsel.ResetSelection()
                End If
                colClick = True
            End If
        Catch ex As Exception
            err_msg_simple("Dbadata > ColumnManagerRow1_MouseDown: ", ex.Message, "")
        End Try
    End Sub

    Private Sub ColumnManagerRow1_MouseEnter(sender As Object, e As System.EventArgs) Handles ColumnManagerRow1.MouseEnter
        colClick = True
    End Sub

    ''' <summary>
    ''' Leaving the column manager row ends the colClick guard, and SetContextMenu reassigns the
    ''' grid's menu, replacing the ConColOpt menu set by a right-click.
    ''' </summary>
    Private Sub ColumnManagerRow1_MouseLeave(sender As Object, e As System.EventArgs) Handles ColumnManagerRow1.MouseLeave
        colClick = False
        SetContextMenu(xgData, gridsel)
    End Sub

#End Region

    ''' <summary>
    ''' Each of the three menu items passes its own index, 0, 1 or 2, to ShowHideRows.
    ''' </summary>
    Private Sub _menshowval_0_Click(sender As System.Object, e As System.EventArgs) Handles _menshowval_0.Click
        ShowHideRows(0)
    End Sub

    Private Sub _menshowval_1_Click(sender As System.Object, e As System.EventArgs) Handles _menshowval_1.Click
        ShowHideRows(1)
    End Sub

    Private Sub _menshowval_2_Click(sender As System.Object, e As System.EventArgs) Handles _menshowval_2.Click
        ShowHideRows(2)
    End Sub

End Class
