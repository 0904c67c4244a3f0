' Dialog reporting the user's day within a 30-day trial, filled in on Load from numdays, which the
' caller sets before showing it. Its buttons close it, call go_home with page code "P", or open
' dbareg modally.
Option Strict Off
Option Explicit On
Friend Class dbavercheck
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Read only in Load; values above 30 show the expired label.
    ''' </summary>
    Public numdays As Short
	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		Me.Close()
	End Sub
	
	Private Sub compurch_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles compurch.Click
        Dim p_page As String
        p_page = "P"
        Call go_home(p_page)
	End Sub
	
	Private Sub comreg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comreg.Click
        dbareg.ShowDialog()
	End Sub
	
	Private Sub dbaversion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
	End Sub
	
	Private Sub dbaversion_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Call initialise_form(Me, False)
        Label4.Text = "Welcome to AQT v10!"
        Label2.Text = "In order to run AQT v10 you must purchase a Version 10 Upgrade license. " & _
                                 "You are given a 30-day trial period for running AQT v10. After this time has expired, AQT will revert to Evaluation mode. " & _
                                 "You will need to either purchase a Version 10 Upgrade license, or de-install AQT v10."

        Label3.Text = "You are into day " & CStr(numdays) & " of your trial period for AQT v10"

        ' Day 30 still counts as within the trial: 31 shows lblexp, 30 hides it.
        If numdays > 30 Then
            lblexp.Visible = True
        Else
            lblexp.Visible = False
        End If
        compurch.Enabled = True
        'load background picture
        On Error Resume Next
        pic.BackgroundImageLayout = ImageLayout.None
        Dim gr
        gr = Me.CreateGraphics
        pic.BackgroundImage = Image.FromFile(GetBackgroundImage(gr))
        ' Above the standard 96 DPI the text labels are set to width 350.
        If GetDPI(gr) > 96 Then
            Label2.Width = 350
            Label3.Width = 350
        End If
        On Error GoTo 0

        Exit Sub

    End Sub
End Class
