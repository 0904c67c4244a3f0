Imports System.IO

''' <summary>
''' The audit trail: the statements run and their results, written to the audit file that the
''' options name (audit_dir, audit_file, where yyyymmdd stands for the day's date).
''' </summary>
Friend Class AQTAuditInfo

    ''' <summary>
    ''' Adds a line to the audit file, after a header with the time and the connection where
    ''' write_header is set. The line is cut to audit_Width characters. Returns "" or, where the
    ''' file can't be written, the reason.
    ''' </summary>
    Public Function WriteLine(ByVal db As AQTDatabase, ByVal s As String, ByVal write_header As Boolean) As String
        Try
            Dim dir As String = opt.audit_dir.value(db)
            If dir = "" Then dir = opt.defdir.value & "\audit"
            Dim fname As String = Replace(opt.audit_file.value(db), "yyyymmdd", Format(Now, "yyyyMMdd"), , , CompareMethod.Text)
            Directory.CreateDirectory(dir)
            Dim maxw As Integer = Val(opt.audit_Width.value(db))
            Using w As New StreamWriter(Path.Combine(dir, fname), True)
                If write_header Then
                    Dim h As String = "-- " & Format(Now, "yyyy-MM-dd HH:mm:ss")
                    If db IsNot Nothing Then h = h & " " & db.Name & IIf(db.uid <> "", " (" & db.uid & ")", "")
                    w.WriteLine(h)
                End If
                If s Is Nothing Then s = ""
                If maxw > 0 And Len(s) > maxw Then s = Left(s, maxw)
                w.WriteLine(s)
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function
End Class
