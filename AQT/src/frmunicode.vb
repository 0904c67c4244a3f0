Option Explicit On
''' <summary>Tools > Unicode Character Map: 256 characters at a time from a chosen start code; a
''' double click copies the character.</summary>
Friend Class frmunicode
    Inherits System.Windows.Forms.Form

    Private Sub frmunicode_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        gridchars.Columns.Clear()
        For i = 0 To 15
            gridchars.Columns.Add("c" & i, Hex(i))
            gridchars.Columns(i).Width = 32
        Next
        load_chars()
    End Sub

    '--Fills the grid with the characters from the start code on, 16 a row; a row header names its first code.
    Private Sub load_chars()
        Dim start As Integer = CInt(nudstart.Value)
        Dim r, c, code As Integer
        gridchars.Rows.Clear()
        For r = 0 To 15
            gridchars.Rows.Add()
            gridchars.Rows(r).HeaderCell.Value = Hex(start + r * 16).PadLeft(4, "0"c)
            For c = 0 To 15
                code = start + r * 16 + c
                ' Control characters and surrogate halves have no glyph of their own.
                If code < 32 Or (code >= &H7F And code < &HA0) Or (code >= &HD800 And code <= &HDFFF) Then
                    gridchars.Rows(r).Cells(c).Value = ""
                Else
                    gridchars.Rows(r).Cells(c).Value = ChrW(code)
                End If
                gridchars.Rows(r).Cells(c).Tag = code
            Next
        Next
    End Sub

    Private Sub nudstart_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudstart.ValueChanged
        If gridchars.Columns.Count > 0 Then load_chars()
    End Sub

    Private Sub gridchars_CellEnter(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gridchars.CellEnter
        Dim cell As DataGridViewCell = gridchars.Rows(e.RowIndex).Cells(e.ColumnIndex)
        If cell.Tag Is Nothing Then Exit Sub
        ToolStripStatusLabel1.Text = "U+" & Hex(cell.Tag).PadLeft(4, "0"c) & "  decimal " & cell.Tag & "  " & CStr(cell.Value)
    End Sub

    Private Sub gridchars_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles gridchars.CellDoubleClick
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub
        Dim s As String = CStr(gridchars.Rows(e.RowIndex).Cells(e.ColumnIndex).Value)
        If s <> "" Then
            Clipboard.SetText(s)
            ToolStripStatusLabel1.Text = "Copied " & s
        End If
    End Sub

    Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click
        Me.Close()
    End Sub
End Class
