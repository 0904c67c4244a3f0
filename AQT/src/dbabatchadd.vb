''' <summary>
''' Form for creating or editing a batch job script. On load, alter_existing chooses between loading
''' an existing job and building a new script in the editor ec from the database's connect script
''' plus jobtext. Save requires a name and, for new jobs, one not already taken, then calls SaveJob,
''' discards editor changes and closes. Failures show in the status label.
''' </summary>
Friend Class dbabatchadd
    Public alter_existing As Boolean
    Public jobname, jobtext As String
    Public db As AQTDatabase

    Private Sub dbabatchadd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
        If alter_existing Then
            GetJobDetails()
        Else
            CreateJobFiles()
        End If
    End Sub
    Private Sub GetJobDetails()


    End Sub
    Private Sub CreateJobFiles()
        Try
            Dim command As String = """" + System.Windows.Forms.Application.ExecutablePath + """ """ & opt.job_directory.value & "\<scriptname>\<scriptname>.sql"" """ & opt.job_directory.value & "\<scriptname>\log\<scriptname>_<time>.log "

            ' The connect script comes first, separated from jobtext by a CR LF line break.
            Dim scriptText As String = db.GetConnectScript & vbCrLf & jobtext

            ec.Text = scriptText
        Catch ex As Exception

        End Try
    End Sub


    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            Dim sn As String = txtname.Text.Trim
            If sn = "" Then
                Call setmsg("Enter script name", True)
                txtname.Focus()
                Exit Sub
            Else
                If alter_existing Then
                    Call SaveJob(sn, txtdesc.Text, ec.Text)
                Else
                    ' The duplicate check applies only to new jobs, so editing can save under an
                    ' existing name.
                    If JobExists(sn) Then
                        setmsg("Script already exists", True)
                        txtname.Focus()
                        Exit Sub
                    Else
                        Call SaveJob(sn, txtdesc.Text, ec.Text)
                    End If
                End If
            End If
            ' This is reached only after SaveJob returns. Validation failures exit early and leave
            ' the form open.
            ec.DiscardChanges()
            Close()
        Catch ex As Exception
            setmsg(ex.Message, True)
        End Try
    End Sub
    Private Sub setmsg(ByVal msg As String, ByVal highlight As Boolean)
        statmsg.Text = msg
        If highlight Then
            ' Every current caller passes True, so all messages, errors included, get the green
            ' background.
            statmsg.BackColor = Color.LightGreen
        Else
            statmsg.BackColor = SystemColors.Control
        End If
    End Sub

    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        Close()
    End Sub
End Class
