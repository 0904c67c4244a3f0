' The data-movement jobs (export and load of all tables, the data loader, export history, batch jobs) and
' the query builder's table box, each from the menu of the Database Explorer or SQL window on MariaDB.
Public Class TransferTests

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' Runs action as StartTests.Answering runs it, each other modal window that it opens handed to answer first and
    ' closed as a user closes it when answer leaves it open. Gives the messages read.
    Private Shared Function Answering(action As Action, Optional answer As Action(Of Form) = Nothing) As List(Of String)
        Return StartTests.Answering(action, Function(giveup)
                                                For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                                    If answer IsNot Nothing Then answer(f)
                                                    If f.Visible Then f.Close()
                                                Next
                                                Return False
                                            End Function)
    End Function

    Private Shared Function AllNodes(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        Return nodes.Cast(Of TreeNode).SelectMany(Function(n) {n}.Concat(AllNodes(n.Nodes)))
    End Function

    ' ExplorerTests' table of the rows given, with the schema's table list read again (the program keeps the list
    ' from its first read).
    Private Shared Function MakeTable(db As AQTDatabase, ParamArray rows() As String) As String
        Dim t As String = ExplorerTests.MakeTable(db, rows)
        GetTableCollection(db, "aqttest", True)
        Return t
    End Function

    Private Shared Function NewDir() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "e" & Guid.NewGuid().ToString("N").Substring(0, 8))
        IO.Directory.CreateDirectory(dir)
        Return dir
    End Function

    ' Tools > Load all Tables in Schema: the files of a folder picked with its folder button are loaded each
    ' into the table of its name.
    <Fact>
    Public Sub LoadAllTablesLoadsEachFileOfAFolderIntoItsTable()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim t As String = MakeTable(tb.db)
        Dim dir As String = NewDir()
        IO.File.WriteAllText(IO.Path.Combine(dir, t & ".csv"), "id,v" & vbCrLf & "1,a" & vbCrLf & "2,b" & vbCrLf)
        Try
            Answering(Sub() tb.menloadM.PerformClick())
            Dim f As dbaloadM = Forms.dbaloadM
            f.tv.SelectedNode = AllNodes(f.tv.Nodes).First(Function(n) CStr(n.Tag) = "F")
            f.txtdir.Text = dir
            Answering(Sub() f.btnseldir.PerformClick(), Sub(d) d.DialogResult = DialogResult.OK)
            f.chknames1.Checked = True
            f.txtfilter.Text = t
            Dim seen = Answering(Sub() f.btnload.PerformClick())
            For Each s In seen : Console.WriteLine("TransferTests: " & s) : Next
            f.Close()
            Assert.Equal("2", tb.db.dbobj.GetDataOneVal("select count(*) from " & t, ""))
        Finally
            tb.db.dbobj.Execute("drop table " & t)
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Tools > Load all Tables in Schema, its options "Write Duplicate Rows to" and "Write Error rows to": the files typed
    ' become the options' duplicates and error files (as View Options reads them), and the window opened again shows each
    ' in its row.
    <Fact>
    Public Sub LoadAllTablesKeepsTheDuplicatesAndErrorFilesApart()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim dir As String = NewDir()
        Dim files As New Dictionary(Of String, String) From {{"Write Duplicate Rows to", IO.Path.Combine(dir, "dups.csv")}, {"Write Error rows to", IO.Path.Combine(dir, "errs.csv")}}
        Dim row = Function(f As dbaloadM, name As String) CType(f.Controls.Find("xgopts", True)(0), Xceed.Grid.GridControl).DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells(0).Value) = name)
        Try
            Answering(Sub() tb.menloadM.PerformClick())
            For Each kv In files : row(Forms.dbaloadM, kv.Key).Cells(1).Value = kv.Value : Next
            Forms.dbaloadM.set_options()
            Forms.dbaloadM.Close()
            Assert.Contains(",dupfile=" & files("Write Duplicate Rows to"), load_options_mult.loadopts)
            Assert.Contains(",errorfile=" & files("Write Error rows to"), load_options_mult.loadopts)
            Answering(Sub() tb.menloadM.PerformClick())
            For Each kv In files : Assert.Equal(kv.Value, row(Forms.dbaloadM, kv.Key).Cells(1).Value) : Next
        Finally
            Forms.dbaloadM.Close()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Tools > Export all Tables in Schema: each ticked table of the schema is exported to a file of its name,
    ' in the format picked in the window's tree.
    <Fact>
    Public Sub ExportAllTablesWritesEachTableToItsFile()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim t As String = MakeTable(tb.db, "1, 'a'", "2, 'b'")
        Dim dir As String = NewDir()
        Try
            Answering(Sub() tb.menexportall.PerformClick())
            Application.OpenForms.OfType(Of dbaoutput).Last().comclose.PerformClick() ' a first use keeps the window's options
            global_errors = ""
            Answering(Sub() tb.menexportall.PerformClick())
            Assert.DoesNotContain("Processing error", global_errors) ' the window opens again with its kept options
            Dim f As dbaoutput = Application.OpenForms.OfType(Of dbaoutput).Last()
            f.tvopt.SelectedNode = AllNodes(f.tvopt.Nodes).First(Function(n) n.Name = "del")
            f.cmbfile.Text = IO.Path.Combine(dir, "<table>.csv")
            f.txtfilter.Text = t
            Dim seen = Answering(Sub() f.comrun.PerformClick())
            For Each s In seen : Console.WriteLine("TransferTests: " & s) : Next
            f.comclose.PerformClick()
            Assert.Equal({"""id"",""v""", "1,""a""", "2,""b"""}, IO.File.ReadAllLines(IO.Path.Combine(dir, t & ".csv")))
        Finally
            tb.db.dbobj.Execute("drop table " & t)
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Tools > Show Export History lists an export with its file, database and number of rows.
    <Fact>
    Public Sub ExportHistoryListsAnExport()
        Dim tb As dbatab = AdminTests.Explorer()
        get_options_hist() ' the history files as the start-up sets them; another test's init_Options clears them
        Dim dir As String = NewDir()
        Dim file As String = IO.Path.Combine(dir, "hist.csv")
        IO.File.WriteAllText(IO.Path.Combine(dir, "run.sql"), "--aqt export,file=" & file & ",type=csv" & vbCrLf & "select 1 as n union select 2;" & vbCrLf)
        Try
            Assert.True(process_batch_file(tb.db, IO.Path.Combine(dir, "run.sql"), ";", 1, New ModExport.export_options_type(False), False))
            tb.menexphist.PerformClick()
            Dim f As dbaexporthist = Forms.dbaexporthist
            Dim row As Xceed.Grid.DataRow = f.xgHist.DataRows.Cast(Of Xceed.Grid.DataRow).Last(Function(r) CStr(r.Cells(4).Value) = file)
            Assert.Equal(tb.db.Name, row.Cells(2).Value)
            Assert.Equal(2, CInt(row.Cells(7).Value))
            f.comexit.PerformClick()
        Finally
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Tools > Data Loader on a table of the explorer, loading from a query, from another table and from an
    ' Excel worksheet (loading from a file is SqlTests' test): the rows of the source are loaded into the table.
    <Theory>
    <InlineData("Q")>
    <InlineData("T")>
    <InlineData("X")>
    Public Sub DataLoaderLoadsTheTableFromAQueryATableAndAWorksheet(source As String)
        Dim tb As dbatab = AdminTests.Explorer()
        Dim src As String = MakeTable(tb.db, "1, 'a'", "2, 'b'")
        Dim t As String = MakeTable(tb.db)
        Dim dir As String = NewDir()
        Dim xl As String = IO.Path.Combine(dir, "src.xlsx")
        Using wb As New ClosedXML.Excel.XLWorkbook()
            Dim ws = wb.AddWorksheet("src")
            ws.Cell(1, 1).Value = "id" : ws.Cell(1, 2).Value = "v"
            ws.Cell(2, 1).Value = 1 : ws.Cell(2, 2).Value = "a"
            ws.Cell(3, 1).Value = 2 : ws.Cell(3, 2).Value = "b"
            wb.SaveAs(xl)
        End Using
        Try
            AdminTests.Explorer(tb.db, t:=t) ' the table clicked in the list, refreshed to show it
            Answering(Sub() tb.menload.PerformClick())
            Dim f As dbaload = Forms.dbaload
            f._txtoutfile_2.Text = IO.Path.Combine(dir, "load.txt") ' the report file, which the settings of a test's start may leave blank
            Dim seen As New List(Of String)
            f.tvsource.SelectedNode = f.tvsource.Nodes(0).Nodes(source)
            Select Case source
                Case "Q"
                    f._cmbdbs_2.Text = tb.db.Name
                    f.txtquery.Text = "select id, v from " & src
                    seen = Answering(Sub() f._comload_1.PerformClick()) ' Preview reads the query's columns
                Case "T"
                    f._cmbdbs_1.Text = tb.db.Name
                    f._cmbtable_1.Text = src
                Case "X"
                    f._cmbfile_1.Text = xl
                    f.cmbsheet.Text = "src"
                    f.chkrowflag_xl.Checked = True
            End Select
            seen.AddRange(Answering(Sub() f._comload_0.PerformClick()))
            For Each s In seen : Console.WriteLine("TransferTests: " & s) : Next
            f.Close()
            Assert.DoesNotContain(seen, Function(s) s.Contains("Processing error"))
            Assert.Equal("2 b", tb.db.dbobj.GetDataOneVal("select concat(count(*), ' ', coalesce(max(v), '')) from " & t, ""))
        Finally
            tb.db.dbobj.Execute("drop table " & t)
            tb.db.dbobj.Execute("drop table " & src)
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' SQL window > Create Batch Job saves the window's SQL, after the connection's connect command, as a job of
    ' the job folder; Tools > Display Batch Jobs lists it with its description and SQL file; its bat file's command, run under
    ' Mono, runs the job.
    <Fact>
    Public Sub BatchJobCreatedFromTheSqlWindowIsListedAndRuns()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim t As String = MakeTable(tb.db)
        Dim dir As String = NewDir()
        Dim jobdir As String = opt.job_directory.value
        Dim name As String = IO.Path.GetFileName(dir)
        opt.job_directory.value = dir
        realuser = Environment.UserName ' as the start-up sets it (another test's init clears it); passwords are encrypted with it
        Try
            Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
            f.setvars("insert into " & t & " values (7, 'job');", tb.db)
            Answering(Sub() f.menbatch.PerformClick(),
                      Sub(d)
                          Dim b = TryCast(d, dbabatchadd)
                          If b Is Nothing Then Return
                          b.txtname.Text = name
                          b.txtdesc.Text = "a test job"
                          b.btnsave.PerformClick()
                      End Sub)
            f.Close()
            tb.menbatch.PerformClick()
            Dim j As dbajobs = Forms.dbajobs
            Dim row As Xceed.Grid.DataRow = j.xgJobs.DataRows.Cast(Of Xceed.Grid.DataRow).Single(Function(r) CStr(r.Cells(0).Value) = name)
            Assert.Equal("a test job", row.Cells(1).Value)
            Assert.Equal(name, row.Cells(2).Value) ' the SQL file read from the job's command line
            j.btnclose.PerformClick()
            ' the bat file's command (which names the program that wrote it, here the test runner) run by AQT.exe
            Dim run As Batch_Run_Info = ParseBatFile(IO.Path.Combine(dir, name, name & ".bat"), "", False)
            Dim psi As New ProcessStartInfo("mono", """" & IO.Path.Combine(Global.AQT.My.MyProject.Application.Info.DirectoryPath, "AQT.exe") & """ """ & run.sqlfile & """ """ & run.logfile & """") With {.UseShellExecute = False}
            psi.EnvironmentVariables("MONO_IOMAP") = "all"
            Using p As Process = Process.Start(psi)
                Assert.True(p.WaitForExit(120000), "the job did not end")
            End Using
            Assert.Equal("7 job", tb.db.dbobj.GetDataOneVal("select concat(id, ' ', v) from " & t, ""))
            Assert.Single(IO.Directory.GetFiles(IO.Path.Combine(dir, name, "log")))
        Finally
            opt.job_directory.value = jobdir
            tb.db.dbobj.Execute("drop table " & t)
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Create Batch Job whose job folder cannot be made keeps the window open with the error, not closing as if saved.
    <Fact>
    Public Sub BatchJobThatCannotBeSavedStaysOpenWithTheError()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim jobdir As String = opt.job_directory.value
        opt.job_directory.value = IO.Path.GetTempFileName() ' a file, so no folder can be made in it
        Dim shown As String = Nothing
        Try
            Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
            f.setvars("select 1;", tb.db)
            Answering(Sub() f.menbatch.PerformClick(),
                      Sub(d)
                          Dim b = TryCast(d, dbabatchadd)
                          If b Is Nothing Then Return
                          b.txtname.Text = "job"
                          b.btnsave.PerformClick()
                          If b.Visible Then shown = b.statmsg.Text
                      End Sub)
            f.Close()
            Assert.Contains("Error saving file", shown)
        Finally
            IO.File.Delete(opt.job_directory.value)
            opt.job_directory.value = jobdir
        End Try
    End Sub

    ' Build Query on a table of the explorer opens the query builder with the table's box; ticking and
    ' unticking a column's box in it puts the column in the query's select list and takes it out.
    <Fact>
    Public Sub QueryBuilderTableBoxTicksAColumnIntoTheQuery()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim t As String = MakeTable(tb.db)
        Try
            AdminTests.Explorer(tb.db, t:=t) ' the table clicked in the list, refreshed to show it
            global_errors = ""
            Answering(Sub() tb.menqueryb.PerformClick())
            Dim g As dbagui = Forms.dbamdi.MdiChildren.OfType(Of dbagui)().Last()
            Dim box As dbaguitab = Application.OpenForms.OfType(Of dbaguitab).Last(Function(x) x.Text.Contains(t))
            Dim chk As CheckBox = box.Controls.Find("Panel2", True)(0).Controls.OfType(Of CheckBox).First(Function(c) CType(c.Tag, QTabCol).Colname = "v")
            Dim sql = Function() Replace(Replace(g.txtsql.Text, vbCr, ""), vbLf, " ").ToLower()
            Assert.True(chk.Checked)
            Assert.Equal("select * from aqttest." & t, sql())
            chk.Checked = False
            Assert.Equal("select id from aqttest." & t, sql())
            chk.Checked = True
            Assert.Equal("select * from aqttest." & t, sql())
            Assert.DoesNotContain("Processing error", global_errors) ' the builder's union columns grid follows without an error
            g.Close()
        Finally
            tb.db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Query Builder > Enter Table Name adds a second table; New Join shows the join window, where a click on the
    ' first row of its grid and a column picked in each list enable OK, and OK puts the join in the query's SQL.
    <Fact>
    Public Sub QueryBuilderJoinWindowJoinsTheColumnsPickedInItsLists()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim t1 As String = MakeTable(tb.db), t2 As String = MakeTable(tb.db)
        Try
            AdminTests.Explorer(tb.db, t:=t1)
            Answering(Sub() tb.menqueryb.PerformClick())
            Dim g As dbagui = Forms.dbamdi.MdiChildren.OfType(Of dbagui)().Last()
            StartTests.Answering(Sub() g.mentabtype.PerformClick(),
                                 Function(giveup)
                                     Dim ask As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso f.Controls.OfType(Of TextBox).Any())
                                     If ask Is Nothing Then Return giveup
                                     ask.Controls.OfType(Of TextBox).First().Text = t2
                                     ask.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                     Return True
                                 End Function)
            Dim okEnabled As Boolean = False
            g.sstab.SelectedTab = g._sstab_TabPage1 ' Tables / Joins
            StartTests.Answering(Sub() g.comnewjoin.PerformClick(),
                                 Function(giveup)
                                     Dim j As dbajoin = Application.OpenForms.OfType(Of dbajoin).FirstOrDefault(Function(f) f.Visible)
                                     If j Is Nothing Then Return giveup
                                     j.lsttabfrom.SelectedIndex = 0 ' id, with no row clicked first
                                     j.lsttabto.SelectedIndex = 0 ' id
                                     okEnabled = j.comok.Enabled And j.xgjoin.Visible
                                     If okEnabled Then j.comok.PerformClick() Else j.comcancel.PerformClick()
                                     Return True
                                 End Function)
            Assert.True(okEnabled)
            Assert.Matches("(?i)inner join " & t2 & "\s+on aqttest\." & t1 & "\.id = " & t2 & "\.id", g.txtsql.Text)
            g.Close()
        Finally
            tb.db.dbobj.Execute("drop table " & t1)
            tb.db.dbobj.Execute("drop table " & t2)
        End Try
    End Sub

    ' Table > Add all Related Tables on a MariaDB table with a foreign key adds the parent table, named as Add Another
    ' Table names it (MariaDB's driver gives its keys no schema, the database stands for it), joined on its columns.
    <Fact>
    Public Sub QueryBuilderAddAllRelatedTablesJoinsTheParentTable()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim d As String = MakeTable(tb.db), e As String = d & "e"
        Try
            Assert.Equal("", tb.db.dbobj.Execute("create table " & e & " (n int primary key, id int, foreign key (id) references " & d & " (id))"))
            GetTableCollection(tb.db, "aqttest", True)
            AdminTests.Explorer(tb.db, t:=e)
            Answering(Sub() tb.menqueryb.PerformClick())
            Dim g As dbagui = Forms.dbamdi.MdiChildren.OfType(Of dbagui)().Last()
            Answering(Sub() g.mentabrel.PerformClick())
            Assert.Matches("(?i)from aqttest\." & e & " a inner join aqttest\." & d & " b\s+on a\.id = b\.id", g.txtsql.Text)
            g.Close()
        Finally
            tb.db.dbobj.Execute("drop table " & e)
            tb.db.dbobj.Execute("drop table " & d)
        End Try
    End Sub

    ' Query Builder's column grid: a condition whose value is cleared leaves the query, and filled again comes back
    ' into the query's where clause.
    <Fact>
    Public Sub QueryBuilderConditionClearedAndFilledAgainIsInTheQuery()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim t As String = MakeTable(tb.db)
        Try
            AdminTests.Explorer(tb.db, t:=t)
            Answering(Sub() tb.menqueryb.PerformClick())
            Dim g As dbagui = Forms.dbamdi.MdiChildren.OfType(Of dbagui)().Last()
            Dim sql = Function() Replace(Replace(g.txtsql.Text, vbCr, ""), vbLf, " ").ToLower()
            Dim box As dbaguitab = Application.OpenForms.OfType(Of dbaguitab).Last(Function(x) x.Text.Contains(t))
            box.Controls.Find("Panel2", True)(0).Controls.OfType(Of CheckBox).First(Function(c) CType(c.Tag, QTabCol).Colname = "v").Checked = False
            Dim row As Xceed.Grid.DataRow = g.xgcols.DataRows(0)
            Dim fill = Sub(cell As Integer, value As Object)
                           g.xgcols.CurrentRow = row
                           g.xgcols.CurrentColumn = g.xgcols.Columns(cell)
                           row.BeginEdit()
                           row.Cells(cell).Value = value
                           row.EndEdit()
                       End Sub
            fill(11, "=") : fill(12, "1")
            fill(12, Nothing)
            Assert.Equal("select id from aqttest." & t, sql())
            fill(12, "2")
            Assert.Equal("select id from aqttest." & t & " where id = 2", sql())
            g.Close()
        Finally
            tb.db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Query Builder > Modify on a condition saved as LIKE 't%' in the column grid, then on one typed as free text in the
    ' Where window: each opens as it was stored, "starts with" picked for the first, the typed text in the second.
    <Fact>
    Public Sub QueryBuilderModifyOpensTheStoredConditions()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim t As String = MakeTable(tb.db)
        Try
            AdminTests.Explorer(tb.db, t:=t)
            Answering(Sub() tb.menqueryb.PerformClick())
            Dim g As dbagui = Forms.dbamdi.MdiChildren.OfType(Of dbagui)().Last()
            Dim box As dbaguitab = Application.OpenForms.OfType(Of dbaguitab).Last(Function(x) x.Text.Contains(t))
            box.Controls.Find("Panel2", True)(0).Controls.OfType(Of CheckBox).First(Function(c) CType(c.Tag, QTabCol).Colname = "id").Checked = False
            Dim row As Xceed.Grid.DataRow = g.xgcols.DataRows(0) ' v
            For Each cell In {New With {.i = 11, .v = "LIKE"}, New With {.i = 12, .v = "t%"}}
                g.xgcols.CurrentRow = row
                g.xgcols.CurrentColumn = g.xgcols.Columns(cell.i)
                row.BeginEdit() : row.Cells(cell.i).Value = cell.v : row.EndEdit()
            Next
            g.sstab.SelectedTab = g._sstab_TabPage3 ' Where
            Dim modify = Function(i As Integer) As String
                             Dim shown As String = ""
                             g.xgwhere.CurrentRow = g.xgwhere.DataRows(i)
                             Answering(Sub() g.comwmod.PerformClick(), Sub(f)
                                                                           Dim w As dbawhere = f
                                                                           shown = w.optstarts.Checked & " " & w.txtclause.Text
                                                                           w.comcancel.PerformClick()
                                                                       End Sub)
                             Return shown
                         End Function
            Assert.Equal("True v LIKE 't%%'", modify(0))
            Answering(Sub() g.comwnew.PerformClick(), Sub(f)
                                                          Dim w As dbawhere = f
                                                          w.chknocol.Checked = True
                                                          w.txtclause.Text = "id > 1"
                                                          w.comok.PerformClick()
                                                      End Sub)
            Assert.Equal("False id > 1", modify(1))
            g.Close()
        Finally
            tb.db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

End Class
