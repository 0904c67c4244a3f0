' Shows an Extended Edition evaluation notice with help, purchase and registration buttons. The
' register button opens dbareg modally, and this notice closes if regtype is "X" once that dialog
' returns. The background image load runs under On Error Resume Next, so a failure only leaves the
' form without the image.
Option Strict Off
Option Explicit On
Friend Class dbaregx
	Inherits System.Windows.Forms.Form

	Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
		Call show_help(521)
	End Sub

	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		Me.Close()
	End Sub

	Private Sub compurch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles compurch.Click
		Call go_home("P")
	End Sub

	Private Sub comreg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comreg.Click
		dbareg.ShowDialog()
		' regtype is read only after the modal dialog closes, so the value left in it at that
		' point decides whether this notice stays open.
		If regtype = "X" Then Me.Close()
	End Sub

	Private Sub dbaregx_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error Resume Next
		initialise_form(Me, False)

		Label1.Text = "You are about to use a feature which is part of the Extended Edition of AQT." & vbCrLf & vbCrLf & "As you have not purchased an Extended Edition license you are in Evaluation Mode of these features. The Extended Edition features can be used, however are hobbled in various ways. For fuller information, click on Help"

		Label3.Text = "The Extended Edition of AQT costs $360, or is a $180 upgrade from the Standard Edition." & vbCrLf & vbCrLf


		pic.BackgroundImageLayout = ImageLayout.Stretch

		On Error Resume Next
		' If the image file cannot be loaded, the error is ignored and the form keeps its default
		' background.
		pic.BackgroundImage = Image.FromFile(GetBackgroundImage(CreateGraphics()))

	End Sub
End Class
