' The start-up's command-line forms, connecting from the Connect window and registration, each as a user
' gives it: AQT.exe with its arguments in a process of its own, or the window opened as its menu opens it.
Public Class CommandLineTests

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' The program started once in this process as StartTests starts it, its licence agreement accepted as a
    ' user accepts it (a run of AQT.exe in this home then starts behind it).
    Private Shared Sub Started()
        Dim first As Boolean = Not Forms.dbamdi.Visible
        StartTests.Init()
        If first Then Threading.Thread.Sleep(4000) ' Mono writes the settings a few seconds after they change
    End Sub

    ' AQT.exe run with these arguments (each one word of the command line) from folder dir; gives its exit
    ' code and its output.
    Private Shared Function RunAQT(dir As String, ParamArray args() As String) As Tuple(Of Integer, String)
        Dim psi As New ProcessStartInfo("mono", """" & IO.Path.Combine(dir, "AQT.exe") & """ " & String.Join(" ", args))
        psi.UseShellExecute = False
        psi.WorkingDirectory = dir
        psi.RedirectStandardOutput = True
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p As Process = Process.Start(psi)
            Dim out As String = p.StandardOutput.ReadToEnd()
            Assert.True(p.WaitForExit(120000), "AQT.exe did not end")
            Return Tuple.Create(p.ExitCode, out)
        End Using
    End Function

    Private Shared Function AppDir() As String
        Return Global.AQT.My.MyProject.Application.Info.DirectoryPath
    End Function

    ' A one-shot command (AQT -cmd,command=...,sync=Y) runs the command (a script that takes a moment, then
    ' makes a file), waits for it, says it was processed and ends with exit code 0, without opening a window;
    ' a command it does not know ends with its message and exit code 12.
    <Fact>
    Public Sub OneShotCommandRunsTheCommandAndEnds()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "fcmd" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Try
            IO.File.WriteAllText(IO.Path.Combine(dir, "make.sh"), "sleep 1; touch " & IO.Path.Combine(dir, "made") & vbLf)
            Dim r = RunAQT(AppDir(), "-cmd,command=sh", IO.Path.Combine(dir, "make.sh") & ",sync=Y")
            Assert.True(IO.File.Exists(IO.Path.Combine(dir, "made")), r.Item2)
            Assert.Equal("Command Processed OK", r.Item2.Trim())
            Assert.Equal(0, r.Item1)
            Dim unknown = RunAQT(AppDir(), "-nosuchcommand")
            Assert.StartsWith("Function NOSUCHCOMMAND not found", unknown.Item2.Trim())
            Assert.Equal(12, unknown.Item1)
        Finally
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Batch mode in its name=value form (AQT sqlfile=...,logfile=...,jobdir=...): the script includes a
    ' script that connects and fills a table, sets the output to a file, gives the query's parameter marker
    ' its value with --aqt parms, logs the loader's own message for a load of a missing file, and after
    ' --aqt options,stoponerror=yes stops at the first failing statement; the log lands in the job folder's
    ' logs folder.
    <Fact>
    Public Sub NamedBatchRunIncludesSetsParametersAndStopsOnError()
        Started()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "fbatch" & Guid.NewGuid().ToString("N"))
        Dim table As String = "f" & Guid.NewGuid().ToString("N").Substring(0, 8)
        IO.Directory.CreateDirectory(dir)
        Try
            IO.File.WriteAllText(IO.Path.Combine(dir, "fill.sql"),
                "--aqt connect,dbs=AQT_MARIADB,user=aqt,pwd=aqtpw" & vbLf &
                "create table " & table & " (n int, fruit varchar(20));" & vbLf &
                "insert into " & table & " values (1,'apple'),(2,'pear'),(3,'pear');" & vbLf)
            IO.File.WriteAllText(IO.Path.Combine(dir, "job.sql"),
                "--aqt include,file=fill.sql" & vbLf &
                "--aqt export,file=" & IO.Path.Combine(dir, "pears.csv") & ",type=csv" & vbLf &
                "--aqt parms,parmno=1,value=pear" & vbLf &
                "select n, fruit from " & table & " where fruit = ? order by n;" & vbLf &
                "--aqt load,dbs=AQT_MARIADB,tab=" & table & ",source=file,filename=" & IO.Path.Combine(dir, "none.csv") & ",fileheader=y,delim=comma" & vbLf &
                "drop table " & table & ";" & vbLf &
                "--aqt options,stoponerror=yes" & vbLf &
                "select * from " & table & ";" & vbLf &
                "--aqt writemsg,msg=not reached" & vbLf)
            Dim r = RunAQT(AppDir(), "sqlfile=job.sql,logfile=job.log,jobdir=" & dir)
            Dim log As String = IO.File.ReadAllText(IO.Path.Combine(dir, "logs", "job.log"))
            Assert.Equal({"""n"",""fruit""", "2,""pear""", "3,""pear"""}, IO.File.ReadAllLines(IO.Path.Combine(dir, "pears.csv")))
            Assert.Contains("Processing file: " & dir, log)
            Assert.Contains("File " & IO.Path.Combine(dir, "none.csv") & " does not exist", log)
            Assert.DoesNotContain("not reached", log)
            Assert.NotEqual(0, r.Item1)
        Finally
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Batch mode in its positional form (AQT sqlfile logfile noappend): --aqt load loads a CSV file into a
    ' table, whose rows the script then exports; the log starts anew.
    <Fact>
    Public Sub PositionalBatchRunLoadsAFileIntoATable()
        Started()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "fload" & Guid.NewGuid().ToString("N"))
        Dim table As String = "f" & Guid.NewGuid().ToString("N").Substring(0, 8)
        IO.Directory.CreateDirectory(dir)
        Try
            IO.File.WriteAllText(IO.Path.Combine(dir, "fruit.csv"), "n,fruit" & vbLf & "1,apple" & vbLf & "2,pear" & vbLf)
            IO.File.WriteAllText(IO.Path.Combine(dir, "job.log"), "an earlier run" & vbLf)
            IO.File.WriteAllText(IO.Path.Combine(dir, "job.sql"),
                "--aqt connect,dbs=AQT_MARIADB,user=aqt,pwd=aqtpw" & vbLf &
                "create table " & table & " (n int, fruit varchar(20));" & vbLf &
                "--aqt load,dbs=AQT_MARIADB,tab=" & table & ",source=file,filename=" & IO.Path.Combine(dir, "fruit.csv") & ",fileheader=y,delim=comma" & vbLf &
                "--aqt export,file=" & IO.Path.Combine(dir, "loaded.csv") & ",type=csv" & vbLf &
                "select n, fruit from " & table & " order by n;" & vbLf &
                "drop table " & table & ";" & vbLf)
            Dim r = RunAQT(AppDir(), IO.Path.Combine(dir, "job.sql"), IO.Path.Combine(dir, "job.log"), "noappend")
            Dim log As String = IO.File.ReadAllText(IO.Path.Combine(dir, "job.log"))
            Assert.Equal({"""n"",""fruit""", "1,""apple""", "2,""pear"""}, IO.File.ReadAllLines(IO.Path.Combine(dir, "loaded.csv")))
            Assert.DoesNotContain("an earlier run", log)
            Assert.Equal(0, r.Item1)
        Finally
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' The first shown window whose name matches (a regular expression) and that was not among those shown
    ' before (the windows this process shows), waiting up to 60 seconds; "" if none.
    Private Shared Function NewWindow(name As String, before As String(), Optional seconds As Integer = 60) As String
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Dim found = StartTests.Xdo("search --onlyvisible --name """ & name & """").Split(ChrW(10)).Where(Function(w) w <> "" And Not before.Contains(w))
            If found.Any() Then Return found.First()
            Threading.Thread.Sleep(500)
        Loop While Now < until
        Return ""
    End Function

    ' Clicks a point of window (as StartTests.ClickAt) until it is gone, once it takes clicks.
    Private Shared Sub ClickUntilGone(window As String, name As String, before As String(), x As Double, y As Double)
        For i = 1 To 10
            Threading.Thread.Sleep(2000)
            StartTests.Xdo("windowraise " & window) ' above the windows this process shows
            StartTests.ClickAt(window, x, y)
            If NewWindow(name, before, 1) = "" Then Exit For
        Next
    End Sub

    ' AQT -e file: after the licence agreement and the evaluation notice, the file opens in a SQL window under
    ' its own name. The program runs from a copy of its folder with a home of its own, as at a first start.
    <Fact>
    Public Sub FileGivenWithEOpensInASqlWindowUnderItsName()
        Dim root As String = IO.Path.Combine(IO.Path.GetTempPath(), "fopen" & Guid.NewGuid().ToString("N"))
        Dim prog As String = IO.Path.Combine(root, "prog"), home As String = IO.Path.Combine(root, "home")
        IO.Directory.CreateDirectory(prog)
        IO.Directory.CreateDirectory(home)
        For Each f In IO.Directory.GetFiles(AppDir())
            IO.File.Copy(f, IO.Path.Combine(prog, IO.Path.GetFileName(f)))
        Next
        IO.File.WriteAllText(IO.Path.Combine(prog, "fruitquery.sql"), "select 42 as answer;")
        Dim before As String() = StartTests.Xdo("search --onlyvisible --name .").Split(ChrW(10))
        Dim psi As New ProcessStartInfo("mono", """" & IO.Path.Combine(prog, "AQT.exe") & """ -e fruitquery.sql")
        psi.UseShellExecute = False
        psi.WorkingDirectory = prog
        psi.EnvironmentVariables("HOME") = home
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim p As Process = Process.Start(psi)
        Try
            Dim licence As String = NewWindow("^License Agreement$", before)
            Assert.True(licence <> "", "no licence agreement")
            ClickUntilGone(licence, "^License Agreement$", before, (118 + 97 / 2) / 506, (435 + 33 / 2) / 480) ' Accept
            Dim welcome As String = NewWindow("^Welcome$", before)
            Assert.True(welcome <> "", "no evaluation notice")
            ClickUntilGone(welcome, "^Welcome$", before, (635 + 136 / 2) / 776, (345 + 25 / 2) / 415) ' OK
            Assert.True(NewWindow("Run SQL - fruitquery", before) <> "", "no SQL window named after the file")
        Finally
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
            IO.Directory.Delete(root, True)
        End Try
    End Sub

    ' Opens form T as the menu click does (a dialog), and once it is shown calls act on it, then closes
    ' it with close; the message boxes on the way are answered OK. Gives the messages shown; what act
    ' asserted fails the test.
    Private Shared Function InDialog(Of T As Form)(open As Action, act As Action(Of T), close As Action(Of T), Optional yes As Boolean = False) As List(Of String)
        Dim done As Boolean = False, quiet As Integer = 0
        Dim failed As Exception = Nothing
        Dim messages = StartTests.Answering(open,
            Function(giveup)
                Dim f As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                If f Is Nothing Then Return giveup
                ' not while a box that its Load shows (a recent password that fails to decrypt) holds the Load up
                quiet = If(Application.OpenForms.Cast(Of Form).Any(Function(x) x.Visible AndAlso x.GetType().Name = "MessageBoxForm"), 0, quiet + 1)
                If quiet < 2 And Not giveup Then Return False
                Try
                    If Not done And Not giveup Then act(f)
                Catch ex As Exception
                    failed = ex
                End Try
                done = True
                close(f)
                Return giveup OrElse Not f.Visible ' (shown again, it is closed again on the next tick)
            End Function, yes)
        If failed IsNot Nothing Then Throw failed
        Assert.True(done, GetType(T).Name & " did not open")
        Return messages
    End Function

    ' Help > How to Pay and Register: a key that was not made for the name typed is refused and nothing
    ' is registered; the copy stays an evaluation.
    <Fact>
    Public Sub RegistrationRefusesAKeyNotMadeForTheName()
        Started()
        Dim keep As String = regtype
        Dim messages = InDialog(Of dbareg)(Sub() Forms.dbamdi.mnereg_Click(Nothing, EventArgs.Empty),
            Sub(f)
                f.txtregname.Text = "Test User"
                f.txtregkey.Text = "12345-67890-12345-67890"
                f.comkey.PerformClick()
            End Sub,
            Sub(f) f.comreg.PerformClick())
        Assert.Contains(messages, Function(m) m.StartsWith("Registration key incorrect"))
        Assert.Equal(keep, regtype)
        Assert.NotEqual("R", regtype)
    End Sub

    ' Help > About shows the program's version and the file it runs from.
    <Fact>
    Public Sub AboutShowsTheVersionAndTheProgramFile()
        Started()
        Dim version As String = "", file As String = ""
        InDialog(Of dbaabout)(Sub() Forms.dbamdi.menab_Click(Nothing, EventArgs.Empty),
            Sub(f)
                version = f.lblversion.Text
                file = f.lblfile.Text
            End Sub,
            Sub(f) f.cmdOK.PerformClick())
        Assert.StartsWith(AQT_Version() & " (", version)
        Assert.Equal(Application.ExecutablePath, file)
    End Sub

    ' A label of the Connect window clicked as a user clicks it.
    Private Shared Sub ClickLabel(l As Label)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, {EventArgs.Empty})
    End Sub

    ' Opens the Connect window as the Conn button does (a dialog), lets act work in it (act clicks what it
    ' needs), and closes it with Cancel if it is still open; the messages shown on the way go to the test's
    ' output and are given back.
    Private Shared Function InConnectWindow(act As Action(Of dbaconnect2), Optional yes As Boolean = False) As List(Of String)
        batchmode = False
        If Forms.dbaconnect2.Visible Then Forms.dbaconnect2.Close()
        Try
            ' Advanced > No Password unticked, as StartTests.ConnectFromWindow does (an earlier run may have left it
            ' ticked); Cancel clicked again when the first only left the connection-string panel
            Dim messages = InDialog(Of dbaconnect2)(Sub() Forms.dbamdi.database_connect(Nothing, False, False),
                                                    Sub(c)
                                                        c.chkpass.Checked = False
                                                        act(c)
                                                    End Sub,
                                                    Sub(c)
                                                        If c.Visible Then c.btncan.PerformClick()
                                                        If c.Visible Then c.btncan.PerformClick()
                                                    End Sub, yes)
            For Each m In messages : Console.WriteLine("CommandLineTests: " & m) : Next
            Return messages
        Finally
            batchmode = True
        End Try
    End Function

    ' Runs body with the connections other tests hold set aside (the evaluation allows two), as at a fresh
    ' start; the connections body made, with their explorer windows, are closed after it.
    Private Shared Sub Alone(body As Action)
        Started()
        Dim others As List(Of AQTDatabase) = Databases.Databases.Cast(Of AQTDatabase).ToList()
        For Each d In others : Databases.Remove(d) : Next
        Try
            body()
        Finally
            For Each db In Databases.Databases.Cast(Of AQTDatabase).ToList()
                For Each tb In Application.OpenForms.OfType(Of dbatab).ToList()
                    If tb.db Is db Then tb.Close()
                Next
                If Databases.Databases.Cast(Of AQTDatabase).Contains(db) Then db.dbobj.Disconnect() : Databases.Remove(db)
            Next
            For Each d In others : Databases.Add(d) : Next
        End Try
    End Sub

    ' A value the connection reads with a query, as the program reads one.
    Private Shared Function Value(db As AQTDatabase, sql As String) As String
        disp_colinfo_array_new(db, sql, Nothing, Nothing, True, "", "", "", Nothing, Nothing, -1, "", False)
        Return query_results(1, 1)
    End Function

    ' The item of a list of the Connect window with this text, picked alone as a click picks it.
    Private Shared Sub Pick(c As dbaconnect2, list As ListView, text As String)
        c.lvrecent.SelectedItems.Clear()
        c.lvwall.SelectedItems.Clear()
        Dim item As ListViewItem = list.Items.Cast(Of ListViewItem).First(Function(i) i.Text.StartsWith(text))
        item.Selected = True
    End Sub

    ' Connect window > Advanced > Direct Connect: a connection string typed there connects to the database
    ' it names and opens its explorer, and is kept in the recent list (a data source picked after it is still
    ' connected to as one), where Remove item from Recent takes it out again.
    <Fact>
    Public Sub ConnectionStringTypedInTheConnectWindowConnectsAndIsKeptInTheRecentList()
        Dim conn As String = "Driver={MariaDB Unicode};Server=localhost;Database=aqttest;UID=aqt;PWD=aqtpw;"
        Alone(
            Sub()
                InConnectWindow(
                    Sub(c)
                        ClickLabel(c.lblconn)
                        c.txtconn.Text = conn
                        c.btnsignon.PerformClick()
                    End Sub)
                Dim db As AQTDatabase = Databases.GetLastDB()
                Assert.NotNull(db)
                Assert.Equal("MariaDB Unicode", db.Name) ' named after the driver in braces
                Assert.Equal("aqttest", Value(db, "select database()"))
                Assert.Contains(Application.OpenForms.OfType(Of dbatab), Function(t) t.db Is db)
                Dim recent As DB_list_type = recentdbs(1)
                Assert.Equal(conn, recent.connect_string)
                InConnectWindow(
                    Sub(c)
                        Pick(c, c.lvwall, "AQT_MARIADB") ' after the string's entry, shown first, a data source is one
                        Assert.Equal("d", c.lbltype.Text)
                        Pick(c, c.lvrecent, "MariaDB Unicode")
                        ClickLabel(c.lblrecdel)
                    End Sub, yes:=True)
                Assert.DoesNotContain(recentdbs.Cast(Of DB_list_type), Function(r) r.connect_string = conn)
            End Sub)
    End Sub

    ' The MySQL wizard of the Connect window (shown where a driver named MySQL is installed; MariaDB's
    ' driver serves it here): host, database, port, user and password typed there connect to that database.
    <Fact>
    Public Sub MySqlWizardConnectsToTheDatabaseTyped()
        Alone(
            Sub()
                InConnectWindow(
                    Sub(c)
                        ClickLabel(c.lblmysql)
                        c.cmbmysql.Text = "MariaDB Unicode"
                        c.txtmysqlhost.Text = "localhost"
                        c.txtmysqldbs.Text = "aqttest"
                        c.txtuser.Text = "aqt"
                        c.txtpwd.Text = "aqtpw"
                        c.btnsignon.PerformClick()
                    End Sub)
                Dim db As AQTDatabase = Databases.GetLastDB()
                Assert.NotNull(db)
                Assert.Equal("localhost-aqttest", db.Name)
                Assert.Equal("aqttest", Value(db, "select database()"))
            End Sub)
    End Sub

    ' A data source picked with user and password connects and is kept in the recent list; File > Reconnect
    ' of its explorer opens a new session, File > Close connection ends it; from the recent list it connects
    ' again with the saved password;
    ' Delete selected Datasource asks to delete it as the user data source it is (as Add new Datasource writes it) and
    ' removes it from the user's odbc.ini, and Purge recent list then drops its recent entry.
    <Fact>
    Public Sub DataSourceConnectsReconnectsAndOnceDeletedIsPurgedFromTheRecentList()
        Dim dsn As String = "AQT_F_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.Equal(1, aqtdbinterface.ODBC.SQLConfigDataSource(IntPtr.Zero, aqtdbinterface.ODBC.ODBC_ADD_DSN, "MariaDB Unicode",
                                                                "DSN=" & dsn & ";Server=localhost;Database=aqttest;Port=3306"))
        Try
            Alone(
                Sub()
                    InConnectWindow(
                        Sub(c)
                            Pick(c, c.lvwall, dsn)
                            c.txtuser.Text = "aqt"
                            c.txtpwd.Text = "aqtpw"
                            c.chkpass.Checked = False
                            c.btnsignon.PerformClick()
                        End Sub)
                    Dim db As AQTDatabase = Databases.GetLastDB()
                    Assert.NotNull(db)
                    Assert.Equal(dsn, db.dsn_name)
                    Dim session As String = Value(db, "select connection_id()")
                    Dim tb As dbatab = Application.OpenForms.OfType(Of dbatab).First(Function(t) t.db Is db)
                    tb.menreconn.PerformClick()
                    Assert.Equal("Signon to " & db.Name & " successful", tb.ToolStripStatusLabel1.Text)
                    Assert.NotEqual(session, Value(db, "select connection_id()"))
                    tb.menexit.PerformClick() ' File > Close connection
                    Assert.DoesNotContain(db, Databases.Databases.Cast(Of AQTDatabase))

                    InConnectWindow(
                        Sub(c)
                            Pick(c, c.lvrecent, dsn)
                            c.btnsignon.PerformClick()
                        End Sub)
                    Assert.Equal(dsn, Databases.GetLastDB().dsn_name)

                    Dim messages = InConnectWindow(
                        Sub(c)
                            Pick(c, c.lvwall, dsn)
                            ClickLabel(c.lbldeldb) ' its question answered Yes
                            Assert.DoesNotContain(c.lvwall.Items.Cast(Of ListViewItem), Function(i) i.Text = dsn)
                            Pick(c, c.lvrecent, dsn)
                            ClickLabel(c.lblpurge)
                        End Sub, yes:=True)
                    Assert.Contains("Delete User-Datasource " & dsn & "?", messages)
                    Assert.False(aqtdbinterface.ODBC.DataSourceInIni(dsn, False))
                    Assert.Contains("Purged 1 entries", messages)
                    Assert.DoesNotContain(recentdbs.Cast(Of DB_list_type), Function(r) r.dbs = dsn)
                End Sub)
        Finally
            aqtdbinterface.ODBC.SQLConfigDataSource(IntPtr.Zero, aqtdbinterface.ODBC.ODBC_REMOVE_DSN, "MariaDB Unicode", "DSN=" & dsn)
        End Try
    End Sub

    ' Connect window, two data sources picked together with Advanced > Set pwd when select dbs ticked: each connects
    ' with the user, password and database of its own recent entry.
    <Fact>
    Public Sub DataSourcesPickedTogetherEachUseTheirOwnRecentEntry()
        Alone(
            Sub()
                Dim keep As Collection = recentdbs
                recentdbs = New Collection
                For Each d In {"AQT_MARIADB", "AQT_POSTGRES"}
                    Dim r As New DB_list_type With {.dbs = d, .uid = "aqt", .pwd = do_enc("aqtpw", 2), .database = If(d = "AQT_POSTGRES", "postgres", ""),
                                                    .Desc = "", .connect_string = "", .driver = "", .entrytype = "d", .key = GetUniqueId()}
                    recentdbs.Add(r, r.key)
                Next
                Try
                    InConnectWindow(
                        Sub(c)
                            c.chksetpwd.Checked = True
                            Pick(c, c.lvwall, "AQT_MARIADB")
                            c.lvwall.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "AQT_POSTGRES").Selected = True
                            c.btnsignon.PerformClick()
                        End Sub)
                Finally
                    recentdbs = keep
                End Try
                Dim dbs = Databases.Databases.Cast(Of AQTDatabase).ToList()
                Assert.Equal("aqttest", Value(dbs.Single(Function(d) d.Name = "AQT_MARIADB"), "select database()"))
                Assert.Equal("postgres", Value(dbs.Single(Function(d) d.Name = "AQT_POSTGRES"), "select current_database()"))
            End Sub)
    End Sub

    ' Connect window, a filter typed with "-" in front: the data sources whose names hold the rest are hidden, and
    ' the box keeps the filter as typed.
    <Fact>
    Public Sub FilterTypedWithMinusHidesTheMatchingDataSources()
        Started()
        Dim typed As String = "", shown As New List(Of String)
        InConnectWindow(
            Sub(c)
                c.txtfilter.Text = "-AQT_MARIADB"
                typed = c.txtfilter.Text
                shown = c.lvwall.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToList()
                c.txtfilter.Text = "" ' the filter is kept for the next start
            End Sub)
        Assert.Equal("-AQT_MARIADB", typed)
        Assert.DoesNotContain("AQT_MARIADB", shown)
        Assert.Contains("AQT_POSTGRES", shown)
    End Sub

    ' The SQL Server wizard (MariaDB's driver serves it here) with Trusted Connection unticked: the user and password
    ' typed connect to the database typed.
    <Fact>
    Public Sub SqlServerWizardWithALoginConnectsToTheDatabaseTyped()
        Alone(
            Sub()
                InConnectWindow(
                    Sub(c)
                        ClickLabel(c.lblsqlserver)
                        c.cmbsqlserver.Text = "MariaDB Unicode"
                        c.txtsqlmach.Text = "localhost"
                        c.txtsqldbs.Text = "aqttest"
                        c.chksqltrust.Checked = False
                        c.txtuser.Text = "aqt"
                        c.txtpwd.Text = "aqtpw"
                        c.btnsignon.PerformClick()
                    End Sub)
                Dim db As AQTDatabase = Databases.GetLastDB()
                Assert.NotNull(db)
                Assert.Equal("aqttest", Value(db, "select database()"))
            End Sub)
    End Sub

End Class
