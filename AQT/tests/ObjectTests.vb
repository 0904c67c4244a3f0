' The Database Explorer's object jobs on MariaDB: favourites, related tables, find text, the query assistant's tip,
' each from the explorer's menu as a user starts it, on tables the test makes.
Public Class ObjectTests

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' Runs the SQL given, each statement on MariaDB.
    Private Shared Sub Run(ParamArray sql() As String)
        For Each s As String In sql
            Assert.Equal("", RulesTests.Connect().dbobj.Execute(s))
        Next
    End Sub

    ' Runs action, which opens a dialog, while fill (called on a timer until it returns True) works in the dialog.
    Private Shared Sub InDialog(action As Action, fill As Func(Of Boolean))
        StartTests.Answering(action, Function(giveup) giveup OrElse fill())
    End Sub

    ' A click on an item of the explorer's Favorites menu, the menu opened first as a user opens it (its opening
    ' enables the items that the list shown allows).
    Private Shared Sub FavoritesMenu(tb As dbatab, item As ToolStripMenuItem)
        tb.menfavt.ShowDropDown()
        item.PerformClick()
        tb.menfavt.HideDropDown()
    End Sub

    ' A mouse click on an item of a menu or toolbar, which raises its strip's ItemClicked (Mono's PerformClick gives only
    ' the item's own Click).
    Friend Shared Sub ClickItem(item As ToolStripItem)
        GetType(ToolStrip).GetMethod("OnItemClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(item.Owner, {New ToolStripItemClickedEventArgs(item)})
    End Sub

    ' A favourites file of the test's own, in place of the connection's while the test runs.
    Private Shared Function FavFile(db As AQTDatabase, ParamArray lines() As String) As String
        Dim f As String = IO.Path.Combine(IO.Path.GetTempPath(), "favd" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".txt")
        IO.File.WriteAllLines(f, lines)
        db.fav_fname = f
        Return f
    End Function

    ' Favorites > Add to Favorites on a table of the list: its window takes a description, and OK keeps the table
    ' in the root folder of the connection's favourites file.
    <Fact>
    Public Sub AddToFavoritesKeepsTheTableClickedInTheList()
        Dim t As String = "d" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Run("create table " & t & " (id int)")
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Dim keep As String = tb.db.fav_fname, file As String = FavFile(tb.db)
        Try
            InDialog(Sub() FavoritesMenu(tb, tb.menfavadd),
                     Function()
                         If Not Forms.dbafavadd.Visible Then Return False
                         Assert.Equal("aqttest." & t, Forms.dbafavadd.txtname.Text)
                         Forms.dbafavadd.txtdesc.Text = "mine"
                         Forms.dbafavadd.comok.PerformClick()
                         Return True
                     End Function)
            Assert.Contains("obj;;db;aqttest." & t & ";T;mine;" & t & ";", IO.File.ReadAllText(file))
        Finally
            tb.db.fav_fname = keep
            IO.File.Delete(file)
            Run("drop table " & t)
        End Try
    End Sub

    ' Add to Favorites clicked in the list's right-click menu: the menu is closed while the dialog shows; under
    ' Mono it stayed on screen through the dialog and after it.
    <Fact>
    Public Sub ListMenuItemClosesTheMenuBeforeItsDialog()
        Dim t As String = "y" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Run("create table " & t & " (id int)")
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Dim keep As String = tb.db.fav_fname, file As String = FavFile(tb.db)
        Dim menuShown As Boolean = True, answered As Boolean = False
        Try
            tb.menObjList.Show(tb.getxgtab(), New Drawing.Point(20, 20)) : Application.DoEvents()
            Dim r As Drawing.Rectangle = tb.menObjList.RectangleToScreen(tb.menObjList.Items("favadd").Bounds)
            InDialog(Sub()
                         StartTests.Xdo("mousemove " & r.X + 20 & " " & r.Y + r.Height \ 2 & " click 1")
                         Dim until As Date = Now.AddSeconds(10)
                         While Not answered And Now < until
                             Application.DoEvents() : Threading.Thread.Sleep(50)
                         End While
                     End Sub,
                     Function()
                         If Not Forms.dbafavadd.Visible Then Return False
                         menuShown = tb.menObjList.Visible
                         Forms.dbafavadd.comcan.PerformClick()
                         answered = True
                         Return True
                     End Function)
            Assert.True(answered)
            Assert.False(menuShown)
        Finally
            tb.menObjList.Close()
            tb.db.fav_fname = keep
            IO.File.Delete(file)
            Run("drop table " & t)
        End Try
    End Sub

    ' Favorites > Add Multiple Objects to Favorites: the tables that the window's filter leaves, all ticked, are
    ' added to the root folder with OK; the others are not.
    <Fact>
    Public Sub AddMultipleObjectsAddsTheFilteredTables()
        Dim t As String = "d" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Run("create table " & t & "a (id int)", "create table " & t & "b (id int)")
        Dim tb As dbatab = AdminTests.Explorer()
        Dim keep As String = tb.db.fav_fname, file As String = FavFile(tb.db)
        Try
            InDialog(Sub() FavoritesMenu(tb, tb.menfavmult),
                     Function()
                         Dim f As dbafavmult = Application.OpenForms.OfType(Of dbafavmult).FirstOrDefault(Function(x) x.Visible)
                         If f Is Nothing Then Return False
                         f.txtfilter.Text = t
                         f.comok.PerformClick()
                         Return True
                     End Function)
            Dim names = IO.File.ReadAllLines(file).Select(Function(l) l.Split(";"c)(3))
            Assert.Equal({"aqttest." & t & "a", "aqttest." & t & "b"}, names.OrderBy(Function(n) n))
        Finally
            tb.db.fav_fname = keep
            IO.File.Delete(file)
            Run("drop table " & t & "a", "drop table " & t & "b")
        End Try
    End Sub

    ' Favorites > Organize Favorites: New Folder asks for the folder's name, and OK writes the folder under the root
    ' with the favourite already there kept.
    <Fact>
    Public Sub OrganizeFavoritesAddsAFolder()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim keep As String = tb.db.fav_fname, file As String = FavFile(tb.db, "obj;;db;aqttest.x;T;kept;x;;aqttest;0;N;N;")
        Try
            Dim named As Boolean = False
            InDialog(Sub() FavoritesMenu(tb, tb.menfavp),
                     Function()
                         Dim f As dbafavorg = Application.OpenForms.OfType(Of dbafavorg).FirstOrDefault(Function(x) x.Visible)
                         If f Is Nothing Then Return False
                         Dim ask As New Timer With {.Interval = 200}
                         AddHandler ask.Tick,
                             Sub()
                                 Dim box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible And x.Modal And x IsNot f)
                                 If box Is Nothing Then Return
                                 ask.Stop()
                                 box.Controls.OfType(Of TextBox).First().Text = "Reports"
                                 CType(box.AcceptButton, Button).PerformClick()
                                 named = True
                             End Sub
                         ask.Start()
                         f.comnew.PerformClick()
                         ask.Dispose()
                         f.comok.PerformClick()
                         Return True
                     End Function)
            Assert.True(named)
            Assert.Equal({"node;;db\Reports;", "obj;;db;aqttest.x;T;kept;x;;aqttest;0;N;N;"}, IO.File.ReadAllLines(file).Where(Function(l) l <> "").OrderBy(Function(l) l))
        Finally
            tb.db.fav_fname = keep
            IO.File.Delete(file)
        End Try
    End Sub

    ' Organize Favorites: Move Up on the last favourite of the database's folder and Move Down on the first, then OK,
    ' write the favourites in their new order.
    <Fact>
    Public Sub OrganizeFavoritesMovesFavouritesUpAndDown()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim a As String = "obj;;db;aqttest.a;T;;a;;aqttest;0;N;N;", b As String = "obj;;db;aqttest.b;T;;b;;aqttest;0;N;N;", c As String = "obj;;db;aqttest.c;T;;c;;aqttest;0;N;N;"
        Dim keep As String = tb.db.fav_fname, file As String = FavFile(tb.db, a, b, c)
        Try
            InDialog(Sub() FavoritesMenu(tb, tb.menfavp),
                     Function()
                         Dim f As dbafavorg = Application.OpenForms.OfType(Of dbafavorg).FirstOrDefault(Function(x) x.Visible)
                         If f Is Nothing Then Return False
                         f.tv.SelectedNode = f.tv.Nodes(0).Nodes(2)
                         f.btnMoveUp.PerformClick()
                         f.tv.SelectedNode = f.tv.Nodes(0).Nodes(0)
                         f.btnMoveDown.PerformClick()
                         f.comok.PerformClick()
                         Return True
                     End Function)
            Assert.Equal({c, a, b}, IO.File.ReadAllLines(file).Where(Function(l) l <> ""))
        Finally
            tb.db.fav_fname = keep
            IO.File.Delete(file)
        End Try
    End Sub

    ' Table > Display Table on a table that two others reference with foreign keys, then Link: the related tables'
    ' button lists both relationships, and the one picked with OK becomes the related table shown.
    <Fact>
    Public Sub SelectRelatedTableShowsThePickedRelationship()
        Dim t As String = "d" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Run("create table " & t & "p (pid int primary key)", "insert into " & t & "p values (1)",
            "create table " & t & "c1 (id int, pid int, foreign key (pid) references " & t & "p (pid))",
            "create table " & t & "c2 (id int, pid int, foreign key (pid) references " & t & "p (pid))")
        Dim tb As dbatab = AdminTests.Explorer(t:=t & "p")
        Dim data As dbadata = Nothing
        Try
            StartTests.Answering(Sub() tb.mendisp.PerformClick(), Function(giveup) True)
            data = Application.OpenForms.OfType(Of dbadata).Last()
            data.menlinkb.PerformClick()
            Assert.Equal({"aqttest." & t & "c1", "aqttest." & t & "c2"}, data.cmbrel.Items.Cast(Of QTabJoin).Select(Function(j) j.rel_tabname).OrderBy(Function(n) n))
            Dim rows As Integer = 0
            InDialog(Sub() data.comsel.PerformClick(),
                     Function()
                         If Not Forms.dbaselrel.Visible Then Return False
                         Dim xg As Xceed.Grid.GridControl = Forms.dbaselrel.xgrel
                         rows = xg.DataRows.Count
                         xg.CurrentRow = xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells(0).Value) = "aqttest." & t & "c2")
                         Forms.dbaselrel.comok.PerformClick()
                         Return True
                     End Function)
            Assert.Equal(2, rows)
            Assert.Equal("aqttest." & t & "c2", CType(data.cmbrel.SelectedItem, QTabJoin).rel_tabname)
        Finally
            If data IsNot Nothing Then data.Close()
            Run("drop table " & t & "c1", "drop table " & t & "c2", "drop table " & t & "p")
        End Try
    End Sub

    ' Table > Find Text in Table on a table of the list: the text is searched in its character columns, and the row
    ' that holds it is shown in a tab of the table's name.
    <Fact>
    Public Sub FindTextInTableShowsTheRowsThatHoldTheText()
        Dim t As String = "d" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Run("create table " & t & " (id int, v varchar(10))", "insert into " & t & " values (1, 'apple'), (2, 'pear')")
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Try
            tb.menfindtext.PerformClick()
            Dim f As dbafind = Forms.dbafind
            f.txtsearch.Text = "PEA"
            f.comsearch.PerformClick()
            Dim page As TabPage = f.tc.TabPages.Cast(Of TabPage).Single()
            Assert.Equal("aqttest." & t, Trim(page.Text))
            Dim found As Xceed.Grid.GridControl = page.Controls.OfType(Of Xceed.Grid.GridControl).Single()
            Assert.Equal({"pear"}, found.DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) CStr(r.Cells(1).Value)))
            f.Close()
        Finally
            Run("drop table " & t)
        End Try
    End Sub

    ' Build Query from the explorer, then Help > Show Query Assistant: the assistant's tip window shows the next
    ' step when the query changes.
    <Fact>
    Public Sub QueryAssistantShowsItsTipWindow()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim keep As Boolean = showhelper
        Try
            StartTests.Answering(Sub() tb.menqueryb.PerformClick(), Function(giveup) True)
            Dim gui As dbagui = Application.OpenForms.OfType(Of dbagui).Last()
            gui.menassist_Click(gui.menassist, EventArgs.Empty) ' as the toolbar's assistant button calls it (its menu item is hidden)
            gui.chkcomm.Checked = Not gui.chkcomm.Checked
            Assert.True(Forms.dbattip.Visible)
            Assert.StartsWith("DOUBLE CLICK to add a new table", Forms.dbattip.lblmsg.Text)
            gui.Close()
        Finally
            showhelper = keep
            Forms.dbattip.Hide()
        End Try
    End Sub

    ' ExplorerTests' table of the rows given, on MariaDB.
    Private Shared Function MakeTable(ParamArray rows() As String) As String
        Return ExplorerTests.MakeTable(RulesTests.Connect(), rows)
    End Function

    ' The rows of the grid of the newest results window, each as its cells' text joined by ",".
    Private Shared Function ResultRows() As String()
        Dim data As dbadata = Application.OpenForms.OfType(Of dbadata).Last()
        Dim xg As Xceed.Grid.GridControl = CType(data.Controls.Find("xgData", True)(0), Xceed.Grid.GridControl)
        Dim rows = xg.DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of Xceed.Grid.Cell).Select(Function(c) Trim(CStr(c.Value))))).ToArray()
        data.Close()
        Return rows
    End Function

    ' Display on the right-click menu of the table clicked in the list shows the table's rows.
    <Fact>
    Public Sub RightClickDisplayShowsTheTablesRows()
        Dim t As String = MakeTable("1, 'a'", "2, 'b'")
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Try
            ClickItem(tb.menObjList.Items("table"))
            Assert.Equal({"1,a", "2,b"}, ResultRows())
        Finally
            Run("drop table " & t)
        End Try
    End Sub

    ' Users, then a MariaDB user of the list: its Privileges detail lists the privileges granted to it.
    <Fact>
    Public Sub UserPrivilegesListWhatTheUserWasGranted()
        Dim tb As dbatab = AdminTests.Explorer()
        tb.tv.SelectedNode = tb.tv.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text.Trim = "Users")
        Dim xg As Xceed.Grid.GridControl = tb.getxgtab()
        xg.CurrentRow = xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) Trim(CStr(r.Cells(0).Value)) = "'aqt'@'localhost'")
        Assert.Contains("SELECT", tb.getxgdata().DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) Trim(CStr(r.Cells(2).Value))))
    End Sub

    ' Table > Summarize Table: v picked as the column to summarize by and the number of rows as the statistic, Run
    ' shows each value of v with its count.
    <Fact>
    Public Sub SummarizeTableCountsTheRowsOfEachValue()
        Dim t As String = MakeTable("1, 'a'", "2, 'a'", "3, 'b'")
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Try
            tb.mensumm.PerformClick()
            Dim f As dbasumm = Forms.dbasumm
            Dim by As Xceed.Grid.GridControl = CType(f.Controls.Find("xgsumm", True)(0), Xceed.Grid.GridControl)
            by.CurrentRow = by.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells(0).Value) = "v")
            f.btnadd1.PerformClick()
            Dim stats As Xceed.Grid.GridControl = CType(f.Controls.Find("xgstat", True)(0), Xceed.Grid.GridControl)
            stats.CurrentRow = stats.DataRows(0) ' Number of Rows, count(*)
            f.btnadd2.PerformClick()
            f.btnrun.PerformClick()
            f.Close()
            Assert.Equal({"a,2", "b,1"}, ResultRows().OrderBy(Function(r) r))
        Finally
            Run("drop table " & t)
        End Try
    End Sub

    ' Table > Search Table: a value typed into the Search1 cell of a column makes the condition, and Search shows
    ' only the rows that meet it.
    <Fact>
    Public Sub SearchTableShowsTheRowsThatMeetTheCondition()
        Dim t As String = MakeTable("1, 'apple'", "2, 'pear'", "3, 'plum'")
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Try
            InDialog(Sub() tb.mentabfilt.PerformClick(),
                     Function()
                         If Not Forms.frmquery.Visible Then Return False
                         Dim xg As Xceed.Grid.GridControl = Forms.frmquery.xg
                         Dim cell As Xceed.Grid.Cell = xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells(0).Value) = "id").Cells("Search1")
                         cell.EnterEdit()
                         CType(cell.CellEditorManager.TemplateControl, Xceed.Editors.WinTextBox).TextBoxArea.Text = ">1"
                         Forms.frmquery.comok.PerformClick()
                         Return True
                     End Function)
            Assert.Equal({"2,pear", "3,plum"}, ResultRows().OrderBy(Function(r) r))
        Finally
            Run("drop table " & t)
        End Try
    End Sub

    ' Table > Search Table offers Get Values in a search cell and not in the Op cell, whose value makes no condition.
    <Fact>
    Public Sub SearchTableOffersGetValuesInSearchCellsOnly()
        Dim t As String = MakeTable("1, 'apple'")
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Dim shown As New List(Of Boolean)
        Try
            InDialog(Sub() tb.mentabfilt.PerformClick(),
                     Function()
                         If Not Forms.frmquery.Visible Then Return False
                         For Each c In {"Op", "Search1"}
                             Forms.frmquery.xg.CurrentCell = Forms.frmquery.xg.DataRows(0).Cells(c)
                             shown.Add(Forms.frmquery.comGetValues.Visible)
                         Next
                         Forms.frmquery.comexit.PerformClick()
                         Return True
                     End Function)
            Assert.Equal({False, True}, shown)
        Finally
            Run("drop table " & t)
        End Try
    End Sub

    ' Help > Database Details: the connection's server version, data source, user and profile, and its connection
    ' string without the password.
    <Fact>
    Public Sub DatabaseDetailsShowTheConnection()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim shown As String = Nothing
        InDialog(Sub() tb.mendbshelp.PerformClick(),
                 Function()
                     Dim f As dbadbs = Application.OpenForms.OfType(Of dbadbs).FirstOrDefault(Function(x) x.Visible)
                     If f Is Nothing Then Return False
                     shown = String.Join("|", {f.lbldsn.Text, f.lbluser.Text, IO.Path.GetFileName(f.lblconfig.Text.Replace("\", "/")), f.txtconn.Text})
                     Assert.NotEqual("", f.lblver.Text)
                     f.Close()
                     Return True
                 End Function)
        Assert.StartsWith("AQT_MARIADB|aqt|mariadb.cfg|", shown)
        Assert.Contains("DSN=AQT_MARIADB", shown)
        Assert.DoesNotContain("aqtpw", shown)
    End Sub

    ' Tools > View System Queries: a query's number typed in shows its type, title and SQL as the profile holds them.
    <Fact>
    Public Sub SystemQueriesShowTheProfilesQuery()
        Dim tb As dbatab = AdminTests.Explorer()
        tb.menconfig.PerformClick()
        Dim f As dbaconfig = Forms.dbaconfig
        f.txtqueryno.Text = "2"
        Assert.Equal("L", f.txtqtype.Text)
        Assert.Equal("Tables in", f.txttitle.Text)
        Assert.StartsWith("select table_name, 'TABLE', table_comment", f.txtsql.Text)
        f.Close()
    End Sub

    ' View > Object Search: the tables whose names contain the text typed are listed from every schema with their
    ' schema; the Explorer button then shows the explorer again.
    <Fact>
    Public Sub ObjectSearchFindsTablesByName()
        Dim t As String = MakeTable()
        Dim tb As dbatab = AdminTests.Explorer()
        Try
            tb.menobjsearch.PerformClick()
            tb.txtsearch.Text = t.Substring(2)
            tb.btnsearch.PerformClick()
            Assert.Equal({"aqttest." & t}, tb.getxgtab().DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) Trim(CStr(r.Cells(0).Value)) & "." & Trim(CStr(r.Cells(1).Value))))
        Finally
            tb.mendbex.PerformClick()
            Run("drop table " & t)
        End Try
    End Sub

    ' Table > Display Table, then the results window's Find with "rows that contain": the rows holding the text stay
    ' shown and the others are hidden.
    <Fact>
    Public Sub FindInTheResultsKeepsTheRowsThatContainTheText()
        Dim t As String = MakeTable("1, 'apple'", "2, 'pear'", "3, 'plum'")
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Try
            StartTests.Answering(Sub() tb.mendisp.PerformClick(), Function(giveup) True)
            Dim data As dbadata = Application.OpenForms.OfType(Of dbadata).Last()
            InDialog(Sub() data.menfindtext.PerformClick(),
                     Function()
                         If Not Forms.dbadatafind.Visible Then Return False
                         Forms.dbadatafind._optsearch_1.Checked = True
                         Forms.dbadatafind.txtsearch.Text = "pear"
                         Forms.dbadatafind.comok.PerformClick()
                         Return True
                     End Function)
            Dim xg As Xceed.Grid.GridControl = CType(data.Controls.Find("xgData", True)(0), Xceed.Grid.GridControl)
            Assert.Equal({"pear"}, xg.DataRows.Cast(Of Xceed.Grid.DataRow).Where(Function(r) r.Visible).Select(Function(r) Trim(CStr(r.Cells(1).Value))))
            data.Close()
        Finally
            Run("drop table " & t)
        End Try
    End Sub

    ' Edit > Filter on the explorer's list, with "Start of Entry": only the tables whose names start with the text
    ' stay shown, not one that holds it further on.
    <Fact>
    Public Sub FilterKeepsTheTablesThatStartWithTheText()
        Dim t As String = "d" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Run("create table " & t & "a (id int)", "create table " & t & "b (id int)", "create table x" & t & " (id int)")
        Dim tb As dbatab = AdminTests.Explorer()
        Try
            InDialog(Sub() tb.menfilt.PerformClick(),
                     Function()
                         If Not Forms.dbatabfilt.Visible Then Return False
                         Forms.dbatabfilt.txtfilt.Text = t
                         Forms.dbatabfilt.optmode1.Checked = True
                         Forms.dbatabfilt.comok.PerformClick()
                         Return True
                     End Function)
            Dim shown = tb.getxgtab().DataRows.Cast(Of Xceed.Grid.DataRow).Where(Function(r) r.Visible).Select(Function(r) Trim(CStr(r.Cells(0).Value)))
            Assert.Equal({t & "a", t & "b"}, shown.OrderBy(Function(n) n))
        Finally
            tb.txtfilter.Text = ""
            Run("drop table " & t & "a", "drop table " & t & "b", "drop table x" & t)
        End Try
    End Sub

    ' The Favorites button shows the root folder's favourites in the list; Delete from Favorites on the one clicked
    ' there takes it out of the favourites file and leaves the other.
    <Fact>
    Public Sub DeleteFromFavoritesTakesOutTheFavouriteClicked()
        Dim t As String = MakeTable()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim keep As String = tb.db.fav_fname
        Dim file As String = FavFile(tb.db, "obj;;db;aqttest." & t & ";T;;" & t & ";aqttest;aqttest;0;N;N;", "obj;;db;aqttest.other;T;;other;aqttest;aqttest;0;N;N;")
        Try
            tb.menfav.PerformClick()
            Dim xg As Xceed.Grid.GridControl = tb.getxgtab()
            Assert.Equal(2, xg.DataRows.Count)
            xg.CurrentRow = xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) Trim(CStr(r.Cells(0).Value)) = "aqttest." & t)
            FavoritesMenu(tb, tb.menfavd)
            Assert.Equal({"obj;;db;aqttest.other;T;;other;aqttest;aqttest;0;N;N;"}, IO.File.ReadAllLines(file).Where(Function(l) l <> ""))
        Finally
            tb.mendbex.PerformClick()
            tb.db.fav_fname = keep
            IO.File.Delete(file)
            Run("drop table " & t)
        End Try
    End Sub

    ' Favorites > Add Schema to Favorites with the schema's tables listed: the favourites tree gets the entry, and a
    ' click on it lists that schema's tables.
    <Fact>
    Public Sub SchemaAddedToFavoritesListsItsTables()
        Dim t As String = MakeTable()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim keep As String = tb.db.fav_fname, file As String = FavFile(tb.db)
        Try
            Dim title As String = Nothing
            InDialog(Sub() FavoritesMenu(tb, tb.menfavaddschema),
                     Function()
                         If Not Forms.dbafavadd.Visible Then Return False
                         title = Forms.dbafavadd.txtname.Text
                         Forms.dbafavadd.comok.PerformClick()
                         Return True
                     End Function)
            tb.menfav.PerformClick()
            tb.tvfav.SelectedNode = tb.tvfav.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = title)
            Assert.Contains(t, tb.getxgtab().DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) Trim(CStr(r.Cells(0).Value))))
        Finally
            tb.mendbex.PerformClick()
            tb.db.fav_fname = keep
            IO.File.Delete(file)
            Run("drop table " & t)
        End Try
    End Sub

    ' Tools > View System Queries, an entry of the Menu1 grid picked: the query box shows that entry's query.
    <Fact>
    Public Sub SystemQueriesShowTheQueryOfTheMenuEntryPicked()
        Dim tb As dbatab = AdminTests.Explorer()
        tb.menconfig.PerformClick()
        Dim f As dbaconfig = Forms.dbaconfig
        Try
            Dim xg As Xceed.Grid.GridControl = f.Controls.Find("xgMenu1", True)(0)
            xg.CurrentRow = xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells(0).Value) = "Users")
            Assert.Equal("6", f.txtqueryno.Text)
        Finally
            f.Close()
        End Try
    End Sub

    ' Find Text in Table, Equals, with a word or a number on a table of numbers alone: the word has no column to
    ' search, and the number's row is found.
    <Fact>
    Public Sub FindTextSkipsAValueThatNoColumnCanHold()
        Dim t As String = "d" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Run("create table " & t & " (id int, n int)", "insert into " & t & " values (1, 7), (2, 8)")
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Try
            tb.menfindtext.PerformClick()
            Dim f As dbafind = Forms.dbafind
            f.comsearchtype.SelectedItem = "Equals"
            f.txtsearch.Text = "pear"
            f.txts1.Text = "8"
            f.rbor.Checked = True
            f.comsearch.PerformClick()
            Dim found As Xceed.Grid.GridControl = f.tc.TabPages.Cast(Of TabPage).Single().Controls.OfType(Of Xceed.Grid.GridControl).Single()
            Assert.Equal({"2"}, found.DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) CStr(r.Cells(0).Value)))
            f.Close()
        Finally
            datafindopt = Nothing ' the find options that the next Find Text starts from
            Run("drop table " & t)
        End Try
    End Sub

    ' Organize Favorites: a folder dragged onto a folder inside its own subfolder is refused, and OK writes every folder
    ' and favourite as they were.
    <Fact>
    Public Sub OrganizeFavoritesRefusesAFolderDroppedInsideItself()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim lines As String() = {"node;;db\A;", "node;;db\A\B;", "node;;db\A\B\C;", "obj;;db\A;aqttest.x;T;;x;;aqttest;0;N;N;"}
        Dim keep As String = tb.db.fav_fname, file As String = FavFile(tb.db, lines)
        Try
            InDialog(Sub() FavoritesMenu(tb, tb.menfavp),
                     Function()
                         Dim f As dbafavorg = Application.OpenForms.OfType(Of dbafavorg).FirstOrDefault(Function(x) x.Visible)
                         If f Is Nothing Then Return False
                         f.tv.ExpandAll()
                         Dim target As TreeNode = f.tv.Nodes.Find("db\A\B\C", True)(0)
                         Dim p As Drawing.Point = f.tv.PointToScreen(New Drawing.Point(target.Bounds.X + 2, target.Bounds.Y + target.Bounds.Height \ 2))
                         Dim drop As New DragEventArgs(New DataObject(f.tv.Nodes.Find("db\A", True)(0)), 0, p.X, p.Y, DragDropEffects.Move, DragDropEffects.Move)
                         GetType(Control).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.tv, {drop})
                         f.comok.PerformClick()
                         Return True
                     End Function)
            Assert.Equal(lines.OrderBy(Function(l) l), IO.File.ReadAllLines(file).Where(Function(l) l <> "").OrderBy(Function(l) l))
        Finally
            tb.db.fav_fname = keep
            IO.File.Delete(file)
        End Try
    End Sub

    ' The explorer's filter box with "+" before the text: the tables whose names end with it stay shown, one that also
    ' holds it further up included.
    <Fact>
    Public Sub FilterWithPlusKeepsTheTablesThatEndWithTheText()
        Dim t As String = "e" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Run("create table " & t & " (id int)", "create table " & t & "x" & t & " (id int)", "create table " & t & "y (id int)")
        Dim tb As dbatab = AdminTests.Explorer()
        Try
            tb.txtfilter.Text = "+" & t
            Dim shown = tb.getxgtab().DataRows.Cast(Of Xceed.Grid.DataRow).Where(Function(r) r.Visible).Select(Function(r) Trim(CStr(r.Cells(0).Value)))
            Assert.Equal({t, t & "x" & t}, shown.OrderBy(Function(n) n))
        Finally
            tb.txtfilter.Text = ""
            Run("drop table " & t, "drop table " & t & "x" & t, "drop table " & t & "y")
        End Try
    End Sub

End Class
