Imports System.Text.RegularExpressions
' The DDL and admin jobs of the Database Explorer on MariaDB, each window opened as the explorer opens it,
' with the actions of mariadb_adm.cfg.
Public Class AdminTests

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' MariaDB with its admin profile loaded as the explorer loads it.
    Private Shared Function Connect() As AQTDatabase
        Dim db As AQTDatabase = RulesTests.Connect()
        If Not db.db_group.actions.loaded_cfg Then load_admin_info(db.db_group, db.adm_inifile, db, False)
        msgflag(4) = False ' the Extended Edition notice, which a user answers once
        DLIM = 1000 ' the row limit an evaluation start sets
        Return db
    End Function

    ' A MariaDB connection of the test's own, after the shared one, whose explorer opens now; closing that explorer ends it.
    Private Shared Function OwnConnection() As AQTDatabase
        StartTests.Init()
        Connect()
        Dim n As Integer = Databases.Databases.Count
        Assert.Equal("", do_connect("", "AQT_MARIADB", "aqt", "aqtpw", "", 0, Nothing))
        Return Databases.Databases(n + 1)
    End Function

    ' The explorer's table list of aqttest, with the table's row picked as a click picks it.
    Private Shared Function TableList(db As AQTDatabase, t As String, ByRef picked As Collection) As Xceed.Grid.GridControl
        Dim xg As New Xceed.Grid.GridControl
        get_system_info_xg(xg, 2, db.db_group.table_query, db, "", "aqttest", "", "", False, New ToolStripStatusLabel, Nothing, Nothing, "aqttest", "", "T")
        xg.CurrentRow = xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) Trim(CStr(r.Cells(0).Value)) = t)
        Dim sel As New GridSelection(False)
        sel.SetGrid(xg)
        sel.StartSel()
        picked = sel.GetSelectedItems(0)
        Return xg
    End Function

    ' The Database Explorer of the connection (MariaDB's when none is given), opened as do_connect opens it, with the
    ' schema clicked under the folder of its tree, its list refreshed and, when an object is named, its row made current.
    Friend Shared Function Explorer(Optional db As AQTDatabase = Nothing, Optional schema As String = "aqttest", Optional t As String = "", Optional folder As String = "Tables") As dbatab
        StartTests.Init()
        If db Is Nothing Then db = RulesTests.Connect()
        DLIM = 1000 ' the row limit an evaluation start sets (another test's start may have left none)
        Dim tb As dbatab = Application.OpenForms.OfType(Of dbatab).FirstOrDefault(Function(x) x.db Is db)
        If tb Is Nothing Then
            tb = New dbatab With {.MdiParent = Forms.dbamdi, .db = db, .db_group = db.db_group}
            Forms.dbamdi.newtab = tb
            StartTests.Answering(Sub()
                                     tb.Show()
                                     tb.After_Load()
                                 End Sub, Function(giveup) True)
        End If
        Dim node As TreeNode = tb.tv.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text.Trim = folder)
        tb.tv.SelectedNode = node ' a click on the folder lists its schemas
        tb.tv.SelectedNode = node.Nodes.Cast(Of TreeNode).First(Function(n) n.Text.Trim = schema)
        tb.menrefm.PerformClick() ' View > Refresh, since an earlier visit's list is kept
        Dim xg As Xceed.Grid.GridControl = tb.getxgtab()
        If t <> "" Then xg.CurrentRow = xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) Trim(CStr(r.Cells(0).Value)) = t)
        Return tb
    End Function

    ' Runs click while the text window that shows a result (dbamsgbox) is answered; gives its text.
    Private Shared Function ShownText(click As Action) As String
        Dim text As String = Nothing
        Dim messages = StartTests.Answering(click, Function(giveup)
                                        Dim m As dbamsgbox = Application.OpenForms.OfType(Of dbamsgbox).FirstOrDefault(Function(x) x.Visible)
                                        If m Is Nothing Then Return giveup
                                        text = m.txtmsg.Text
                                        m.Close()
                                        Return True
                                    End Function)
        Assert.Empty(messages)
        Return text
    End Function

    ' Administer > Generate DDL on a table of the list (gen_ddl, the profile's action 5, Table DDL): the table
    ' picked in the list comes ticked, and Generate shows its create table statement.
    <Fact>
    Public Sub AdminDdlWindowGeneratesTheCreateTableOfThePickedTable()
        Dim db As AQTDatabase = Connect()
        Dim t As String = ExplorerTests.MakeTable(db)
        Dim f As admddl = Forms.admddl
        Try
            Dim picked As Collection = Nothing
            Dim xg As Xceed.Grid.GridControl = TableList(db, t, picked)
            f.db = db : f.dbg = db.db_group : f.actno = 5 : f.creator = "aqttest" : f.objtype = "T"
            f.pass_xg = xg : f.pass_filter = "" : f.pass_selected_item = picked
            f.pass_displaying_favorites = False : f.grid_has_schema = False
            f.setvars()
            Dim ddl As String = ShownText(Sub() f.comgen.PerformClick())
            Assert.Contains("create table aqttest." & t & " (" & vbCrLf & "  `id` int(11) not null," & vbCrLf & "  `v` varchar(10) default NULL," & vbCrLf & "  primary key (`id`)" & vbCrLf & ")", ddl)
        Finally
            f.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Administer > Generate DDL from the explorer's menu with the window's options, on a table (the profile's action 5):
    ' a commented-out drop before it, its types mapped and a commit after it, and its related object's node named with
    ' its count; on a view (action 11): its definition formatted, every line shorter than 72 bytes, no comments, and
    ' written at the end of the script, after the commit, with its own commit, as the check box named as its node says.
    <Fact>
    Public Sub AdminDdlOptionsShapeTheDdlOfATableAndAView()
        Dim db As AQTDatabase = OwnConnection()
        Dim hide As Boolean = opt.adm_hide_adm.value
        Dim t As String = ExplorerTests.MakeTable(db)
        Assert.Equal("", db.dbobj.Execute("create view " & t & "v as select id, v as a_column_name_long_enough_to_wrap from " & t & " where id > 0"))
        opt.adm_hide_adm.value = False ' Options: Hide the Admin Component unticked
        Dim tb As dbatab = Nothing
        Try
            tb = Explorer(db, t:=t)
            Dim f As admddl = GenerateDdlWindow(tb)
            f.chkdrop.Checked = True : f.chkcommit.Checked = True
            f.txtmapping.Text = "varchar(10)->varchar(20)"
            Dim ddl As String = ShownText(Sub() f.comgen.PerformClick())
            Assert.Contains("--drop table aqttest." & t & ";" & vbCrLf & "create table aqttest." & t & " (" & vbCrLf & "  `id` int(11) not null," & vbCrLf & "  `v` varchar(20) default NULL,", ddl)
            Assert.EndsWith(")" & ";" & vbCrLf & "commit;", ddl.TrimEnd())
            Assert.Equal("tabledef (1)", f.tv.Nodes(0).Nodes(0).Text)
            f.Close()
            tb = Explorer(db, t:=t & "v", folder:="Views")
            f = GenerateDdlWindow(tb)
            f.chkdrop.Checked = False : f.chkcommit.Checked = True : f.chkformatview.Checked = True : f.chk72.Checked = True : f.chkcomments.Checked = False
            f.ss.SelectedIndex = 1 : f.tv.SelectedNode = f.tv.Nodes(0).Nodes(0) ' on the Options tab, viewdef, its "Write ... DDL at end of script" ticked
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.chkgenend, {EventArgs.Empty})
            Assert.Equal("Write viewdef DDL at end of script", f.chkgenend.Text)
            CType(f.Controls.Find("xg", True)(0), Xceed.Grid.GridControl).DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells(1).Value) = t & "v").Cells(0).Value = True
            ddl = ShownText(Sub() f.comgen.PerformClick())
            f.Close()
            Assert.Matches("(?im)^create view aqttest\." & t & "v as *\r\nselect +`aqttest`\.`" & t & "`\.`id` AS `id`,\r\n", ddl)
            Assert.Matches("(?im)^from +`aqttest`\.`" & t & "`", ddl)
            Assert.All(Split(ddl, vbCrLf), Sub(l) Assert.True(Len(l) < 72, l))
            Assert.DoesNotContain("-- ", ddl)
            Assert.StartsWith("commit;" & vbCrLf, ddl)
            Assert.EndsWith(";" & vbCrLf & "commit;", ddl.TrimEnd())
        Finally
            ddlopt = Nothing
            db.dbobj.Execute("drop view " & t & "v")
            db.dbobj.Execute("drop table " & t)
            If tb IsNot Nothing Then tb.Close() ' which ends the connection
            opt.adm_hide_adm.value = hide
        End Try
    End Sub

    ' Administer > Generate DDL on the explorer's current object, as its menu opens the window.
    Private Shared Function GenerateDdlWindow(tb As dbatab) As admddl
        Dim item As ToolStripItem = tb.menadmn.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Generate DDL")
        tb.menadmn.ShowDropDown()
        Assert.Empty(StartTests.Answering(Sub() item.PerformClick(), Function(giveup) True))
        Return Application.OpenForms.OfType(Of admddl).Last()
    End Function

    ' Tools > Simple DDL Generator: the table current in the explorer's list comes ticked, a second one is ticked in
    ' the Select column (the only column open to edits), and Generate shows the create table statement of both.
    <Fact>
    Public Sub SimpleDdlGeneratesTheTableCurrentInTheExplorer()
        Dim db As AQTDatabase = Connect()
        Dim t As String = ExplorerTests.MakeTable(db)
        Assert.Equal("", db.dbobj.Execute("create table " & t & "b (k int)"))
        Try
            Dim tb As dbatab = Explorer(db, t:=t)
            tb.menddl.PerformClick()
            Dim f As dbaddl = Forms.dbaddl
            Dim second As Xceed.Grid.DataRow = CType(f.Controls.Find("xgSel", True)(0), Xceed.Grid.GridControl).DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells(1).Value) = t & "b")
            Assert.Equal({False, True}, {second.Cells(0).ReadOnly, second.Cells(1).ReadOnly})
            second.Cells(0).Value = True
            Dim ddl As String = ShownText(Sub() f.comgen.PerformClick())
            Assert.Matches("Create Table aqttest." & t & "\(\r\nid +int +NOT NULL,\r\nv +VARCHAR\(10\) +Default NULL\)\r\n;", ddl)
            Assert.Contains("Create Table aqttest." & t & "b(", ddl)
            f.Close()
        Finally
            db.dbobj.Execute("drop table " & t & "b")
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' The batch command "--aqt genddl": the DDL of the tables of a schema that the filter lets through (not of a view
    ' it lets through), written to the file named, and with objname=view that of the view alone; the window's own line gives
    ' the window's comments, ticked objects and DDL held for the end; an unknown option is refused.
    <Fact>
    Public Sub BatchGenddlWritesTheDdlOfTheFilteredTablesToAFile()
        Dim db As AQTDatabase = Connect()
        Dim t As String = ExplorerTests.MakeTable(db)
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), t & ".sql")
        Assert.Equal("", db.dbobj.Execute("create view " & t & "v as select id from " & t))
        Assert.Equal("", db.dbobj.Execute("create table " & t & "c (id int)"))
        GetTableCollection(db, "aqttest", True) ' the schema's tables as a batch run reads them at its start, not as an explorer listed them before
        Try
            Dim res As String = ""
            Assert.Equal("", interpret_aqtcomm("--aqt genddl,dbs=" & db.Name & ",schema=aqttest,filter=" & t & ",objname=table,output=1,file=""" & file & """", db, Nothing, res))
            Dim ddl As String = IO.File.ReadAllText(file)
            Assert.Contains("create table aqttest." & t & " (", ddl)
            Assert.Equal(2, Regex.Matches(ddl, "create table").Count)
            Assert.Equal("", interpret_aqtcomm("--aqt genddl,dbs=" & db.Name & ",schema=aqttest,filter=" & t & ",objname=view,output=1,file=""" & file & """", db, Nothing, res))
            Assert.Equal({"create view aqttest." & t & "v "}, Regex.Matches(IO.File.ReadAllText(file), "create \w+ \S+ ").Cast(Of Match).Select(Function(m) m.Value))
            ' The line the window's View script statement gives: its action's title, a directory beside the file's full path, the tree's nodes ticked, tabledef written at the end.
            Dim line As String = "--aqt genddl,dbs=" & db.Name & ",schema=aqttest,filter=" & t & ",objname=Table DDL,output=1,dir=""" & IO.Path.GetTempPath() & """,file=""" & file & """,atend=""tabledef"",checked="
            Assert.Equal("", interpret_aqtcomm(line & """Table;tabledef""", db, Nothing, res))
            Assert.Equal({"-- table aqttest." & t, "-- table aqttest." & t & "c", "-- tabledef aqttest." & t, "create table aqttest." & t, "-- tabledef aqttest." & t & "c", "create table aqttest." & t & "c"}, Regex.Matches(IO.File.ReadAllText(file), "(?m)^(-- \w+|create \w+) \S+").Cast(Of Match).Select(Function(m) m.Value))
            Assert.Equal("", interpret_aqtcomm(line & """Table""", db, Nothing, res))
            Assert.DoesNotContain("create", IO.File.ReadAllText(file))
            Assert.Equal("***ERROR: Unknown DDL option tables", interpret_aqtcomm("--aqt genddl,dbs=" & db.Name & ",tables=" & t, db, Nothing, res))
        Finally
            IO.File.Delete(file)
            db.dbobj.Execute("drop view " & t & "v")
            db.dbobj.Execute("drop table " & t & "c")
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Administer > Administer Authorities on a PostgreSQL table (the profile's action 4, mode auth): Add to grid > Users
    ' adds a row for each user not listed yet; the user postgres's row with Select ticked, Preview shows the grant (Run stays off in the
    ' evaluation); once it has run, Refresh shows the user's Select, and Select unticked, Preview shows the revoke.
    <Fact>
    Public Sub AuthoritiesWindowGrantsAndRevokesATablePrivilegeOfAUser()
        Dim db As AQTDatabase = Connect()
        Dim n As Integer = Databases.Databases.Count
        Assert.Equal("", do_connect("", "AQT_POSTGRES", "aqt", "aqtpw", "", 0, Nothing))
        Dim pg As AQTDatabase = Databases.Databases(n + 1)
        load_admin_info(pg.db_group, pg.adm_inifile, pg, False)
        Dim t As String = ExplorerTests.MakeTable(pg)
        Dim granted As String = "select count(*) from information_schema.table_privileges where table_name = '" & t & "' and grantee = 'postgres' and privilege_type = 'SELECT'"
        Dim f As admauth = Nothing
        Try
            Dim parms() As String = Nothing
            Dim full As String = get_tabname(pg, "public", t, True, "", False, False, "")
            sysadmin.adm_set_passparms(parms, "public", t, full, "public", t, "Select * from " & full)
            sysadmin.admin_show_object(pg.db_group, pg, parms, 4, "auth", "T")
            f = Application.OpenForms.OfType(Of admauth).Last()
            Assert.False(f.comrun.Enabled)
            Assert.Empty(StartTests.Answering(Sub() f._comshow_0.PerformClick(), Function(giveup) True))
            Dim r As Xceed.Grid.DataRow = f.xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(x) CStr(x.Cells(0).Value) = "postgres")
            Assert.Equal(1, f.xg.DataRows.Cast(Of Xceed.Grid.DataRow).Count(Function(x) CStr(x.Cells(0).Value) = "aqt" AndAlso CBool(x.Cells(1).Value))) ' the owner's row read, kept once
            r.Cells(1).Value = True
            Dim sql As String = ShownText(Sub() f.comprev.PerformClick())
            Assert.Equal("grant SELECT on public." & t & " to postgres;", sql.Trim())
            Assert.Equal("", pg.dbobj.Execute(sql.TrimEnd(";"c, vbCr, vbLf)))
            Assert.Equal("1", pg.dbobj.GetDataOneVal(granted, ""))
            f.comref.PerformClick()
            r = f.xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(x) CStr(x.Cells(0).Value) = "postgres")
            Assert.Equal({True, False}, {CBool(r.Cells(1).Value), CBool(r.Cells(2).Value)})
            r.Cells(1).Value = False
            sql = ShownText(Sub() f.comprev.PerformClick())
            Assert.Equal("revoke SELECT on public." & t & " from postgres;", sql.Trim())
        Finally
            If f IsNot Nothing Then f.Close()
            pg.dbobj.Execute("drop table " & t)
            pg.dbobj.Disconnect()
            Databases.Remove(pg)
        End Try
    End Sub

    ' Tools > Generate Text: the table current in the explorer's list comes ticked, and Generate fills the template
    ' with its schema ($1) and name ($2).
    <Fact>
    Public Sub GenerateTextFillsTheTemplateForTheTableCurrentInTheExplorer()
        Dim db As AQTDatabase = Connect()
        Dim t As String = ExplorerTests.MakeTable(db)
        Try
            Explorer(db, t:=t).mengensource.PerformClick()
            Dim f As dbasource = Forms.dbasource
            f.txttemplate.Text = "select count(*) from $1.$2;"
            f.comgen.PerformClick()
            Assert.Equal("select count(*) from aqttest." & t & ";" & vbCrLf, f.txtout.Text)
            f.Close()
        Finally
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Tools > Run Procedure on a MariaDB procedure current in the explorer's procedure list: the window lists its
    ' parameter; a value for it and Run call the procedure, which adds a row of that value to a table.
    <Fact>
    Public Sub RunProcedureCallsAProcedureWithTheValueGiven()
        Dim db As AQTDatabase = Connect()
        Dim t As String = ExplorerTests.MakeTable(db)
        Dim p As String = "c" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.Equal("", db.dbobj.Execute("create procedure " & p & "(in a int) begin insert into " & t & " values (a, 'proc'); end"))
        Try
            Explorer(db, t:=p, folder:="Procedures").menrunproc.PerformClick()
            Dim f As dbarunproc = Forms.dbarunproc
            Dim xg As Xceed.Grid.GridControl = f.Controls.Find("xgParms", True)(0)
            Assert.Equal({"a"}, xg.DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) CStr(r.Cells(0).Value)))
            xg.DataRows(0).Cells(1).Value = "21"
            f.comrun.PerformClick()
            Assert.Equal("proc", db.dbobj.GetDataOneVal("select v from " & t & " where id = 21", ""))
            f.Close()
        Finally
            db.dbobj.Execute("drop procedure " & p)
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' The window of the profile's action on an object of aqttest, opened as the explorer's Administer menu opens it.
    Private Shared Function AdminAction(db As AQTDatabase, actno As Short, name As String) As admsing
        Dim parms() As String = Nothing
        Dim full As String = get_tabname(db, "aqttest", name, True, "", False, False, "")
        sysadmin.adm_set_passparms(parms, "aqttest", name, full, "aqttest", name, "Select * from " & full)
        sysadmin.admin_show_object(db.db_group, db, parms, actno, sysadmin.adm_get_one_parm_obj(sysadmin.adm_get_action(db.db_group, actno), "mode"), "T")
        Return Application.OpenForms.OfType(Of admsing).Last()
    End Function

    ' The field of the window beside the label that starts with the text given.
    Private Shared Function Field(f As admsing, label As String) As Control
        Dim pg As Control = f.Controls.OfType(Of TabControl).First().TabPages(0)
        Dim lbl As Control = pg.Controls.OfType(Of Label).First(Function(l) l.Text.StartsWith(label))
        Return pg.Controls(pg.Controls.IndexOf(lbl) + 1)
    End Function

    ' Create > New Table, Administer > Drop Table and Drop View (the profile's actions 1, 2 and 7): a table made from
    ' the name and columns typed in, then dropped with a view on it.
    <Fact>
    Public Sub AdminActionsCreateATableAndDropItAndAView()
        Dim db As AQTDatabase = Connect()
        Dim t As String = "c" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim exists = Function(name As String) db.dbobj.GetDataOneVal("select count(*) from information_schema.tables where table_schema = 'aqttest' and table_name = '" & name & "'", "")
        Try
            Dim f As admsing = AdminAction(db, 1, "")
            Field(f, "Database").Text = "aqttest"
            Field(f, "Table name").Text = t
            Field(f, "Columns").Text = "id int primary key, v varchar(10)"
            f.tsed.Items(0).PerformClick()
            f.Close()
            Assert.Equal("1", exists(t))
            Assert.Equal("", db.dbobj.Execute("create view " & t & "v as select id from " & t))
            For Each a In {New With {.actno = 7S, .name = t & "v"}, New With {.actno = 2S, .name = t}}
                f = AdminAction(db, a.actno, a.name)
                f.tsed.Items(0).PerformClick()
                f.Close()
                Assert.Equal("0", exists(a.name))
            Next
        Finally
            db.dbobj.Execute("drop view if exists " & t & "v")
            db.dbobj.Execute("drop table if exists " & t)
        End Try
    End Sub

    ' Administer > Tools > Drop Tables on two tables picked in the explorer's list (the profile's action 9, mode mult):
    ' the window lists the schema's tables with the picked ones ticked, and Preview shows the script for them (Run
    ' stays off in the evaluation).
    <Fact>
    Public Sub MultiObjectScriptForTheTablesPickedInTheExplorer()
        Dim db As AQTDatabase = Connect()
        Dim t As String = ExplorerTests.MakeTable(db)
        Assert.Equal("", db.dbobj.Execute("create table " & t & "b (id int)"))
        Dim f As admmult = Nothing
        Try
            Dim picked As Collection = Nothing
            Dim xg As Xceed.Grid.GridControl = TableList(db, t, picked)
            Dim sel As New GridSelection(False)
            sel.SetGrid(xg)
            sel.StartSel()
            xg.CurrentRow = xg.DataRows(xg.DataRows.IndexOf(xg.CurrentRow) + 1)
            sel.EndSelection()
            picked = sel.GetSelectedItems(0)
            Dim parms() As String = Nothing
            sysadmin.adm_set_passparms(parms, "aqttest", t, "aqttest." & t, "aqttest", t, "")
            sysadmin.admin_show_object(db.db_group, db, parms, 9, "mult", "T", picked)
            f = Application.OpenForms.OfType(Of admmult).Last()
            Assert.False(f.comrun.Enabled)
            Dim list As Xceed.Grid.GridControl = f.Controls.Find("xg", True)(0)
            Dim ticked = list.DataRows.Cast(Of Xceed.Grid.DataRow).Where(Function(r) CBool(r.Cells(0).Value)).Select(Function(r) CStr(r.Cells(1).Value))
            Assert.Equal({t, t & "b"}, ticked)
            Assert.Equal("drop table aqttest." & t & ";" & vbCrLf & "drop table aqttest." & t & "b;" & vbCrLf, ShownText(Sub() f.comprev.PerformClick()))
        Finally
            If f IsNot Nothing Then f.Close()
            db.dbobj.Execute("drop table " & t & "b")
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Administer > Compare Objects on a table of the list (the profile's action 10, mode comp), in an explorer opened
    ' with the Admin Component shown (Options): the second table picked with the window's "..." button, Compare lists
    ' the pair with its definition marked different, its detail marks the columns that differ and not the keys, and the
    ' resync script drops the second table and creates it again as the first.
    <Fact>
    Public Sub CompareObjectsShowsWhereTheDefinitionsOfTwoTablesDiffer()
        Dim db As AQTDatabase = OwnConnection()
        Dim hide As Boolean = opt.adm_hide_adm.value, batch As Boolean = batchmode
        Dim t1 As String = ExplorerTests.MakeTable(db), t2 As String = t1 & "x"
        Assert.Equal("", db.dbobj.Execute("create table " & t2 & " (id int primary key, v varchar(20))"))
        Dim script As String = IO.Path.Combine(IO.Path.GetTempPath(), t1 & ".sql")
        opt.adm_hide_adm.value = False ' Options: Hide the Admin Component unticked
        batchmode = False ' errors shown in a box, as a user sees them
        Dim tb As dbatab = Explorer(db, t:=t1), f As admcompare = Nothing
        Try
            Dim item As ToolStripItem = tb.menadmn.DropDownItems.Cast(Of ToolStripItem).First(Function(i) i.Text = "Compare Objects")
            tb.menadmn.ShowDropDown()
            Dim messages = StartTests.Answering(Sub() item.PerformClick(), Function(giveup) True)
            f = Application.OpenForms.OfType(Of admcompare).Last()
            messages.AddRange(StartTests.Answering(Sub() f._comsel_1.PerformClick(), Function(giveup) CompareTests.PickInNewTab(t2) Or giveup))
            f.fprpt.Checked = False ' no report file
            f.optresync3.Checked = True
            f.chkredef.Checked = True
            f.txtresync.Text = script
            messages.AddRange(StartTests.Answering(Sub() f.comcomp.PerformClick(), Function(giveup) True))
            Assert.Empty(messages)
            Dim res As Xceed.Grid.GridControl = f.Controls.Find("xgresults", True)(0)
            Dim row As Xceed.Grid.DataRow = res.DataRows.Cast(Of Xceed.Grid.DataRow).Single()
            Assert.Equal({"aqttest." & t1, "aqttest." & t2}, {CStr(row.Cells(0).Value), CStr(row.Cells(1).Value)})
            Assert.Same(sysadmin.BMnotok, row.Cells(2).Value)
            res.CurrentCell = row.Cells(2)
            Dim detail As Xceed.Grid.GridControl = f.Controls.Find("xgdetail", True)(0)
            Dim rows = detail.DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) CStr(r.Cells(0).Value) & "|" & (r.Cells(3).Value Is sysadmin.BMnotok))
            Assert.Equal({"columns|True", "keys|False", "foreignkeys|False"}, rows)
            Dim sql As String = IO.File.ReadAllText(script)
            Assert.Contains("drop table aqttest." & t2 & ";", sql)
            Assert.Contains("create table aqttest." & t2 & " (", sql)
        Finally
            If f IsNot Nothing Then f.Close()
            IO.File.Delete(script)
            db.dbobj.Execute("drop table " & t2)
            db.dbobj.Execute("drop table " & t1)
            tb.Close() ' which ends the connection
            opt.adm_hide_adm.value = hide
            batchmode = batch
        End Try
    End Sub

    ' A detail list whose rows the profile names as tables (Dependent Tables here) gets the tables' Administer menu: after
    ' Compare Objects on a row of it, Compare Objects from the list's menu, its table still current, compares that table.
    <Fact>
    Public Sub ListActionAfterADetailActionTakesTheListsTable()
        Dim db As AQTDatabase = OwnConnection()
        Dim hide As Boolean = opt.adm_hide_adm.value
        Dim t As String = ExplorerTests.MakeTable(db)
        Assert.Equal("", db.dbobj.Execute("create table " & t & "d (id int, foreign key (id) references " & t & " (id))"))
        Dim entry As AQTCfgObjDetailEntry = CType(db.db_group.FindObjDetail("T"), AQTCfjObjDetail).ObjDetailEntry.Cast(Of AQTCfgObjDetailEntry).First(Function(e) e.title = "Dependent Tables")
        entry.entry_obj_type = "T"
        opt.adm_hide_adm.value = False
        Dim tb As dbatab = Explorer(db, t:=t)
        ' The right-click menu of the grid shown, its Administer submenu opened and Compare Objects clicked.
        Dim compared = Function(menu As ContextMenuStrip, grid As Control)
                           Assert.Empty(StartTests.Answering(Sub()
                                                                 menu.Show(grid, New Drawing.Point(20, 20))
                                                                 Dim adm As ToolStripMenuItem = menu.Items("administer")
                                                                 adm.ShowDropDown()
                                                                 adm.DropDownItems("compare").PerformClick()
                                                             End Sub, Function(giveup) True))
                           Dim f As admcompare = Application.OpenForms.OfType(Of admcompare).Last()
                           f.Close()
                           Return f._txtobj_0.Text
                       End Function
        Try
            tb.cmbdata.SelectedItem = tb.cmbdata.Items.Cast(Of ListItemObj).First(Function(i) i.Data Is entry)
            tb.getxgdata().CurrentRow = tb.getxgdata().DataRows(0)
            compared.Invoke(tb.menobjdet, tb.getxgdata())
            Assert.Equal("aqttest." & t, compared(tb.menObjList, tb.getxgtab()))
        Finally
            entry.entry_obj_type = ""
            db.dbobj.Execute("drop table " & t & "d")
            db.dbobj.Execute("drop table " & t)
            tb.Close() ' which ends the connection
            opt.adm_hide_adm.value = hide
        End Try
    End Sub

    ' Administer > Generate DDL: a click on the Select check box of a second table ticks it beside the table picked in the
    ' list, and Generate gives the DDL of those two tables alone.
    <Fact>
    Public Sub AdminDdlWindowGeneratesTheTablesTickedWithAClick()
        Dim db As AQTDatabase = Connect()
        Dim t As String = ExplorerTests.MakeTable(db)
        Assert.Equal("", db.dbobj.Execute("create table " & t & "b (k int)"))
        Dim f As admddl = Forms.admddl
        Try
            Dim picked As Collection = Nothing
            Dim list As Xceed.Grid.GridControl = TableList(db, t, picked)
            f.db = db : f.dbg = db.db_group : f.actno = 5 : f.creator = "aqttest" : f.objtype = "T"
            f.pass_xg = list : f.pass_filter = t : f.pass_selected_item = picked
            f.pass_displaying_favorites = False : f.grid_has_schema = False
            f.setvars()
            Dim xg As Xceed.Grid.GridControl = CType(f.Controls.Find("xg", True)(0), Xceed.Grid.GridControl)
            Dim cell = Function(v As Integer) TryCast(xg.GetVisualGridElementAtPoint(New Drawing.Point(45, v)), Xceed.Grid.DataCell)
            Dim y As Integer = Enumerable.Range(1, 400).First(Function(v) cell(v) IsNot Nothing AndAlso CStr(cell(v).ParentRow.Cells(1).Value) = t & "b")
            Dim p As Drawing.Point = xg.PointToScreen(New Drawing.Point(45, y + 2))
            StartTests.Xdo("mousemove " & p.X & " " & p.Y & " click 1") ' its Select check box
            Dim until As Date = Now.AddSeconds(5)
            While Not True.Equals(cell(y).Value) And Now < until
                Application.DoEvents() : Threading.Thread.Sleep(50)
            End While
            Dim ddl As String = ShownText(Sub() f.comgen.PerformClick())
            Assert.Contains("create table aqttest." & t & " (", ddl)
            Assert.Contains("create table aqttest." & t & "b (", ddl)
            Assert.Equal(2, Regex.Matches(ddl, "create table").Count)
        Finally
            f.Close()
            db.dbobj.Execute("drop table " & t & "b")
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub


    ' Run Procedure > History > Purge, asked to keep more entries than the file holds, keeps them all.
    <Fact>
    Public Sub ProcedureHistoryPurgeKeepsEveryEntryWhenAskedForMore()
        StartTests.Init()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtproc" & Guid.NewGuid().ToString("N") & ".txt")
        Dim hist As String = history_filename_proc_new
        history_filename_proc_new = file
        Try
            For Each name As String In {"p1", "p2", "p3"}
                ProcHistory.time = Now : ProcHistory.pname = name : ProcHistory.result = "OK"
                history_write_one(file, history_proc_record_to_string())
            Next
            Dim f As dbaprochist = Forms.dbaprochist
            f.Show()
            StartTests.Answering(Sub() f.menpurge.PerformClick(),
                                 Function(giveup)
                                     Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(b) b.GetType() Is GetType(Form) AndAlso b.Visible)
                                     If box Is Nothing Then Return giveup
                                     box.Controls.OfType(Of TextBox).Single().Text = "10"
                                     box.Controls.OfType(Of Button).Single(Function(b) b.Text = "OK").PerformClick()
                                     Return True
                                 End Function)
            Assert.Equal(3, f.xgHist.DataRows.Count)
            f.Close()
        Finally
            history_filename_proc_new = hist
            IO.File.Delete(file)
        End Try
    End Sub

    ' View > Database Explorer hidden and shown again has the object's menus rebuilt at the next pick of an object of the same
    ' type: the toolbar's Administer menu holds its actions again.
    <Fact>
    Public Sub ExplorerShownAgainKeepsTheAdministerMenu()
        Dim db As AQTDatabase = OwnConnection()
        Dim hide As Boolean = opt.adm_hide_adm.value
        Dim t As String = ExplorerTests.MakeTable(db)
        opt.adm_hide_adm.value = False
        Dim tb As dbatab = Nothing
        Try
            tb = Explorer(db, t:=t)
            Dim items = Function() tb.menadmn.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToList()
            Assert.Contains("Generate DDL", items())
            tb.mendbex.PerformClick() : tb.mendbex.PerformClick() ' the explorer hidden and shown again, which rebuilds the menus
            tb = Explorer(db, t:=t)
            Assert.Contains("Generate DDL", items())
        Finally
            db.dbobj.Execute("drop table " & t)
            If tb IsNot Nothing Then tb.Close() ' which ends the connection
            opt.adm_hide_adm.value = hide
        End Try
    End Sub

    ' Administer > Generate DDL into one file with nothing ticked under Include DDL For: Generate asks for an entry and
    ' the file written before is kept.
    <Fact>
    Public Sub AdminDdlWithNothingIncludedKeepsTheFileWrittenBefore()
        Dim db As AQTDatabase = Connect()
        Dim t As String = ExplorerTests.MakeTable(db)
        Dim f As admddl = Forms.admddl
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), t & ".sql")
        Try
            IO.File.WriteAllText(file, "kept")
            Dim picked As Collection = Nothing
            Dim xg As Xceed.Grid.GridControl = TableList(db, t, picked)
            f.db = db : f.dbg = db.db_group : f.actno = 5 : f.creator = "aqttest" : f.objtype = "T"
            f.pass_xg = xg : f.pass_filter = "" : f.pass_selected_item = picked
            f.pass_displaying_favorites = False : f.grid_has_schema = False
            f.setvars()
            f._optsend_1.Checked = True : f.txtfile.Text = file : f.chkappend.Checked = False
            For Each nd As TreeNode In get_all_nodes(f.tv)
                nd.Checked = False
            Next
            Dim messages = StartTests.Answering(Sub() f.comgen.PerformClick(), Function(giveup) True)
            Assert.Contains(messages, Function(m) m.Contains("You must select at least one entry"))
            Assert.Equal("kept", IO.File.ReadAllText(file))
        Finally
            f.Close()
            ddlopt = Nothing
            IO.File.Delete(file)
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

End Class
