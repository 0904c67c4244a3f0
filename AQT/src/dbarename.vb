' Lets the user edit the shared dbarename_file value. Both text boxes start from it, and only OK
' writes the edited text back. Cancel closes the form and leaves the value unchanged.
Option Strict Off
Option Explicit On

Friend Class dbarename
	Inherits System.Windows.Forms.Form

	Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
		Me.Close()
	End Sub

	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		dbarename_file = txtnew.Text
		Me.Close()
	End Sub

	''' <summary>
	''' Focus is set again here because a Focus call made during Load may not take effect before the
	''' form is visible.
	''' </summary>
	Private Sub dbarename_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		On Error Resume Next
		txtnew.Focus()
	End Sub

	Private Sub dbarename_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		initialise_form(Me, False)
		txtold.Text = dbarename_file
		txtnew.Text = dbarename_file
		On Error Resume Next
		txtnew.Focus()
	End Sub

	Private Sub txtnew_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtnew.TextChanged

		' OK stays disabled while the box is empty, so an empty name is never written back.
		comok.Enabled = (Len(txtnew.Text) > 0)
	End Sub
End Class
