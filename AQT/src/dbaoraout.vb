Option Explicit On
''' <summary>Oracle DBMS Output: switches DBMS_OUTPUT on for a connection and shows the lines that
''' its procedures and blocks have put (DBMS_OUTPUT.GET_LINE until it reports no more).</summary>
Friend Class dbaoraout
    Inherits System.Windows.Forms.Form

    Public db As AQTDatabase

    ''' <summary>
    ''' Keeps the connection in db for later reads, makes the window a child of dbamdi, numbers its
    ''' caption from the shared dbaoraout_seq counter (the second window opened reads "DBMS Output 2
    ''' - name"), then turns output on straight away.
    ''' </summary>
    Public Sub setvars(ByRef db As AQTDatabase)
        Me.db = db
        Me.MdiParent = dbamdi
        dbaoraout_seq = dbaoraout_seq + 1
        Me.Text = "DBMS Output " & dbaoraout_seq & " - " & db.Name
        enable_output()
    End Sub

    Private Sub enable_output()
        Dim msg As String
        ' SQLExecD returns an empty string on success and the message otherwise; the NULL argument
        ' asks Oracle for an unlimited buffer.
        msg = SQLExecD(db, "{call DBMS_OUTPUT.ENABLE(NULL)}", False, "")
        If msg = "" Then
            ToolStripStatusLabel1.Text = "DBMS_OUTPUT enabled"
        Else
            ToolStripStatusLabel1.Text = "Enabling DBMS_OUTPUT failed: " & msg
        End If
    End Sub

    '--Reads every line waiting in the DBMS_OUTPUT buffer of the connection onto the end of the text.
    Private Sub get_output()
        Dim q As aqtdbinterface.aqtquery
        Dim rc As Integer
        Dim nowait As Boolean = False
        Dim n As Integer = 0
        Dim sb As New System.Text.StringBuilder
        ' With no connection object, nothing is read and the status label is left unchanged.
        If db.dbobj Is Nothing Then Exit Sub
        q = db.dbobj.CreateQuery(-1)
        If q Is Nothing Then
            ToolStripStatusLabel1.Text = db.dbobj.GetError
            Exit Sub
        End If
        Cursor.Current = Cursors.WaitCursor
        rc = q.Prepare("{call DBMS_OUTPUT.GET_LINE(?, ?)}")
        If rc = ODBC.SQL_SUCCESS Or rc = ODBC.SQL_SUCCESS_WITH_INFO Then
            ' Parameter 1 receives one text line of up to 32767 characters, and parameter 2
            ' receives the integer status tested inside the loop.
            q.AddParm("line", ODBC.SQL_VARCHAR, 32767, 0, 1, ODBC.SQL_PARAM_OUTPUT)
            q.AddParm("status", ODBC.SQL_INTEGER, 10, 0, 1, ODBC.SQL_PARAM_OUTPUT)
            rc = q.BindParms(True)
        End If
        ' The loop runs only if Prepare and BindParms both succeeded; each Execute fetches one
        ' buffered line.
        Do While rc = ODBC.SQL_SUCCESS Or rc = ODBC.SQL_SUCCESS_WITH_INFO
            rc = q.Execute(nowait)
            If rc <> ODBC.SQL_SUCCESS And rc <> ODBC.SQL_SUCCESS_WITH_INFO Then Exit Do
            ' A status other than 0 means the buffer is empty.
            If Val(q.GetParmValue(2)) <> 0 Then Exit Do
            sb.Append(q.GetParmValue(1)).Append(vbCrLf)
            n = n + 1
        Loop
        ' rc is still a success code when the loop ended on a non-zero status. Example: with three
        ' buffered lines, the fourth call reports status 1, so n = 3 and "3 lines read" is shown.
        If rc = ODBC.SQL_SUCCESS Or rc = ODBC.SQL_SUCCESS_WITH_INFO Then
            ToolStripStatusLabel1.Text = n & " lines read"
        Else
            ToolStripStatusLabel1.Text = "Reading DBMS_OUTPUT failed: " & q.GetError
        End If
        q.CloseQuery("dbaoraout", True)
        Cursor.Current = Cursors.Default
        ' Lines gathered before a failed call are still appended.
        txtout.AppendText(sb.ToString)
    End Sub

    Private Sub comget_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comget.Click
        get_output()
    End Sub

    Private Sub comenable_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comenable.Click
        enable_output()
    End Sub

    Private Sub comclear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclear.Click
        txtout.Clear()
    End Sub

    Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click
        Me.Close()
    End Sub
End Class
