' The jobs of the windows that need no running explorer, each window opened as its caller opens it.
Public Class WindowTests

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' Tools > Environment Variables lists a variable of the process with its value.
    <Fact>
    Public Sub EnvironmentWindowShowsAVariable()
        Environment.SetEnvironmentVariable("AQT_WINDOWTESTS", "on display")
        Dim f As dbaenv = Forms.dbaenv
        f.Show()
        Dim item As ListViewItem = f.lvenv.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "AQT_WINDOWTESTS")
        Assert.Equal("on display", item.SubItems(1).Text)
        f.comclose.PerformClick()
    End Sub

    ' Tools > Unicode Character Map: 16 characters a row from the start code, control codes blank.
    <Fact>
    Public Sub UnicodeMapShowsCharactersFromTheStartCode()
        Dim f As frmunicode = Forms.frmunicode
        f.Show()
        f.nudstart.Value = &H3A0
        Assert.Equal("Σ", f.gridchars.Rows(0).Cells(3).Value)
        Assert.Equal("03B0", f.gridchars.Rows(1).HeaderCell.Value)
        f.nudstart.Value = 0
        Assert.Equal("", f.gridchars.Rows(0).Cells(9).Value)
        Assert.Equal("A", f.gridchars.Rows(4).Cells(1).Value)
        f.comclose.PerformClick()
    End Sub

    ' Tools > Generate Encrypted Password: the text it gives is read back by the program's own decryption.
    <Fact>
    Public Sub EncryptedPasswordIsReadBackByTheProgram()
        init_Options()
        Dim f As dbap = Forms.dbap
        f.Show()
        f.txtpwd.Text = "s3cret;pw"
        f.comgen.PerformClick()
        Assert.StartsWith("&", f.txtenc.Text)
        Assert.Equal("s3cret;pw", do_dec(f.txtenc.Text))
        f.comclose.PerformClick()
    End Sub

    ' Tools > Display Active Queries lists a query open on the connection, with its state and SQL.
    <Fact>
    Public Sub ActiveQueriesWindowListsAnOpenQuery()
        Dim db As AQTDatabase = RulesTests.Connect()
        Dim q As aqtdbinterface.aqtquery = db.dbobj.CreateQuery()
        Dim sql As String = "select 42 as answer"
        q.ExecDirect(sql)
        Dim f As dbaqueries = Forms.dbaqueries
        f.Show()
        f.comref.PerformClick()
        Try
            Dim item As ListViewItem = f.lvq.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(3).Text = sql)
            Assert.Equal(db.Name, item.Text)
            Assert.Equal(q.GetStatus(), item.SubItems(2).Text)
        Finally
            f.comclose.PerformClick()
            q.CloseQuery("test")
        End Try
    End Sub

    ' A cell's full text: shown whole, edited, and handed back to the caller with OK.
    <Fact>
    Public Sub TextDetailShowsAndHandsBackTheFullText()
        txtdetail = "line one" & vbCrLf & New String("x"c, 3000)
        flag1 = False
        Dim f As dbatxtdetail = Forms.dbatxtdetail
        f.Show()
        Assert.Equal(txtdetail, f.txtvalue.Text)
        f.txtvalue.Text = "changed"
        f.comok.PerformClick()
        Assert.Equal("changed", txtdetail)
        Assert.True(flag1)
    End Sub

    ' User defined relationships: one added in the window and saved with OK is a join the query
    ' builder's table reads.
    <Fact>
    Public Sub RelationshipSavedIsReadAsAJoinOfTheTable()
        Dim db As AQTDatabase = RulesTests.Connect()
        Dim keep As String = db.udr_filename
        db.udr_filename = IO.Path.Combine(IO.Path.GetTempPath(), "aqtudr" & Guid.NewGuid().ToString("N") & ".udr")
        Try
            Dim f As dbaudr = Forms.dbaudr
            f.db = db : f.Tname = "aqttest.orders" : f.called_from_dbagui = False : f.addmode = True
            f.Show()
            f.txtreltab.Text = "aqttest.customers"
            f.txtcols.Text = "cust_id, region"
            f.txtrelcols.Text = "id, region"
            f.txtdesc.Text = "who ordered; where"
            f.comadd.PerformClick()
            f.comok.PerformClick()
            Dim t As New QTab
            t.db = db : t.Schema = "aqttest" : t.tname = "orders"
            t.GetAllJoinsForTable()
            Dim j As QTabJoin = t.TabJoins.Cast(Of QTabJoin).First(Function(x) x.join_source = "udr")
            Assert.Equal("customers", j.rel_tname)
            Assert.Equal("cust_id,region", j.get_collist(True))
            Assert.Equal("id,region", j.get_collist(False))
            Assert.Equal("who ordered; where", j.Desc)
        Finally
            IO.File.Delete(db.udr_filename)
            db.udr_filename = keep
        End Try
    End Sub

    ' Options, opened on its SQL page as the SQL window opens it: the controls show the options; what is
    ' changed and saved with OK is read back after the options are loaded again; Cancel keeps nothing.
    <Fact>
    Public Sub OptionSavedInTheOptionsWindowIsReadBackAfterARestart()
        init_Options()
        Dim recent As Integer = opt.SQLNumRecentEntries.value, rtrim As Boolean = opt.right_trim.value
        Dim f As dbaoptions = Forms.dbaoptions
        Try
            f.start_tab = "sql" : f.db = Nothing
            f.Show()
            Assert.Equal("Run SQL", f.lblcaption.Text)
            Assert.Equal(CStr(recent), f.txtsqlrecent.Text)
            Assert.Equal(rtrim, f.chkrtrim.Checked)
            f.txtsqlrecent.Text = CStr(recent + 7)
            f.chkrtrim.Checked = Not rtrim
            f.comsave.PerformClick()
            init_Options()
            Assert.Equal(recent + 7, CInt(opt.SQLNumRecentEntries.value))
            Assert.Equal(Not rtrim, CBool(opt.right_trim.value))
            f = Forms.dbaoptions
            f.Show()
            f.txtsqlrecent.Text = "3"
            f.comcancel.PerformClick()
            init_Options()
            Assert.Equal(recent + 7, CInt(opt.SQLNumRecentEntries.value))
        Finally
            opt.SQLNumRecentEntries.value = recent : opt.SQLNumRecentEntries.SaveValue(OPTIONS)
            opt.right_trim.value = rtrim : opt.right_trim.SaveValue(OPTIONS)
        End Try
    End Sub

    ' Admin Component, opened on a connection as the explorer opens it: the object types of the
    ' database's profile, and for tables the actions and queries of mariadb_adm.cfg.
    <Fact>
    Public Sub AdminComponentShowsTheProfilesEntries()
        Dim db As AQTDatabase = RulesTests.Connect()
        If Not db.db_group.actions.loaded_cfg Then load_admin_info(db.db_group, db.adm_inifile, db, False)
        Dim f As admconfig = Forms.admconfig
        f.db = db
        f.Show()
        Try
            Dim types = f.cmbotype.Items.Cast(Of ListItemObj)().ToList()
            f.cmbotype.SelectedItem = types.First(Function(i) TypeOf i.Data Is AQTCfgObjectTypes AndAlso CType(i.Data, AQTCfgObjectTypes).type = "T")
            Dim xgact As Xceed.Grid.GridControl = f.Controls.Find("xgact", True)(0)
            Dim titles = xgact.DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) CStr(r.Cells(2).Value)).ToList()
            Assert.Contains("Drop Table", titles)
            Assert.Contains("Table DDL", titles)
            Assert.DoesNotContain("Drop View", titles)
            Dim xgquery As Xceed.Grid.GridControl = f.Controls.Find("xgquery", True)(0)
            Assert.StartsWith("select grantee", CStr(xgquery.DataRows(0).Cells(2).Value))
        Finally
            f.Close()
        End Try
    End Sub

    ' Row detail of a result grid (OpenDbarowWindow, as the data window opens it): a row of a table
    ' updated, a copy of it inserted and the row deleted, in the table and in the grid.
    <Fact>
    Public Sub RowWindowUpdatesInsertsAndDeletesARow()
        Dim db As AQTDatabase = RulesTests.Connect()
        Dim t As String = "aqt_rownew_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        db.dbobj.Execute("create table " & t & " (id int primary key, name varchar(20))")
        db.dbobj.Execute("insert into " & t & " values (1, 'one'), (2, 'two')")
        Try
            Dim xg As New Xceed.Grid.GridControl
            Dim ok As Boolean, msg As String = "", n As Integer, e As String = ""
            do_sql_new(db, "select id, name from " & t & " order by id", 100, 500, xg, "G", ok, msg, n, False, New ToolStripStatusLabel)
            Dim f As New dbarownew
            Dim box = Function(i As Integer) f.pnlcols.Controls.OfType(Of TextBox)().ElementAt(i)
            xg.CurrentRow = xg.DataRows(1)
            OpenDbarowWindow(1, db, xg, f, Nothing)
            box(1).Text = "deux"
            f.comok.PerformClick()
            Assert.Equal("deux", db.dbobj.GetDataOneVal("select name from " & t & " where id = 2", e))
            Assert.Equal("deux", CStr(xg.DataRows(1).Cells(1).Value))
            OpenDbarowWindow(3, db, xg, f, Nothing)
            box(0).Text = "3"
            f.comok.PerformClick()
            Assert.Equal("deux", db.dbobj.GetDataOneVal("select name from " & t & " where id = 3", e))
            Assert.Equal(3, xg.DataRows.Count)
            xg.CurrentRow = xg.DataRows(0)
            OpenDbarowWindow(2, db, xg, f, Nothing)
            Dim yes As New Timer With {.Interval = 200}
            AddHandler yes.Tick, Sub()
                                     Dim m As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Modal)
                                     If m IsNot Nothing Then m.DialogResult = DialogResult.Yes
                                 End Sub
            yes.Start()
            f.comok.PerformClick()
            yes.Stop()
            Assert.Equal("2", db.dbobj.GetDataOneVal("select count(*) from " & t, e))
            Assert.Equal(2, xg.DataRows.Count)
        Finally
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' A query with a parameter marker asks for its value in the parameters window before it runs.
    <Fact>
    Public Sub ParametersWindowGivesTheQueryItsValue()
        Dim db As AQTDatabase = RulesTests.Connect()
        Dim t As String = "aqt_parms_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        db.dbobj.Execute("create table " & t & " (id int, name varchar(20))")
        db.dbobj.Execute("insert into " & t & " values (1, 'one'), (2, 'two')")
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    Dim m As dbaparms = Application.OpenForms.OfType(Of dbaparms).FirstOrDefault(Function(x) x.Modal)
                                    If m Is Nothing Then Exit Sub
                                    m.pnlparms.Controls.OfType(Of ComboBox).First().Text = "2"
                                    m.comok.PerformClick()
                                End Sub
        Try
            Dim xg As New Xceed.Grid.GridControl
            Dim ok As Boolean, msg As String = "", n As Integer
            sql_gotsomeparms = False
            answer.Start()
            do_sql_new(db, "select name from " & t & " where id = ?", 100, 500, xg, "G", ok, msg, n, False, New ToolStripStatusLabel)
            answer.Stop()
            Assert.Equal("y", parms_done)
            Assert.Equal(1, xg.DataRows.Count)
            Assert.Equal("two", CStr(xg.DataRows(0).Cells(0).Value))
        Finally
            answer.Stop()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' New Database (from the Connect window): a data source added for a driver is listed with that driver.
    <Fact>
    Public Sub NewDatabaseWindowAddsADataSource()
        RulesTests.Connect()
        Dim dsn As String = "AQT_NEW_" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim f As dbadbsnew = Forms.dbadbsnew
        f.Show()
        Try
            f.lstdrivers.SelectedItem = "MariaDB Unicode"
            f.txtdsn.Text = dsn
            f.txtattr.Text = "Server=localhost" & vbCrLf & "Database=aqttest"
            f.optuser.Checked = True
            f.comok.PerformClick()
            Assert.Contains(dsn, dbenv.GetDataSources().Cast(Of aqtdbinterface.aqtdb_DataSource).Select(Function(d) d.DataSourceName))
            Assert.Equal("MariaDB Unicode", get_driver_for_dbs(dsn))
        Finally
            aqtdbinterface.ODBC.SQLConfigDataSource(IntPtr.Zero, aqtdbinterface.ODBC.ODBC_REMOVE_DSN, "MariaDB Unicode", "DSN=" & dsn)
        End Try
    End Sub

    ' Tools > Base64 / Hex: text encoded and decoded in Base64 and in hex, and a file encoded to another
    ' file and decoded back.
    <Fact>
    Public Sub Base64ToolEncodesAndDecodesTextAndFiles()
        Dim f As dbabase64 = Forms.dbabase64
        f.Show()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtb64" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Try
            f._txtenc_0.Text = "Hello, AQT"
            f._comencode_0.PerformClick()
            Assert.Equal("SGVsbG8sIEFRVA==", f._txtenc_1.Text)
            f._txtenc_1.Text = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("Grüße; 1"))
            f._comencode_1.PerformClick()
            Assert.Equal("Grüße; 1", f._txtenc_0.Text)
            f._comencode_4.PerformClick()
            Assert.Equal("4772FCDF653B2031", Replace(f._txtenc_1.Text, " ", ""))
            f._comencode_5.PerformClick()
            Assert.Equal("Grüße; 1", f._txtenc_0.Text)
            f._txtfile_0.Text = IO.Path.Combine(dir, "plain.txt")
            f._txtfile_1.Text = IO.Path.Combine(dir, "plain.enc")
            IO.File.WriteAllText(f._txtfile_0.Text, "line 1" & vbCrLf & "line 2")
            f._comfileenc_0.PerformClick()
            Assert.Equal("line 1" & vbCrLf & "line 2", Base64Decode(Trim(IO.File.ReadAllText(f._txtfile_1.Text)).TrimEnd(vbCr, vbLf)))
            IO.File.Delete(f._txtfile_0.Text)
            f._comfileenc_1.PerformClick()
            Assert.Equal("line 1" & vbCrLf & "line 2", IO.File.ReadAllText(f._txtfile_0.Text).TrimEnd(vbCr, vbLf))
        Finally
            f.comclose.PerformClick()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Tools > Excel Viewer: a workbook chosen shows its sheets, each in the grid, cell by cell.
    <Fact>
    Public Sub ExcelViewerShowsEachSheetOfAWorkbook()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtxl" & Guid.NewGuid().ToString("N") & ".xlsx")
        Dim wb As Syncfusion.XlsIO.IWorkbook = New Syncfusion.XlsIO.ExcelEngine().Excel.Workbooks.Create(2)
        wb.Worksheets(0).Range(1, 1).Value = "name" : wb.Worksheets(0).Range(1, 2).Value = "qty"
        wb.Worksheets(0).Range(2, 1).Value = "apple" : wb.Worksheets(0).Range(2, 2).Value = "3"
        wb.Worksheets(1).Range(1, 1).Value = "second"
        wb.SaveAs(file) : wb.Close()
        Dim f As dbaxl = Forms.dbaxl
        f.Show()
        Try
            f.txtfname.Text = file
            Assert.Equal(New Object() {"Sheet1", "Sheet2"}, f.cmbsheets.Items.Cast(Of Object).ToArray())
            Dim xgex As Xceed.Grid.GridControl = f.Controls.Find("xgex", True)(0)
            Assert.Equal(2, xgex.DataRows.Count)
            Assert.Equal("apple", CStr(xgex.DataRows(1).Cells(0).Value))
            Assert.Equal("3", CStr(xgex.DataRows(1).Cells(1).Value))
            f.btnnext.PerformClick()
            Assert.Equal("second", CStr(xgex.DataRows(0).Cells(0).Value))
        Finally
            f.Close()
            IO.File.Delete(file)
        End Try
    End Sub

    ' Tools > Excel Viewer: a path typed over the loaded workbook's keeps it loaded until the path names a file; after
    ' a file that is no workbook fails to open, a sheet picked from the list left shows no rows of the old workbook.
    <Fact>
    Public Sub ExcelViewerKeepsItsWorkbookWhileAPathIsTyped()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtxl" & Guid.NewGuid().ToString("N") & ".xlsx")
        Dim wb As Syncfusion.XlsIO.IWorkbook = New Syncfusion.XlsIO.ExcelEngine().Excel.Workbooks.Create(2)
        wb.Worksheets(1).Range(1, 1).Value = "second"
        wb.SaveAs(file) : wb.Close()
        IO.File.WriteAllText(file & ".txt", "no workbook")
        Dim f As dbaxl = Forms.dbaxl
        f.Show()
        Try
            Dim xgex As Xceed.Grid.GridControl = f.Controls.Find("xgex", True)(0)
            f.txtfname.Text = file
            f.txtfname.Text = file & ".t" ' typing on towards the text file
            StartTests.Answering(Sub() f.btnnext.PerformClick(), Function(giveup) True)
            Assert.Equal("second", CStr(xgex.DataRows(0).Cells(0).Value))
            f.txtfname.Text = file & ".txt"
            StartTests.Answering(Sub() f.btnprev.PerformClick(), Function(giveup) True)
            Assert.Equal(0, xgex.DataRows.Count)
        Finally
            f.Close()
            IO.File.Delete(file) : IO.File.Delete(file & ".txt")
        End Try
    End Sub

    ' Shortcut keys (as the SQL window opens it, on the main menu): keys pressed for a menu item and set
    ' with OK are the item's shortcut, and saved for the window they are applied again when it opens.
    <Fact>
    Public Sub ShortcutKeysSetForAMenuItemAreSavedAndApplied()
        Dim menu As ToolStripItemCollection = Forms.dbamdi.MainMenu1.Items
        Dim f As New dbaShortcutKeys
        f.menuname = "aqttest" & Guid.NewGuid().ToString("N").Substring(0, 8)
        f.tsCol = menu
        f.Show()
        Dim lvi As ListViewItem = f.lvitems.Items(0)
        Dim mi As ToolStripMenuItem = lvi.Tag
        Dim keep As Keys = mi.ShortcutKeys
        Try
            lvi.Selected = True
            GetType(dbaShortcutKeys).GetMethod("txtkey_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, New Object() {f.txtkey, New KeyEventArgs(Keys.Control Or Keys.Shift Or Keys.F9)})
            f.btnset.PerformClick()
            f.comok.PerformClick()
            Assert.Equal(Keys.Control Or Keys.Shift Or Keys.F9, mi.ShortcutKeys)
            mi.ShortcutKeys = Keys.None
            ApplyMenuShortCutKeys(menu, Get_Setting("Menu", f.menuname, "", False, False), False)
            Assert.Equal(Keys.Control Or Keys.Shift Or Keys.F9, mi.ShortcutKeys)
        Finally
            mi.ShortcutKeys = keep
            Save_Setting("Menu", f.menuname, "")
        End Try
    End Sub

    ' View > Toolbar > Customize Main toolbar in the SQL window lists the toolbar's buttons: one unticked and
    ' kept with OK is off the window's toolbar (the others keep their menu items' captions) and saved; Revert to
    ' default and OK bring it back.
    <Fact>
    Public Sub ToolbarButtonUntickedInCustomizeLeavesTheSqlToolbar()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim keep As String = Get_Setting("Toolbars", "sql", "", False, False)
        Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
        f.setvars("", db)
        Dim customise = Sub(change As Action(Of Xceed.Grid.GridControl, dbatoolbar))
                            StartTests.Answering(Sub() f._mentbcust_0.PerformClick(),
                                Function(giveup)
                                    Dim t As dbatoolbar = Application.OpenForms.OfType(Of dbatoolbar).FirstOrDefault(Function(x) x.Visible)
                                    If t Is Nothing Then Return giveup
                                    change(t.Controls.Find("xg", True)(0), t)
                                    t.comok.PerformClick()
                                    Return True
                                End Function)
                        End Sub
        Try
            customise(Sub(xg, t)
                          t.comdef.PerformClick()
                          For Each row In xg.DataRows.Cast(Of Xceed.Grid.DataRow).Where(Function(r) CStr(r.Cells(5).Value) = "history")
                              row.Cells(0).Value = False
                          Next
                      End Sub)
            Assert.False(butt_isvis(f.ts, "history"))
            Assert.Equal("Save Query", f.ts.Items("save").Text)
            Dim saved As String = get_toolbar_info("sql", "", 0)
            Assert.Contains(",history:d:0,", saved)
            Assert.False(saved.EndsWith(","), saved)
            customise(Sub(xg, t) t.comdef.PerformClick())
            Assert.True(butt_isvis(f.ts, "history"))
        Finally
            batchmode = True : f.Close()
            Save_Setting("Toolbars", "sql", keep)
        End Try
    End Sub

    ' Tools > Parameters in the SQL window: OK saves the list to the parameters file, a password parameter's value
    ' encrypted.
    <Fact>
    Public Sub ParametersSavedWithOkKeepAPasswordEncrypted()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim keepfile As String = batch_parms_filename
        Dim keep As New List(Of aqt_batch_parms)(batch_parms.Cast(Of aqt_batch_parms))
        batch_parms_filename = IO.Path.GetTempFileName()
        batch_parms.Clear()
        batch_parms.Add(New aqt_batch_parms With {.Name = "secret", .Value = "s3cret", .pwd = True})
        Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
        f.setvars("", db)
        Try
            StartTests.Answering(Sub() f.menparms.PerformClick(),
                                 Function(giveup)
                                     Dim p As dbaparameters = Application.OpenForms.OfType(Of dbaparameters).FirstOrDefault(Function(x) x.Visible)
                                     If p Is Nothing Then Return giveup
                                     p.comok.PerformClick()
                                     Return True
                                 End Function)
            Dim saved As String = IO.File.ReadAllText(batch_parms_filename)
            Assert.StartsWith("secret;<aqtenc>", saved)
        Finally
            f.Close()
            IO.File.Delete(batch_parms_filename)
            batch_parms_filename = keepfile
            batch_parms.Clear()
            keep.ForEach(Sub(x) batch_parms.Add(x))
        End Try
    End Sub

    ' View File (the detail window, a dialog) on a file: the cells of its first row while it shows.
    Private Shared Function ViewedFirstRow(file As String, native As Boolean) As String()
        Dim cells As String() = {}
        StartTests.Answering(Sub() ViewFile(file, "Sheet1", "comma", "", native, True, Nothing),
            Function(giveup)
                If Not Forms.dbadetail.Visible Then Return giveup
                cells = Forms.dbadetail.xgDetail.DataRows.Cast(Of Xceed.Grid.DataRow).First().Cells.Select(Function(c) Convert.ToString(c.Value)).ToArray()
                Forms.dbadetail.Close()
                Return True
            End Function)
        Return cells
    End Function

    ' View File on a csv file after another: the grid has the columns of the file viewed, not those of the one before too.
    <Fact>
    Public Sub FileViewerShowsOnlyTheColumnsOfTheFileViewed()
        init_Options()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtview" & Guid.NewGuid().ToString("N") & ".csv")
        Try
            IO.File.WriteAllText(file, "a,b,c" & vbLf)
            Assert.Equal(New String() {"a", "b", "c"}, ViewedFirstRow(file, False))
            IO.File.WriteAllText(file, "x,y" & vbLf)
            Assert.Equal(New String() {"x", "y"}, ViewedFirstRow(file, False))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

    ' View File on a workbook, through the Excel engine and through the Excel interface: each column up to the
    ' last that holds a value.
    <Fact>
    Public Sub FileViewerShowsAWorkbookInBothModes()
        init_Options()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtview" & Guid.NewGuid().ToString("N") & ".xlsx")
        Dim wb As Syncfusion.XlsIO.IWorkbook = New Syncfusion.XlsIO.ExcelEngine().Excel.Workbooks.Create(1)
        wb.Worksheets(0).Range(1, 1).Value = "name" : wb.Worksheets(0).Range(1, 3).Value = "qty"
        wb.SaveAs(file) : wb.Close()
        Try
            Assert.Equal(New String() {"name", "", "qty"}, ViewedFirstRow(file, True))
            Assert.Equal(New String() {"name", "", "qty"}, ViewedFirstRow(file, False))
        Finally
            IO.File.Delete(file)
        End Try
    End Sub

End Class
