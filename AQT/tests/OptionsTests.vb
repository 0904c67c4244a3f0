' The options job: options saved through the registry and read back at the next start, with aqtoptions.txt beside
' the program overriding the saved value; the Run SQL page of the Options window, as the SQL window opens it.
Public Class OptionsTests

    <Fact>
    Public Sub SavedOptionIsReadBackAndTheOptionsFileOverridesIt()
        init_Options()
        Dim maxrows As Object = opt.maxrows.value, timeout As Object = opt.timeout.value ' as saved, to save back
        opt.maxrows.value = 77
        opt.timeout.value = 45
        opt.SaveOptions()

        Dim optfile As String = System.IO.Path.Combine(Global.AQT.My.MyProject.Application.Info.DirectoryPath, "aqtoptions.txt")
        System.IO.File.WriteAllText(optfile, "timeout=12" & vbCrLf)
        Try
            init_Options()
            Assert.Equal(77, CInt(opt.maxrows.value))
            Assert.Equal(12, CInt(opt.timeout.value))
        Finally
            System.IO.File.Delete(optfile)
            opt.maxrows.value = maxrows : opt.maxrows.SaveValue(OPTIONS)
            opt.timeout.value = timeout : opt.timeout.SaveValue(OPTIONS)
        End Try
    End Sub

    ' The SQL window's Options menu opens the Options window on its Run SQL page; the settings changed there and
    ' saved with OK are read back from the settings, and the SQL window acts on them: the statement delimiter
    ' splits the current statement, a failing statement shows its error in a box, an update of more rows than
    ' Safe Update Mode allows is rolled back, an update in transaction mode is reported with its rows, and
    ' clearing changed SQL asks to save it first. Get more rows stays off in the evaluation (its row limit).
    <Fact>
    Public Sub RunSqlSettingsChangedInTheOptionsWindowTakeEffectInTheSqlWindow()
        Dim db As AQTDatabase = Nothing
        StartTests.Answering(Sub() db = SqlTests.Connect(), Function(giveup) True)
        Dim names As String() = {"semidelim", "MsgOnError", "safemode", "safenum", "enforce_safemode", "prompt_tran", "SQLAlwaysPromptForSave"}
        Dim kept As List(Of String) = names.Select(Function(n) opt.get_option_from_name(n).valueS).ToList()
        batchmode = False
        Dim f As dbasql = Global.AQT.My.MyProject.Forms.dbamdi.getsqlform(True, True)
        f.setvars("", db)
        Dim t As String = "o" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.Equal("", db.dbobj.Execute("create table " & t & " (id int, name varchar(10))"))
        Assert.Equal("", db.dbobj.Execute("insert into " & t & " values (1, 'one'), (2, 'two'), (3, 'three')"))
        Try
            Dim page As String = "", more As Boolean = True
            StartTests.Answering(Sub() f.menopts.PerformClick(),
                Function(giveup)
                    Dim o As dbaoptions = Application.OpenForms.OfType(Of dbaoptions).FirstOrDefault(Function(x) x.Visible And x.Modal)
                    If o Is Nothing Then Return giveup
                    page = o.lblcaption.Text
                    o.cmbdelim.Text = "/"
                    o.chksqlerr.Checked = True
                    o.chksafe.Checked = True
                    o.txtsafe.Text = "2"
                    o._optsafeo_1.Checked = True ' Rollback change
                    o.chktran.Checked = True
                    o.chkalwayssave.Checked = True
                    more = o._chkmorerows_0.Enabled
                    o.comsave.PerformClick()
                    Return True
                End Function)
            Assert.Equal("Run SQL", page)
            Assert.False(more) ' Get more rows cannot be ticked in the evaluation
            Dim saved As New AQTGlobalOptions(OPTIONS)
            saved.LoadOptions()
            Assert.Equal({"/", "Y", "Y", "2", "Y", "Y", "Y"}, names.Select(Function(n) saved.get_option_from_name(n).valueS).ToArray())

            f.setvars("select 1 as a" & vbCrLf & "/" & vbCrLf & "select 2 as b" & vbCrLf & "/", db) ' a "/" stands on its own line
            f.ec.GoTo(3)
            f.menrunc.PerformClick()
            StartTests.Answering(Sub() f.comrunnew.PerformClick(), Function(giveup) True)
            Assert.Equal("2", SqlTests.Results())

            f.setvars("select * from no_such_table_" & t, db)
            Assert.Contains(StartTests.Answering(Sub() f.menrunall.PerformClick(), Function(giveup) True), Function(m) m.Contains("no_such_table_" & t))

            f.setvars("update " & t & " set name = 'x'", db)
            Assert.Contains(StartTests.Answering(Sub() f.menrunall.PerformClick(), Function(giveup) True), Function(m) m.Contains("Your change will be rolled back"))
            f.setvars("select name from " & t & " order by id", db)
            StartTests.Answering(Sub() f.menrunall.PerformClick(), Function(giveup) True)
            Assert.Equal("one;two;three", SqlTests.Results())

            StartTests.Answering(Sub() f.menbegin.PerformClick(), Function(giveup) True)
            f.setvars("update " & t & " set name = 'x' where id = 1", db)
            Assert.Contains("You have 1 database update (involving 1 row)." & vbCrLf & "Select Transaction->Commit or Rollback.",
                            StartTests.Answering(Sub() f.menrunall.PerformClick(), Function(giveup) True))
            StartTests.Answering(Sub() f.menroll.PerformClick(), Function(giveup) True)

            f.setvars("", db)
            f.ec.SelectedText = "select 5" ' typed
            Assert.Single(StartTests.Answering(Sub() f.menclear.PerformClick(), Function(giveup) True), Function(m) m.StartsWith("Save changes to your SQL?"))
            Assert.Equal("select 5", f.ec.Text) ' the box closed as Cancel
        Finally
            For i = 0 To names.Length - 1
                opt.get_option_from_name(names(i)).valueS = kept(i) : opt.get_option_from_name(names(i)).SaveValue(OPTIONS)
            Next
            db.dbobj.Execute("drop table " & t)
            batchmode = True : f.Close()
        End Try
    End Sub

    ' The main window's Options menu opens the Options window on its General page; Auto Commit unticked on its
    ' Technical page and saved with OK, a new connection starts in transaction mode, and an insert run in its
    ' SQL window is undone by Rollback.
    <Fact>
    Public Sub AutoCommitTurnedOffInTheOptionsWindowStartsConnectionsInATransaction()
        Dim db As AQTDatabase = Nothing
        StartTests.Answering(Sub() db = SqlTests.Connect(), Function(giveup) True)
        Dim kept As String = opt.autocommit.valueS, other As AQTDatabase = Nothing, f As dbasql = Nothing
        Dim t As String = "o" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.Equal("", db.dbobj.Execute("create table " & t & " (id int)"))
        Try
            Dim page As String = ""
            StartTests.Answering(Sub() Global.AQT.My.MyProject.Forms.dbamdi.menopt.PerformClick(),
                Function(giveup)
                    Dim o As dbaoptions = Application.OpenForms.OfType(Of dbaoptions).FirstOrDefault(Function(x) x.Visible And x.Modal)
                    If o Is Nothing Then Return giveup
                    page = o.lblcaption.Text
                    o.tvopt.SelectedNode = o.tvopt.Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Technical")
                    o.chkautocommit.Checked = False
                    o.comsave.PerformClick()
                    Return True
                End Function)
            Assert.Equal("General", page)
            Assert.Equal("", do_connect("", "AQT_MARIADB", "aqt", "aqtpw", "", 0, Nothing))
            other = Databases.GetLastDB()
            Assert.True(other.dbobj.InTransaction())
            batchmode = False
            f = Global.AQT.My.MyProject.Forms.dbamdi.getsqlform(True, True)
            f.setvars("insert into " & t & " values (1)", other)
            StartTests.Answering(Sub() f.menrunall.PerformClick(), Function(giveup) True)
            StartTests.Answering(Sub() f.menroll.PerformClick(), Function(giveup) True)
            Assert.Equal("0", db.dbobj.GetDataOneVal("select count(*) from " & t, ""))
        Finally
            opt.autocommit.valueS = kept : opt.autocommit.SaveValue(OPTIONS)
            batchmode = True
            If f IsNot Nothing Then f.Close()
            If other IsNot Nothing Then other.dbobj.Disconnect() : Databases.Remove(other)
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Options > Database Explorer's number of items in the History cache typed in, and Options > File > Import options
    ' of a file that sets an option with no control on the window, are saved by OK and read back by the next start-up.
    <Fact>
    Public Sub HistoryCacheAndImportedOptionsAreKeptByOK()
        StartTests.Init()
        Dim kept As String() = {opt.num_hist_entries.valueS, opt.ActivationUseSSL.valueS}
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "imp" & Guid.NewGuid().ToString("N") & ".txt")
        IO.File.WriteAllText(file, "ActivationUseSSL=False" & vbLf)
        Try
            Dim importing As Boolean = False
            Dim messages = StartTests.Answering(Sub() Global.AQT.My.MyProject.Forms.dbamdi.menopt.PerformClick(),
                Function(giveup)
                    Dim fd As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible And x.GetType().Name = "DialogForm")
                    If fd IsNot Nothing Then ' the file dialog: the file's name typed in, then Open
                        Dim all = fd.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.Cast(Of Control).Concat({c}))
                        all.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                        all.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
                        Return False
                    End If
                    Dim o As dbaoptions = Application.OpenForms.OfType(Of dbaoptions).FirstOrDefault(Function(x) x.Visible And x.Modal)
                    If o Is Nothing Or giveup Then Return giveup
                    If Not importing Then importing = True : o.BeginInvoke(Sub() o.menimp.PerformClick()) : Return False
                    If Not o.CanFocus Then Return False ' the import still running
                    o.txtcache.Text = "7"
                    o.comsave.PerformClick()
                    Return True
                End Function)
            Assert.Contains("1 options imported", messages)
            init_Options() ' as the start-up reads them
            Module1.init()
            Assert.Equal(7, CInt(opt.num_hist_entries.value))
            Assert.False(CBool(opt.ActivationUseSSL.value))
        Finally
            IO.File.Delete(file)
            opt.num_hist_entries.valueS = kept(0) : opt.num_hist_entries.SaveValue(OPTIONS)
            opt.ActivationUseSSL.valueS = kept(1) : opt.ActivationUseSSL.SaveValue(OPTIONS)
        End Try
    End Sub

    ' Edit > Change Font in the SQL window opens the Options window on its Syntax Highlighting page, once (the Edit
    ' menu's own dispatch opens it): the editor's font size and tab size
    ' changed there and saved with OK are kept in the settings, and the next SQL window's editor has them.
    <Fact>
    Public Sub EditorFontAndTabSizeFromTheOptionsWindowApplyToTheNextSqlWindow()
        Dim db As AQTDatabase = Nothing
        StartTests.Answering(Sub() db = SqlTests.Connect(), Function(giveup) True)
        Dim size As Short = sql_fontsize, tabsize As String = opt.SQL_TabSize.valueS
        batchmode = False
        Dim f As dbasql = Global.AQT.My.MyProject.Forms.dbamdi.getsqlform(True, True), g As dbasql = Nothing
        f.setvars("", db)
        Try
            Dim page As String = "", opened As Integer = 0
            StartTests.Answering(Sub() f.mencf.PerformClick(),
                Function(giveup)
                    Dim o As dbaoptions = Application.OpenForms.OfType(Of dbaoptions).FirstOrDefault(Function(x) x.Visible And x.Modal)
                    If o Is Nothing Then Return giveup
                    opened += 1
                    If opened > 1 Then o.comcancel.PerformClick() : Return True ' shown again
                    page = o.lblcaption.Text
                    o.txtsynfs.Text = CStr(size + 5)
                    o.txtsynts.Text = "7"
                    o.comsave.PerformClick()
                    Return False ' until the menu's click returns
                End Function)
            Assert.Equal("Syntax Highlighting", page)
            Assert.Equal(1, opened)
            Assert.Equal(CStr(size + 5), Get_Setting(FONTS, "sqlsize", "", False, False))
            Assert.Equal("7", Get_Setting(OPTIONS, "SQL_TabSize", "", False, False))
            batchmode = True : f.Close() : batchmode = False
            g = Global.AQT.My.MyProject.Forms.dbamdi.getsqlform(True, True)
            g.setvars("", db)
            Assert.Equal(size + 5, CInt(g.ec.Font.Size))
            Assert.Equal(7, g.ec.TabSize)
        Finally
            sql_fontsize = size : Save_Setting(FONTS, "sqlsize", CStr(size))
            opt.SQL_TabSize.valueS = tabsize : opt.SQL_TabSize.SaveValue(OPTIONS)
            batchmode = True : f.Close()
            If g IsNot Nothing Then g.Close()
        End Try
    End Sub

End Class
