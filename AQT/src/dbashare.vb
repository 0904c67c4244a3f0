' Shows the AQT evaluation notice, filling its labels from regtdays and picking a background
' picture by screen DPI. Load sets a countdown and disables the OK button, and each Timer1 tick
' lowers the countdown until OK is enabled. FormClosing refuses to close the form while OK is
' still disabled. The registration button sets the countdown to zero when regtype becomes R or X,
' so the next tick enables OK. The other buttons pass a one-letter code to go_home or an index to
' show_help.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class dbashare
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Ticks left before OK is enabled, shared by Load, FormClosing, comregkey_Click and
    ''' Timer1_Tick.
    ''' </summary>
    Dim countdown As Short
    Dim regok As Boolean

    Private Sub comcontact_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcontact.Click
        Dim msg As String

        msg = "E"
        Call go_home(msg)

    End Sub
    Private Sub comintro_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comintro.Click
        Dim index As Integer

        index = 1
        Call show_help(index)

    End Sub
    Private Sub Command2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Command2.Click
        dbalic.ShowDialog()
    End Sub
    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        Me.Close()
    End Sub
    Private Sub compayonline_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles compayonline.Click
        Dim msg As String

        msg = "P"
        Call go_home(msg)

    End Sub

    Private Sub comregkey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comregkey.Click
        ' The dialog is modal, so regtype is checked only after it closes. A zero countdown makes
        ' the next Timer1 tick compute t = 0 and enable OK.
        dbareg.ShowDialog()
        'if the licence was changed to R or X, stop the timer

        If regtype = "R" Or regtype = "X" Then countdown = 0

    End Sub

    Private Sub comvisit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comvisit.Click
        Dim msg As String

        msg = "H"
        Call go_home(msg)

    End Sub
    Private Sub dbashare_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' While OK is disabled the close is cancelled and countdown ends at 10, because the second
        ' assignment replaces the first. Trying to close therefore restarts the shorter wait.
        If comok.Enabled = False Then
            e.Cancel = True
            countdown = 20
            countdown = 10
        End If


    End Sub
    Private Sub dbashare_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim msg1 As String
        Dim msg2 As String

        Dim m1 As String
        Dim m2 As String
        Dim m3 As String
        Dim g As Object


        ' Any failure, such as a bad image file, skips to the next statement, so the labels are
        ' still filled in.
        On Error Resume Next
      
        initialise_form(Me, False)

        g = Me.CreateGraphics

        ' A GetDPI result above 96 selects the "_2" picture. Otherwise the plain one is used.
        If GetDPI(g) > 96 Then
            
            
            msg2 = My.Application.Info.DirectoryPath & "\evalv10_2.jpg"
        Else
            msg2 = My.Application.Info.DirectoryPath & "\evalv10.jpg"

        End If

        ' If the chosen file is missing, lblcap is shown instead of a background picture.
        If fileexists(msg2, True) Then
            pic.BackgroundImageLayout = ImageLayout.Stretch
            pic.BackgroundImage = Image.FromFile(msg2)
            lblcap.Visible = False

        Else
            lblcap.Visible = True

        End If

        Label5.Text = "Please wait..."


        'if reg days is > 30 then set countdown to 20 -> driver will countdown using the timer1 control to reduce the cout to zero
        '* then the ok button will be enabled
        If regtdays > 30 Then

            ' On day 31 the countdown starts at 20 and OK is enabled after 19 ticks. On day 5 it
            ' starts at 10 and needs 9 ticks.
            countdown = 20
        Else
            countdown = 10

        End If

        comok.Enabled = False
        'the Ok button will only be enabled when the time has elapsed
        lbleval.Text = "You may use this evaluation version of AQT for a maximum of 30 days. " & VB.Chr(13) & VB.Chr(10) & "After that time you must purchase a license " & "or remove AQT from your computer."
        lbllic.Text = "Purchase a Standard or Extended license to enable those features of AQT. " & VB.Chr(13) & VB.Chr(10) & VB.Chr(13) & VB.Chr(10) & "Click ""Purchase a License"" to go to our web page that describes the purchase procedure. " & VB.Chr(13) & VB.Chr(10) & VB.Chr(13) & VB.Chr(10) & "On payment you will be emailed a registration key. Click ""Enter Registration Key"" to load the key and remove the evaluation limitations. " & VB.Chr(13) & VB.Chr(10) & VB.Chr(13) & VB.Chr(10) & "You will not receive any physical media or need to install additional software."
        lbllimit.Text = "This evaluation version has the following limitations compared to " & "the full version:" & VB.Chr(13) & VB.Chr(10) & " - Query results are restricted to 50 rows" & VB.Chr(13) & VB.Chr(10) & " - Queries cannot be saved" & VB.Chr(13) & VB.Chr(10) & " - Connects to a maximum of two databases" & VB.Chr(13) & VB.Chr(10) & " - Query results cannot be printed" & VB.Chr(13) & VB.Chr(10) & " - Displays only 1000 tables within a schema" & VB.Chr(13) & VB.Chr(10) & " - Opens only one SQL + one Query Builder window"

        ' A regtdays of 0 leaves the day label blank. A value of 12 gives "day 12 of 30".
        If regtdays = 0 Then
            lbldays.Text = ""
        Else
            lbldays.Text = "day " & CStr(regtdays) & " of 30"
        End If

        msg1 = "Your 30-day trial period has expired. "
        m3 = "AQT will continue functioning, however at some stage it will cease " & "working without warning. "
        m1 = "Please purchase an AQT license"

        m2 = m1 & " or contact us so we can assist you with your evaluation. "


        ' The expiry text appears only after day 30.
        If regtdays > 30 Then
            lblmsg.Text = msg1 & m3 & m2
        Else
            lblmsg.Text = ""
        End If

        ' Exactly one of lblmsg and Label5 is visible, so the wait text shows only when there is
        ' no expiry message.
        lblmsg.Visible = lblmsg.Text <> ""

        Label5.Visible = lblmsg.Text = ""

    End Sub

    Private Sub dbashare_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        ' The guard keeps countdown from going below zero, so later ticks keep t at 0.
        If countdown > 0 Then countdown = countdown - 1


        Dim t As Short


        ' "/" yields a Double and Int truncates it, so countdown 19 gives 9 and countdown 1 gives
        ' 0. OK is therefore enabled when countdown reaches 1, not 0.
        t = Int(countdown / 2)

        If t > 0 Then

            ToolStripStatusLabel1.Text = "AQT will be active in " & format_word("sec", t, False)
        Else
            ' Nothing stops Timer1 here, so every later tick rewrites these labels and sets
            ' Enabled again.
            ToolStripStatusLabel1.Text = "AQT is now active"
            Label5.Text = "And now it's time to try it out..."
            comok.Enabled = True
        End If

    End Sub
End Class
