Option Explicit On
''' <summary>Tools > Generate Encrypted Password: a password encrypted as the program keeps saved
''' passwords, for an EPWD entry of a batch connect command.</summary>
Friend Class dbap
    Inherits System.Windows.Forms.Form

    Private Sub comgen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comgen.Click
        If txtpwd.Text = "" Then
            MsgBox("Enter the password to encrypt", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        txtenc.Text = do_enc(txtpwd.Text, 2)
    End Sub

    Private Sub comcopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcopy.Click
        If txtenc.Text <> "" Then Clipboard.SetText(txtenc.Text)
    End Sub

    Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click
        Me.Close()
    End Sub
End Class
