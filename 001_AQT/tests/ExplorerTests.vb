' The Database Explorer, admin, query builder, chart and data compare jobs on the databases of this machine,
' connected through the program's do_connect with their profiles.
Public Class ExplorerTests

    Private Shared Function Connect(dsn As String) As AQTDatabase
        init_Options()
        opt.inidir.value = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)
        If dbenv Is Nothing Then dbenv = New aqtdbinterface.aqtdbenv()
        If Databases Is Nothing Then init_var()
        init()
        DLIM = 1000 ' the row limit an evaluation start sets
        batchmode = True
        Assert.Equal("", do_connect("", dsn, "aqt", "aqtpw", "", 0, Nothing))
        Return Databases.GetLastDB()
    End Function

    ' Makes a table with a unique name, (id int primary key, v varchar(10)) holding the rows given.
    Private Shared Function MakeTable(db As AQTDatabase, ParamArray rows() As String) As String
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
            Assert.Contains(t, xg.DataRows.Cast(Of Xceed.Grid.DataRow).Select(Function(r) CStr(r.Cells(0).Value)))
        Finally
            db.dbobj.Execute("drop table " & t)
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
        Finally
            db.dbobj.Execute("drop table " & t1)
            db.dbobj.Execute("drop table " & t2)
        End Try
    End Sub

End Class
