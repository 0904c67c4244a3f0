''' <summary>
''' Copies the selected cells of a grid to the clipboard, with the copy options (kept as the setting
''' CopyOptions when they change): column headings (copyhead 1), tab delimited (copytype 0) or
''' delimited by copycoldelim and copyrowdelim (copytype 1), values in double quotes (copyquote 1),
''' transposed, and non-printable characters replaced. The caller sets the fields below before
''' ShowDialog; copy_msg tells what was copied.
''' </summary>
Partial Friend Class dbacopy

    Public xg As Xceed.Grid.GridControl
    Public gridsel As GridSelection
    Public trimvals As Boolean       ' trailing blanks are dropped
    Public trimleftval As Boolean    ' leading blanks are dropped
    Public remove_crlf As Boolean    ' line breaks inside values become blanks
    Public copy_graphics As Boolean  ' a picture cell copies the text it was drawn from (its Tag)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub dbacopy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    '--Filled from the options at each showing: the default instance is shown again and again.
    Private Sub dbacopy_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        lblsel.Text = gridsel.GetSelectionMessage()
        chkhead.Checked = copyhead = 1
        opttab.Checked = copytype = 0
        optdelim.Checked = copytype <> 0
        txtcoldelim.Text = delim_show(copycoldelim)
        txtrowdelim.Text = delim_show(copyrowdelim)
        chkquote.Checked = copyquote = 1
        chktranspose.Checked = copyoptions_transpose
        chkx00.Checked = copyoptions_replacex00
    End Sub

    '--Tabs and line breaks are shown as \t, \r and \n in the delimiter boxes.
    Private Function delim_show(ByVal s As String) As String
        Return Replace(Replace(Replace(s, vbTab, "\t"), vbCr, "\r"), vbLf, "\n")
    End Function
    Private Function delim_read(ByVal s As String) As String
        Return Replace(Replace(Replace(s, "\t", vbTab), "\r", vbCr), "\n", vbLf)
    End Function

    Private Sub comok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comok.Click
        Try
            ' The options, kept at exit when they changed
            Dim h As Short = IIf(chkhead.Checked, 1, 0)
            Dim t As Short = IIf(opttab.Checked, 0, 1)
            Dim qt As Short = IIf(chkquote.Checked, 1, 0)
            Dim cd As String = delim_read(txtcoldelim.Text)
            Dim rd As String = delim_read(txtrowdelim.Text)
            If h <> copyhead Or t <> copytype Or qt <> copyquote Or cd <> copycoldelim Or rd <> copyrowdelim Or
               chktranspose.Checked <> copyoptions_transpose Or chkx00.Checked <> copyoptions_replacex00 Then
                copyoptions_changed = True
            End If
            copyhead = h : copytype = t : copyquote = qt : copycoldelim = cd : copyrowdelim = rd
            copyoptions_transpose = chktranspose.Checked
            copyoptions_replacex00 = chkx00.Checked

            ' The selected cells, with the headings as a first row
            Dim rows As Collection = gridsel.GetRows()
            Dim cols As Collection = gridsel.GetCols()
            Dim nr As Integer = rows.Count + copyhead
            Dim nc As Integer = cols.Count
            Dim cells(nr - 1, nc - 1) As String
            For k As Integer = 1 To nc
                If copyhead = 1 Then cells(0, k - 1) = format_copy_value(CType(cols(k), Xceed.Grid.Column).Title)
                For r As Integer = 1 To rows.Count
                    Dim c As Xceed.Grid.Cell = CType(rows(r), Xceed.Grid.DataRow).Cells(CType(cols(k), Xceed.Grid.Column).Index)
                    Dim v As String
                    If c.Value Is Nothing Then
                        v = c.NullText
                    ElseIf copy_graphics And TypeOf c.Value Is Bitmap Then
                        v = CStr(CType(c.Value, Bitmap).Tag)
                    Else
                        v = c.GetDisplayText
                    End If
                    cells(r - 1 + copyhead, k - 1) = format_copy_value(v)
                Next
            Next

            Dim coldelim As String = IIf(copytype = 0, vbTab, copycoldelim)
            Dim rowdelim As String = IIf(copytype = 0, vbCrLf, copyrowdelim)
            Dim outer As Integer = IIf(copyoptions_transpose, nc, nr)
            Dim inner As Integer = IIf(copyoptions_transpose, nr, nc)
            Dim sb As New System.Text.StringBuilder
            For i As Integer = 0 To outer - 1
                For j As Integer = 0 To inner - 1
                    If j > 0 Then sb.Append(coldelim)
                    sb.Append(If(copyoptions_transpose, cells(j, i), cells(i, j)))
                Next
                sb.Append(rowdelim)
            Next
            clipboard_copy(sb.ToString)
            copy_msg = rows.Count & " rows x " & nc & " columns copied to the clipboard"
            Me.Close()
        Catch ex As Exception
            err_msg_simple("dbacopy > comok_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Function format_copy_value(ByVal v As String) As String
        If v Is Nothing Then v = ""
        If trimvals Then v = RTrim(v)
        If trimleftval Then v = v.TrimStart()
        If remove_crlf Then v = Replace(Replace(Replace(v, vbCrLf, " "), vbCr, " "), vbLf, " ")
        If copyoptions_replacex00 Then v = replace_hex00(v)
        If copyquote = 1 Then v = """" & Replace(v, """", """""") & """"
        Return v
    End Function

    Private Sub comcan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcan.Click
        copy_msg = "Copy cancelled"
        Me.Close()
    End Sub

End Class
