' Routes option-button, checkbox and button events on the form into the query options object
' (Qopt) and the query builder (QB), then regenerates the SQL through gensql(db). The index
' functions give array-like access to groups of separately named radio buttons and menu items.
' ToolTipForm holds a single tooltip tab: SetToolTip claims it only when it is empty, ShowToolTip
' displays that tab's text, and HideToolTip clears it so the next SetToolTip can claim it again.
' The WITH buttons edit or rebuild the selected table's column list, then write it back to the
' grid row and the SQL.
Option Strict Off
Option Explicit On
Imports System.Drawing.Color
Imports Xceed.Grid ' https://doc.xceedsoft.com/products/xceed-ultimate/doc/xceed/grid/namespace_xceed_1_1_grid.html

Partial Friend Class dbagui
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the three handlers passes its own button and a fixed index to the shared
    ''' optkeycase_CheckedChanged, so the shared handler can tell which button fired.
    ''' </summary>
    Private Sub _optkeycase_0_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optkeycase_0.CheckedChanged
        optkeycase_CheckedChanged(_optkeycase_0, 0)
    End Sub

    Private Sub _optkeycase_1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optkeycase_1.CheckedChanged
        optkeycase_CheckedChanged(_optkeycase_1, 1)
    End Sub

    Private Sub _optkeycase_2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _optkeycase_2.CheckedChanged
        optkeycase_CheckedChanged(_optkeycase_2, 2)
    End Sub

    ''' <summary>
    ''' Case Else catches 3 and every other value, negatives included, so index 7 also returns
    ''' _opttabcase_3; callers need 0 to 3 to get a specific button.
    ''' </summary>
    Private Function opttabcase(ByVal index As Short) As System.Windows.Forms.RadioButton
        Select Case index
            Case 0
                Return _opttabcase_0
            Case 1
                Return _opttabcase_1
            Case 2
                Return _opttabcase_2
            Case Else
                Return _opttabcase_3
        End Select
    End Function

    ''' <summary>
    ''' Same pattern over five buttons: 4, or any value outside 0 to 3, returns _opttabid_4.
    ''' </summary>
    Private Function opttabid(ByVal index As Short) As System.Windows.Forms.RadioButton
        Select Case index
            Case 0
                Return _opttabid_0
            Case 1
                Return _opttabid_1
            Case 2
                Return _opttabid_2
            Case 3
                Return _opttabid_3
            Case Else
                Return _opttabid_4
        End Select
    End Function

    Private Function optbcol(ByVal index As Short) As System.Windows.Forms.RadioButton
        Select Case index
            Case 0
                Return _optbcol_0
            Case 1
                Return _optbcol_1
            Case Else
                Return _optbcol_2
        End Select
    End Function

    Private Function optcolcase(ByVal index As Short) As System.Windows.Forms.RadioButton
        Select Case index
            Case 0
                Return _optcolcase_0
            Case 1
                Return _optcolcase_1
            Case 2
                Return _optcolcase_2
            Case Else
                Return _optcolcase_3
        End Select
    End Function

    Private Function optgroupname(ByVal index As Short) As System.Windows.Forms.RadioButton
        Select Case index
            Case 0
                Return _optgroupname_0
            Case 1
                Return _optgroupname_1
            Case Else
                Return _optgroupname_2
        End Select
    End Function

    ''' <summary>
    ''' Same fallback for menu items: any index other than 0, 1 or 2 returns _menjt_3.
    ''' </summary>
    Private Function menjt(ByVal index As Short) As System.Windows.Forms.ToolStripMenuItem
        Select Case index
            Case 0
                Return _menjt_0
            Case 1
                Return _menjt_1
            Case 2
                Return _menjt_2
            Case Else
                Return _menjt_3
        End Select
    End Function

    Private Sub chkshowcorrelfirst_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkshowcorrelfirst.CheckedChanged
        Try
            ' Returns early while Qopt is Nothing, so nothing is written before the options object
            ' exists; any exception below is swallowed without a message.
            If Qopt Is Nothing Then Return
            Qopt.show_correl_first = chkshowcorrelfirst.Checked
            ' Rebuilds the column grid so the changed show_correl_first setting is applied to it.
            build_guicols()
        Catch ex As Exception
        End Try
    End Sub

    ' Tooltips
    Public Sub SetToolTip(tab As dbaguitab)
        Try
            ' Only the first caller is stored; later calls are ignored until HideToolTip sets
            ' ToolTipForm back to Nothing.
            If ToolTipForm Is Nothing Then
                ToolTipForm = tab
                ShowToolTip(tab)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub ShowToolTip(tab As dbaguitab)
        Try
            If ToolTipForm IsNot Nothing Then
                ' Displays the stored tab's own Text 20 pixels above its top-left corner for 5000
                ' milliseconds.
                ToolTip1.Show(ToolTipForm.Text, ToolTipForm, New Point(0, -20), 5000)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Sub HideToolTip()
        Try
            If ToolTipForm IsNot Nothing Then
                ToolTip1.Hide(ToolTipForm)
                ' Clearing the field lets the next SetToolTip store a tab and show it.
                ToolTipForm = Nothing
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkcommacols_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkcommacols.CheckedChanged
        Qopt.comma_before_colname = chkcommacols.Checked
        ' Regenerates the SQL straight away so the changed comma placement appears.
        gensql(db)
    End Sub

    Friend Function getXGCols() As GridControl
        Return xgcols
    End Function

    Friend Function getXGWhere() As GridControl
        Return xgwhere
    End Function

    Private Sub txtcolfilter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtcolfilter.Enter
        ' Enter and Leave pass the same "Filter" text to FilterEnter and FilterReset, so the two
        ' calls work as a pair.
        FilterEnter(txtcolfilter, "Filter")
    End Sub

    Private Sub txtcolfilter_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtcolfilter.Leave
        FilterReset(txtcolfilter, "Filter")
    End Sub

    Private Sub btneditwith_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btneditwith.Click
        ' Any runtime error jumps to err_, including the one raised when the row's Tag is Nothing
        ' and t.WithColList is read.
        On Error GoTo err_

        Dim r As Xceed.Grid.DataRow = xgtabs.CurrentRow
        If r Is Nothing Then
            Exit Sub
        End If
        Dim t As QTab = r.Tag

        ' The column list is edited only while the query builder is in WITH mode.
        If Not QB.IsWith Then Exit Sub

        ' txtdetail carries the text into the modal dbatxtdetail dialog and back out; the
        ' comparison below runs after the dialog closes.
        txtdetail = t.WithColList
        dbatxtdetail.Text = "Edit WITH column list (use double-quotes if name contains space or special char)"
        dbatxtdetail.ShowDialog()

        ' Only a changed list reapplies the aliases, updates grid cell 2 and regenerates the SQL;
        ' an unchanged list leaves everything as it was.
        If t.WithColList <> txtdetail Then
            t.WithColList = txtdetail
            t.ApplyWithAliases()

            r.Cells(2).Value = txtdetail
            gensql(db)
        End If

        ' Return stops a successful run from falling through into err_.
        Return
err_:
        err_msg_simple("btneditwith", Err.Description, "")
    End Sub

    Private Sub btnresetwith_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnresetwith.Click
        Try
            Dim r As Xceed.Grid.DataRow = xgtabs.CurrentRow
            If r Is Nothing Then Exit Sub
            Dim t As QTab = r.Tag
            If t Is Nothing Then Exit Sub

            If Not QB.IsWith Then Exit Sub

            Dim s As String = ""

            ' Joins the formatted names in t.Cols order with ", ", so columns a and b give "a, b"
            ' (format_col_name may change each name). An empty Cols gives "".
            For Each c As QTabCol In t.Cols
                If s <> "" Then s += ", "
                s += format_col_name(db, c.Colname, False, False)
            Next

            ' Cell 2 and t.WithColList receive the same string so the grid and the table agree, as
            ' in btneditwith_Click.
            r.Cells(2).Value = s
            t.WithColList = s
            t.ApplyWithAliases()
            gensql(db)
        Catch ex As Exception
            err_msg_simple("btnresetwith", Err.Description, "")
        End Try
    End Sub

    Private Sub chkallclause_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkallclause.CheckedChanged
        Try
            ' ALL and DISTINCT each disable the other checkbox so both can't be checked. This runs
            ' before the xgcols_loading check, so it also happens while the grid loads.
            chkdistinct.Enabled = Not chkallclause.Checked
            ' During loading the builder flag and the SQL are left untouched.
            If xgcols_loading Then Exit Sub

            QB.HasAllClause = chkallclause.Checked
            gensql(db)
            ' Puts sql_newsql into the SQL box after regeneration.
            txtsql.Text = sql_newsql

        Catch ex As Exception
            err_msg_simple("chkall", Err.Description, "")
        End Try
    End Sub

    Private Sub chkdistinct_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkdistinct.CheckedChanged
        Try
            chkallclause.Enabled = Not chkdistinct.Checked
            If xgcols_loading Then Exit Sub

            QB.HasDistinctClause = chkdistinct.Checked
            gensql(db)
            txtsql.Text = sql_newsql

        Catch ex As Exception
            err_msg_simple("chkdistinct", Err.Description, "")
        End Try
    End Sub

    Private Sub sc_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles sc.SplitterMoved
        ' Resizes the table list only while tab index 1 is selected.
        If sstab.SelectedIndex = 1 Then
            resize_tablist()
        End If
    End Sub

    Private Sub txtcolfilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcolfilter.TextChanged
        Try
            ' With no table selected there is no column list to filter.
            If cmbtabs.SelectedIndex < 0 Then Exit Sub
            Dim _cur As ListItemObj = cmbtabs.SelectedItem
            Dim t As QTab = _cur.Data
            ' Rebuilds the selected table's column list using the current filter text, then
            ' recolours the filter box.
            build_tabcols_list(t, txtcolfilter.Text)
            SetFilterColour(txtcolfilter)
        Catch ex As Exception
        End Try
    End Sub

End Class
