' The SQL window, results window, export, history, shared-file repository and data loader jobs, on MariaDB.
Public Class SqlTests
    Implements IDisposable

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' Modal windows (the start's notices, the SQL window's first note) are answered as a user would while a
    ' test runs; the evaluation notice's OK waits for its count-down; the licence agreement is Connect's.
    Private ReadOnly answer As New Timer With {.Interval = 100}

    Public Sub New()
        AddHandler answer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        Dim share = TryCast(f, dbashare)
                                        If f.Visible AndAlso f.Modal AndAlso Not TypeOf f Is dbalic AndAlso (share Is Nothing OrElse share.comok.Enabled) Then f.Close()
                                    Next
                                End Sub
        answer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        answer.Dispose()
    End Sub

    ' Starts the main window once, as the program starts (its Load runs init_Options and init_AQT; the test
    ' runner's command line, which the start reads as a batch job, is set aside when the Connect window opens);
    ' then connects to MariaDB through do_connect.
    Friend Shared Function Connect() As AQTDatabase
        Dim first As Boolean = Not Forms.dbamdi.Visible
        StartTests.Init() ' its start's licence agreement accepted, the profiles of this build
        If first Then Forms.dbaconnect2.Close() ' the Connect window the start shows in the main window; tests connect below
        batchmode = True
        Assert.Equal("", do_connect("", "AQT_MARIADB", "aqt", "aqtpw", "", 0, Nothing))
        Return Databases.GetLastDB()
    End Function

    ' The values of the results window (dbadata) that the last run opened, rows by ";" and cells by ","; it is closed.
    Friend Shared Function Results() As String
        Dim d As dbadata = Forms.dbamdi.MdiChildren.OfType(Of dbadata)().Last()
        Dim rows = String.Join(";", d.GetXG().DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of Xceed.Grid.Cell).Select(Function(c) c.Value))))
        d.Close()
        Return rows
    End Function

    ' The SQL window's Run All runs the editor's text; its rows show in the results window.
    <Fact>
    Public Sub RunAllShowsTheRowsInTheResultsWindow()
        Dim db As AQTDatabase = Connect()
        Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
        f.setvars("select 1 as a, 'x' as b union select 2, 'y'", db)
        f.menrunall.PerformClick()
        Assert.Equal("1,x;2,y", Results())
        f.Close()
    End Sub

    ' Select Current Statement then Run runs only the statement under the cursor.
    <Fact>
    Public Sub CurrentStatementRunsAlone()
        Dim db As AQTDatabase = Connect()
        Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
        f.setvars("select 1 as a;" & vbCrLf & "select 2 as b," & vbCrLf & " 3 as c;", db)
        f.ec.GoTo(3)
        f.menrunc.PerformClick()
        f.comrunnew.PerformClick()
        Assert.Equal("2,3", Results())
        f.Close()
    End Sub

    ' A batch script's --aqt export commands write the next query's rows in each format; each file is read back.
    <Fact>
    Public Sub ExportWritesEachFormat()
        Dim db As AQTDatabase = Connect()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "sqlexp" & Process.GetCurrentProcess().Id)
        IO.Directory.CreateDirectory(dir)
        Dim script As String = ""
        For Each t As String In {"csv,delim=;,stringdelim=yes,inc_colheaders=yes", "fixed,gen_ctl_file=yes,ctlfile_name=" & dir & "/r.ctl",
                                 "insert,insert_tabname=t1", "html", "xml", "json", "excel"}
            script &= "--aqt export,file=" & dir & "/r." & Replace(Split(t, ",")(0), "excel", "xlsx") & ",type=" & t & vbCrLf &
                      "select 1 as n, 'a;b' as s union select 22, null;" & vbCrLf
        Next
        IO.File.WriteAllText(dir & "/run.sql", script)
        Try
            Assert.True(process_batch_file(db, dir & "/run.sql", ";", 1, New ModExport.export_options_type(False), False))
            Dim r = Function(ext As String) String.Join("|", IO.File.ReadAllLines(dir & "/r." & ext))
            Assert.Equal("""n"";""s""|1;""a;b""|22;", r("csv"))
            Assert.Equal("n           s|           1a;b|          22   ", r("fixed"))
            Assert.True(IO.File.Exists(dir & "/r.ctl"))
            Assert.Equal("insert into t1 values (1,'a;b');|insert into t1 values (22,NULL);", r("insert"))
            Assert.Contains("<tr class=""odd""><td>1</td><td>a;b</td></tr>", r("html"))
            Assert.Contains("<dataset>|  <row n=""1"" s=""a;b""/>|  <row n=""22""/>|</dataset>", r("xml"))
            Assert.Equal("[|{""n"": 1, ""s"": ""a;b""},|{""n"": 22, ""s"": null}|]", r("json"))
            Using wb As New ClosedXML.Excel.XLWorkbook(dir & "/r.xlsx")
                Assert.Equal("a;b", wb.Worksheet(1).Cell(2, 2).GetString())
                Assert.Equal(22, wb.Worksheet(1).Cell(3, 1).GetDouble())
            End Using
        Finally
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' A query run in the SQL window is kept in the SQL history, which the window's History shows.
    <Fact>
    Public Sub RunQueryIsShownInTheHistory()
        Dim db As AQTDatabase = Connect()
        get_options_hist() ' the history file as the start-up sets it; another test's init_Options clears it
        Dim sql As String = "select " & Now.Ticks & " as hist"
        Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
        f.setvars(sql, db)
        f.menrunall.PerformClick()
        Results()
        f.menhist.PerformClick()
        Dim xg As Xceed.Grid.GridControl = Forms.dbahist.Controls.Find("xgHist", True)(0)
        Dim texts = xg.DataRows.Cast(Of Xceed.Grid.DataRow).SelectMany(Function(r) r.Cells.Cast(Of Xceed.Grid.Cell).Select(Function(c) CStr(c.Value & ""))).ToList()
        Forms.dbahist.Close()
        f.Close()
        Assert.Contains(sql, texts)
    End Sub

    ' An export to a "dl:" name is saved in the shared-file repository folder (the DL profile option) and read
    ' back from it through the repository's local copy.
    <Fact>
    Public Sub ExportToTheRepositoryIsReadBack()
        Dim db As AQTDatabase = Connect()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "sqldl" & Process.GetCurrentProcess().Id)
        IO.Directory.CreateDirectory(dir)
        opt.DLProfileName.value = dir
        Try
            IO.File.WriteAllText(dir & "/run.sql", "--aqt export,file=dl:\out\r.csv,type=csv" & vbCrLf & "select 7 as n;" & vbCrLf)
            Assert.True(process_batch_file(db, dir & "/run.sql", ";", 1, New ModExport.export_options_type(False), False))
            Assert.Equal("""n""|7", String.Join("|", IO.File.ReadAllLines(dir & "/out/r.csv")))
            Dim err As String = ""
            Dim local As String = DLGetFile("dl:\out\r.csv", err)
            Assert.Equal("", err)
            Assert.NotEqual(dir & "/out/r.csv", local)
            Assert.Equal("""n""|7", String.Join("|", IO.File.ReadAllLines(local)))
        Finally
            opt.DLProfileName.value = ""
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' The first cell of a query's result, through the program's query routine.
    Private Shared Function Value(db As AQTDatabase, sql As String) As String
        disp_colinfo_array_new(db, sql, Nothing, Nothing, True, "", "", "", Nothing, Nothing, -1, "", False)
        Return query_results(1, 1)
    End Function

    ' The data loader, opened on a table as the explorer opens it, loads a CSV file (first row the
    ' column names) into the table with Load Data.
    <Fact>
    Public Sub LoadDataLoadsAFileIntoTheTable()
        Dim db As AQTDatabase = Connect()
        Dim t As String = "load" & Process.GetCurrentProcess().Id
        Dim csv As String = IO.Path.Combine(IO.Path.GetTempPath(), t & ".csv")
        IO.File.WriteAllText(csv, "a,b" & vbCrLf & "1,x" & vbCrLf & "2,y" & vbCrLf)
        IO.File.WriteAllText(csv & ".sql", "create table " & t & " (a int, b varchar(10));")
        process_batch_file(db, csv & ".sql", ";", 1, Nothing, False)
        Try
            Forms.dbaload.setvars(db, "aqttest", t, False)
            Forms.dbaload.Show()
            Forms.dbaload.tvsource.SelectedNode = Forms.dbaload.tvsource.Nodes(0).Nodes("F")
            Forms.dbaload._cmbfile_0.Text = csv
            Forms.dbaload.chkrowflag.Checked = True
            Forms.dbaload._txtoutfile_2.Text = csv & ".txt"
            Forms.dbaload._comload_0.PerformClick()
            Forms.dbaload.Close()
            Assert.Equal("2 y", Value(db, "select concat(count(*), ' ', max(b)) from " & t))
        Finally
            IO.File.WriteAllText(csv & ".sql", "drop table " & t & ";")
            process_batch_file(db, csv & ".sql", ";", 1, Nothing, False)
            IO.File.Delete(csv)
            IO.File.Delete(csv & ".sql")
            IO.File.Delete(csv & ".txt")
        End Try
    End Sub

    ' Save Session then Open Session closes the windows and opens the SQL window again with its text, also when a
    ' results window comes before it among the open windows.
    <Fact>
    Public Sub OpenSessionRestoresTheSavedSqlWindow()
        Dim db As AQTDatabase = Connect()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "sqlsess" & Process.GetCurrentProcess().Id)
        Dim defdir As String = opt.defdir.value
        opt.defdir.value = dir
        Try
            Dim r As dbasql = Forms.dbamdi.getsqlform(True, True)
            r.setvars("select 1 as a", db)
            r.menrunall.PerformClick() ' a results window, open before the SQL window that the session keeps
            r.Close()
            Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
            f.setvars("select 42 as answer", db)
            Forms.dbamdi.SaveSession(True)
            f.Close()
            Forms.dbamdi.OpenSession(True)
            Dim g As dbasql = Forms.dbamdi.MdiChildren.OfType(Of dbasql)().Single()
            Assert.Equal("select 42 as answer", g.ec.Text.Trim())
            Assert.Same(db, g.db)
            g.Close()
        Finally
            opt.defdir.value = defdir
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Save Session then Open Session connects the database window's database again, with the password that the
    ' session file keeps encrypted; the window's tree file is in the session folder.
    <Fact>
    Public Sub OpenSessionReconnectsTheSavedDatabaseWindow()
        AdminTests.Explorer() ' the database window that the session keeps
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "dbsess" & Process.GetCurrentProcess().Id)
        Dim defdir As String = opt.defdir.value
        opt.defdir.value = dir
        Dim before As List(Of AQTDatabase) = Nothing
        Try
            Forms.dbamdi.SaveSession(True)
            before = Databases.Databases.Cast(Of AQTDatabase).ToList()
            Assert.Empty(StartTests.Answering(Sub() Forms.dbamdi.OpenSession(True), Function(giveup) True))
            Assert.Contains(Databases.Databases.Cast(Of AQTDatabase), Function(x) Not before.Contains(x))
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "Sessions", "aqtDefault_db1t.txt")))
        Finally
            For Each w In Application.OpenForms.OfType(Of dbatab).Where(Function(x) before IsNot Nothing AndAlso Not before.Contains(x.db)).ToList() : w.Close() : Next
            For Each extra As AQTDatabase In Databases.Databases.Cast(Of AQTDatabase).Where(Function(d) before IsNot Nothing AndAlso Not before.Contains(d)).ToList()
                extra.dbobj.Disconnect() : Databases.Remove(extra) ' the session's connection, which the next test's session would open again
            Next
            opt.defdir.value = defdir
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' A database window whose connect string has no password (the login's password comes from PGPASSWORD) keeps its
    ' connect string in the session file, so Open Session connects it again.
    <Fact>
    Public Sub OpenSessionReconnectsADatabaseWindowWhoseConnectStringHasNoPassword()
        StartTests.Init()
        Environment.SetEnvironmentVariable("PGPASSWORD", "aqtpw")
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "nopwdsess" & Process.GetCurrentProcess().Id)
        Dim defdir As String = opt.defdir.value
        opt.defdir.value = dir
        Dim before As List(Of AQTDatabase) = Nothing
        Try
            Assert.Equal("", do_connect("DSN=AQT_POSTGRES;UID=aqt;", "", "", "", "", 0, Nothing))
            AdminTests.Explorer(Databases.GetLastDB(), "public")
            Forms.dbamdi.SaveSession(True)
            before = Databases.Databases.Cast(Of AQTDatabase).ToList()
            Assert.Empty(StartTests.Answering(Sub() Forms.dbamdi.OpenSession(True), Function(giveup) True))
            Assert.Contains(Databases.Databases.Cast(Of AQTDatabase), Function(x) Not before.Contains(x) AndAlso x.dbobj.ConnectString = "DSN=AQT_POSTGRES;UID=aqt;")
        Finally
            Environment.SetEnvironmentVariable("PGPASSWORD", Nothing)
            For Each w In Application.OpenForms.OfType(Of dbatab).Where(Function(x) x.db.dbobj.ConnectString = "DSN=AQT_POSTGRES;UID=aqt;").ToList() : w.Close() : Next
            For Each extra As AQTDatabase In Databases.Databases.Cast(Of AQTDatabase).Where(Function(d) d.dbobj.ConnectString = "DSN=AQT_POSTGRES;UID=aqt;").ToList()
                extra.dbobj.Disconnect() : Databases.Remove(extra)
            Next
            opt.defdir.value = defdir
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

End Class
