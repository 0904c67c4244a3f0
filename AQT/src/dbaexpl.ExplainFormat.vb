Partial Class dbaexpl

    ''' <summary>
    ''' Runs the DB2 explain formatter on the chosen explain (its EXPLAIN_TIME) through a batch file
    ''' made from the group's db2exfmt line, and opens the formatted plan in the editor. The files
    ''' are removed when the window closes, as the index advisor's are.
    ''' </summary>
    Private Sub comex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            If cmbexpl.Text = "" Then
                MsgBox("Select an explain first")
                Exit Sub
            End If
            ' The batch file holds the user id and the password in plain text.
            If db.uid <> "" And opt.disable_save_pwd.value Then
                MsgBox("For security reasons, this function can not be run")
                Exit Sub
            End If
            doneadv = True
            fname = wintempdir & "aqtdb2.bat"
            fname2 = wintempdir & "aqtdb2.sql"
            fname3 = wintempdir & "aqtout.txt"
            Dim exfmt As String = db.db_group.db2exfmt
            If exfmt = "" Then
                exfmt = "db2exfmt -d <dbname> [-u <uid> <pwd>] {-e SYSTOOLS} -w <timestamp> -n % -s % -# 0 -o <outfile>"
            End If
            Dim cmd As String = "rem Running DB2 Explain Formatter" & vbCrLf &
                replace_dbparms(exfmt, fname2, fname3, cmbexpl.Text, db.dbms_user, "") & vbCrLf
            save_file(fname, cmd, False, False, False, False, False, False)
            Process.Start(New ProcessStartInfo(fname)).WaitForExit()
            If Not IO.File.Exists(fname3) Then
                MsgBox(fname3 & " does not exist.")
                Exit Sub
            End If
            edit_file(fname3)
        Catch ex As Exception
            err_msg_simple("dbaexpl > comex_Click: ", ex.Message, "")
        End Try
    End Sub

End Class
