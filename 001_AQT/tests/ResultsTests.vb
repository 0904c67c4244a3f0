' The results window's (dbadata's) features, each from its menu on a query's rows that the SQL window shows there.
Public Class ResultsTests

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' A table with a unique name, (id int primary key, region varchar(10), amount int), five rows.
    Private Shared Function MakeTable(db As AQTDatabase) As String
        Dim t As String = "ra" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.Equal("", db.dbobj.Execute("create table " & t & " (id int primary key, region varchar(10), amount int)"))
        Assert.Equal("", db.dbobj.Execute("insert into " & t & " values (1,'east',10),(2,'east',20),(3,'west',5),(4,'west',7),(5,'north',1)"))
        Return t
    End Function

    ' The results window that the SQL window's Run All opens for sql (the SQL window's notes answered).
    Private Shared Function Run(db As AQTDatabase, sql As String) As dbadata
        StartTests.Answering(Sub()
                                 Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
                                 f.setvars(sql, db)
                                 f.menrunall.PerformClick()
                                 f.Close()
                             End Sub, Function(giveup) True)
        Return Forms.dbamdi.MdiChildren.OfType(Of dbadata)().Last()
    End Function

    ' Runs action, which shows a modal window of type T; act is done on it once it shows. Gives the messages answered.
    Private Shared Function Modal(Of T As Form)(action As Action, act As Action(Of T)) As List(Of String)
        Return StartTests.Answering(action, Function(giveup)
                                                Dim w As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible)
                                                If w Is Nothing Then Return giveup
                                                act(w)
                                                Return True
                                            End Function)
    End Function

    ' The controls of a window, at any depth.
    Private Shared Function AllControls(c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    ' Runs action, which shows an input box or a file dialog: text is typed into its box (a file dialog's name box, which
    ' holds a .grd name) and its OK, Open or Save is clicked. Gives the messages answered.
    Private Shared Function Typing(action As Action, text As String) As List(Of String)
        Return StartTests.Answering(action, Function(giveup)
                                                Dim w As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso x.Modal AndAlso x.GetType().Name <> "MessageBoxForm")
                                                If w Is Nothing Then Return giveup
                                                Dim all = AllControls(w).ToList()
                                                Dim box As Control = If(all.FirstOrDefault(Function(c) TypeOf c Is ComboBox AndAlso c.Text.EndsWith(".grd")), all.First(Function(c) TypeOf c Is TextBox))
                                                box.Text = text
                                                CType(all.First(Function(c) TypeOf c Is Button AndAlso {"OK", "Open", "Save"}.Contains(c.Text.Replace("&", ""))), Button).PerformClick()
                                                Return True
                                            End Function)
    End Function

    ' The values of a grid's rows, rows by ";" and cells by ",".
    Private Shared Function Rows(xg As Xceed.Grid.GridControl) As String
        Return String.Join(";", xg.DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) String.Join(",", r.Cells.Cast(Of Xceed.Grid.Cell).Select(Function(c) c.Value))))
    End Function

    ' Tools > Group Calculations on rows grouped by a column (dragged to the group-by box): a sum of a column in each
    ' group's footer.
    <Fact>
    Public Sub GroupCalculationSumsEachGroup()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d As dbadata = Run(db, "select id, region, amount from " & t)
        Try
            Dim xg As Xceed.Grid.GridControl = d.GetXG()
            xg.GroupTemplates.Add(New Xceed.Grid.Group With {.GroupBy = "region"})
            Dim msgs = Modal(Of dbadatatot)(Sub() d.mencalc.PerformClick(),
                                           Sub(w)
                                               w.cmbcol.Text = "amount"
                                               w.cmbstat.Text = "Sum"
                                               w.btnadd.PerformClick()
                                               w.comok.PerformClick()
                                           End Sub)
            Assert.Empty(msgs)
            Dim sums = xg.Groups.Cast(Of Xceed.Grid.Group).ToDictionary(Function(g) CStr(g.Key), Function(g) CDbl(CType(g.FooterRows(0), Xceed.Grid.SummaryRow).Cells("amount").Value))
            Assert.Equal(30.0, sums("east"))
            Assert.Equal(12.0, sums("west"))
        Finally
            d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' View > Highlight Cells: a rule (amount > 6, in a colour) colours the cells it holds for; with "only show rows that
    ' have highlighted cells" the other rows are hidden.
    <Fact>
    Public Sub HighlightCellsColoursMatchingCellsAndHidesOtherRows()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d As dbadata = Run(db, "select id, region, amount from " & t & " order by id")
        Try
            Dim xg As Xceed.Grid.GridControl = d.GetXG()
            Modal(Of dbacellhigh)(Sub() d.mencellhigh.PerformClick(),
                                  Sub(w)
                                      w.cmbcol.Text = "amount"
                                      w.cmbop.Text = ">"
                                      w.txtval.Text = "6"
                                      w.btnadd.PerformClick()
                                      w.chkonlyshow.Checked = True
                                      w.comok.PerformClick()
                                  End Sub)
            Assert.Equal({"1", "2", "4"}, xg.DataRows.Cast(Of Xceed.Grid.DataRow).Where(Function(r) r.Visible).Select(Function(r) CStr(r.Cells(0).Value)))
            Assert.Equal(Drawing.Color.Yellow, xg.DataRows(3).Cells(2).BackColor)
            Assert.NotEqual(Drawing.Color.Yellow, xg.DataRows(3).Cells(0).BackColor)
        Finally
            d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Grid > Find Column makes the first column whose name holds the text typed the current one; Hide Current Column hides
    ' it, UnHide Last Column shows it again; Highlight Current Row colours the row.
    <Fact>
    Public Sub FindColumnThenHideAndUnhideIt()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d As dbadata = Run(db, "select id, region, amount from " & t)
        Try
            Dim xg As Xceed.Grid.GridControl = d.GetXG()
            Typing(Sub() d.menfindcol.PerformClick(), "amo")
            Assert.Equal("amount", xg.CurrentColumn.FieldName)
            d.menhidec.PerformClick()
            Assert.False(xg.Columns("amount").Visible)
            d.menunhideL.PerformClick()
            Assert.True(xg.Columns("amount").Visible)
            xg.CurrentRow = xg.DataRows(1)
            d.HighlightCurrentRowToolStripMenuItem.PerformClick() ' Grid > Highlight / UnHighlight Current Row
            Assert.Equal(opt.grid_highlighted_row_color.value, xg.DataRows(1).BackColor)
        Finally
            d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' File > Save Results writes the rows to a file; File > Open Saved Results shows them again in a window that holds
    ' another query's rows.
    <Fact>
    Public Sub SavedResultsAreOpenedAgain()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "ra" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim d As dbadata = Run(db, "select id, region, amount from " & t & " order by id")
        Try
            Dim saved As String = Rows(d.GetXG())
            Typing(Sub() d.mensave.PerformClick(), dir & "/r.grd")
            Assert.True(IO.File.Exists(dir & "/r.grd"))
            d.Close()
            d = Run(db, "select 1 as x")
            Typing(Sub() d.menretrieve.PerformClick(), dir & "/r.grd")
            Assert.Equal(saved, Rows(d.GetXG()))
            Assert.Equal("region", d.GetXG().Columns(1).Title)
        Finally
            d.Close()
            db.dbobj.Execute("drop table " & t)
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Tools > Pivot: one row for each id, one column for each region (sorted), the amount in its cell, and the totals.
    <Fact>
    Public Sub PivotPutsEachValueUnderItsColumn()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d As dbadata = Run(db, "select id, region, amount from " & t & " order by id")
        Dim p As dbadata = Nothing
        Try
            Modal(Of dbapiv)(Sub() d.menpiv.PerformClick(),
                             Sub(w)
                                 w.lstgroup.SelectedItem = "id"
                                 w.lstpiv.SelectedItem = "region"
                                 w.lstanal.SelectedItem = "amount"
                                 w.chksort.Checked = True
                                 w.comok.PerformClick()
                             End Sub)
            p = Forms.dbamdi.MdiChildren.OfType(Of dbadata)().Last()
            Assert.NotSame(d, p)
            Dim xg As Xceed.Grid.GridControl = p.GetXG()
            Assert.Equal({"id", "east", "north", "west", "Total"}, xg.Columns.Cast(Of Xceed.Grid.Column).Select(Function(c) c.Title))
            Assert.Equal("5", CStr(xg.DataRows(2).Cells("west").Value))
            Assert.Equal("1", CStr(xg.DataRows(4).Cells("north").Value))
        Finally
            If p IsNot Nothing Then p.Close()
            d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Compare > To Another Results Window: the window picked is compared row by row, and each value that differs is listed.
    <Fact>
    Public Sub CompareWithAnotherResultsWindowListsTheDifference()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d1 As dbadata = Run(db, "select id, region, amount from " & t & " order by id")
        If Not d1.dbadata_locked Then d1.menlock.PerformClick() ' kept from being reused by the next run
        Dim d2 As dbadata = Run(db, "select id, region, case when id = 2 then 21 else amount end as amount from " & t & " order by id")
        Try
            Assert.NotSame(d1, d2)
            Dim msgs = Modal(Of dbacompform)(Sub() d2.mencompa.PerformClick(),
                                            Sub(w)
                                                w.lstform.SelectedIndex = w.lstform.Items.Count - 1
                                                w.comok.PerformClick()
                                            End Sub)
            Assert.Contains(msgs, Function(m) m.Contains("Compared 5 rows") And m.Contains("Number of differences=1"))
            Dim xgComp As Xceed.Grid.GridControl = Forms.dbacompr.Controls.Find("xgComp", True)(0)
            Assert.Equal("2,amount,21,20", String.Join(",", xgComp.DataRows(0).Cells.Cast(Of Xceed.Grid.Cell).Take(4).Select(Function(c) c.Value)))
        Finally
            Forms.dbacompr.Close()
            d2.Close()
            d1.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Edit Data > Edit Mode, then a cell changed in the grid: the row is updated in the table when its edit ends.
    <Fact>
    Public Sub CellEditedInEditModeUpdatesTheTable()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d As dbadata = Run(db, "select id, region, amount from " & t & " order by id")
        Try
            Dim xg As Xceed.Grid.GridControl = d.GetXG()
            xg.CurrentCell = xg.DataRows(1).Cells(2)
            Assert.Empty(StartTests.Answering(Sub() d.menemode.PerformClick(), Function(giveup) True))
            Assert.True(d.upd_mode)
            Dim r As Xceed.Grid.DataRow = xg.DataRows(1)
            r.BeginEdit()
            r.Cells(2).Value = 99
            Dim msgs = StartTests.Answering(Sub() r.EndEdit(), Function(giveup) True) ' the update asked for is run
            Assert.Contains(msgs, Function(m) m.Contains("UPDATE " & t & " SET amount=99 WHERE id = 2"))
            Assert.Equal("99", db.dbobj.GetDataOneVal("select amount from " & t & " where id = 2", ""))
            Assert.Equal("1", db.dbobj.GetDataOneVal("select amount from " & t & " where id = 5", ""))
        Finally
            d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' File > Print Data: the print window names the default printer (CUPS's PDF queue, as .ci/run adds it), and its Print
    ' Preview shows the grid's pages with no message.
    <Fact>
    Public Sub PrintWindowNamesThePrinterAndPreviews()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim d As dbadata = Run(db, "select 1 as x, 'abc' as y")
        Dim printer As String = "", previewed As Boolean = False
        Try
            Dim msgs = Modal(Of dbaxgprint)(Sub() d.menprint.PerformClick(),
                                            Sub(w)
                                                printer = w.txtprinter.Text
                                                Dim closer As New Timer With {.Interval = 1000}
                                                AddHandler closer.Tick, Sub()
                                                                            Dim pv = Application.OpenForms.OfType(Of PrintPreviewDialog).FirstOrDefault(Function(x) x.Visible)
                                                                            If pv Is Nothing Then Return
                                                                            closer.Stop()
                                                                            previewed = True
                                                                            pv.Close()
                                                                        End Sub
                                                closer.Start()
                                                w.btnprev.PerformClick()
                                                w.btnclose.PerformClick()
                                            End Sub)
            Assert.Equal("PDF", printer)
            Assert.True(previewed)
            Assert.Empty(msgs)
        Finally
            d.Close()
        End Try
    End Sub

    ' File > Generate Report is refused in the evaluation.
    <Fact>
    Public Sub ReportIsRefusedInTheEvaluation()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim d As dbadata = Run(db, "select 1 as x")
        Try
            Assert.Equal({unreg2}, StartTests.Answering(Sub() d.menreport.PerformClick(), Function(giveup) True))
        Finally
            d.Close()
        End Try
    End Sub

End Class
