''' <summary>
''' The floating tip window of the query builder: do_screen_msg puts its hints in lblmsg, shows,
''' places and hides it.
''' </summary>
Partial Friend Class dbattip

    Public Sub New()
        InitializeComponent()
    End Sub

    '--Closing by the user only hides the tip, so do_screen_msg can show the same window again.
    Private Sub dbattip_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub
End Class
