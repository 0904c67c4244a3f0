''' <summary>
''' The histories: the SQL window's history (SQLHistory, one record a line in history_filename_new),
''' procedure runs (ProcHistory), batch job runs (JobHistory) and the Database Explorer's list of
''' recent displays (ExplorerHist). Records are one line each, fields separated by Chr(3), with CR
''' and LF inside a field stored as Chr(1) and Chr(2).
''' </summary>
Module ModHistory

    Public SQLHistory As SQL_History
    Public ProcHistory As proc_history_type
    Public JobHistory As Job_History

    Public Class SQL_History
        Public key As String = ""
        Public sqltext As String = ""
        Public time As Date
        Public result As String = ""
        Public elapsed As String = ""
        Public savedas As String = ""
        Public query As String = ""
        Public querytime As String = ""
        Public dbs As String = ""
        Public expl As String = ""
        Public runfrom As String = ""
        Public have_written_record As Boolean

        ''' <summary>Starts the record of a statement about to run; its result is filled in later.</summary>
        Public Sub Init(ByVal db As AQTDatabase, ByVal sqlline As String, Optional ByVal queryname As String = "", Optional ByVal qtime As String = "")
            If db Is Nothing Then Return
            sqltext = Trim(sqlline)
            time = Now()
            result = ""
            elapsed = ""
            savedas = ""
            expl = ""
            dbs = db.Name
            query = queryname
            querytime = qtime
            key = Now.Ticks
        End Sub

        ''' <summary>The record as one history line (dbahist's history_read_xg reads it back).</summary>
        Public Function To_String(ByVal maxlen As Integer) As String
            Return history_record_to_string_unused(Me)
        End Function
    End Class

    Public Class proc_history_type
        Public pcreator As String = ""
        Public pname As String = ""
        Public pname_id As String = ""
        Public dbs As String = ""
        Public time As Date
        Public elapsed As String = ""
        Public Parms As String = ""
        Public result As String = ""
    End Class

    ''' <summary>One run of a batch job, as dbajobs lists it.</summary>
    Public Class Job_History
        Public dt As String = ""
        Public batfile As String = ""
        Public jobrunkey As String = ""
        Public sqlfile As String = ""
        Public logfile As String = ""
        Public username As String = ""
        Public machinename As String = ""
        Public rundesc As String = ""
        Public elapsed As String = ""
        Public rc As Integer
        Public num_stmts As Integer
        Public num_failed As Integer
        Public num_exports As Integer
        Public job_history_file As String = ""

        Public Function To_String() As String
            Return Join(New String() {dt, batfile, jobrunkey, sqlfile, logfile, username, machinename,
                Replace(Replace(rundesc, vbCr, Chr(1)), vbLf, Chr(2)), elapsed, CStr(rc), CStr(num_stmts), CStr(num_failed), CStr(num_exports)}, Chr(3))
        End Function

        Public Sub FromHistory(ByVal line As String)
            Dim f() As String = Split(line & New String(Chr(3), 12), Chr(3))
            dt = f(0) : batfile = f(1) : jobrunkey = f(2) : sqlfile = f(3) : logfile = f(4)
            username = f(5) : machinename = f(6)
            rundesc = Replace(Replace(f(7), Chr(1), vbCr), Chr(2), vbLf)
            elapsed = f(8) : rc = Val(f(9)) : num_stmts = Val(f(10)) : num_failed = Val(f(11)) : num_exports = Val(f(12))
        End Sub

        Public Sub WriteHistory(ByVal fname As String)
            history_write_one(fname, To_String())
        End Sub
    End Class

    ''' <summary>A grid shown in the Database Explorer, kept so that it can be shown again without a query.</summary>
    Public Class ExplorerHist
        Private Shared lastkey As Integer
        Public itemkey As String
        Public queryno As Short
        Public creator As String = ""
        Public creator_id As String = ""
        Public Caption As String = ""
        Public image As String = ""
        Public nd As TreeNode
        Public menu2_item As Short
        Public Data As String = ""
        Public coldef As String = ""
        Public numrows As Integer

        Public Sub New()
            lastkey += 1
            itemkey = "H" & lastkey
        End Sub
    End Class

    ''' <summary>Appends one line to a history file (Unicode, as the history windows rewrite it); returns "" or the error.</summary>
    Public Function save_file_history(ByVal fname As String, ByVal line As String) As String
        Try
            Using w As New IO.StreamWriter(format_filename(fname), True, System.Text.Encoding.Unicode)
                w.WriteLine(line)
            End Using
            Return ""
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' Fills dbajobs' history grid from the job history file: every run, or with a bat file given, the
    ''' runs of that job (a run with no bat file is matched on its SQL file). Newest first.
    ''' </summary>
    Public Sub history_read_jobs(ByVal fname As String, ByVal xg As Xceed.Grid.GridControl, ByVal batfilename As String, ByVal sqlfilename As String)
        xg.DataRows.Clear()
        If Not fileexists(fname, False) Then Exit Sub
        Dim lines As Collection = read_file_lines(fname)
        For ix As Integer = lines.Count To 1 Step -1
            Dim s As String = lines(ix)
            If Trim(s) = "" Then Continue For
            Dim jh As New Job_History
            jh.FromHistory(s)
            If batfilename <> "" Or sqlfilename <> "" Then
                If Not ((batfilename <> "" And jh.batfile = batfilename) Or (jh.batfile = "" And jh.sqlfile = sqlfilename)) Then Continue For
            End If
            With xg.DataRows.AddNew
                .Cells(0).Value = jh.dt
                .Cells(1).Value = file_basename(jh.batfile)
                .Cells(2).Value = jh.sqlfile
                .Cells(3).Value = jh.logfile
                .Cells(4).Value = jh.rundesc
                .Cells(5).Value = jh.elapsed
                .Cells(6).Value = IIf(jh.rc = 0, "Yes", "No")
                .Cells(7).Value = jh.num_stmts
                .Cells(8).Value = jh.num_failed
                .Cells(9).Value = jh.num_exports
                .Tag = jh
                .EndEdit()
            End With
        Next
    End Sub

End Module
