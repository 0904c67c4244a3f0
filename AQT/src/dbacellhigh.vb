''' <summary>
''' The cell highlights of a data window (f): rules (CellHighlight) of a column (or any), a
''' comparison (=, <>, <, <=, >, >=, contains, starts with, is null), a value and a colour. OK hands
''' them to f (SetCellHigh) and applies them (ApplyCellHigh, GridHighlightCells).
''' </summary>
Partial Friend Class dbacellhigh

    ''' <summary>
    ''' Must be set before showing; the VisibleChanged handler does nothing while it is Nothing.
    ''' </summary>
    Public f As dbadata
    ''' <summary>
    ''' A working copy of f's rules; f keeps its own collection until OK, though both hold the same
    ''' CellHighlight objects.
    ''' </summary>
    Private rules As Collection
    ''' <summary>
    ''' Kept across showings of the reused form, so the last colour picked stays the default.
    ''' </summary>
    Private hicolor As Color = Color.Yellow

    ''' <summary>
    ''' A rule made with this entry gets an empty colname.
    ''' </summary>
    Private Const ALLCOLS As String = "(any column)"

    Public Sub New()
        InitializeComponent()
        ' Selecting the first comparison means a new rule never has an empty op.
        cmbop.SelectedIndex = 0
    End Sub

    Private Sub dbacellhigh_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    '--Filled from f at each showing: the default instance is shown again and again.
    Private Sub dbacellhigh_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        ' The event also fires on hiding, which the Visible test skips.
        If Not Visible Or f Is Nothing Then Exit Sub
        cmbcol.Items.Clear()
        cmbcol.Items.Add(ALLCOLS)
        For Each c As Xceed.Grid.Column In f.GetXG().Columns
            ' Hidden columns are not offered.
            If c.Visible Then cmbcol.Items.Add(c.FieldName)
        Next
        cmbcol.SelectedIndex = 0
        rules = New Collection
        If f.cellhighlights IsNot Nothing Then
            For Each r As CellHighlight In f.cellhighlights
                rules.Add(r)
            Next
        End If
        chkonlyshow.Checked = f.cellhighlight_onlyshow
        btncolor.BackColor = hicolor
        show_rules()
    End Sub

    Private Sub show_rules()
        lstrules.Items.Clear()
        For Each r As CellHighlight In rules
            lstrules.Items.Add(rule_text(r))
        Next
        btnremove.Enabled = rules.Count > 0
    End Sub

    Private Function rule_text(ByVal r As CellHighlight) As String
        ' For example, colname "", op "=", value "5" and Yellow give "any column = 5 (Yellow)".
        Dim t As String = IIf(r.colname = "", "any column", r.colname) & " " & r.op
        If r.op <> "is null" Then t = t & " " & r.value
        Return t & " (" & r.backcolor.Name & ")"
    End Function

    Private Sub cmbop_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbop.SelectedIndexChanged
        ' "is null" needs no value, so the box is disabled and btnadd leaves value unset.
        txtval.Enabled = (cmbop.Text <> "is null")
    End Sub

    Private Sub btncolor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncolor.Click
        dlgcolor.Color = hicolor
        ' A cancelled dialog keeps the previous colour.
        If dlgcolor.ShowDialog(Me) = DialogResult.OK Then hicolor = dlgcolor.Color
        btncolor.BackColor = hicolor
    End Sub

    Private Sub btnadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnadd.Click
        Dim r As New CellHighlight
        If cmbcol.Text <> ALLCOLS Then r.colname = cmbcol.Text
        r.op = cmbop.Text
        If txtval.Enabled Then r.value = txtval.Text
        r.backcolor = hicolor
        rules.Add(r)
        show_rules()
    End Sub

    Private Sub btnremove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnremove.Click
        If lstrules.SelectedIndex < 0 Then Exit Sub
        ' The Collection is 1-based and the list 0-based; show_rules builds both in the same
        ' order.
        rules.Remove(lstrules.SelectedIndex + 1)
        show_rules()
    End Sub

    Private Sub comok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comok.Click
        Try
            ' The rules are handed over before ApplyCellHigh so it applies the new set.
            f.SetCellHigh(rules, chkonlyshow.Checked)
            f.ApplyCellHigh()
            Me.Close()
        Catch ex As Exception
            err_msg_simple("dbacellhigh > OK: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comcan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub
End Class
