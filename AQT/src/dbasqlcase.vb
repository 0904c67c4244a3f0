' Edits a SQL CASE expression in a dialog. The caller sets db, qb, pass_sql and optionally
' pass_tabcol; Load parses pass_sql into a QBCase and fills the table, column, function and else
' controls and a When/Then grid from it. Edits write the controls back into that QBCase and
' regenerate the SQL text in txtsql. The loading_grid flag stops handlers from acting on
' half-filled controls while the form is filled. Save returns the text in pass_sql with pass_rc
' set to 1, and Cancel only closes.
Imports Xceed.Grid

Friend Class dbasqlcase
	Inherits System.Windows.Forms.Form
    Public db As AQTDatabase
    Friend qb As aqtQB
    ''' <summary>
    ''' Fallback column, used only when the parsed SQL names no column.
    ''' </summary>
    Public pass_tabcol As QTabCol
    Public pass_sql As String
    ''' <summary>
    ''' Set to 1 only by Save, so the caller can tell Save from Cancel.
    ''' </summary>
    Public pass_rc As Short
    ''' <summary>
    ''' Parsed CASE model. Every handler exits while it is Nothing, so nothing is generated before
    ''' set_case_values runs.
    ''' </summary>
    Private wc As QBCase
    ''' <summary>
    ''' True while set_case_values fills the controls, so GenSQL and the cell-change handler do
    ''' nothing.
    ''' </summary>
    Private loading_grid As Boolean

    Private Sub dbasqlcase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
        set_backcolor(Me, db)
        statmsg.Text = ""

        ' Order matters: the grid needs its columns and the combos need their items before
        ' set_case_values can select and fill them, and GenSQL runs last, once loading_grid is
        ' cleared.
        Setup_grid()
        LoadTabs()
        set_case_values(pass_sql)
        CaseExpressionChecked()
        GenSQL()
    End Sub
    Private Sub LoadTabs()
        Try
            cmbtab.Items.Clear()
            For Each t As QTab In qb.QTabs
                Dim wo As New ListItemObj(t.TabName, t)
                cmbtab.Items.Add(wo)
            Next
            ' Clearing the selection first makes the switch to index 0 raise SelectedIndexChanged
            ' even if 0 was already selected.
            cmbtab.SelectedIndex = -1
            If cmbtab.Items.Count > 0 Then
                cmbtab.SelectedIndex = 0
                LoadCols(qb.QTabs(1))
            End If

        Catch ex As Exception

        End Try
    End Sub
    Private Sub LoadCols(tab As QTab)
        Try
            cmbscol.Items.Clear()
            For Each tc As QTabCol In tab.Cols
                Dim w As New ListItemObj(tc.Colname, tc)
                cmbscol.Items.Add(w)
            Next
            ' Selecting the first column raises cmbscol_SelectedIndexChanged, which rebuilds the
            ' function list for that column's type.
            If cmbscol.Items.Count > 0 Then cmbscol.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    Private Sub GenSQL()
        If wc Is Nothing Then Exit Sub
        If loading_grid Then Exit Sub
        Dim wo As ListItemObj
        ' With no table or column selected, the model's tab or col is cleared, not left stale.
        If cmbtab.SelectedItem IsNot Nothing Then
            wo = DirectCast(cmbtab.SelectedItem, ListItemObj)
            wc.tab = DirectCast(wo.Data, QTab)
        Else
            wc.tab = Nothing
        End If
        If cmbscol.SelectedItem IsNot Nothing Then
            wo = DirectCast(cmbscol.SelectedItem, ListItemObj)
            wc.col = DirectCast(wo.Data, QTabCol)
        Else
            wc.col = Nothing
        End If
        wc.elsepart = txtelse.Text
        wc.func = cmbsfunc.Text
        wc.HasCaseExpression = chkcase.Checked
        txtsql.Text = wc.gensql()
    End Sub
    Private Sub set_case_values(ByVal insql As String)
        Try
            loading_grid = True
            ' Setting the combo selections below raises their change handlers. With loading_grid
            ' set, the table handler still reloads the columns, but the column handler keeps the
            ' parsed column, and the second loop then selects it.
            wc = qb.interpret_case_clause(insql)
            If pass_tabcol IsNot Nothing And wc.col Is Nothing Then
                wc.tab = pass_tabcol.Tab
                wc.col = pass_tabcol
            End If
            If wc.tab IsNot Nothing Then
                For Each w As ListItemObj In cmbtab.Items
                    If Object.Equals(w.Data, wc.tab) Then
                        cmbtab.SelectedItem = w
                    End If
                Next
                For Each w1 As ListItemObj In cmbscol.Items
                    If Object.Equals(w1.Data, wc.col) Then
                        cmbscol.SelectedItem = w1
                    End If
                Next
            End If

            cmbsfunc.Text = wc.func
            chkcase.Checked = wc.HasCaseExpression
            xg.DataRows.Clear()
            If wc Is Nothing Then
                txtelse.Text = ""
                Exit Sub
            End If
            For Each w As QBCase.WhenClause In wc.whenclauses
                Dim dr As DataRow = xg.DataRows.AddNew
                dr.Cells(0).Value = w.whenpart
                dr.Cells(1).Value = w.thenpart
                dr.EndEdit()
                dr = Nothing
            Next
            ' Three empty rows are added after the parsed clauses so the user has space to type
            ' new When/Then pairs.
            For i As Short = 1 To 3
                Dim dr As DataRow = xg.DataRows.AddNew
                dr.EndEdit()
            Next
            txtelse.Text = wc.elsepart
            ' More than three rows means at least one parsed clause was loaded.
            If xg.DataRows.Count > 3 Then
                GridSetColWidth(xg, 500, False, -1, False)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        loading_grid = False
    End Sub

    Sub Setup_grid()
        ' The column header row is added only once, so a repeated setup does not stack headers.
        If xg.FixedHeaderRows.Count = 0 Then
            Dim cmr As New ColumnManagerRow
            xg.FixedHeaderRows.Add(cmr)
            cmr.Visible = True
            cmr.AllowColumnResize = True
        End If
        grid_setup_xg(xg, True, True, "simple")
        grid_setcols_xg(xg, "When,Then", "", False, "", "", "", True, "", False, "")
        With xg
            .ReadOnly = False
            .RowSelectorPane.Visible = True
            ' Each column gets half the grid width less 20, e.g. a 600-pixel grid gives two
            ' 280-pixel columns.
            .Columns(0).Width = CInt(xg.Width / 2 - 20)
            .Columns(1).Width = CInt(xg.Width / 2 - 20)
            .Columns(0).CanBeSorted = True
            .Columns(1).CanBeSorted = True
        End With
    End Sub

    Private Sub dr_CellValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles drt.CellValueChanged
        If loading_grid Then Exit Sub

        ' The clause list is rebuilt from the whole grid on each cell change, then the SQL is
        ' regenerated.
        Load_wc_from_grid()
        GenSQL()
    End Sub
    Private Sub comcan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub
    Private Sub comhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comhelp.Click
        show_help(2177)
    End Sub
    Private Sub comsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsave.Click
        pass_sql = txtsql.Text
        pass_rc = 1
        Me.Close()
    End Sub
    Private Sub txtelse_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtelse.TextChanged
        Try
            GenSQL()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbsfunc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbsfunc.TextChanged
        Try
            GenSQL()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbscol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbscol.SelectedIndexChanged
        On Error GoTo err_cmbscol
        If cmbscol.SelectedItem Is Nothing Then Exit Sub
        If wc Is Nothing Then Exit Sub
        Dim wo As ListItemObj = cmbscol.SelectedItem
        ' While set_case_values is loading, the parsed column is kept rather than the reloaded first one.
        If Not loading_grid OrElse wc.col Is Nothing Then wc.col = DirectCast(wo.Data, QTabCol)
        GenSQL()
        ' The function list depends on the chosen column's type, so it is rebuilt on every column
        ' change.
        build_func_combobox(db, cmbsfunc, wc.col.coltype, False, "")
        Exit Sub
err_cmbscol:
        err_msg_simple("cmbscol_sic")
    End Sub

    Private Sub comself_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comself.Click
        ' The detail dialog edits the shared txtdetail value. Writing it back to cmbsfunc raises
        ' TextChanged, which regenerates the SQL.
        txtdetail = cmbsfunc.Text
        dbatxtdetail.ShowDialog()
        cmbsfunc.Text = txtdetail
    End Sub

    Private Sub cmbtab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtab.SelectedIndexChanged
        On Error GoTo err_cmbtab
        If cmbtab.SelectedItem Is Nothing Then Exit Sub
        If wc Is Nothing Then Exit Sub
        Dim wo As ListItemObj = cmbtab.SelectedItem
        wc.tab = DirectCast(wo.Data, QTab)
        ' GenSQL runs again after LoadCols, because reloading the columns selects the new table's
        ' first column.
        GenSQL()
        LoadCols(wc.tab)
        GenSQL()
        Exit Sub
err_cmbtab:
        err_msg_simple("cmbtab_sic")
    End Sub

    Private Sub chkcase_CheckedChanged(sender As Object, e As EventArgs) Handles chkcase.CheckedChanged
        CaseExpressionChecked()
        GenSQL()
    End Sub
    ''' <summary>
    ''' When the box is unchecked, the table, column and function controls are disabled together.
    ''' </summary>
    Private Sub CaseExpressionChecked()
        Dim chk As Boolean = chkcase.Checked
        cmbtab.Enabled = chk
        cmbscol.Enabled = chk
        cmbsfunc.Enabled = chk
        comself.Enabled = chk
    End Sub
    ''' <summary>
    ''' Clauses follow the grid's sorted display order. A row counts as a clause only if both cells
    ''' are non-empty, so half-filled rows are left out. Empty rows are then topped up to three,
    ''' e.g. one empty row left after typing adds two more.
    ''' </summary>
    Private Sub Load_wc_from_grid()
        Dim u As Short = 0
        Try
            wc.whenclauses.Clear()
            For Each dr As DataRow In xg.GetSortedDataRows(True)
                If dr.Cells(0).Value <> "" And dr.Cells(1).Value <> "" Then
                    Dim w As New QBCase.WhenClause
                    w.whenpart = CStr(dr.Cells(0).Value)
                    w.thenpart = CStr(dr.Cells(1).Value)
                    wc.whenclauses.Add(w)
                Else
                    u = u + 1
                End If
            Next
            If u < 3 Then
                For i As Short = 1 To CShort(3 - u)
                    Dim dr As DataRow = xg.DataRows.AddNew
                    dr.EndEdit()
                Next
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub
    Private Sub btnup_Click(sender As Object, e As EventArgs) Handles btnup.Click
        MoveUpDown(True)
    End Sub
    Private Sub btndown_Click(sender As Object, e As EventArgs) Handles btndown.Click
        MoveUpDown(False)
    End Sub
    Private Sub MoveUpDown(moveup As Boolean)
        Try
            ' Rows are not moved. Their cell values are swapped with the neighbour, and the
            ' current row follows the moved values, so repeated clicks keep moving the same pair.
            ' Moving up from the first row or down from the last does nothing.
            Dim dr As DataRow = xg.CurrentRow
            Dim di As DataRow = Nothing
            If dr Is Nothing Then Exit Sub
            Dim si As Short = dr.Index
            If moveup Then
                If si > 0 Then di = xg.DataRows(si - 1)
            Else
                If si < xg.DataRows.Count - 1 Then di = xg.DataRows(si + 1)
            End If
            If di Is Nothing Then Exit Sub
            Dim w1 As String = CStr(dr.Cells(0).Value)
            Dim w2 As String = CStr(dr.Cells(1).Value)
            dr.Cells(0).Value = di.Cells(0).Value
            dr.Cells(1).Value = di.Cells(1).Value
            di.Cells(0).Value = w1
            di.Cells(1).Value = w2
            xg.CurrentRow = di

        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub btndel_Click(sender As Object, e As EventArgs) Handles btndel.Click
        Try
            If xg.CurrentRow IsNot Nothing Then
                ' After a removal the clauses are rebuilt, which also restores the three empty
                ' rows if needed.
                xg.DataRows.Remove(xg.CurrentRow)
                Load_wc_from_grid()
                GenSQL()
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
