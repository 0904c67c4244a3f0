' Runs a form that activates or deactivates a license key, either online through a background call
' to a web service client or offline by pasting a code the user got by email or from a web page.
' The caller sets the public fields (name, key, key type, do_activate) before the form loads, and
' Load fills the fields and captions from them. For the online path, a worker thread runs
' Activation and fills dataout, while Timer1 animates the progress bar and hands control to
' ActResponse on the UI thread once the worker ends. For the offline path, a local actout is built
' from the pasted code and sent through ActivationResponse in the same way. After either path
' succeeds, activated_ok keeps the action buttons disabled.
Imports System.Drawing.Color

Public Class dbaact

    Public actregname As String
    Public actregkey As String
    Public actcode As String
    ''' <summary>
    ''' True for activation and False for deactivation; Load, set_buttons, act_msg, chg_act_text and
    ''' both response paths all branch on it.
    ''' </summary>
    Public do_activate As Boolean
    Public keytype As String
    Private aqtserv As aqtservice.aqtserv = New aqtservice.aqtserv
    ''' <summary>
    ''' datain carries the user name, comments and key data to the service call; dataout holds the
    ''' response, and Nothing there means no response was obtained.
    ''' </summary>
    Private datain As aqtservice.actin = New aqtservice.actin
    Private dataout As aqtservice.actout
    ''' <summary>
    ''' Stays Nothing until the first Activate click, so Timer1_Tick and btncan_Click test it before
    ''' touching the thread.
    ''' </summary>
    Private objThreadQuery As Threading.Thread
    ''' <summary>
    ''' Set by btncan_Click so that a later tick never calls ActResponse for an aborted request;
    ''' cleared on each Activate click.
    ''' </summary>
    Private cancelled As Boolean
    ''' <summary>
    ''' Becomes True after a successful response from either path, and from then on set_buttons
    ''' keeps Activate, Paste and the copy button disabled.
    ''' </summary>
    Private activated_ok As Boolean
    ''' <summary>
    ''' Holds the worker's exception text, which ActResponse shows when dataout is Nothing.
    ''' </summary>
    Private activation_msg As String
    ''' <summary>
    ''' Copied from txtid on the UI thread before the worker starts, so the worker never reads a
    ''' control.
    ''' </summary>
    Private usercode As String

    Private Sub dbaact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me)
        set_backcolor(Me, Nothing)
        activated_ok = False
        rb1.Checked = True
        SetActMsg(0)

        Call set_panel_collap(True)
        objThreadQuery = Nothing
        Call set_run_buttons(False)
        activation_msg = ""
        btnAct.Enabled = True
        lblurl.Text = GetActivationURL(True)

        ' The prefix joins "ctivate", giving "Activate ..." or "Deactivate ..." as the window
        ' title.
        Text = IIf(do_activate, "A", "Dea") & "ctivate AQT License"
        dataout = Nothing
        Me.Show()
        get_data()
        set_buttons()
    End Sub

    Public Sub get_data()

        ' Only the first 13 characters of the key are shown, followed by an ellipsis.
        txtlic.Text = Mid(actregkey, 1, 13) & "..."
        If hostname = "" Then hostname = get_host_name()
        txtlicname.Text = actregname
        If do_activate Then
            ' Activation shows the current user code, while deactivation looks up the code stored
            ' with this key, so the two can differ.
            txtid.Text = reg_get_user_uniqueid_current()
        Else
            txtid.Text = reg_find_usercode_for_key(keytype, actregkey)
        End If

        ' Clearing the box also raises txtact_TextChanged, which resets the status message for an
        ' empty code.
        txtact.Text = ""
        txtuname.Focus()
        Dim reg_part As String = ""
        ' getchars fills reg_part from the key, and its fourth character together with reg_part
        ' picks the key type label.
        getchars(actregkey, "", reg_part)
        lblkeytype.Text = get_key_name(Mid(reg_part, 4, 1), reg_part)
        setmsg("", False)
    End Sub


    Private Sub btnclose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub btnPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaste.Click
        Try
            ' Setting the text raises txtact_TextChanged, so a pasted code is validated at once;
            ' clipboard errors are ignored.
            txtact.Text = clipboard_get.Trim

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnAct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAct.Click
        Try
            If Not check_name() Then Exit Sub

            datain.comments = txtcomments.Text
            datain.username = txtuname.Text


            ' Both are reset so that results from an earlier run can't be shown for this one.
            cancelled = False
            dataout = Nothing
            Dim actcode As String = ""
            setmsg("Contacting the Activation Server ....")
            ' Lets the status message paint before the request starts.
            DoEvents()
            pg.Value = 1
            ' Ticks are handled on the UI thread, so none can run before this handler returns, and
            ' by then the new thread has been assigned.
            Timer1.Start()


            set_run_buttons(True)
            DoActivationRunThread()

        Catch ex As Net.WebException
            MsgBox("Unable to contact the Activation Server. " & ex.Message & vbCrLf & "Please try later or use '" & rb2.Text & "'", MsgBoxStyle.Exclamation)

        Catch ex As Exception
            err_msg_simple("Do_Activation", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Starts DoActivation on a background thread, so an open request doesn't keep the process
    ''' alive after the UI exits.
    ''' </summary>
    Private Sub DoActivationRunThread()

        Try
            usercode = txtid.Text
            objThreadQuery = New Threading.Thread(New Threading.ThreadStart(AddressOf DoActivation))
            objThreadQuery.IsBackground = True
            objThreadQuery.Start()
        Catch ex As Exception

            err_msg_simple("DoActivationRunThread", Err.Description, "")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread and passes its results back only through activation_msg and
    ''' dataout; on any exception dataout is cleared so ActResponse reports the server as
    ''' unreachable, with the exception text.
    ''' </summary>
    Private Sub DoActivation()
        Try
            activation_msg = Activation(do_activate, actregname, actregkey, keytype, datain.username, _
                                  datain.comments, aqtserv, datain, dataout, usercode)
        Catch ex As Exception
            activation_msg = ex.Message
            dataout = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Called once by Timer1_Tick after the worker ends. It restores the buttons and then handles
    ''' one of three outcomes: no response, success, or a refused request. Any comments from the
    ''' server are shown afterwards in a separate box.
    ''' </summary>
    Sub ActResponse()

        Try
            Dim actcode As String
            Dim act_dea As String
            If do_activate Then
                act_dea = "A"
            Else
                act_dea = "Dea"
            End If


            set_run_buttons(False)
            ' set_run_buttons re-enables Activate, so set_buttons runs after it to apply
            ' activated_ok again.
            set_buttons()

            If dataout Is Nothing Then
                actcode = "Activation Server could not be contacted. " & activation_msg & vbCrLf & " Please try later or click on '" & rb2.Text & "'"
                setmsg(actcode, True)
                MsgBox(actcode, MsgBoxStyle.Exclamation)
            Else
                actcode = ActivationResponse(do_activate, datain, dataout, keytype, True)

                If dataout.activated_ok Then
                    activated_ok = True
                    ' set_buttons ran before activated_ok changed, so Activate is disabled here
                    ' directly.
                    btnAct.Enabled = False

                    setmsg(actcode)
                    If do_activate Then DeactRequiredMsg()

                Else
                    setmsg(actcode, True)
                    MsgBox(actcode, MsgBoxStyle.Exclamation)
                    If dbug Then mod_trace("Activation failed", dataout.response_text, dataout.error_text, "", "", "", "", "", "")
                End If
            End If

            If Not dataout Is Nothing Then
                If dataout.response_comments <> "" Then
                    MsgBox("Note: " & act_dea & "ctivation returned the following message: " & vbCrLf & vbCrLf & replace_adm_strings(dataout.response_comments), MsgBoxStyle.Information)
                End If
            End If

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Follows the same flow as ActResponse, but builds the success text with check_activation_code
    ''' or check_deactivation and writes the result to statmsg itself.
    ''' </summary>
    Sub ActResponse_old()

        Try
            Dim actcode As String
            Dim act_dea As String
            If do_activate Then
                act_dea = "A"
            Else
                act_dea = "Dea"
            End If


            set_run_buttons(False)
            set_buttons()

            If dataout Is Nothing Then
                actcode = "Activation Server could not be contacted. " & activation_msg & vbCrLf & " Please try later or click on '" & rb2.Text & "'"
                MsgBox(actcode, MsgBoxStyle.Exclamation)
            Else
                If dataout.activated_ok Then
                    activated_ok = True
                    btnAct.Enabled = False
                    If do_activate Then
                        actcode = check_activation_code(dataout.activation_key, keytype)
                    Else
                        actcode = check_deactivation(dataout.activation_key, keytype)
                    End If
                Else

                    actcode = act_dea & "ctivation failed for reason: " & dataout.response_text & vbCrLf & "Please try later or click on '" & rb2.Text & "'"
                    MsgBox(actcode, MsgBoxStyle.Exclamation)

                    If dbug Then mod_trace("Activation failed", dataout.response_text, dataout.error_text, "", "", "", "", "", "")
                End If
            End If

            statmsg.Text = actcode

            If dataout.response_comments <> "" Then
                MsgBox("Note: " & act_dea & "ctivation returned the following message: " & vbCrLf & vbCrLf & replace_adm_strings(dataout.response_comments), MsgBoxStyle.Information)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Function check_activation_code(ByVal s As String, ByVal keytype As String) As String
        ' does not return (adm - sa) text
        Return ""
    End Function

    ''' <summary>
    ''' Returns an error text that is empty unless the Try block throws, and shows a message box
    ''' only when that text is non-empty.
    ''' </summary>
    Function check_deactivation(ByVal s As String, ByVal keytype As String) As String
        ' does not return (adm - sa) text
        Dim err As String = ""
        Dim icn As MsgBoxStyle = MsgBoxStyle.Exclamation
        Dim act As String
        act = ""
        Try


        Catch ex As Exception
            err = "check_deactivation_code failed with " & ex.Message
        End Try

        If err <> "" Then
            MsgBox(err, icn)
        End If
        Return err
    End Function

    ''' <summary>
    ''' Builds "Field: value" lines describing the license, user and machine, then copies them so
    ''' the user can paste them into an email or the web form; the follow-up hint depends on which
    ''' option is selected.
    ''' </summary>
    Private Sub btnemail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnemail.Click
        Dim txt As String
        Try
            If Not check_name() Then Exit Sub
            Dim act_dea As String
            If do_activate Then
                ' The subject reads "Request for Activation Code" or "Request for DeActivation
                ' Code".
                act_dea = ""
            Else
                act_dea = "De"
            End If

            txt = "To: activate@licensing.example" & vbCrLf
            txt = txt & "Subject: Request for " & act_dea & "Activation Code" & vbCrLf
            txt = txt & "Name: " & actregname & vbCrLf
            txt = txt & "Key: " & actregkey & vbCrLf
            Dim winuser As String
            winuser = Replace(My.User.Name, "\", ".")
            ' Always sends the current user code, even when deactivating, unlike txtid.
            txt = txt & "UserCode: " & reg_get_user_uniqueid_current() & vbCrLf
            txt = txt & "WinUser: " & winuser & vbCrLf
            txt = txt & "Machine: " & hostname & vbCrLf
            txt = txt & "User: " & txtuname.Text & vbCrLf
            txt = txt & "Comments: " & txtcomments.Text & vbCrLf
            ' The Mode line is added only when that option has a value.
            If opt.ActivationMode.value <> "" Then txt = txt & "Mode: " & opt.ActivationMode.value & vbCrLf
            txt = txt & "AQTVer: " & AQT_Version()

            Clipboard.Clear()
            clipboard_copy(txt)
            flash_caption(btnemail)
            If rb2.Checked Then
                setmsg("Data has been copied. Now Paste this into an email to activate@licensing.example")
            End If

            If rb3.Checked Then
                setmsg("Data has been copied. Now Paste this into the web page")
            End If
        Catch ex As Exception

            txt = "Unable to copy data " & ex.Message
            MsgBox(txt)
            setmsg(txt)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the captions from one stem: "A" or "Dea" plus "ctivat" gives "Activation Code", then
    ''' the button "Activate" and "Activate by Email", or for deactivation "Deactivation Code" and
    ''' "Deactivate Online (recommended)".
    ''' </summary>
    Sub set_buttons()
        Dim ac As String
        If do_activate Then
            Label4.Text = "In order to use AQT you need to Activate your license. AQT will remain in Evaluation Mode until this is done. Enter the information below then click on Activate."
            ac = "A"
        Else
            Label4.Text = "Before you can cease using AQT on this computer you must Deactivate your license. This will allow your license to be used on another machine."
            ac = "Dea"
        End If
        ac = ac & "ctivat"
        btnAct.Enabled = Not activated_ok
        btnPaste.Enabled = Not activated_ok
        btnemail.Enabled = Not activated_ok
        btnPaste.Visible = True
        Label2.Text = ac & "ion Code"
        ac = ac & "e"
        btnAct.Text = ac
        rb1.Text = ac & " Online (recommended)"
        rb2.Text = ac & " by Email"
        rb3.Text = ac & " by Web Page"
    End Sub
    ''' <summary>
    ''' While a request runs, only Cancel is usable and the progress bar shows; when stopped,
    ''' Activate is enabled no matter what, so callers follow this with set_buttons.
    ''' </summary>
    Sub set_run_buttons(ByVal running As Boolean)
        btncan.Enabled = running
        btnclose.Enabled = Not running
        btnAct.Enabled = Not running
        pg.Visible = running
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' Makes the bar wrap around: with a maximum of 100, a value of 100 is reset to the
            ' minimum and then raised by one.
            If pg.Value = pg.Maximum Then pg.Value = pg.Minimum
            pg.Value = pg.Value + 1
            ' Both conditions are evaluated, which is harmless here; the timer stops before
            ' ActResponse, so the response is handled only once.
            If Not objThreadQuery Is Nothing And Not cancelled Then
                If Not objThreadQuery.IsAlive Then
                    Timer1.Stop()
                    ActResponse()
                End If
            End If
        Catch ex As Exception
            setmsg("Processing error. Please try later.", True)
            If dbug Then mod_trace("Timer1_Tick", ex.Message, "", "", "", "", "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing if no request was ever started; the cancelled flag keeps any remaining tick
    ''' from handling the aborted result.
    ''' </summary>
    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        Try
            If Not objThreadQuery Is Nothing Then
                objThreadQuery.Abort()
                cancelled = True
                setmsg("Request cancelled", True)
                Timer1.Stop()
                set_run_buttons(False)
                set_buttons()
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The online option shows only the top splitter panel.
    ''' </summary>
    Private Sub rb1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb1.CheckedChanged
        set_panel_collap(True)
        SetActMsg(0)
    End Sub

    ''' <summary>
    ''' The email option shows Panel2 at a fixed position and rewords its labels for the current
    ''' mode.
    ''' </summary>
    Private Sub rb2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb2.CheckedChanged
        set_panel_collap(False)
        SetActMsg(2)
        Panel1.Visible = False
        Panel2.Visible = True
        Panel2.Top = 8
        Panel2.Left = 11
        act_msg(True)

    End Sub

    ''' <summary>
    ''' Exactly one splitter panel is visible at a time. The form height follows the splitter's
    ''' bottom edge plus 75, so a splitter at top 100 gives 100+76+75=251 when collapsed and
    ''' 100+190+75=365 when expanded.
    ''' </summary>
    Sub set_panel_collap(ByVal pane1lvis As Boolean)
        sc1.Panel1Collapsed = Not pane1lvis
        sc1.Panel2Collapsed = pane1lvis
        If pane1lvis Then
            sc1.Height = 76
        Else
            sc1.Height = 190
        End If

        Me.Height = sc1.Top + sc1.Height + 75
    End Sub

    ''' <summary>
    ''' Index 0 is the online option, 1 the web page and 2 email, which is underlined; any other
    ''' index leaves the label as it is. Each new Font copies the existing family and size.
    ''' </summary>
    Private Sub SetActMsg(ByVal index As Integer)
        Try
            Select Case index
                Case 0
                    lblactmsg.Text = "This is the recommended option"
                    lblactmsg.Font = New Font(lblactmsg.Font, FontStyle.Regular)
                Case 1
                    lblactmsg.Text = "Use this method if AQT cannot contact our activation server"
                    lblactmsg.Font = New Font(lblactmsg.Font, FontStyle.Regular)
                Case 2
                    lblactmsg.Text = "This option is not recommended. You may not get a response for 24 hours"
                    lblactmsg.Font = New Font(lblactmsg.Font, FontStyle.Underline)
            End Select
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnclose2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose2.Click
        Me.Close()
    End Sub

    Private Sub bnthelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bnthelp.Click
        Call show_help(1534)
    End Sub

    ''' <summary>
    ''' The web option shows Panel1 and the URL panel.
    ''' </summary>
    Private Sub rb3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rb3.CheckedChanged
        set_panel_collap(False)
        SetActMsg(1)
        Panel1.Visible = True
        Panel2.Visible = False
        act_msg(False)
    End Sub

    ''' <summary>
    ''' Hides the URL panel for email, then rewords the email labels (13, 12, 14) or the web label
    ''' (8) for the current mode.
    ''' </summary>
    Private Sub act_msg(ByVal act_by_email As Boolean)
        Try

            pnlurl.Visible = Not act_by_email
            Dim act_dea As String
            If do_activate Then
                act_dea = "A"
            Else
                act_dea = "Dea"
            End If

            If act_by_email Then
                chg_act_text(Label13)
                chg_act_text(Label12)
                chg_act_text(Label14)
            Else
                chg_act_text(Label8)
            End If
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Each match needs a leading space or apostrophe, so repeated calls are stable: in deactivate
    ''' mode " activate" becomes " deactivate", and a later call finds no " act" inside "
    ''' deactivate" because the space sits before "d".
    ''' </summary>
    Private Sub chg_act_text(ByVal lbl As Label)
        If do_activate Then
            lbl.Text = Replace(lbl.Text, " deact", " act")
            lbl.Text = Replace(lbl.Text, " Deact", " Act")
            lbl.Text = Replace(lbl.Text, "'Deact", "'Act")
        Else
            lbl.Text = Replace(lbl.Text, " act", " deact")
            lbl.Text = Replace(lbl.Text, " Act", " Deact")
            lbl.Text = Replace(lbl.Text, "'Act", "'Deact")
        End If

    End Sub

    ''' <summary>
    ''' Copies the URL label's text and flashes the button as confirmation.
    ''' </summary>
    Private Sub btnurl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnurl.Click
        Try

            Dim u As String = lblurl.Text

            clipboard_copy(u)
            flash_caption(btnurl)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub lblurl_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblurl.Click
        go_home("A")
    End Sub

    ''' <summary>
    ''' Highlights the URL label while the pointer is over it and clears the highlight on leave.
    ''' </summary>
    Private Sub lblurl_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblurl.MouseEnter
        lblurl.BackColor = Color.Yellow
    End Sub

    Private Sub lblurl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblurl.MouseLeave
        lblurl.BackColor = Color.Transparent
    End Sub

    ''' <summary>
    ''' Shown only after a successful activation, and skipped entirely when IsIBMLic returns True.
    ''' </summary>
    Private Sub DeactRequiredMsg()
        If IsIBMLic() Then Exit Sub

        Dim msg As String

        msg = "Your license has been activated on this machine." & vbCrLf & vbCrLf & "Please note that when you no longer need AQT on this machine you MUST deactivate the license. This will free the license so you can use it on another machine." & vbCrLf & vbCrLf & "This must be done prior to deinstalling AQT or re-imaging the machine. Failure to do so may mean that the license cannot be used elsewhere. "
        MsgBox(msg, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Every change, including typing, pasting and clearing, triggers a new check of the code.
    ''' </summary>
    Private Sub txtact_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtact.TextChanged

        ActivationCodeEntered()
    End Sub

    ''' <summary>
    ''' Cleans the input to at most 200 characters and removes ordinary and non-breaking spaces (Chr
    ''' 160). A code is accepted as well formed when it has dashes at positions 5 and 10, as in
    ''' "XXXX-XXXX-..." after the spaces are removed. It is then wrapped in a locally built actout
    ''' and sent through ActivationResponse with False, whereas the online path passes True.
    ''' </summary>
    Private Sub ActivationCodeEntered()
        Try
            Dim actcode As String
            actcode = txtact.Text
            actcode = clean_text(actcode, 200)

            actcode = Replace(actcode, Chr(160), "")
            actcode = Replace(actcode, " ", "")
            If actcode = "" Then
                setmsg("", False)
                Exit Sub
            End If

            If Len(actcode) <= 200 And InStr(actcode, vbCrLf) <= 0 Then
                If Mid(actcode, 5, 1) = "-" And Mid(actcode, 10, 1) = "-" Then

                    ' userkey is filled only when it is still empty.
                    If datain.userkey = "" Then datain.userkey = reg_get_user_uniqueid_current()
                    dataout = New aqtservice.actout
                    ' The flag starts as True, and the outcome is read back from it after
                    ' ActivationResponse has processed this actout.
                    dataout.activated_ok = True
                    dataout.activation_key = actcode
                    dataout.response_comments = ""
                    datain.regname = actregname
                    datain.regkey = actregkey

                    actcode = ActivationResponse(do_activate, datain, dataout, keytype, False)


                    If dataout.activated_ok Then
                        activated_ok = True
                        btnAct.Enabled = False

                        setmsg("License " & IIf(do_activate, "", "de") & "activated successfully", False)
                        If do_activate Then DeactRequiredMsg()

                    Else
                        setmsg(actcode, True)
                        If dbug Then mod_trace("Activation failed", dataout.response_text, dataout.error_text, "", "", "", "", "", "")
                    End If
                    Exit Sub
                End If
            End If

            ' Reached for any non-empty text that fails the length, line-break or dash checks.
            setmsg("Not a valid " & IIf(do_activate, "", "de") & "activation code", True)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Errors show white on red, non-empty information shows on light green, and an empty message
    ''' resets the box to white.
    ''' </summary>
    Private Sub setmsg(ByVal s As String, Optional ByVal err As Boolean = False)
        Try
            statmsg.Text = s
            If err Then
                statmsg.BackColor = System.Drawing.Color.Red
                statmsg.ForeColor = Color.White
            Else
                If s = "" Then
                    statmsg.BackColor = System.Drawing.Color.White
                Else
                    statmsg.BackColor = System.Drawing.Color.LightGreen
                End If
                statmsg.ForeColor = System.Drawing.SystemColors.ControlText
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A name made only of whitespace is rejected, and both Activate and the copy button require a
    ''' name.
    ''' </summary>
    Private Function check_name() As Boolean
        Dim msg As String
        If txtuname.Text.Trim = "" Then
            msg = "Enter Your Name"
            setmsg(msg, True)
            MsgBox(msg)
            txtuname.Focus()
            Return False
        End If

        Return True
    End Function

End Class
