' The start-up, connecting and registration jobs, each from the window where a user starts it.
Public Class StartTests

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' The program as started: the main window shown once, its Load running the start-up as SqlTests starts it
    ' (the test runner's command line, which the start-up reads as a batch job, is set aside when the Connect
    ' window opens), the licence agreement accepted and the evaluation notice answered OK as a user would;
    ' its options kept as the start-up read them.
    Friend Shared Sub Init()
        If Not Forms.dbamdi.Visible Then
            AddHandler Forms.dbaconnect2.Load, Sub() batchmode = False
            Answering(Sub() Forms.dbamdi.Show(), Function(giveup) True)
        End If
        ' the profiles beside AQT.exe, where the build puts them, or in its cfg folder once a start-up has
        ' moved them there (a setting left by an earlier run elsewhere would point at another copy)
        opt.inidir.value = CfgDir()
        If sql_fontsize = 0 Then Module1.init() ' the SQL window's font, which another test's init_Options cleared, as the start-up reads it
        ' the error window as at a start (a test that ended while it was shown may have left it modal)
        Forms.dbaerr = Nothing
        If dbenv Is Nothing Then dbenv = New aqtdbinterface.aqtdbenv()
        If Databases Is Nothing Then init_var()
        If recentdbs Is Nothing Then recentdbs = New Collection
        If opt_num_recent_databases < 1 Then opt_num_recent_databases = 10 ' as the start-up reads it when unset
    End Sub

    ' The profiles beside AQT.exe, or in its cfg folder once a first start-up (init_newuser) has moved them there.
    Friend Shared Function CfgDir() As String
        Dim appdir As String = Global.AQT.My.MyProject.Application.Info.DirectoryPath
        Return If(IO.File.Exists(IO.Path.Combine(appdir, "cfg", "mariadb.cfg")), IO.Path.Combine(appdir, "cfg"), appdir)
    End Function

    ' The text of a message box that Mono shows (its MessageBoxForm keeps it in msgbox_text), else the title.
    Private Shared Function MessageText(f As Form) As String
        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If fi Is Nothing Then Return f.Text
        Return CStr(fi.GetValue(f))
    End Function

    ' Runs action (which opens a window) while two timers work: each tick of the first reads the message
    ' boxes and error windows that are open (the program's own error window, dbaerr, too) and answers
    ' them OK; the second calls act once per tick until it returns True (a timer does not tick again
    ' while its own tick runs, so the windows that act opens are answered by the first). After 60
    ' seconds act is called with giveup True. Gives the messages read. A Yes/No question is closed, as Escape closes
    ' it (No), or with yes answered Yes.
    Friend Shared Function Answering(action As Action, act As Func(Of Boolean, Boolean), Optional yes As Boolean = False) As List(Of String)
        Dim messages As New List(Of String)
        Dim started As Date = Now, finished As Boolean = False
        Dim answer As New Timer With {.Interval = 100}, actor As New Timer With {.Interval = 100}
        AddHandler answer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If f.GetType().Name = "MessageBoxForm" AndAlso f.Visible Then
                        messages.Add(MessageText(f))
                        Dim y As Button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = "Yes")
                        If yes And y IsNot Nothing Then y.PerformClick() Else f.Close()
                    ElseIf TypeOf f Is dbaerr AndAlso f.Visible Then
                        messages.Add(CType(f, dbaerr).lbltext.Text)
                        CType(f, dbaerr).comok.PerformClick()
                    ElseIf TypeOf f Is dbalic AndAlso f.Visible Then
                        CType(f, dbalic).Command1.PerformClick() ' Accept
                    ElseIf TypeOf f Is dbashare AndAlso f.Visible AndAlso CType(f, dbashare).comok.Enabled Then
                        CType(f, dbashare).comok.PerformClick()
                    End If
                Next
            End Sub
        AddHandler actor.Tick,
            Sub()
                If finished Then Return
                finished = act((Now - started).TotalSeconds > 60)
            End Sub
        answer.Start() : actor.Start()
        Try
            action()
        Finally
            answer.Stop() : actor.Stop()
        End Try
        Return messages
    End Function

    ' Opens the Connect window as the Conn button of the main window does (a dialog), picks the DSN in its
    ' list, types the user and password and clicks Connect. When the click is done and the window is still
    ' open (the connection was refused), it is closed with Cancel. Gives the messages shown.
    Private Shared Function ConnectFromWindow(dsn As String, pwd As String) As List(Of String)
        Dim clicked As Boolean = False
        ' a Connect window that a start-up in this process left in the main window is closed first
        If Forms.dbaconnect2.Visible Then Forms.dbaconnect2.Close()
        Dim messages = Answering(
            Sub() Forms.dbamdi.database_connect(Nothing, False, False),
            Function(giveup)
                Dim c As dbaconnect2 = Application.OpenForms.OfType(Of dbaconnect2).FirstOrDefault(Function(x) x.Visible And x.Modal)
                If c Is Nothing Then Return False
                If clicked Or giveup Then
                    c.btncan.PerformClick()
                    Return True
                End If
                Assert.Contains(c.lvwall.Items.Cast(Of ListViewItem), Function(i) i.Text = dsn)
                c.lvrecent.SelectedItems.Clear() ' a click picks the one DSN alone
                For Each i As ListViewItem In c.lvwall.Items
                    i.Selected = (i.Text = dsn)
                Next
                Assert.Equal("d", c.lbltype.Text)
                c.txtuser.Text = "aqt"
                c.txtpwd.Text = pwd
                c.chkpass.Checked = False ' Advanced > No Password, which an earlier run may have left ticked
                c.btnsignon.PerformClick()
                clicked = True
                Return False
            End Function)
        Assert.True(clicked, "the Connect window did not open")
        Return messages
    End Function

    ' A click on Connect in the Connect window connects to the DSN
    ' picked there and opens its Database Explorer window, for MariaDB and PostgreSQL; the connection is
    ' kept in the recent list. A third connection is refused in the evaluation. The connections other
    ' tests hold are set aside meanwhile, as at a fresh start.
    <Fact>
    Public Sub ConnectClickConnectsAndOpensTheExplorer()
        Init()
        batchmode = False
        Dim others As List(Of AQTDatabase) = Databases.Databases.Cast(Of AQTDatabase).ToList()
        For Each d In others : Databases.Remove(d) : Next
        Dim mine As New List(Of AQTDatabase)
        Try
            For Each dsn In {"AQT_MARIADB", "AQT_POSTGRES"}
                Dim messages = ConnectFromWindow(dsn, "aqtpw")
                ' what the explorer reports as it fills its lists is its own job's
                For Each m In messages : Console.WriteLine("StartTests: " & dsn & ": " & m) : Next
                Assert.DoesNotContain(messages, Function(m) m.StartsWith("Signon"))
                Dim db As AQTDatabase = Databases.GetLastDB()
                Assert.NotNull(db)
                Assert.Equal(dsn, db.dsn_name)
                mine.Add(db)
                Dim tb As dbatab = Application.OpenForms.OfType(Of dbatab).FirstOrDefault(Function(x) x.db Is db)
                Assert.NotNull(tb)
                Assert.True(tb.Visible)
                Dim recent As DB_list_type = recentdbs(1)
                Assert.Equal(dsn, recent.dbs)
                Assert.Equal("aqt", recent.uid)
            Next
            Dim refused = ConnectFromWindow("AQT_MARIADB", "aqtpw")
            Assert.Contains(refused, Function(m) m.Contains("In the Evaluation version you can only sign onto 2 databases"))
            Assert.Equal(2, Databases.Databases.Count)
        Finally
            For Each tb In Application.OpenForms.OfType(Of dbatab).ToList()
                If mine.Contains(tb.db) Then tb.Close()
            Next
            For Each d In mine : Databases.Remove(d) : Next
            For Each d In others : Databases.Add(d) : Next
            batchmode = True
        End Try
    End Sub

    ' What a connection took from its profile: the server's name, MySQLType, PostgreSQLType, ODBC mode, the cfg
    ' and admin cfg files, the quotes around names, the casing of names, the date and time formats, the
    ' separator of a timestamp's date and time, and whether it has its database group.
    Private Shared Function Profile(db As AQTDatabase) As String
        Return String.Join(";", {db.dbms_name, CStr(db.MySQLType), CStr(db.PostgreSQLType), CStr(db.useodbc),
                                 IO.Path.GetFileName(db.inifile.Replace("\", "/")), IO.Path.GetFileName(db.adm_inifile.Replace("\", "/")),
                                 db.dbms_char_left, db.dbms_char_right, CStr(db.casenames), db.dformat, db.tformat, db.tsdelim,
                                 CStr(db.db_group IsNot Nothing)})
    End Function

    ' The AQTDatabase that a connection fills, from a real MariaDB and PostgreSQL server: the
    ' type flags, the name quoting, casing and formats of the profile in the cfg folder, not ODBC mode.
    <Fact>
    Public Sub ConnectionFillsTheDatabaseFromItsProfile()
        Init()
        batchmode = True
        Dim mariadb As AQTDatabase = Nothing, postgres As AQTDatabase = Nothing
        Try
            Assert.Equal("", do_connect("", "AQT_MARIADB", "aqt", "aqtpw", "", 0, Nothing))
            mariadb = Databases.GetLastDB()
            Assert.Equal("", do_connect("", "AQT_POSTGRES", "aqt", "aqtpw", "", 0, Nothing))
            postgres = Databases.GetLastDB()

            Assert.Equal("MariaDB;True;False;False;mariadb.cfg;mariadb_adm.cfg;`;`;3;yyyy-MM-dd;HH:mm:ss; ;True", Profile(mariadb))
            Assert.Equal("PostgreSQL;False;True;False;postgresql.cfg;postgresql_adm.cfg;"";"";2;yyyy-MM-dd;HH:mm:ss; ;True", Profile(postgres))
            Assert.Equal("ctid", postgres.rowid_name)
        Finally
            For Each db In {mariadb, postgres}
                If db IsNot Nothing Then db.dbobj.Disconnect() : Databases.Remove(db)
            Next
        End Try
    End Sub

    ' The start-up reads the temp folder through kernel32's GetTempPath (the stand-in in stubs/win32
    ' that AQT.exe.config maps it to), with the separator the program joins file names to.
    <Fact>
    Public Sub StartUpReadsTheTempFolderThroughGetTempPath()
        Init()
        Dim keep As String = Environment.GetEnvironmentVariable("TMPDIR"), keepdir As String = wintempdir
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtstart" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Try
            Environment.SetEnvironmentVariable("TMPDIR", dir)
            get_options()
            Assert.Equal(dir & "/", wintempdir)
        Finally
            Environment.SetEnvironmentVariable("TMPDIR", keep)
            wintempdir = keepdir ' the temp folder others write to, not the one deleted here
            IO.Directory.Delete(dir)
        End Try
    End Sub

    ' The repository's folder, from where this file was compiled.
    Private Shared Function RepoRoot(<Runtime.CompilerServices.CallerFilePath> Optional file As String = "") As String
        Return IO.Path.GetFullPath(IO.Path.Combine(IO.Path.GetDirectoryName(file), "..", ".."))
    End Function

    Private Shared Function FreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Return port
    End Function

    ' Starts the licence stand-in (stubs/LicenceService) on this machine with the current version given,
    ' and points the program at it: the activation proxy option, through which the program sends its
    ' calls to the service's address, names the stand-in's web port; the licence server option its TCP
    ' port. Gives the process, which the caller ends.
    Private Shared Function StartLicenceService(version As String) As Process
        Dim exe As String = IO.Path.Combine(RepoRoot(), "stubs", "LicenceService", "bin", "Debug", "net48", "LicenceService.exe")
        Assert.True(IO.File.Exists(exe), exe & " is not built")
        Dim http As Integer = FreePort(), tcp As Integer = FreePort()
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ --version " & version & " --http " & http & " --tcp " & tcp)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        Dim p As Process = Process.Start(psi)
        Dim line As String = p.StandardOutput.ReadLine() ' its line when it listens
        Assert.Contains("licence stand-in", line)
        opt.ActivationUseSSL.value = False
        opt.activation_proxy.value = "http://127.0.0.1:" & http
        opt.activation_proxy_credentials.value = ""
        opt.LicenseServer.value = "localhost:" & tcp
        Return p
    End Function

    Private Shared Sub StopLicenceService(p As Process)
        p.Kill()
        p.WaitForExit()
        opt.activation_proxy.value = ""
        opt.LicenseServer.value = ""
    End Sub

    ' Help > Check for Updates asks the licence service for the current version and shows the
    ' version the stand-in was started with, newer than this one.
    <Fact>
    Public Sub CheckForUpdatesShowsTheVersionOfTheService()
        Init()
        Dim svc As Process = StartLicenceService("10.9.9")
        Try
            Dim f As New dbaver
            Dim msg As String = "", current As String = ""
            Answering(Sub() f.ShowDialog(),
                      Function(giveup)
                          If Not f.Visible Then Return False
                          If Not f.btnok.Enabled And Not giveup Then Return False
                          msg = f.lblmsg.Text
                          current = f.txtcurr.Text
                          f.btnok.PerformClick()
                          Return True
                      End Function)
            Console.WriteLine("StartTests: version check: " & msg)
            Assert.Equal("AQT v10.9.9", current)
            Assert.StartsWith("A newer version of AQT is available", msg)
        Finally
            StopLicenceService(svc)
        End Try
    End Sub

    ' An activation sent to the licence service is refused by the stand-in, and the program
    ' reports it as failed; nothing is activated.
    <Fact>
    Public Sub ActivationIsRefused()
        Init()
        Dim svc As Process = StartLicenceService("10.9.9")
        Try
            Dim datain As New aqtservice.actin, dataout As aqtservice.actout = Nothing
            Dim r As String = Activation(True, "Test User", "AQT-TEST-KEY", "k", "tester", "", New aqtservice.aqtserv, datain, dataout, "")
            Assert.Equal("", r)
            Assert.NotNull(dataout)
            Assert.False(dataout.activated_ok)
            Dim msg As String = ActivationResponse(True, datain, dataout, "k", False)
            Assert.StartsWith("Activation failed for reason: Refused", msg)
            Assert.False(dataout.activated_ok)
        Finally
            StopLicenceService(svc)
        End Try
    End Sub

    ' The message that the start-up sends to the licence server named in the LicenseServer option
    ' is refused by the stand-in, and the program says so (with the enforcement "warn", it goes on).
    <Fact>
    Public Sub LicenceServerRefusesTheMessage()
        Init()
        Dim svc As Process = StartLicenceService("10.9.9")
        Dim keep As String = opt.LicenseEnforcement.value
        Try
            opt.LicenseEnforcement.value = "WW"
            Dim messages = Answering(Sub() Forms.dbamdi.ContactLicenseServer(), Function(giveup) True)
            Assert.Equal("License Server rejected your activation. AQT will continue to function normally", String.Join(vbLf, messages))
        Finally
            StopLicenceService(svc)
            opt.LicenseEnforcement.value = keep
        End Try
    End Sub

    ' xdotool on the test's display: its output, or "" when it finds nothing.
    Friend Shared Function Xdo(args As String) As String
        Dim psi As New ProcessStartInfo("xdotool", args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = True
        psi.RedirectStandardError = True
        Using p As Process = Process.Start(psi)
            Dim out As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit(10000)
            Return out.Trim()
        End Using
    End Function

    ' The first shown window whose name matches (a regular expression), waiting up to 60 seconds; "" if none.
    Friend Shared Function WaitWindow(name As String, Optional seconds As Integer = 60) As String
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Dim found As String = Xdo("search --onlyvisible --name """ & name & """")
            If found <> "" Then Return found.Split(ChrW(10))(0)
            Threading.Thread.Sleep(500)
        Loop While Now < until
        Return ""
    End Function

    ' A click at a point of a window given as fractions of its size (the designer's place of a button
    ' over the designer's size of its window, which Mono scales as a whole).
    Friend Shared Sub ClickAt(window As String, x As Double, y As Double)
        Dim geometry As String = Xdo("getwindowgeometry --shell " & window)
        Dim w As Integer = CInt(geometry.Split(ChrW(10)).First(Function(l) l.StartsWith("WIDTH=")).Substring(6))
        Dim h As Integer = CInt(geometry.Split(ChrW(10)).First(Function(l) l.StartsWith("HEIGHT=")).Substring(7))
        Xdo("mousemove --window " & window & " " & CInt(w * x) & " " & CInt(h * y) & " click 1")
    End Sub

    ' The program's first start, as a user starts it (AQT.exe in a process of its own, with a home
    ' folder of its own, so no settings yet): the licence agreement, then on Accept the evaluation notice
    ' (a day of the 30: the evaluation keeps its first day in the temp folder too, where an earlier day's
    ' run on this machine left it), then on OK the main window with its Connect window, in the evaluation
    ' version. The first start is recorded in the settings. The program runs from a copy of its folder,
    ' since the first start moves the profiles into a cfg folder.
    <Fact>
    Public Sub StartUpShowsTheLicenceThenTheConnectWindow()
        Dim root As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtstart" & Guid.NewGuid().ToString("N"))
        Dim prog As String = IO.Path.Combine(root, "prog"), home As String = IO.Path.Combine(root, "home")
        IO.Directory.CreateDirectory(prog)
        IO.Directory.CreateDirectory(home)
        For Each f In IO.Directory.GetFiles(Global.AQT.My.MyProject.Application.Info.DirectoryPath)
            IO.File.Copy(f, IO.Path.Combine(prog, IO.Path.GetFileName(f)))
        Next
        Dim psi As New ProcessStartInfo("mono", """" & IO.Path.Combine(prog, "AQT.exe") & """")
        psi.UseShellExecute = False
        psi.WorkingDirectory = prog
        psi.EnvironmentVariables("HOME") = home
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim p As Process = Process.Start(psi)
        Try
            Dim licence As String = WaitWindow("^License Agreement$")
            Assert.NotEqual("", licence)
            Threading.Thread.Sleep(2000)
            ClickAt(licence, (118 + 97 / 2) / 506, (435 + 33 / 2) / 480) ' Accept
            Dim welcome As String = WaitWindow("^Welcome$")
            Assert.NotEqual("", welcome)
            Assert.NotEqual("", WaitWindow("^day ([1-9]|[12][0-9]|30) of 30$", 10))
            For i = 1 To 10 ' OK, once the window takes clicks
                Threading.Thread.Sleep(2000)
                ClickAt(welcome, (635 + 136 / 2) / 776, (345 + 25 / 2) / 415)
                If WaitWindow("^Welcome$", 1) = "" Then Exit For
            Next
            Assert.Equal("", WaitWindow("^Welcome$", 1))
            Assert.NotEqual("", WaitWindow("^Connect to a Database$"))
            Assert.NotEqual("", WaitWindow("Evaluation Version$", 10))
            Assert.False(p.HasExited)
            Dim settings As String = String.Join("", IO.Directory.GetFiles(IO.Path.Combine(home, ".mono", "registry"), "values.xml", IO.SearchOption.AllDirectories).Select(Function(f) IO.File.ReadAllText(f)))
            Assert.Contains("name=""LastDate""", settings)
        Finally
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
            IO.Directory.Delete(root, True)
        End Try
    End Sub

    ' A batch script (as "AQT sqlfile logfile" runs it) connects with --aqt connect, sets the
    ' output with --aqt export, and its query's rows land in the file, read back from it.
    <Fact>
    Public Sub BatchScriptConnectsAndExportsAQuery()
        Init()
        batchmode = True
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtbatch" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim script As String = IO.Path.Combine(dir, "job.sql"), out As String = IO.Path.Combine(dir, "fruit.csv")
        Dim keeplog As String = batchlog
        Dim before As List(Of AQTDatabase) = Databases.Databases.Cast(Of AQTDatabase).ToList()
        Try
            batchlog = IO.Path.Combine(dir, "job.log")
            IO.File.WriteAllText(script,
                "--aqt connect,dbs=AQT_MARIADB,user=aqt,pwd=aqtpw" & vbLf &
                "--aqt export,file=" & out & ",type=csv" & vbLf &
                "select 1 as n, 'apple' as fruit union all select 2, 'pear';" & vbLf)
            Dim eo As New export_options_type(False)
            eo.GetSavedOptions(False)
            Dim ok As Boolean = process_batch_file(Nothing, script, ";", 1, eo, False)
            Dim log As String = If(IO.File.Exists(batchlog), IO.File.ReadAllText(batchlog), "")
            Assert.True(IO.File.Exists(out), "no export file; log:" & vbLf & log)
            Dim lines As String() = IO.File.ReadAllLines(out).Where(Function(l) l.Trim() <> "").ToArray()
            Assert.Contains(lines, Function(l) l.Contains("1") And l.Contains("apple"))
            Assert.Contains(lines, Function(l) l.Contains("2") And l.Contains("pear"))
            Assert.True(ok, log)
        Finally
            For Each db In Databases.Databases.Cast(Of AQTDatabase).ToList()
                If Not before.Contains(db) Then db.dbobj.Disconnect() : Databases.Remove(db)
            Next
            batchlog = keeplog
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

End Class
