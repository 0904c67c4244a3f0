' The SQL window's jobs on MariaDB and PostgreSQL, each through the menu item or button a user clicks:
' format, run the selected text, explain (plan in a grid) and visual explain, the where / IN / subselect /
' CASE builders, transactions, and save (refused in the evaluation) and open.
Public Class SqlWindowTests
    Implements IDisposable

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' The tests that follow run in batch mode, as the others set it.
    Public Sub Dispose() Implements IDisposable.Dispose
        batchmode = True
    End Sub

    Private Shared mariadb As AQTDatabase

    ' The SQL window on MariaDB (the main window started and connected once as SqlTests starts it, its
    ' notices answered), or on a new connection to the DSN given, with the text given; messages are shown
    ' as to a user. The tests close it in batch mode, as the other tests close theirs: closing the last window
    ' otherwise shows the Connect window again, whose saved recent entries may ask for an answer.
    Private Shared Function SqlWindow(sql As String, Optional dsn As String = Nothing) As dbasql
        If mariadb Is Nothing OrElse Not Databases.Databases.Cast(Of AQTDatabase).Contains(mariadb) Then
            StartTests.Answering(Sub() mariadb = SqlTests.Connect(), Function(giveup) True)
        End If
        Dim db As AQTDatabase = mariadb
        If dsn IsNot Nothing Then
            Assert.Equal("", do_connect("", dsn, "aqt", "aqtpw", "", 0, Nothing))
            db = Databases.GetLastDB()
        End If
        batchmode = False
        Dim f As dbasql = Forms.dbamdi.getsqlform(True, True)
        f.setvars(sql, db)
        Return f
    End Function

    ' Edit > Format SQL lays the statement out a clause a line, a select without FROM (here the derived
    ' table's) kept whole.
    <Fact>
    Public Sub FormatSqlLaysOutEachClause()
        Dim f As dbasql = SqlWindow("select a, 'x' as b from (select 1 as a) t where a > 0 order by 1")
        Try
            StartTests.Answering(Sub() f.menformat.PerformClick(), Function(giveup) True)
            Assert.Equal({"SELECT   a,", "         'x' as b", "FROM     (SELECT   1 as a) t", "WHERE    a > 0", "ORDER BY 1"},
                         f.ec.Text.Trim().Split({vbCrLf, vbLf}, StringSplitOptions.None))
        Finally
            batchmode = True : f.Close()
        End Try
    End Sub

    ' Edit > Cut then Edit > Paste (run by the Edit menu from their tags) put the selected text back once.
    <Fact>
    Public Sub CutAndPasteFromTheEditMenuRunOnce()
        Dim f As dbasql = SqlWindow("select 1")
        Try
            f.ec.SetSelection(8, 1, 9, 1)
            f.mencut.PerformClick()
            Assert.Equal("select ", f.ec.Text)
            f.menpastepos.PerformClick()
            Assert.Equal("select 1", f.ec.Text)
        Finally
            batchmode = True : f.Close()
        End Try
    End Sub

    ' The editor's right-click menu offers the Edit menu's commands (they were copied hidden: a closed menu's items
    ' read Visible False).
    <Fact>
    Public Sub RightClickMenuOffersTheEditCommands()
        Dim f As dbasql = SqlWindow("select 1")
        Try
            Assert.Contains(f.cmsql.Items.Cast(Of ToolStripItem), Function(i) i.Name = "menpastepos" AndAlso i.Available)
        Finally
            batchmode = True : f.Close()
        End Try
    End Sub

    ' A right-click in the editor shows the window's own menu (cmsql), not the text box's plain one.
    <Fact>
    Public Sub RightClickInTheEditorShowsTheWindowsMenu()
        Dim f As dbasql = SqlWindow("select 1")
        ' the window goes to the main window's top left corner, in front: with no saved places it may open centred on
        ' the narrower main window, its editor's left part off the screen. The Connect window that the start-up
        ' left in the main window lies in front of it; it goes behind, as when a connection opens its window
        f.Location = Drawing.Point.Empty : f.BringToFront()
        If Forms.dbaconnect2.Visible Then Forms.dbaconnect2.SendToBack()
        ' the text box's own menu, were it shown, keeps the test in its loop until a key closes it
        Dim escape As New Timer With {.Interval = 5000}
        AddHandler escape.Tick, Sub() StartTests.Xdo("key Escape")
        Try
            Dim p As Drawing.Point = f.ec.PointToScreen(New Drawing.Point(20, 20))
            escape.Start()
            StartTests.Xdo("mousemove " & p.X & " " & p.Y & " click 3")
            Dim until As Date = Now.AddSeconds(10)
            While Not f.cmsql.Visible And Now < until
                Application.DoEvents() : Threading.Thread.Sleep(50)
            End While
            Assert.True(f.cmsql.Visible)
        Finally
            escape.Stop() : f.cmsql.Close()
            batchmode = True : f.Close()
        End Try
    End Sub

    ' A shortcut key runs the menu item of the active window: F5 in the SQL window runs its query,
    ' though the explorer opened before it has F5 (Refresh). The key is handed on as the message loop hands
    ' it: to the message filters, then to the control that has it; the explorer's menu works again after.
    <Fact>
    Public Sub ShortcutKeyRunsTheActiveWindowsOwnItem()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim f As dbasql = SqlWindow("select 3 as c")
        Dim refreshed As Boolean = False
        AddHandler tb.menrefm.Click, Sub() refreshed = True
        Try
            StartTests.Answering(Sub()
                                     For Each msg As Integer In {&H100, &H101} ' WM_KEYDOWN, WM_KEYUP
                                         Dim m As Message = Message.Create(f.ec.Handle, msg, New IntPtr(Keys.F5), IntPtr.Zero)
                                         If Not Application.FilterMessage(m) Then f.ec.PreProcessMessage(m)
                                     Next
                                 End Sub, Function(giveup) True)
            Assert.False(refreshed)
            Assert.Equal("3", SqlTests.Results())
            Assert.True(tb.menrefm.Enabled)
        Finally
            batchmode = True : f.Close()
        End Try
    End Sub

    ' Once another window that had the keyboard is closed, a click in the SQL window gives the keys
    ' back to the main window (Mono leaves them with the closed window).
    <Fact>
    Public Sub ClickAfterAnotherWindowClosedGivesTheKeysBack()
        Dim f As dbasql = SqlWindow("select 1")
        Try
            Using other As New TextBox, w As New Form
                w.Controls.Add(other) : w.Show() : other.Focus() : Application.DoEvents()
            End Using
            Application.DoEvents()
            Assert.False(Forms.dbamdi.ContainsFocus)
            Dim m As Message = Message.Create(f.ec.Handle, &H201, IntPtr.Zero, IntPtr.Zero) ' WM_LBUTTONDOWN
            Application.FilterMessage(m)
            Application.DoEvents()
            Assert.True(Forms.dbamdi.ContainsFocus)
        Finally
            batchmode = True : f.Close()
        End Try
    End Sub

    ' File > Close, clicked in the open File menu, closes the SQL window alone; under Mono the menu,
    ' still open once the window had closed, failed to paint and the failure ended the program.
    <Fact>
    Public Sub FileCloseClosesTheSqlWindowAlone()
        Dim f As dbasql = SqlWindow("select 1")
        Dim failed As Exception = Nothing
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(s, e) failed = e.Exception
        AddHandler Application.ThreadException, handler
        Try
            f.menfilt.ShowDropDown() : Application.DoEvents()
            Dim dd As ToolStripDropDown = f.menfilt.DropDown ' the Close shown, below the recent files
            Dim r As Drawing.Rectangle = dd.RectangleToScreen(dd.Items.Cast(Of ToolStripItem).Last(Function(i) i.Text = "Close").Bounds)
            StartTests.Xdo("mousemove " & r.X + 20 & " " & r.Y + r.Height \ 2 & " click 1")
            Dim until As Date = Now.AddSeconds(10)
            While Not f.IsDisposed And Now < until
                Application.DoEvents() : Threading.Thread.Sleep(50)
            End While
            Application.DoEvents()
            Assert.True(f.IsDisposed)
            Assert.Null(failed)
            Assert.False(Forms.dbamdi.IsDisposed)
        Finally
            RemoveHandler Application.ThreadException, handler
            batchmode = True : f.Close()
        End Try
    End Sub

    ' Run SQL with text selected runs the selection alone.
    <Fact>
    Public Sub RunSqlRunsTheSelectedText()
        Dim f As dbasql = SqlWindow("select 1 as a;" & vbCrLf & "select 2 as b;")
        Try
            f.ec.SetSelection(1, 2, 14, 2)
            StartTests.Answering(Sub() f.menrunquery.PerformClick(), Function(giveup) True)
            Assert.Equal("2", SqlTests.Results())
        Finally
            batchmode = True : f.Close()
        End Try
    End Sub

    ' Explain SQL on MariaDB runs EXPLAIN and shows the plan's rows in the results grid.
    <Fact>
    Public Sub ExplainOnMariaDBShowsThePlanInTheGrid()
        Dim f As dbasql = SqlWindow("select * from information_schema.tables where table_name = 'x'")
        Try
            Assert.True(f.menexpl.Available)
            StartTests.Answering(Sub() f.menexpl.PerformClick(), Function(giveup) True)
            Assert.StartsWith("1,SIMPLE,tables,", SqlTests.Results())
        Finally
            batchmode = True : f.Close()
        End Try
    End Sub

    ' Explain SQL on PostgreSQL opens the Visual Explain window: the plan the server gives as a tree of
    ' steps, the details of the step chosen beside it.
    <Fact>
    Public Sub ExplainOnPostgreSQLShowsThePlanAsATree()
        Dim f As dbasql = SqlWindow("select * from pg_class where relname = 'x'", "AQT_POSTGRES")
        Dim pg As AQTDatabase = f.db
        Try
            StartTests.Answering(Sub() f.menexpl.PerformClick(), Function(giveup) True)
            Dim v As dbavisexplain = Application.OpenForms.OfType(Of dbavisexplain).Single()
            Assert.Contains("on pg_class", v.tvplan.Nodes(0).Text)
            Assert.Equal("Step", v.lvdet.Items(0).Text)
            v.comclose.PerformClick()
        Finally
            batchmode = True : f.Close()
            pg.dbobj.Disconnect() : Databases.Remove(pg)
        End Try
    End Sub

    ' Runs action while act works in the modal window of type T that it opens (once it is shown), the
    ' message boxes answered; act returns when its window is done. Gives the messages shown.
    Private Shared Function InDialog(Of T As Form)(action As Action, act As Action(Of T)) As List(Of String)
        Dim done As Boolean = False
        Dim messages = StartTests.Answering(action, Function(giveup)
                                         Dim w As T = Application.OpenForms.OfType(Of T).FirstOrDefault(Function(x) x.Visible And x.Modal)
                                         If w Is Nothing Then Return giveup
                                         act(w)
                                         done = True
                                         Return True
                                     End Function)
        Assert.True(done, GetType(T).Name & " did not open: " & String.Join("|", messages))
        Return messages
    End Function

    ' Makes a MariaDB table with a unique name holding (1, 'one'), (2, 'two'), (3, 'three'); gives its name.
    Private Shared Function MakeTable(db As AQTDatabase) As String
        Dim t As String = "g" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Assert.Equal("", db.dbobj.Execute("create table " & t & " (id int, name varchar(10))"))
        Assert.Equal("", db.dbobj.Execute("insert into " & t & " values (1, 'one'), (2, 'two'), (3, 'three')"))
        Return t
    End Function

    ' Insert > Where Clause: the column picked, "is in a list of values", Build IN Clause with the values the
    ' column holds (Get Values), two of them added; OK puts the condition at the caret and the query runs
    ' with it.
    <Fact>
    Public Sub WhereBuilderWithInListAddsTheCondition()
        Dim f As dbasql = SqlWindow("")
        Dim t As String = MakeTable(f.db)
        Try
            Dim sql = "select name from " & t & " where  order by id"
            f.setvars(sql, f.db)
            f.ec.SetSelection(sql.IndexOf("where") + 7, 1, sql.IndexOf("where") + 7, 1)
            InDialog(Of dbawhere)(Sub() f.menw.PerformClick(),
                Sub(w)
                    w.cmbcols.SelectedIndex = 0
                    w.optin.Checked = True
                    InDialog(Of dbawherein)(Sub() w.comin.PerformClick(),
                        Sub(x)
                            x.comvals0.PerformClick()
                            Assert.Equal({"one", "three", "two"}, x.lstvals.Items.Cast(Of String))
                            x.lstvals.SetSelected(0, True) : x.lstvals.SetSelected(1, True)
                            x.comadd.PerformClick()
                            x.comsave.PerformClick()
                        End Sub)
                    w.comok.PerformClick()
                End Sub)
            Assert.Equal("select name from " & t & " where name IN ('one','three') order by id", f.ec.Text.Trim())
            f.menrunall.PerformClick()
            Assert.Equal("one;three", SqlTests.Results())
        Finally
            f.db.dbobj.Execute("drop table " & t)
            batchmode = True : f.Close()
        End Try
    End Sub

    ' Insert > Column SubSelect: the table, column and function given give the subselect put at the caret.
    <Fact>
    Public Sub ColumnSubSelectIsPutAtTheCaret()
        Dim f As dbasql = SqlWindow("")
        Dim t As String = MakeTable(f.db)
        Try
            f.setvars("select id,  from " & t, f.db)
            f.ec.SetSelection(12, 1, 12, 1)
            InDialog(Of dbawheresub)(Sub() f.mensubs.PerformClick(),
                Sub(w)
                    w.txtstab.Text = t
                    w.cmbscol.Text = "name"
                    w.cmbsfunc.Text = "max(:)"
                    w.comsave.PerformClick()
                End Sub)
            Assert.Equal("select id, (select max(name) from " & t & ") from " & t, f.ec.Text.Trim())
            f.menrunall.PerformClick()
            Assert.Equal("1,two;2,two;3,two", SqlTests.Results())
        Finally
            f.db.dbobj.Execute("drop table " & t)
            batchmode = True : f.Close()
        End Try
    End Sub

    ' Insert > Column Case statement: a WHEN / THEN row and an ELSE on the query's column give the CASE
    ' expression put at the caret.
    <Fact>
    Public Sub CaseStatementIsBuiltOnTheQueryColumn()
        Dim f As dbasql = SqlWindow("")
        Dim t As String = MakeTable(f.db)
        Try
            f.setvars("select id,  from " & t, f.db)
            f.ec.SetSelection(12, 1, 12, 1)
            InDialog(Of dbasqlcase)(Sub() f.mencasestmt.PerformClick(),
                Sub(w)
                    Dim xg As Xceed.Grid.GridControl = GetType(dbasqlcase).GetProperty("xg", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(w)
                    w.chkcase.Checked = True
                    xg.DataRows(0).Cells(0).Value = "1"
                    xg.DataRows(0).Cells(1).Value = "'first'"
                    w.txtelse.Text = "'later'"
                    w.comsave.PerformClick()
                End Sub)
            Assert.Equal({"select id, CASE id", "   WHEN 1 THEN 'first'", "   ELSE 'later'", "END from " & t}, f.ec.Text.Trim().Split({vbCrLf, vbLf}, StringSplitOptions.None))
            f.menrunall.PerformClick()
            Assert.Equal("1,first;2,later;3,later", SqlTests.Results())
        Finally
            f.db.dbobj.Execute("drop table " & t)
            batchmode = True : f.Close()
        End Try
    End Sub

    ' Transaction > Begin Trans, an insert run, Rollback Trans: the row is gone; Begin, the insert, Commit
    ' Trans: the row is kept (read on a connection of its own).
    <Fact>
    Public Sub RollbackUndoesAndCommitKeepsTheInsert()
        Dim f As dbasql = SqlWindow("")
        Dim t As String = MakeTable(f.db)
        batchmode = True
        Assert.Equal("", do_connect("", "AQT_MARIADB", "aqt", "aqtpw", "", 0, Nothing))
        Dim other As AQTDatabase = Databases.GetLastDB()
        batchmode = False
        Try
            For Each finish In {f.menroll, f.mencom}
                Assert.Contains("System put into Transaction mode.", StartTests.Answering(Sub() f.menbegin.PerformClick(), Function(giveup) True)(0))
                Assert.True(f.stattran.Available)
                f.setvars("insert into " & t & " values (4, 'four')", f.db)
                StartTests.Answering(Sub() f.menrunall.PerformClick(), Function(giveup) True)
                Assert.Equal("4", f.db.dbobj.GetDataOneVal("select count(*) from " & t, ""))
                StartTests.Answering(Sub() finish.PerformClick(), Function(giveup) True)
                Assert.Equal(If(finish Is f.mencom, "4", "3"), other.dbobj.GetDataOneVal("select count(*) from " & t, ""))
            Next
        Finally
            f.db.dbobj.Execute("drop table " & t)
            other.dbobj.Disconnect() : Databases.Remove(other)
            batchmode = True : f.Close()
        End Try
    End Sub

    ' File > Save Query As: the name given in the save window is refused in the evaluation (its limit stays in
    ' force) and no file is written; File > Open Query reads a query file into the window.
    <Fact>
    Public Sub SaveIsRefusedInTheEvaluationAndOpenReadsTheQuery()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "gq" & Guid.NewGuid().ToString("N").Substring(0, 8))
        IO.Directory.CreateDirectory(dir)
        Dim f As dbasql = SqlWindow("select 7 as seven")
        Try
            Dim messages = InDialog(Of dbasave)(Sub() f.mensaveas.PerformClick(),
                Sub(w)
                    w.txtdirname.Text = dir & "\"
                    w.txtfname.Text = "saved.sql"
                    w.comok.PerformClick()
                    w.comcancel.PerformClick()
                End Sub)
            Assert.Equal({"This function is disabled in the Evaluation version. Sorry."}, messages)
            Assert.Empty(IO.Directory.GetFiles(dir))
            IO.File.WriteAllText(IO.Path.Combine(dir, "q.sql"), "select 8 as eight")
            InDialog(Of dbasave)(Sub() f.menget.PerformClick(),
                Sub(w)
                    w.txtdirname.Text = dir & "\"
                    w.txtfname.Text = "q.sql"
                    w.comok.PerformClick()
                End Sub)
            Assert.Equal("select 8 as eight", f.ec.Text.Trim())
        Finally
            batchmode = True : f.Close()
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' Once another window closes the focus is back in the active window (the explorer, where F5 refreshes;
    ' the SQL window's editor, where the next characters typed arrive whole), and after a switch by the window bar
    ' typing reaches the SQL window's editor; Mono left the keys with the closed window and gave a window switched
    ' to the focus of its outer container.
    <Fact>
    Public Sub KeysReachTheActiveWindowAfterACloseAndASwitch()
        Dim tb As dbatab = AdminTests.Explorer()
        Dim f As dbasql = SqlWindow("")
        Dim bar = Function(x As Form) Forms.dbamdi.ts.RectangleToScreen(Forms.dbamdi.ts.Items.OfType(Of ToolStripButton).First(Function(b) TypeOf b.Tag Is buttontag AndAlso CType(b.Tag, buttontag).f Is x).Bounds)
        Dim click = Sub(r As Drawing.Rectangle) StartTests.Xdo("mousemove " & r.X + 10 & " " & r.Y + r.Height \ 2 & " click 1")
        Dim wait = Sub(done As Func(Of Boolean))
                       Dim until As Date = Now.AddSeconds(10)
                       While Not done() And Now < until
                           Application.DoEvents() : Threading.Thread.Sleep(50)
                       End While
                   End Sub
        If Forms.dbaconnect2.Visible Then Forms.dbaconnect2.SendToBack() ' as a connection does: the Connect window left by the start-up covers the window bar
        Try
            f.ec.Focus() : Application.DoEvents()
            Dim closeAnother = Sub()
                                   Using other As New TextBox, w As New Form
                                       w.Controls.Add(other) : w.Show() : other.Focus() : Application.DoEvents()
                                   End Using
                                   Application.DoEvents()
                               End Sub
            click(bar(tb)) : wait(Function() Forms.dbamdi.ActiveMdiChild Is tb)
            closeAnother()
            wait(Function() tb.ContainsFocus) : Assert.True(tb.ContainsFocus)
            click(bar(f)) : wait(Function() Forms.dbamdi.ActiveMdiChild Is f)
            StartTests.Xdo("type x") : wait(Function() f.ec.Text.Contains("x"))
            Assert.Contains("x", f.ec.Text)
            closeAnother()
            StartTests.Xdo("type yz") : wait(Function() f.ec.Text.Contains("xyz"))
            Assert.Contains("xyz", f.ec.Text)
            ' a window closed over an open modal dialog gives the key back to the dialog
            Dim keyed As Boolean = False
            Using d As New Form, box As New TextBox
                d.Controls.Add(box)
                AddHandler box.KeyDown, Sub(s, e) keyed = keyed Or e.KeyCode = Keys.F5
                AddHandler d.Shown, Sub()
                                        box.Focus() : closeAnother()
                                        StartTests.Xdo("key F5") : wait(Function() keyed) : d.Close()
                                    End Sub
                d.ShowDialog()
            End Using
            Assert.True(keyed)
        Finally
            batchmode = True : f.Close()
        End Try
    End Sub


    ' Edit > Wrap with less than five characters selected wraps the whole text, and once.
    <Fact>
    Public Sub WrapWithAShortSelectionWrapsTheWholeTextOnce()
        Dim f As dbasql = SqlWindow("select 1 as a, 2 as b")
        Try
            f.ec.SetSelection(8, 1, 9, 1)
            StartTests.Answering(Sub() f.menwrap60.PerformClick(), Function(giveup) True)
            Assert.Equal("select 1 as a, 2 as b", f.ec.Text.Trim())
        Finally
            batchmode = True : f.Close()
        End Try
    End Sub

    ' A file dropped on the editor opens in a SQL window of its own; the editor keeps the text it held.
    <Fact>
    Public Sub DroppedFileOpensInItsOwnWindowAndTheEditorKeepsItsText()
        Dim f As dbasql = SqlWindow("select 1")
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".sql")
        IO.File.WriteAllText(file, "select 2")
        Dim opened As dbasql = Nothing
        Try
            Dim drop As New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)
            Dim messages = StartTests.Answering(Sub()
                                                    For Each m As String In {"OnDragEnter", "OnDragDrop"}
                                                        GetType(Control).GetMethod(m, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ec, {drop})
                                                    Next
                                                End Sub, Function(giveup) True)
            Assert.Empty(messages)
            opened = Application.OpenForms.OfType(Of dbasql).FirstOrDefault(Function(w) w IsNot f AndAlso w.ec.Text.Trim() = "select 2")
            Assert.NotNull(opened)
            Assert.Equal("select 1", f.ec.Text)
        Finally
            batchmode = True : f.Close()
            ' the new window counts its file's text as changed: it is closed unasked
            Dim keep As Boolean = opt.prompt_query.value
            opt.prompt_query.value = False
            If opened IsNot Nothing Then opened.Close()
            opt.prompt_query.value = keep
            IO.File.Delete(file)
        End Try
    End Sub

    ' A column name and "." in a query on two aliased tables offer the aggregates of a grouped query; the one
    ' chosen takes the place of the name, around it.
    <Fact>
    Public Sub FunctionChosenAfterAColumnNameIsPutAroundIt()
        Dim f As dbasql = SqlWindow("")
        Dim t As String = MakeTable(f.db)
        Try
            Dim sql = "select  from " & t & " a, " & t & " b group by a.id"
            f.setvars(sql, f.db)
            f.ec.SetSelection(8, 1, 8, 1)
            f.ec.SelectedText = "id."
            f.ec.ShowContextChoice()
            Dim box As TextBox = f.ec.Controls.OfType(Of TextBox).First()
            Dim enter As Message = Message.Create(box.Handle, &H100, New IntPtr(Keys.Enter), IntPtr.Zero)
            box.PreProcessMessage(enter)
            Assert.Equal("select SUM(id) from " & t & " a, " & t & " b group by a.id", f.ec.Text.Trim())
        Finally
            f.db.dbobj.Execute("drop table " & t)
            batchmode = True : f.Close()
        End Try
    End Sub

End Class
