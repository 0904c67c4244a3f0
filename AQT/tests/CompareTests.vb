' The compare jobs from the Database Explorer's Tools menu: the definitions of two tables (dbacomp, the second table
' picked in dbanewtab), all tables of two schemas (dbacomplist), the data of all tables (dbadatacompM), the values of
' one compared cell (dbadatacompval) and the batch command "--aqt compschema".
Public Class CompareTests

    Private Shared ReadOnly Property Forms As Global.AQT.My.MyProject.MyForms
        Get
            Return Global.AQT.My.MyProject.Forms
        End Get
    End Property

    ' A connection of its own (the explorer window that a test opens on it disconnects it when closed), in batch mode
    ' (errors logged, not shown in a box), once the main window has started.
    Private Shared Function Connect(dsn As String) As AQTDatabase
        StartTests.Init()
        batchmode = True
        DLIM = 1000 ' the row limit an evaluation start sets
        Assert.Equal("", do_connect("", dsn, "aqt", "aqtpw", "", 0, Nothing))
        Return Databases.GetLastDB()
    End Function

    ' Answers the table / schema window (dbanewtab) the way a user does: the table picked in its list, or the schema
    ' picked in its tree, then OK. False while it is not shown.
    Friend Shared Function PickInNewTab(Optional table As String = "", Optional schema As String = "") As Boolean
        Dim nt As dbanewtab = Application.OpenForms.OfType(Of dbanewtab).FirstOrDefault(Function(x) x.Visible)
        If nt Is Nothing Then Return False
        If schema <> "" Then ' (a pick is refused while the window is still filling its lists: tried again)
            Dim tables As TreeNode = nt.tv.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text.Trim = "Tables")
            tables.Expand()
            nt.tv.SelectedNode = tables.Nodes.Cast(Of TreeNode).First(Function(n) n.Text.Trim = schema)
            If nt.tv.SelectedNode.Text.Trim <> schema Then Return False
        Else
            Dim xg As Xceed.Grid.GridControl = nt.Controls.Find("xgNewTab", True)(0)
            xg.CurrentRow = xg.DataRows.Cast(Of Xceed.Grid.DataRow).FirstOrDefault(Function(r) CStr(r.Cells(0).Value).Trim = table)
            If xg.CurrentRow Is Nothing Then Return False
        End If
        nt.comok.PerformClick()
        Return True
    End Function

    ' The Extended Edition notice of an evaluation answered OK; False when it is not shown.
    Private Shared Function AnswerNotice() As Boolean
        Dim r As dbaregx = Application.OpenForms.OfType(Of dbaregx).FirstOrDefault(Function(x) x.Visible)
        If r IsNot Nothing Then r.comok.PerformClick()
        Return r IsNot Nothing
    End Function

    ' Each row of the definition compare as "column 1|column 2|difference".
    Private Shared Function Rows(f As dbacomp) As String()
        Return f.lvcomp.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(0).Text & "|" & i.SubItems(5).Text & "|" & i.SubItems(10).Text).ToArray()
    End Function

    ' Tools > Simple Compare > Compare definition to another table: the second table picked in the table window,
    ' the two definitions are shown paired by column number, then by name, with the differences marked.
    <Fact>
    Public Sub DefinitionCompareMarksTheColumnsThatDiffer()
        Dim db As AQTDatabase = Connect("AQT_MARIADB")
        Dim t1 As String = "b" & Guid.NewGuid().ToString("N").Substring(0, 8), t2 As String = t1 & "x"
        Assert.Equal("", db.dbobj.Execute("create table " & t1 & " (id int, v varchar(10), n int)"))
        Assert.Equal("", db.dbobj.Execute("create table " & t2 & " (id int, v varchar(20), d date)"))
        Dim tb As dbatab = AdminTests.Explorer(db, t:=t1)
        Dim byno, byname As String(), stat As String = ""
        Try
            StartTests.Answering(Sub() tb.mencompare.PerformClick(),
                                 Function(giveup)
                                     If PickInNewTab(t2) Or giveup Then Return giveup
                                     Dim f As dbacomp = Application.OpenForms.OfType(Of dbacomp).FirstOrDefault(Function(x) x.Visible)
                                     If f Is Nothing Then Return False
                                     f._optcomp_0.Checked = True
                                     byno = Rows(f)
                                     f._optcomp_1.Checked = True
                                     byname = Rows(f)
                                     stat = f.statmsg.Text
                                     f.comclose.PerformClick()
                                     Return True
                                 End Function)
            Assert.Equal({"id|id|", "v|v|Length", "n|d|Name, Type, Length"}, byno)
            Assert.Equal({"id|id|", "v|v|Length", "n||Only in table 1", "|d|Only in table 2"}, byname)
            Assert.Equal("3 and 3 columns compared: 3 differences", stat)
        Finally
            db.dbobj.Execute("drop table " & t1)
            db.dbobj.Execute("drop table " & t2)
            tb.Close()
        End Try
    End Sub

    ' Two PostgreSQL schemas, each with table t (v of another length in the second) and one table of its own.
    Private Shared Function MakeSchemas(db As AQTDatabase) As String()
        Dim s As String() = {"b" & Guid.NewGuid().ToString("N").Substring(0, 8), ""}
        s(1) = s(0) & "x"
        For i As Integer = 0 To 1
            Assert.Equal("", db.dbobj.Execute("create schema " & s(i)))
            Assert.Equal("", db.dbobj.Execute("create table " & s(i) & ".t (id int primary key, v varchar(" & (10 + 10 * i) & "))"))
            Assert.Equal("", db.dbobj.Execute("create table " & s(i) & ".only" & i & " (id int)"))
        Next
        Assert.Equal("", db.dbobj.Execute("insert into " & s(0) & ".t values (1, 'a'), (2, 'b')"))
        Assert.Equal("", db.dbobj.Execute("insert into " & s(1) & ".t values (1, 'a'), (2, 'x'), (3, 'c')"))
        Return s
    End Function

    Private Shared Sub DropSchemas(db As AQTDatabase, s As String())
        For Each n As String In s
            db.dbobj.Execute("drop schema " & n & " cascade")
        Next
    End Sub

    ' Tools > Simple Compare > Compare all tables in schema: the second schema picked in the schema window, a full
    ' compare lists each table with what differs; Compare Columns on a table opens its definition compare.
    <Fact>
    Public Sub SchemaCompareListsTheTablesThatDifferAndComparesTheirColumns()
        Dim db As AQTDatabase = Connect("AQT_POSTGRES")
        Dim s As String() = MakeSchemas(db)
        Dim tb As dbatab = AdminTests.Explorer(db, s(0))
        Dim cols As String() = Nothing
        Try
            StartTests.Answering(Sub() tb.mencomps.PerformClick(), Function(giveup) PickInNewTab(schema:=s(1)) Or giveup)
            Dim f As dbacomplist = Forms.dbacomplist
            f._optwhat_1.Checked = True
            f.comdoit.PerformClick()
            Dim xg As Xceed.Grid.GridControl = f.Controls.Find("xgcomp", True)(0)
            Dim res = xg.DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) String.Join("|", r.Cells.Cast(Of Xceed.Grid.Cell).Select(Function(c) CStr(c.Value)))).ToArray()
            Assert.Equal({"only0||||Not in Tables", "||only1||Not in Tables", "t|2|t|2|Column 2 differs"}, res)
            xg.CurrentRow = xg.DataRows(2)
            StartTests.Answering(Sub() f.comthis.PerformClick(),
                                 Function(giveup)
                                     Dim c As dbacomp = Application.OpenForms.OfType(Of dbacomp).FirstOrDefault(Function(x) x.Visible)
                                     If c Is Nothing Then Return giveup
                                     cols = Rows(c)
                                     c.comclose.PerformClick()
                                     Return True
                                 End Function)
            Assert.Equal({"id|id|", "v|v|Length"}, cols)
            f.Close()
        Finally
            DropSchemas(db, s)
            tb.Close()
        End Try
    End Sub

    ' "--aqt compschema" in a batch script writes the compare of two schemas to its file.
    <Fact>
    Public Sub BatchCompschemaWritesTheSchemaCompareToItsFile()
        Dim db As AQTDatabase = Connect("AQT_POSTGRES")
        Dim s As String() = MakeSchemas(db)
        Dim file As String = IO.Path.GetTempFileName()
        Try
            Dim res As String = ""
            Assert.Equal("", interpret_aqtcomm("--aqt compschema,dbs1=" & db.Name & ",schema1=" & s(0) & ",dbs2=" & db.Name & ",schema2=" & s(1) & ",object1=Tables,method=full,file=" & file & ",filemode=replace,report=diff", db, Nothing, res))
            Dim lines As String() = IO.File.ReadAllLines(file)
            Assert.Equal({"only0" & vbTab & vbTab & vbTab & vbTab & "Not in Tables", vbTab & vbTab & "only1" & vbTab & vbTab & "Not in Tables", "t" & vbTab & "2" & vbTab & "t" & vbTab & "2" & vbTab & "Column 2 differs", "3 objects compared, 3 differences"}, lines.Skip(1))
        Finally
            IO.File.Delete(file)
            DropSchemas(db, s)
        End Try
    End Sub

    ' Tools > Compare Data on two tables, then a double-click on a value that differs in the results: the values window
    ' shows both values and where they first differ.
    <Fact>
    Public Sub CompareValuesWindowShowsWhereTwoComparedValuesDiffer()
        Dim db As AQTDatabase = Connect("AQT_MARIADB")
        Dim t1 As String = "b" & Guid.NewGuid().ToString("N").Substring(0, 8), t2 As String = t1 & "x"
        For Each t As String In {t1, t2}
            Assert.Equal("", db.dbobj.Execute("create table " & t & " (id int primary key, v varchar(10))"))
            Assert.Equal("", db.dbobj.Execute("insert into " & t & " values (1, '" & If(t = t1, "abcd", "abXd") & "'), (2, 'b')"))
        Next
        Dim tb As dbatab = AdminTests.Explorer(db, t:=t1)
        Dim vals As String = ""
        Try
            StartTests.Answering(Sub() tb.mendatacomp.PerformClick(), Function(giveup) AnswerNotice() Or giveup)
            Dim f As dbadatacomp = Forms.dbadatacomp
            f._txttable_1.Text = "aqttest." & t2
            f._txtpk_1.Text = "id"
            f.chkrshow.Checked = False ' the report not shown when the compare completes
            f.comcomp.PerformClick()
            Dim xg0 As Xceed.Grid.GridControl = f.Controls.Find("xg0", True)(0)
            xg0.CurrentCell = xg0.DataRows(0).Cells(2)
            Dim doubleclick = GetType(Control).GetMethod("OnMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            StartTests.Answering(Sub() doubleclick.Invoke(xg0, {New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)}),
                                 Function(giveup)
                                     Dim v As dbadatacompval = Application.OpenForms.OfType(Of dbadatacompval).FirstOrDefault(Function(x) x.Visible)
                                     If v Is Nothing Then Return giveup
                                     vals = v._unival_0.Text & "|" & v._unival_1.Text & "|" & v.lblresult.Text
                                     v.comclose.PerformClick()
                                     Return True
                                 End Function)
            Assert.Equal("abcd|abXd|The values differ at character 3 (lengths 4 and 4)", vals)
            f.Close()
        Finally
            db.dbobj.Execute("drop table " & t1)
            db.dbobj.Execute("drop table " & t2)
            tb.Close()
        End Try
    End Sub

    ' "--aqt objcomp" in a batch script compares the tables of two schemas as the admin profile defines a table (its
    ' definition among them), and writes its report.
    <Fact>
    Public Sub BatchObjcompReportsTheTablesThatDiffer()
        Dim db As AQTDatabase = Connect("AQT_POSTGRES")
        Dim s As String() = MakeSchemas(db)
        Dim file As String = IO.Path.GetTempFileName()
        Try
            Dim res As String = ""
            Assert.Equal("", interpret_aqtcomm("--aqt objcomp,dbs1=" & db.Name & ",dbs2=" & db.Name & ",schema1=" & s(0) & ",schema2=" & s(1) & ",objname=table,reportfile=" & file & ",showreportfile=n", db, Nothing, res))
            Dim report As String = IO.File.ReadAllText(file)
            Assert.Contains("v character varying(10)", report)
            Assert.Contains("t " & s(0) & ".t: 1 item different", report)
            Assert.Contains("only0 is only in", report)
            Assert.Contains("only1 is only in", report)
        Finally
            IO.File.Delete(file)
            DropSchemas(db, s)
        End Try
    End Sub

    ' "--aqt datacomp" with a resync script: a row only in the first table is inserted into the second with its
    ' nulls (a date and a number) written as NULL.
    <Fact>
    Public Sub DataCompareResyncScriptWritesNullsAsNull()
        Dim db As AQTDatabase = Connect("AQT_MARIADB")
        Dim t1 As String = "b" & Guid.NewGuid().ToString("N").Substring(0, 8), t2 As String = t1 & "x"
        For Each t As String In {t1, t2}
            Assert.Equal("", db.dbobj.Execute("create table " & t & " (id int primary key, d date, n decimal(10,2))"))
        Next
        Assert.Equal("", db.dbobj.Execute("insert into " & t1 & " values (1, NULL, NULL)"))
        Dim file As String = IO.Path.GetTempFileName()
        Try
            Dim res As String = ""
            Assert.Equal("", interpret_aqtcomm("--aqt datacomp,dbs1=(" & db.Name & "),table1=" & t1 & ",dbs2=(" & db.Name & "),table2=" & t2 & ",pk1=id,pk2=id,report=n,genscript=2,scriptfile=" & file, db, Nothing, res))
            Assert.Equal("INSERT INTO " & t2 & " (id, d, n) VALUES (1, NULL, NULL);", IO.File.ReadAllText(file).Trim())
        Finally
            IO.File.Delete(file)
            db.dbobj.Execute("drop table " & t1)
            db.dbobj.Execute("drop table " & t2)
        End Try
    End Sub

    ' Tools > Compare all Tables in Schema: the Extended Edition notice answered, the compare-to schema picked, the
    ' table ticked and compared; its counts are shown in the list and the report is written.
    <Fact>
    Public Sub CompareAllTablesCountsTheRowsOfEachTable()
        Dim db As AQTDatabase = Connect("AQT_POSTGRES")
        Dim s As String() = MakeSchemas(db)
        Dim tb As dbatab = AdminTests.Explorer(db, s(0))
        datacomp_options_mult = Nothing ' as at a start: no compare-to schema yet
        Try
            StartTests.Answering(Sub() tb.mencompM.PerformClick(),
                                 Function(giveup)
                                     If AnswerNotice() Then Return False
                                     Return PickInNewTab(schema:=s(1)) Or giveup
                                 End Function)
            Dim f As dbadatacompM = Forms.dbadatacompM
            Dim xg As Xceed.Grid.GridControl = f.Controls.Find("xg", True)(0)
            For Each r As Xceed.Grid.DataRow In xg.DataRows
                r.Cells(0).Value = (CStr(r.Cells(1).Value) = "t")
            Next
            f.btncomp.PerformClick()
            Dim row As Xceed.Grid.DataRow = xg.DataRows.Cast(Of Xceed.Grid.DataRow).First(Function(r) CStr(r.Cells(1).Value) = "t")
            Assert.Equal("Different|2|3|1|1|0|1", String.Join("|", row.Cells.Cast(Of Xceed.Grid.Cell).Skip(3).Select(Function(c) CStr(c.Value))))
            Assert.Contains("(2 rows) to " & db.Name & " " & s(1) & ".t (3 rows). Same=1, different=1, only in table1=0, only in table2=1", IO.File.ReadAllText(datacomp_options_mult.report_filename))
            f.Close()
        Finally
            DropSchemas(db, s)
            tb.Close()
        End Try
    End Sub

End Class
