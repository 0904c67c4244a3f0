' Checks in the background whether a newer release of the application is available and reports the
' result on this form. Loading the form starts a worker thread that sends the user's registration
' details and machine name to the web service, optionally through a configured proxy. The thread
' stores the reply in dataout, or an error text in vercheckmsg. A timer on the UI thread animates
' the progress bar and polls the thread; once the thread has finished, the timer compares the
' reply with the running version and shows the outcome. Cancelling aborts the thread, and EndCheck
' puts the buttons into their finished state.
Imports System.Threading
Imports System.Web.Services.Protocols
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Metadata
Imports System.Runtime.Remoting.Messaging
Imports System.Net
Imports System.Windows.Forms

Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Tools
Public Class dbaver
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Web service proxy used by the worker thread; checkver sets its timeout, proxy and URL before
    ''' each call.
    ''' </summary>
    Dim aqtserv As New aqtservice.aqtserv
    Dim objThreadQuery As Thread
    ''' <summary>
    ''' Written only by the worker thread and read by Timer1_Tick after that thread is no longer
    ''' alive; Nothing means the call failed.
    ''' </summary>
    Dim dataout As aqtservice.versionout
    Dim vercheckmsg As String

    Private Sub dbaver_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            initialise_form(Me, False)
            set_backcolor(Me, Nothing)
            pg.Style = ProgressBarStyle.Blocks
            vercheckmsg = ""
            btnok.Enabled = False
            btncan.Enabled = True
            txtver.Text = "AQT v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
            txtcurr.Text = ""
            lblmsg.Text = "AQT is checking to see if a newer version is available - please wait"
            ' With Maximum 200, Timer1_Tick wraps the bar back to Minimum when it reaches the end,
            ' so the bar keeps cycling until the check ends.
            pg.Maximum = 200
            pg.Visible = True
            ' The form is shown before the thread starts so the waiting message is visible while
            ' the request runs.
            Me.Show()
            Timer1.Start()
            CheckVerRunThread()
        Catch ex As WebException
            lblmsg.Text = "Unable to contact the Zalvitra website. Please try later."
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the running version is the same as or newer than latest_version, comparing
    ''' major, then minor, then build. For example, latest 3.2.10 against running 3.2.9 ties on
    ''' major and minor, then 10 &gt; 9 returns False, so a newer release is reported. A string with
    ''' fewer than three dot-separated parts returns False, and Val turns a non-numeric part into 0.
    ''' </summary>
    Public Function check_version(ByVal latest_version As String) As Boolean
        Dim s As String
        Dim vcoll As Collection
        Dim v_major As Integer
        Dim v_minor As Integer
        Dim v_build As Integer

        s = "."
        vcoll = splitup_line_coll(latest_version, s, True, False, False, "", False, False, False, False, False)
        If vcoll.Count < 3 Then Return False
        v_major = Val(vcoll(1))
        v_minor = Val(vcoll(2))
        v_build = Val(vcoll(3))
        If v_major > My.Application.Info.Version.Major Then Return False
        If v_major < My.Application.Info.Version.Major Then Return True
        If v_minor > My.Application.Info.Version.Minor Then Return False
        If v_minor < My.Application.Info.Version.Minor Then Return True
        If v_build > My.Application.Info.Version.Build Then Return False
        If v_build < My.Application.Info.Version.Build Then Return True
        Return True
    End Function
    Private Sub lbldown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbldown.Click
        go_home("D")
    End Sub

    Private Sub lbldown_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbldown.MouseEnter

    End Sub

    Private Sub lbldown_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbldown.MouseHover
        LabeLHover(lbldown, True)
    End Sub
    Private Sub lbldown_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbldown.MouseLeave
        LabeLHover(lbldown, False)
    End Sub
    ''' <summary>
    ''' Passing False restores the form's own BackColor, so the label blends back in when the
    ''' pointer leaves.
    ''' </summary>
    Public Sub LabeLHover(ByVal l As Label, ByVal is_hovering As Boolean)
        Try
            l.BackColor = IIf(is_hovering, Color.LightSkyBlue, BackColor)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        Me.Close()
    End Sub
    Sub ProcessResponse(ByVal sender As Object, ByVal completed As aqtservice.checkCurrentVersionCompletedEventArgs)
    End Sub

    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        Try
            ' Acts only once a worker thread exists; EndCheck stops the timer, so Tick never
            ' reports a result for the aborted request.
            If objThreadQuery Is Nothing = False Then
                objThreadQuery.Abort()
                lblmsg.Text = "Request cancelled"
                EndCheck()
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Finishing step shared by success, failure and cancel: stops polling, hides the bar and
    ''' leaves only OK enabled.
    ''' </summary>
    Public Sub EndCheck()
        Timer1.Stop()
        pg.Visible = False
        btncan.Enabled = False
        btnok.Enabled = True
    End Sub
    Private Sub lblnew_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblnew.MouseEnter
        LabeLHover(lblnew, True)
    End Sub
    Private Sub lblnew_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblnew.MouseLeave
        LabeLHover(lblnew, False)
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            If pg.Value = pg.Maximum Then pg.Value = pg.Minimum
            pg.Value = pg.Value + 1
            If objThreadQuery Is Nothing = False Then
                ' The worker has finished, so dataout and vercheckmsg are no longer being written
                ' and can be read here.
                If objThreadQuery.IsAlive = False Then
                    pg.Visible = False
                    If dataout Is Nothing Then
                        lblmsg.Text = "Unable to contact the Zalvitra website. " & vercheckmsg & vbNewLine & "Please try later."
                    ElseIf dataout.response_text = "" And dataout.currentversion <> "" Then
                        txtcurr.Text = "AQT v" & dataout.currentversion
                        If check_version(dataout.currentversion) Then
                            lblmsg.Text = "Your version of AQT is up to date"
                        Else
                            lblmsg.Text = "A newer version of AQT is available. Click on What's New to see what is new in this release, or Download to go our Download page."
                            lbldown.Visible = True
                            lblnew.Visible = True
                        End If
                    Else
                        lblmsg.Text = "Processing error. Please try later."
                        If dbug Then mod_trace("VersionCheck", dataout.response_text, "", "", "", "", "", "", "")
                    End If

                    EndCheck()
                End If
            End If
        Catch ex As Exception
            lblmsg.Text = "Processing error. Please try later."
            If dbug Then mod_trace("Timer1_Tick", ex.Message, "", "", "", "", "", "", "")
            EndCheck()
        End Try
    End Sub
    Private Sub CheckVerRunThread()
        Dim thDelegateCV As ThreadStart
        Try
            thDelegateCV = AddressOf checkver
            objThreadQuery = New Thread(thDelegateCV)
            objThreadQuery.IsBackground = True
            objThreadQuery.Start()
        Catch ex As Exception
            err_msg_simple("CheckVerRunThread", Err.Description, "")
            Exit Sub
        End Try
    End Sub
    Sub checkver()
        Dim data As New aqtservice.versionin
        Dim uniqkey As String
        Dim hostname As String

        Try

            vercheckmsg = ""
            uniqkey = ModActivation.reg_get_user_uniqueid_current()
            data.userkey = uniqkey
            data.regname = regname
            data.regkey = reghash
            hostname = get_host_name()
            data.machinename = hostname
            data.aqtversion = AQT_Version()
            ' 20000 milliseconds, so a stalled call ends in an exception that the catch below
            ' turns into a failure message.
            aqtserv.Timeout = 20000
            ' Cleared first so that a failure before the call leaves Nothing for Timer1_Tick to
            ' report.
            dataout = Nothing

            ' An empty proxy option leaves the service's default proxy in place.
            If opt.activation_proxy.value = "" Then
            Else
                Dim myProxy As New WebProxy(CStr(opt.activation_proxy.value), False)
                Dim pcoll As Collection
                If opt.activation_proxy_credentials.value = "" Then
                Else
                    Dim username As String = ""
                    Dim password As String = ""
                    Dim domain As String = ""
                    ' Credentials are semicolon-separated as username;password;domain, and missing
                    ' trailing parts stay empty; for example user;pw gives an empty domain.
                    pcoll = splitup_line_coll(opt.activation_proxy_credentials.value, ";", True, False, False, "", False, False, False, False, False)
                    If pcoll.Count > 0 Then username = pcoll(1)
                    If pcoll.Count > 1 Then
                        password = pcoll(2)
                        ' A password beginning with *, @, $ or # is passed through do_dec before
                        ' use; any other password is used as written.
                        If Strings.Left(password, 1) = "*" Or Strings.Left(password, 1) = "@" Or Strings.Left(password, 1) = "$" Or Strings.Left(password, 1) = "#" Then
                            password = do_dec(pcoll(2))
                        End If
                    End If
                    If pcoll.Count > 2 Then domain = pcoll(3)
                    myProxy.Credentials = New NetworkCredential(username, password, domain)
                End If
                aqtserv.Proxy = myProxy
            End If

            aqtserv.Url = GetActivationURL(False)
            dataout = aqtserv.checkCurrentVersion(data)

        Catch ex As Exception
            dataout = Nothing
            vercheckmsg = ex.Message
        End Try
    End Sub
    Private Sub lblnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblnew.Click
        go_home("W")
    End Sub
End Class
