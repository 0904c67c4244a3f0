''' <summary>
''' The group calculations of a grouped data window (f): which column gets which statistic in each
''' group's footer, shown as a summary row or as a text. OK hands them to f and applies them.
''' </summary>
Partial Friend Class dbadatatot

    Public f As dbadata
    ''' <summary>
    ''' The working list of GroupCalc items that add and remove change; f only receives it when OK
    ''' is pressed.
    ''' </summary>
    Private calcs As Collection

    Public Sub New()
        InitializeComponent()
        ' Every grid statistic except None is offered under its enum name, so btnadd can parse the
        ' chosen text back into the value.
        For Each s As Xceed.Grid.StatFunction In [Enum].GetValues(GetType(Xceed.Grid.StatFunction))
            If s <> Xceed.Grid.StatFunction.None Then cmbstat.Items.Add(s.ToString)
        Next
        cmbstat.SelectedIndex = 0
    End Sub

    Private Sub dbadatatot_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    '--Filled from f at each showing: the default instance is shown again and again.
    Private Sub dbadatatot_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Or f Is Nothing Then Exit Sub
        cmbcol.Items.Clear()
        ' Only the columns visible in f's grid are offered, by field name.
        For Each c As Xceed.Grid.Column In f.GetXG().Columns
            If c.Visible Then cmbcol.Items.Add(c.FieldName)
        Next
        If cmbcol.Items.Count > 0 Then cmbcol.SelectedIndex = 0
        ' A new collection is made and filled from f's items, so adding or removing here leaves
        ' f.groupcals as it was until OK assigns calcs.
        calcs = New Collection
        If f.groupcals IsNot Nothing Then
            For Each g As GroupCalc In f.groupcals
                calcs.Add(g)
            Next
        End If
        chktxtrow.Checked = f.groupcalsTxtRow
        txttext.Text = f.groupcalsText
        chkcollapsed.Checked = f.groupcalsShowWhenCollapsed
        show_calcs()
    End Sub

    Private Sub show_calcs()
        lstcalc.Items.Clear()
        Dim n As Integer = 0
        ' Entries are numbered from 1 in collection order, the same 1-based order that btnremove
        ' uses.
        For Each g As GroupCalc In calcs
            n += 1
            lstcalc.Items.Add("GroupCalc(" & n & ") = " & CType(g.statistic, Xceed.Grid.StatFunction).ToString & " of " & g.colname)
        Next
        btnremove.Enabled = calcs.Count > 0
        txttext.Enabled = chktxtrow.Checked
    End Sub

    Private Sub btnadd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnadd.Click
        If cmbcol.SelectedIndex < 0 Then Exit Sub
        Dim g As New GroupCalc
        g.colname = cmbcol.Text
        ' The combo text is always one of the enum names added in the constructor; it is stored as
        ' its integer value.
        g.statistic = CInt([Enum].Parse(GetType(Xceed.Grid.StatFunction), cmbstat.Text))
        calcs.Add(g)
        show_calcs()
    End Sub

    Private Sub btnremove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnremove.Click
        If lstcalc.SelectedIndex < 0 Then Exit Sub
        ' List row 0 is Collection item 1, so the +1 removes the entry shown at the selected row.
        calcs.Remove(lstcalc.SelectedIndex + 1)
        show_calcs()
    End Sub

    Private Sub chktxtrow_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chktxtrow.CheckedChanged
        txttext.Enabled = chktxtrow.Checked
    End Sub

    Private Sub comok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comok.Click
        ' Any exception while handing over or applying the settings is reported and the window
        ' stays open.
        Try
            ' f takes this collection itself, not a copy, and ApplyGroupCalc then builds the
            ' footers from the four settings.
            f.groupcals = calcs
            f.groupcalsTxtRow = chktxtrow.Checked
            f.groupcalsText = txttext.Text
            f.groupcalsShowWhenCollapsed = chkcollapsed.Checked
            f.ApplyGroupCalc()
            Me.Close()
        Catch ex As Exception
            err_msg_simple("dbadatatot > OK: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comcan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub
End Class
