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

    ' Tools > Pivot on d: a row for each id, a column for each region (sorted), amount analysed. Gives the pivot's window.
    Private Shared Function Pivot(d As dbadata) As dbadata
        Modal(Of dbapiv)(Sub() d.menpiv.PerformClick(),
                         Sub(w)
                             w.lstgroup.SelectedItem = "id"
                             w.lstpiv.SelectedItem = "region"
                             w.lstanal.SelectedItem = "amount"
                             w.chksort.Checked = True
                             w.comok.PerformClick()
                         End Sub)
        Return Forms.dbamdi.MdiChildren.OfType(Of dbadata)().Last()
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
            ' An empty title before the other columns (the third line) still keeps each value under its own column.
            Dim lines As String() = IO.File.ReadAllLines(dir & "/r.grd")
            lines(2) = lines(2).Substring(lines(2).IndexOf(vbTab))
            IO.File.WriteAllLines(dir & "/r.grd", lines)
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
            p = Pivot(d)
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
            Dim msgs = StartTests.Answering(Sub() r.EndEdit(), Function(giveup) True, yes:=True) ' the update asked for is run
            Assert.Contains(msgs, Function(m) m.Contains("UPDATE " & t & " SET amount=99 WHERE id = 2"))
            Assert.Equal("99", db.dbobj.GetDataOneVal("select amount from " & t & " where id = 2", ""))
            Assert.Equal("1", db.dbobj.GetDataOneVal("select amount from " & t & " where id = 5", ""))
        Finally
            d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' File > Generate Report and File > Print Data are refused in the evaluation; no print window opens.
    <Fact>
    Public Sub ReportAndPrintAreRefusedInTheEvaluation()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim d As dbadata = Run(db, "select 1 as x")
        Try
            Assert.Equal({unreg2}, StartTests.Answering(Sub() d.menreport.PerformClick(), Function(giveup) True))
            Assert.Equal({unreg2}, StartTests.Answering(Sub() d.menprint.PerformClick(), Function(giveup) True))
            Assert.Empty(Application.OpenForms.OfType(Of dbaxgprint))
        Finally
            d.Close()
        End Try
    End Sub

    ' Table > Display Table, then Edit Data > Edit Mode with no cell clicked: the table's key is found, and Edit Data >
    ' Delete Row deletes the row whose row header was clicked by its key when its question is answered Yes; Escape on
    ' it deletes nothing. A Shift click on a second row header selects the rows between, and Delete Row deletes both.
    <Fact>
    Public Sub EditModeFromDisplayTableDeletesARowByItsKey()
        Dim db As AQTDatabase = RulesTests.Connect()
        Dim t As String = MakeTable(db)
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Dim d As dbadata = Nothing
        Try
            StartTests.Answering(Sub() tb.mendisp.PerformClick(), Function(giveup) True)
            d = Application.OpenForms.OfType(Of dbadata).Last()
            If d.WindowState = FormWindowState.Normal Then d.Location = Drawing.Point.Empty ' at the main window's top: where it opens, the main window's lower edge may hide its rows
            Assert.Empty(StartTests.Answering(Sub() d.menemode.PerformClick(), Function(giveup) True))
            Dim xg As Xceed.Grid.GridControl = d.GetXG()
            Dim view As DataGridView = xg.Controls.OfType(Of DataGridView).First()
            Dim header = Sub(id As String, shift As Boolean) ' a click on the row header of the row with this id, Shift held when shift
                             Dim r = view.Rows.Cast(Of DataGridViewRow).First(Function(x) TypeOf x.Tag Is Xceed.Grid.DataRow AndAlso CStr(CType(x.Tag, Xceed.Grid.DataRow).Cells(0).Value) = id)
                             Dim p = view.PointToScreen(view.GetRowDisplayRectangle(r.Index, False).Location)
                             Dim until As Date = Now.AddSeconds(10)
                             If shift Then StartTests.Xdo("keydown shift")
                             While shift And Control.ModifierKeys <> Keys.Shift And Now < until ' the key is seen before the click
                                 Application.DoEvents() : Threading.Thread.Sleep(50)
                             End While
                             StartTests.Xdo("mousemove " & p.X + 5 & " " & p.Y + r.Height \ 2 & " click 1")
                             While xg.CurrentRow IsNot r.Tag And Now < until
                                 Application.DoEvents() : Threading.Thread.Sleep(50)
                             End While
                             If shift Then StartTests.Xdo("keyup shift")
                         End Sub
            If Forms.dbaconnect2.Visible Then Forms.dbaconnect2.SendToBack()
            header("4", False)
            Dim escape As New Timer With {.Interval = 100} ' Escape pressed on the question (the pointer on it gives it the keys)
            AddHandler escape.Tick, Sub()
                                        Dim q As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible)
                                        If q IsNot Nothing Then StartTests.Xdo("mousemove " & q.Left + 5 & " " & q.Top + 5 & " key Escape") ' at each tick until it is gone
                                    End Sub
            escape.Start()
            d.menerdel.PerformClick()
            escape.Stop()
            Assert.Equal("5", db.dbobj.GetDataOneVal("select count(*) from " & t, ""))
            Dim msgs = StartTests.Answering(Sub() d.menerdel.PerformClick(), Function(giveup) True, yes:=True) ' the delete asked for is run
            Assert.Contains(msgs, Function(m) m.Contains("DELETE FROM aqttest." & t & " WHERE id = 4"))
            Assert.Equal("0", db.dbobj.GetDataOneVal("select count(*) from " & t & " where id = 4", ""))
            Assert.Equal("4", db.dbobj.GetDataOneVal("select count(*) from " & t, ""))
            header("1", False) : header("2", True)
            msgs = StartTests.Answering(Sub() d.menerdel.PerformClick(), Function(giveup) True, yes:=True)
            Assert.Contains(msgs, Function(m) m.Contains("You are about to delete 2 rows"))
            Assert.Equal("3,5", db.dbobj.GetDataOneVal("select group_concat(id order by id) from " & t, ""))
        Finally
            If d IsNot Nothing Then d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Table > Summarize Table: region to summarize by, and sum picked in the Function list of amount's row (the cell
    ' then goes back to its column's editor and the grid has the focus again); Add and Run show each region's sum.
    <Fact>
    Public Sub SummarizeTableSumsAColumnPickedInTheFunctionList()
        Dim db As AQTDatabase = RulesTests.Connect()
        Dim t As String = MakeTable(db)
        Dim tb As dbatab = AdminTests.Explorer(t:=t)
        Dim f As dbasumm = Nothing
        Try
            tb.mensumm.PerformClick()
            f = Forms.dbasumm
            Dim by As Xceed.Grid.GridControl = CType(f.Controls.Find("xgsumm", True)(0), Xceed.Grid.GridControl)
            by.CurrentRow = by.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells(0).Value) = "region")
            f.btnadd1.PerformClick()
            Dim stats As Xceed.Grid.GridControl = CType(f.Controls.Find("xgstat", True)(0), Xceed.Grid.GridControl)
            stats.CurrentRow = stats.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells(0).Value) = "amount")
            Dim cell As Xceed.Grid.Cell = CType(stats.CurrentRow, Xceed.Grid.DataRow).Cells("Function")
            cell.EnterEdit()
            CType(cell.CellEditorControl, Xceed.Editors.WinComboBox).SelectedItem = "sum(:)"
            cell.LeaveEdit(True)
            stats.Focus()
            f.btnadd2.PerformClick()
            f.btnrun.PerformClick()
            f.Close()
            Dim data As dbadata = Application.OpenForms.OfType(Of dbadata).Last()
            Assert.Equal("east,30;north,1;west,12", String.Join(";", Rows(data.GetXG()).Split(";"c).OrderBy(Function(r) r)))
            data.Close()
        Finally
            If f IsNot Nothing Then f.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Chart, put in the toolbar's overflow list when the window is 1280 pixels wide, opens a chart of the rows when it
    ' is clicked there.
    <Fact>
    Public Sub ChartClickedInTheToolbarOverflowListOpensAChart()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim d As dbadata = Run(db, "select 1 as id, 5 as amount")
        Try
            d.WindowState = FormWindowState.Normal
            d.Width = 1280
            Dim chart As ToolStripItem = d.ts.Items("chart")
            Assert.True(chart.IsOnOverflow)
            d.ts.OverflowButton.ShowDropDown()
            Dim list As ToolStripDropDown = d.ts.OverflowButton.DropDown
            Dim at As New Drawing.Point(chart.Bounds.X + 3, chart.Bounds.Y + 3)
            StartTests.Answering(Sub()
                                     For Each m As String In {"OnMouseMove", "OnMouseDown", "OnMouseUp"} ' the mouse moved onto the item and clicked
                                         GetType(Control).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {New MouseEventArgs(If(m = "OnMouseMove", MouseButtons.None, MouseButtons.Left), 1, at.X, at.Y, 0)})
                                     Next
                                 End Sub, Function(giveup) True)
            Assert.False(list.Visible)
            Assert.Contains(Application.OpenForms.OfType(Of dbachart), Function(c) c.Visible)
        Finally
            For Each c In Application.OpenForms.OfType(Of dbachart).ToList()
                c.Close()
            Next
            d.Close()
        End Try
    End Sub

    ' Edit Mode, a text typed into a numeric cell: the update fails, and Cancel in its error message cancels the row's
    ' edit, so the grid shows the table's value again.
    <Fact>
    Public Sub FailedUpdateCancelledShowsTheTablesValueAgain()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d As dbadata = Run(db, "select id, region, amount from " & t & " order by id")
        Try
            Dim xg As Xceed.Grid.GridControl = d.GetXG()
            xg.CurrentCell = xg.DataRows(1).Cells(2)
            Assert.Empty(StartTests.Answering(Sub() d.menemode.PerformClick(), Function(giveup) True))
            Dim r As Xceed.Grid.DataRow = xg.DataRows(1)
            r.BeginEdit()
            r.Cells(2).Value = "abc"
            Dim msgs = StartTests.Answering(Sub() r.EndEdit(), Function(giveup) True, yes:=True) ' the update run, its error message closed: Cancel
            Assert.Contains(msgs, Function(m) m.Contains("Unknown column 'abc'"))
            Assert.False(r.IsBeingEdited)
            Assert.Equal("20", CStr(r.Cells(2).Value))
            Assert.Equal("20", db.dbobj.GetDataOneVal("select amount from " & t & " where id = 2", ""))
        Finally
            d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Edit Mode, values typed in the insertion row: the grid losing the focus inserts nothing, Edit Data > Cancel row
    ' update clears the row, and Enter inserts it.
    <Fact>
    Public Sub InsertionRowIsInsertedOnEnterAndCancelledWithoutInsert()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d As dbadata = Run(db, "select id, region, amount from " & t & " order by id")
        Try
            Dim xg As Xceed.Grid.GridControl = d.GetXG()
            xg.CurrentCell = xg.DataRows(0).Cells(0)
            Assert.Empty(StartTests.Answering(Sub() d.menemode.PerformClick(), Function(giveup) True))
            Dim ir = xg.FixedHeaderRows.Cast(Of Xceed.Grid.Row).Concat(xg.FixedFooterRows.Cast(Of Xceed.Grid.Row)).OfType(Of Xceed.Grid.InsertionRow).First()
            Dim view As Control = xg.Controls.OfType(Of DataGridView).First()
            Dim typeIn = Sub()
                           xg.CurrentCell = ir.Cells(0)
                           view.Focus()
                           ir.BeginEdit()
                           ir.Cells(0).Value = 106
                           ir.Cells(1).Value = "new"
                       End Sub
            typeIn()
            d.ts.Focus() ' the grid loses the focus
            Assert.Empty(StartTests.Answering(Sub() d.meneby.PerformClick(), Function(giveup) True))
            Assert.Equal("5", db.dbobj.GetDataOneVal("select count(*) from " & t, ""))
            Assert.Null(ir.Cells(0).Value)
            typeIn()
            Dim enter = GetType(Control).GetMethod("ProcessCmdKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            StartTests.Answering(Sub() Assert.True(CBool(enter.Invoke(view, {New Message(), Keys.Enter}))), Function(giveup) True)
            Assert.Equal("new", db.dbobj.GetDataOneVal("select region from " & t & " where id = 106", ""))
        Finally
            d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Grid > Find Column with a text that no column's name holds: one message says so.
    <Fact>
    Public Sub FindColumnNotFoundSaysSoOnce()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim d As dbadata = Run(db, "select 1 as id, 2 as amount")
        Try
            Assert.Equal({"No column found containing ""zzz"""}, Typing(Sub() d.menfindcol.PerformClick(), "zzz"))
        Finally
            d.Close()
        End Try
    End Sub

    ' View > Data Format, a column marked Hidden and OK: the column is hidden, and Grid > UnHide Last Column shows it.
    <Fact>
    Public Sub ColumnHiddenInDataFormatIsShownByUnhideLast()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim d As dbadata = Run(db, "select 1 as id, 'east' as region, 10 as amount")
        Try
            Modal(Of dbadataformat)(Sub() d.mendataformat.PerformClick(),
                                    Sub(w)
                                        Dim xg As Xceed.Grid.GridControl = w.Controls.Find("xg", True)(0)
                                        xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells("Column").Value) = "region").Cells("Hidden").Value = True
                                        w.comok.PerformClick()
                                    End Sub)
            Assert.False(d.GetXG().Columns("region").Visible)
            d.menunhideL.PerformClick()
            Assert.True(d.GetXG().Columns("region").Visible)
        Finally
            d.Close()
        End Try
    End Sub

    ' Compare > To Another Results Window, the window picked holding fewer columns: only the columns both hold are
    ' compared, and Compare clicked again lists each difference once.
    <Fact>
    Public Sub CompareWithAWindowOfFewerColumnsComparesTheColumnsBothHold()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d1 As dbadata = Run(db, "select id, region from " & t & " order by id")
        If Not d1.dbadata_locked Then d1.menlock.PerformClick()
        Dim d2 As dbadata = Run(db, "select id, case when id = 3 then 'south' else region end as region, amount from " & t & " order by id")
        Try
            Dim msgs = Modal(Of dbacompform)(Sub() d2.mencompa.PerformClick(),
                                            Sub(w)
                                                w.lstform.SelectedIndex = w.lstform.Items.Count - 1
                                                w.comok.PerformClick()
                                            End Sub)
            Assert.Contains(msgs, Function(m) m.Contains("Compared 5 rows (10 values)") And m.Contains("Number of differences=1"))
            msgs = StartTests.Answering(Sub() Forms.dbacompr.comcomp.PerformClick(), Function(giveup) True)
            Assert.Contains(msgs, Function(m) m.Contains("Number of differences=1"))
        Finally
            Forms.dbacompr.Close()
            d2.Close()
            d1.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Tools > Pivot with the query's first column as the one analysed: its values are summed, not counted.
    <Fact>
    Public Sub PivotSumsTheFirstColumnWhenItIsTheAnalysisColumn()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d As dbadata = Run(db, "select amount, id, region from " & t & " order by id")
        Dim p As dbadata = Nothing
        Try
            p = Pivot(d)
            Assert.Equal("20", CStr(p.GetXG().DataRows(1).Cells("east").Value))
        Finally
            If p IsNot Nothing Then p.Close()
            d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' Tools > Pivot: OK refused by a check (no analysis column chosen) and the window then cancelled runs no pivot.
    <Fact>
    Public Sub PivotRefusedByItsCheckAndThenCancelledDoesNotRun()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim t As String = MakeTable(db)
        Dim d As dbadata = Run(db, "select id, region, amount from " & t & " order by id")
        Try
            Dim msgs = Modal(Of dbapiv)(Sub() d.menpiv.PerformClick(),
                                        Sub(w)
                                            w.lstgroup.SelectedItem = "id"
                                            w.lstpiv.SelectedItem = "region"
                                            w.lstanal.ClearSelected()
                                            w.comok.PerformClick()
                                            w.comcan.PerformClick()
                                        End Sub)
            Assert.Contains("Select an Analysis column", msgs)
            Assert.Same(d, Forms.dbamdi.MdiChildren.OfType(Of dbadata)().Last())
        Finally
            d.Close()
            db.dbobj.Execute("drop table " & t)
        End Try
    End Sub

    ' View As on a cell naming a file (<aqtfile>) that already has the chosen type's extension: the file is opened as
    ' it is, not deleted to make room for a copy of itself.
    <Fact>
    Public Sub ViewAsAFileOfTheChosenTypeKeepsTheFile()
        Dim db As AQTDatabase = SqlTests.Connect()
        Dim f As String = IO.Path.Combine(IO.Path.GetTempPath(), "va" & Guid.NewGuid().ToString("N").Substring(0, 8) & ".txt")
        IO.File.WriteAllText(f, "lob")
        Dim d As dbadata = Run(db, "select '<aqtfile>" & f & "' as f")
        Try
            sendto_build("Text,txt,/bin/true")
            d.build_sendto()
            d.GetXG().CurrentCell = d.GetXG().DataRows(0).Cells(0)
            Assert.Empty(StartTests.Answering(Sub() d._s_1.PerformClick(), Function(giveup) True))
            Assert.Equal("lob", IO.File.ReadAllText(f))
        Finally
            sendto_build(Get_Setting(OPTIONS, "FileTypes", "Text,txt;Html,html;Image,jpg", False, False))
            d.Close()
            IO.File.Delete(f)
        End Try
    End Sub

End Class
