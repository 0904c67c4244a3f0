Imports System.Text.RegularExpressions
' The Database Explorer, admin, query builder, chart and data compare jobs on the databases of this machine,
' connected through the program's do_connect with their profiles.
Public Class ExplorerTests

    Private Shared Function Connect(dsn As String) As AQTDatabase
        init_Options()
        opt.inidir.value = StartTests.CfgDir()
        config_get_options(False) ' the profiles of each database product, as the start-up's get_options seeds them
        get_options_load() ' the load options, as the start-up reads them
        If dbenv Is Nothing Then dbenv = New aqtdbinterface.aqtdbenv()
        If Databases Is Nothing Then init_var()
        init()
        DLIM = 1000 ' the row limit an evaluation start sets
        batchmode = True
        Assert.Equal("", do_connect("", dsn, "aqt", "aqtpw", "", 0, Nothing))
        Return Databases.GetLastDB()
    End Function

    ' Makes a table with a unique name, (id int primary key, v varchar(10)) holding the rows given.
    Friend Shared Function MakeTable(db As AQTDatabase, ParamArray rows() As String) As String
        Dim t As String = "xt" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.Equal("", db.dbobj.Execute("create table " & t & " (id int primary key, v varchar(10))"))
        For Each r As String In rows
            Assert.Equal("", db.dbobj.Execute("insert into " & t & " values (" & r & ")"))
        Next
        Return t
    End Function

    <Theory>
    <InlineData("AQT_MARIADB", "mariadb.cfg", "aqttest")>
    <InlineData("AQT_POSTGRES", "postgresql.cfg", "public")>
    Public Sub ExplorerTableListShowsATableTheTestMade(dsn As String, profile As String, schema As String)
        Dim db As AQTDatabase = Connect(dsn)
        Assert.EndsWith(profile, db.inifile)
        Assert.False(db.useodbc)
        Dim t As String = MakeTable(db)
        Try
            Dim xg As New Xceed.Grid.GridControl
            Dim msg As String = ""
            get_system_info_xg(xg, 2, db.db_group.table_query, db, msg, schema, "", "", False, New ToolStripStatusLabel, Nothing, Nothing, schema, "", "T")
            Assert.Equal("", msg)
            Assert.Contains("    " & t, xg.DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) CStr(r.Cells(0).Value)))
        Finally
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' The explorer's schema tree under Tables, with the filter box showing its prompt and with a typed filter.
    <Fact>
    Public Sub ExplorerSchemaTreeFilteredByTheFilterBox()
        Dim db As AQTDatabase = Connect("AQT_MARIADB")
        For Each f As String In {"Filter schemas", "aqtt"}
            Dim node As TreeNode = New TreeView().Nodes.Add("Tables")
            get_system_info_xg(New Xceed.Grid.GridControl, 1, db.db_group.schema_query, db, "", "", "", "", False, New ToolStripStatusLabel, Nothing, Nothing, "", "", "T", node, f)
            Dim names = node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text)
            Assert.Contains("aqttest", names)
            Assert.Equal(f <> "aqtt", names.Contains("information_schema"))
        Next
    End Sub

    ' The explorer's button at the foot of the main window brings the explorer to the front over the results window
    ' that its right-click Display opened.
    <Fact>
    Public Sub WindowButtonBringsItsWindowToTheFront()
        Dim t As String = MakeTable(RulesTests.Connect(), "1, 'a'")
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Dim mdi As dbamdi = Global.AQT.My.MyProject.Forms.dbamdi
        Try
            ObjectTests.ClickItem(tb.menObjList.Items("table"))
            Dim data As Form = mdi.ActiveMdiChild
            Assert.IsType(Of dbadata)(data)
            ObjectTests.ClickItem(mdi.GetButtonFromForm(tb))
            Assert.Same(tb, mdi.ActiveMdiChild)
            data.Close()
        Finally
            tb.db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    <Fact>
    Public Sub DataCompareFindsRowsOnlyInOneTableAndChangedValues()
        Dim db As AQTDatabase = Connect("AQT_MARIADB")
        Dim t1 As String = MakeTable(db, "1, 'a'", "2, 'b'", "3, 'c'")
        Dim t2 As String = MakeTable(db, "1, 'a'", "2, 'x'", "4, 'd'")
        Try
            Dim res As String = ""
            Assert.Equal("", interpret_aqtcomm("--aqt datacomp,dbs1=(" & db.Name & "),table1=" & t1 & ",dbs2=(" & db.Name & "),table2=" & t2 & ",pk1=id,pk2=id,report=n", db, Nothing, res))
            Assert.Contains("Same=1, different=1, only in table1=1, only in table2=1", res)
            Assert.Equal("Unknown parameter: table3", interpret_aqtcomm("--aqt datacomp,table3=" & t1, db, Nothing, res))
        Finally
            db.dbobj.Execute("drop table " & t1)
            db.dbobj.Execute("drop table " & t2)
        End Try
    End Sub

    ' The Administer menu's Rename Table on a table of the list: its window (mode "rename", as the profile's action
    ' 3 names it) gets the table from the explorer, a new name typed in, and Run renames the table.
    <Fact>
    Public Sub AdminActionRenamesATableWithTheSqlBuiltFromTheProfile()
        Dim db As AQTDatabase = Connect("AQT_MARIADB")
        Dim t As String = MakeTable(db)
        sysadmin.load_admin_info(db.db_group, db.adm_inifile, db, False) ' as the explorer loads it
        Dim act As admactionobj = sysadmin.adm_get_action(db.db_group, 3)
        Dim parms() As String = Nothing
        Dim full As String = get_tabname(db, "aqttest", t, True, "", False, False, "")
        sysadmin.adm_set_passparms(parms, "aqttest", t, full, "aqttest", t, "Select * from " & full)
        sysadmin.admin_show_object(db.db_group, db, parms, 3, sysadmin.adm_get_one_parm_obj(act, "mode"), "T")
        Dim f As admsing = Application.OpenForms.OfType(Of admsing).Last()
        Try
            Dim pg As Control = f.Controls.OfType(Of TabControl).First().TabPages(0)
            Dim lbl As Control = pg.Controls.OfType(Of Label).First(Function(l) l.Text.StartsWith("New name"))
            pg.Controls(pg.Controls.IndexOf(lbl) + 1).Text = t & "r"
            f.tsed.Items(0).PerformClick()
            Assert.Equal("1", db.dbobj.GetDataOneVal("select count(*) from information_schema.tables where table_schema = 'aqttest' and table_name = '" & t & "r'", ""))
        Finally
            f.Close()
            db.dbobj.Execute("drop table if exists " & t & "r")
            db.dbobj.Execute("drop table if exists " & t)
        End Try
    End Sub

    ' The query builder: two tables joined on id, t1.v and t2.v shown, a condition on t1.id and an order on t2.v give
    ' the SQL that runs; reopening that SQL (as a saved query is reopened) gives the same query again.
    <Fact>
    Public Sub QueryBuilderJoinsTwoTablesWithAWhereAndAnOrderAndReopensTheQuery()
        Dim db As AQTDatabase = Connect("AQT_MARIADB")
        Dim t1 As String = MakeTable(db, "1, 'a'", "2, 'b'", "3, 'c'")
        Dim t2 As String = MakeTable(db, "1, 'z'", "2, 'y'", "3, 'x'")
        Try
            Dim qb As New aqtQB
            Dim q1 As QTab = qb.AddTable(db, t1)
            Dim q2 As QTab = qb.AddTable(db, t2)
            Dim j As QJoin = qb.AddJoin(q1, q2, "", "def")
            Dim jc As QJoinCol = j.AddJoinCol()
            jc.TabCol1 = q1.FindCol("id")
            jc.TabCol2 = q2.FindCol("id")
            qb.AddCol(New QCol(qb) With {.TabCol = q1.FindCol("v")})
            qb.AddCol(New QCol(qb) With {.TabCol = q2.FindCol("v"), .SortOrder = 1})
            qb.AddWhere(New QWhere With {.tabcol = q1.FindCol("id"), .op = ">", .value1 = "1"})
            Dim sql As String = qb.GenSQL(db, "")
            Dim expect As String = "select a.v, b.v from " & t1 & " a inner join " & t2 & " b on a.id = b.id where a.id > 1 order by b.v"
            Assert.Equal(expect.ToLower(), Regex.Replace(sql, "\s+", " ").ToLower())
            Dim errmsg As String = "", cols As New Collection
            Dim rows As Collection = db.dbobj.GetData(sql, errmsg, cols)
            Assert.Equal("", errmsg)
            Assert.Equal("c", rows(1)(1))
            Assert.Equal("b", rows(2)(1))
            Dim all As New aqtQBall
            splitsql_union(sql, db, all, qb.Qopt)
            Assert.Equal(sql, all.GetQB(1).GenSQL(db, ""))
        Finally
            db.dbobj.Execute("drop table " & t1)
            db.dbobj.Execute("drop table " & t2)
        End Try
    End Sub

    ' A chart from its script, as "--aqt chart" draws it: the query's rows fill the series and label the x axis.
    <Fact>
    Public Sub ChartSeriesFilledFromAQueryResult()
        Dim db As AQTDatabase = Connect("AQT_MARIADB")
        Dim t As String = MakeTable(db, "1, 'a'", "2, 'b'", "3, 'c'")
        Try
            Dim ch As New Xceed.Chart.ChartControl
            Dim acl As New AQTChart(ch)
            acl.FromScript("--aqt chart,series=(col=n,type=bar),labelcol=v,sql=""select v, id * 10 as n from " & t & " order by id"",dbs=" & db.Name, True)
            acl.get_data_from_sql = True
            Assert.Equal("", acl.get_data(ch, Nothing, Nothing, Nothing, Nothing, False))
            acl.DrawChart(ch)
            Dim sr As Xceed.Chart.Core.Series = ch.Charts(0).Series(0)
            Assert.Equal({10.0, 20.0, 30.0}, Enumerable.Range(0, sr.Values.Count).Select(Function(i) CDbl(sr.Values(i))))
            Dim ax As Xceed.Chart.Core.Axis = ch.Charts(0).Axes(Xceed.Chart.Core.StandardAxis.PrimaryX)
            Assert.Equal({"a", "b", "c"}, ax.Labels.Cast(Of Object).Select(Function(o) CStr(o)))
        Finally
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' The results window's File > Open XML and Open JSON read a file into its grid as OpenXMLFile and OpenJSONFile
    ' do: the repeated elements (or the array's objects) are the rows, their members the columns.
    <Fact>
    Public Sub XmlAndJsonShownInAGrid()
        Dim xg As New Xceed.Grid.GridControl, tab As String = ""
        XML_ShowInGrid("<fruits><fruit><name>apple</name><n>3</n></fruit><fruit><name>pear</name><n>5</n></fruit></fruits>", xg, tab)
        Assert.Equal("fruit", tab)
        Assert.Equal({"name", "n"}, xg.Columns.Cast(Of Xceed.Grid.Column).Select(Function(c) c.Title))
        Assert.Equal("pear", xg.DataRows(1).Cells(0).Value)
        JSON_ShowInGrid("{""rows"": [{""a"": ""x"", ""b"": 1}, {""a"": ""y"", ""b"": 2}, {""a"": ""z"", ""b"": 3}]}", xg)
        Assert.Equal(3, xg.DataRows.Count)
        Assert.Equal("z", xg.DataRows(2).Cells(0).Value)
    End Sub

    ' A results grid's totals row sums its numeric column; its layout (with the totals row and a column's width) and its
    ' widths alone (as the run window keeps them) are saved and put back on a new grid of the same columns.
    <Fact>
    Public Sub GridTotalsAndLayoutAndWidthsSavedAndRestored()
        Dim grids(1) As Xceed.Grid.GridControl
        For g As Integer = 0 To 1
            grids(g) = New Xceed.Grid.GridControl
            grids(g).Columns.Add(New Xceed.Grid.Column("a", GetType(String)))
            grids(g).Columns.Add(New Xceed.Grid.Column("n", GetType(Integer)))
        Next
        Dim xg As Xceed.Grid.GridControl = grids(0)
        For Each v As Integer In {2, 5}
            Dim r As Xceed.Grid.DataRow = xg.DataRows.AddNew()
            r.Cells(1).Value = v
            r.EndEdit()
        Next
        grid_show_totals(xg, True)
        Assert.Equal(7, CInt(grid_get_total_row(xg).Cells(1).Value))
        xg.Columns(1).Width = 123
        Dim state As String = grid_save_state_net(xg, New Collection, False, "", "", False, True, False, False, New Collection, False)
        Dim totals, showfilter, varh, gscw, cho, gtr As Boolean, gc As New Collection, ch As New Collection, gt As String = "", ss As String = ""
        grid_set_state_net(grids(1), state, Nothing, gc, gt, gtr, totals, showfilter, ss, False, varh, Nothing, False, True, gscw, ch, cho)
        Assert.True(totals)
        Assert.Equal(123, grids(1).Columns(1).Width)
        xg.Columns(0).Width = 77
        grid_set_colwidths(grids(1), grid_save_colwidths(xg))
        Assert.Equal({77, 123}, grids(1).Columns.Cast(Of Xceed.Grid.Column).Select(Function(c) c.Width))
    End Sub

    ' A chart saved with its query and opened again keeps the query whole, its double quotes (a MariaDB string)
    ' included.
    <Fact>
    Public Sub ChartSavedAndOpenedAgainKeepsItsQuery()
        Dim fn As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtchart" & Guid.NewGuid().ToString("N") & ".xcf")
        Dim sql As String = "select v, id from t where v <> ""x"""
        init_Options()
        Try
            Dim ch As New Xceed.Chart.ChartControl
            Dim acl As New AQTChart(ch) With {.sql = sql, .saveFileName = fn}
            acl.SaveChart(ch)
            Dim opened As New AQTChart(ch)
            opened.LoadLayoutFile(ch, fn, True, True)
            Assert.Equal(sql, opened.sql)
        Finally
            IO.File.Delete(fn)
        End Try
    End Sub

    ' Display on a saved query of the explorer's query list runs the file: its select after an AQT command that may run
    ' there (use), and none of it when the file holds one that may not (writemsg).
    <Fact>
    Public Sub SavedQueryRunsOnlyWithTheCommandsThatMayRunThere()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "q" & Guid.NewGuid().ToString("N").Substring(0, 8))
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(IO.Path.Combine(dir, "q1.sql"), "--aqt use,dbs=" & tb.db.Name & vbLf & "select 1 as one;")
        IO.File.WriteAllText(IO.Path.Combine(dir, "q2.sql"), "--aqt writemsg,msg=x" & vbLf & "select 1 as one;")
        Dim querydir As String = opt.querydir.value
        opt.querydir.value = dir
        Try
            StartTests.Answering(Sub() tb.menquery.PerformClick(), Function(giveup) True)
            Dim xg As Xceed.Grid.GridControl = tb.getxgtab()
            Dim shown = Function(q As String)
                            xg.CurrentRow = xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) Trim(CStr(r.Cells(0).Value)) = q)
                            Return StartTests.Answering(Sub() tb.mendisp.PerformClick(), Function(giveup) True)
                        End Function
            Assert.Empty(shown("q1"))
            Assert.Equal({"SQL not run as contains a non-Select statement"}, shown("q2"))
        Finally
            StartTests.Answering(Sub() tb.menquery.PerformClick(), Function(giveup) True)
            opt.querydir.value = querydir
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

End Class
