''' <summary>
''' Dialog that shows an error text in lbltext and lets the user close it, copy the text, view it
''' with the current stack trace, or switch on debug mode. The shared dbug flag decides at load
''' whether btndbug or chkdbug is shown, and the resize handler then lays out the copy and debug
''' buttons between comok and comview.
''' </summary>
Public Class dbaerr

    Private Sub comok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comok.Click
        Me.Close()
    End Sub

    Private Sub btncopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncopy.Click
        With Me.lbltext
            clipboard_copy(.Text)
        End With
        flash_caption(Me.btncopy)
        ' Re-runs the layout so the copy button keeps its place between OK and View.
        Me.dbaerr_Resize(Nothing, Nothing)
    End Sub

    Private Sub comview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comview.Click
        ' Environment.StackTrace is the stack at this click, not where the error arose.
        msg_box(Me.lbltext.Text + vbCrLf + Environment.StackTrace, Me, "Stack Trace", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
    End Sub

    Private Sub dbaerr_FontChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.FontChanged
    End Sub

    Private Sub dbaerr_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
        Me.btndbug.Visible = dbug
        Me.chkdbug.Visible = Not dbug
        Me.dbaerr_Resize(sender, e)
    End Sub

    Private Sub dbaerr_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        'Adjust individual control sizes and positions
        Try
            'Center the copy button
            Me.btncopy.Top = Me.comok.Top
            If dbug Then
                ' Free width left between OK and View after the copy and debug buttons, e.g. View
                ' at 400, OK at 10, each button 80 wide gives 150.
                Dim space As Integer = Me.comview.Left - Me.comok.Left - Me.comok.Width - Me.btncopy.Width - Me.btndbug.Width
                ' With no free width the buttons keep their current positions.
                If space > 0 Then
                    ' Splits the free width into three equal gaps, e.g. 150 gives 50, rounded to a
                    ' whole number.
                    space = space / 3
                    Me.btncopy.Left = Me.comok.Left + Me.comok.Width + space
                    Me.btndbug.Left = Me.btncopy.Left + Me.btncopy.Width + space
                End If
            Else
                ' Puts the copy button's left edge halfway between the left edges of OK and View.
                Me.btncopy.Left = Me.comok.Left + (Me.comview.Left - Me.comok.Left) / 2
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btndbug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndbug.Click
        show_debug_file()
    End Sub

    Private Sub chkdbug_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdbug.CheckedChanged
        Try
            ' Unchecking does nothing, so debug mode cannot be turned off here.
            If Me.chkdbug.Checked Then
                'Attempt to start debug directly
                dbug = True
                init_dbug()
                dbenv.SetDebug(dbug, dbugfile)
            End If
        Catch ex As Exception
            err_msg_simple("Error setting on Debug Mode", ex, "")
        End Try
    End Sub
End Class
