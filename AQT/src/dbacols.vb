' Form that runs the shared initialise_form setup when it loads, passing False, and closes itself
' when its exit menu item is clicked.
Partial Friend Class dbacols
	Inherits System.Windows.Forms.Form

    Private Sub dbacols_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    Private Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click
		Close()
	End Sub
End Class
