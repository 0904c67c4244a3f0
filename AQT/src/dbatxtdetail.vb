''' <summary>
''' A cell's or a box's full text, to read and edit. The caller puts the text in txtdetail and
''' reads it back from there after ShowDialog: OK writes the edited text back and sets flag1,
''' Cancel leaves txtdetail as it was.
''' </summary>
Partial Friend Class dbatxtdetail

    ' With it set, the hex view hands an edited value back as an x'…' literal (which the caller
    ' decodes) instead of the decoded text. Callers set it before each ShowDialog.
    Public Recognize_Hex_Literal As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub dbatxtdetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    '--Filled at each showing: the default instance is shown again and again.
    Private Sub dbatxtdetail_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Then Exit Sub
        chkhex.Visible = Not txtvalue.ReadOnly
        comok.Enabled = Not txtvalue.ReadOnly
        chkhex.Checked = False
        chkwrap.Checked = txtvalue.WordWrap
        Dim t As String = txtdetail
        If Recognize_Hex_Literal And t IsNot Nothing Then
            ' An x'…' literal is shown as the hex digits it holds.
            If t.ToLower.StartsWith("x'") And t.EndsWith("'") And Len(t) >= 3 Then
                chkhex.Checked = True
                txtvalue.Text = Mid(t, 3, Len(t) - 3)
                txtvalue.Select(0, 0)
                Exit Sub
            End If
        End If
        txtvalue.Text = t
        txtvalue.Select(0, 0)
    End Sub

    Private Sub chkhex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkhex.Click
        Try
            If chkhex.Checked Then
                txtvalue.Text = StringToHex(txtvalue.Text, 0, True)
            Else
                txtvalue.Text = HexToStr(txtvalue.Text)
            End If
        Catch ex As Exception
            chkhex.Checked = Not chkhex.Checked
            MsgBox("The text is not a valid hex string: " & ex.Message)
        End Try
    End Sub

    Private Sub chkwrap_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkwrap.CheckedChanged
        txtvalue.WordWrap = chkwrap.Checked
    End Sub

    Private Sub comok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comok.Click
        Try
            If chkhex.Checked Then
                If Recognize_Hex_Literal Then
                    txtdetail = "x'" & Replace(txtvalue.Text, " ", "") & "'"
                Else
                    txtdetail = HexToStr(txtvalue.Text)
                End If
            Else
                txtdetail = txtvalue.Text
            End If
            flag1 = True
            Me.Close()
        Catch ex As Exception
            MsgBox("The text is not a valid hex string: " & ex.Message)
        End Try
    End Sub

    Private Sub comcan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub

    Private Sub dbatxtdetail_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' What a caller sets for one showing does not carry over to the next.
        Recognize_Hex_Literal = False
        txtvalue.ReadOnly = False
    End Sub
End Class
