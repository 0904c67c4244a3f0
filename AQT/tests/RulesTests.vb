' The rules the general helpers (ModString, ModFile) hold for the jobs, through the program's own callers:
' splitting and quoting of SQL text, file names and paths, yes/no settings.
Public Class RulesTests

    Private Shared mariadb As AQTDatabase

    ' A connection to MariaDB, made again when a test's init_Options has emptied the program's list of
    ' connections; in batch mode (init_Options clears it), where errors are logged and not shown in a box.
    Friend Shared Function Connect() As AQTDatabase
        If mariadb Is Nothing Then
            init_Options()
            opt.inidir.value = StartTests.CfgDir()
            config_get_options(False) ' the profiles of each database product, as the start-up's get_options seeds them
            Module1.init()
            If dbenv Is Nothing Then dbenv = New aqtdbinterface.aqtdbenv()
        End If
        opt.inidir.value = StartTests.CfgDir() ' not the folder another test's init_Options read from the settings
        get_options_load() ' the load options as the start-up reads them (init_Options leaves their file names blank, and a closing explorer saves them)
        batchmode = True
        If mariadb Is Nothing OrElse Not Databases.Databases.Cast(Of AQTDatabase).Contains(mariadb) Then
            Dim n As Integer = Databases.Databases.Count
            Assert.Equal("", do_connect("", "AQT_MARIADB", "aqt", "aqtpw", "", 0, Nothing))
            mariadb = Databases.Databases(n + 1)
        End If
        Return mariadb
    End Function

    ' A recent connection is saved as one line: a connection string with ";" in quotes, a description
    ' whose ";" would split it, and the connect-at-start flag as Y/N; read back, each field is as it was.
    <Fact>
    Public Sub RecentConnectionLineKeepsQuotedFieldsAndYesNoFlag()
        Dim d As New DB_list_type
        d.dbs = "AQT_MARIADB" : d.uid = "aqt" : d.Desc = "test; main"
        d.connect_string = "Driver={MariaDB Unicode};Server=localhost;Database=aqttest;"
        d.connect_on_start = True : d.entrytype = "X"
        Dim r As New DB_list_type
        r.FromString(d.ToString())
        Assert.Equal("aqt", r.uid)
        Assert.Equal("test  main", r.Desc)
        Assert.Equal(d.connect_string, r.connect_string)
        Assert.True(r.connect_on_start)
        Assert.Equal("X", r.entrytype)
        d.connect_on_start = False : d.connect_string = "" : d.database = "aqttest" : d.prompt_type = 2
        r.FromString(d.ToString())
        Assert.False(r.connect_on_start)
        Assert.Equal("aqttest", r.database)
        Assert.Equal(2, r.prompt_type)
    End Sub

    ' A batch script is read statement by statement as the batch job reads it: the delimiter inside a
    ' quoted string does not split, comment lines are dropped, a --aqt line comes alone, and the last
    ' statement needs no delimiter.
    <Fact>
    Public Sub ScriptSplitsOnDelimiterOutsideQuotesAndComments()
        Dim db As AQTDatabase = Connect()
        Dim s As String = "-- a comment" & vbLf & "select 'a;b' from dual;" & vbLf & "--aqt export,file=x.txt" & vbLf &
            "select 2" & vbLf & "from dual; select 3"
        Dim r As Integer = 1, sl As Integer = 1, i As Integer = 0, eof As Boolean = False, msg As String = ""
        Dim comm As Boolean
        Dim got As New List(Of String)
        While Not (eof And Len(msg) = 0)
            Dim m As String = Trim(get_next_sql_stmt_Net(db, s, ";", r, True, eof, Nothing, 0, msg, sl, i, 0, 0, 0, 0, comm, Nothing, Nothing))
            If m <> "" Then got.Add(IIf(comm, "aqt:", "") & Replace(m, vbCrLf, " "))
        End While
        Assert.Equal(New String() {"select 'a;b' from dual", "aqt:--aqt export,file=x.txt", "select 2 from dual", "select 3"}, got.ToArray())
    End Sub

    ' A query is split into its clauses; a keyword inside a quoted string or a comment is no clause.
    <Fact>
    Public Sub QueryIsSplitIntoClausesIgnoringQuotedKeywords()
        Dim db As AQTDatabase = Connect()
        Dim q As New query_info
        splitsql_queryinfo(db, "/* top */ select a, 'from x where' as b from t1 x -- where" & vbCrLf & "where a = 'order by' order by a;", q)
        Assert.Equal("a, 'from x where' as b", Trim(q.collist))
        Assert.Equal("t1 x", Trim(q.tablist))
        Assert.Equal("where a = 'order by'", Trim(q.Where))
        Assert.Equal("a", Trim(q.order))
        Assert.Equal("t1", q.tab1)
        Assert.Equal("SEL", q.type)
    End Sub

    ' A parameter's value: a list read from a file's column, each item a quoted SQL literal (or not,
    ' with quote=n), and the running script's name and folder.
    <Fact>
    Public Sub ParameterValueListFromFileAndScriptName()
        Dim db As AQTDatabase = Connect()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtrules" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(dir)
        Dim f As String = IO.Path.Combine(dir, "names.csv")
        IO.File.WriteAllText(f, "1,O'Brien" & vbLf & "2,Smith" & vbLf & "3,Jones" & vbLf)
        Try
            Dim pm As Boolean, em As String = ""
            Assert.Equal("in ('O''Brien','Smith','Jones')", interpret_aqtcomm_parmvalue(db, "in ($list(file=" & f & ",colno=2))", pm, em))
            Assert.Equal("", em)
            Assert.Equal("2|3", interpret_aqtcomm_parmvalue(db, "$list(file=" & f & ",quote=no,delim=|,startrow=2)", pm, em))
            batch_script_file = "C:\jobs\daily.run.sql"
            Assert.Equal("daily.run", interpret_aqtcomm_parmvalue(db, "<SCRIPTNAME>", pm, em))
            Assert.Equal("C:\jobs", interpret_aqtcomm_parmvalue(db, "<SCRIPTPATH>", pm, em))
        Finally
            batch_script_file = ""
            IO.Directory.Delete(dir, True)
        End Try
    End Sub

    ' A name in generated SQL is quoted with the database's own quote characters when it holds a space
    ' or starts with a digit; a plain name, or one quoted already, is left as it is.
    <Fact>
    Public Sub NamesAreQuotedAsTheDatabaseQuotesThem()
        Dim db As AQTDatabase = Connect()
        Assert.Equal("`order date`", format_col_name(db, "order date"))
        Assert.Equal("`2nd`", format_col_name(db, "2nd"))
        Assert.Equal("name", format_col_name(db, "name"))
        Assert.Equal("""a b""", format_col_name(db, """a b"""))
        Assert.Equal("""a b""", format_col_name(Nothing, "a b"))
    End Sub

    ' Tools > Base64 / EBCDIC / Hex Encoding Tool: Base64-Ascii of text that is not Base64 is reported as an error and
    ' the tool stays open.
    <Fact>
    Public Sub Base64ToAsciiOfTextThatIsNotBase64IsReported()
        StartTests.Init()
        Dim batch As Boolean = batchmode
        batchmode = False ' errors shown in a box, as a user sees them
        Dim f As dbabase64 = Global.AQT.My.MyProject.Forms.dbabase64
        Try
            f.Show()
            f._txtenc_1.Text = "abc$%not-base64"
            Dim messages = StartTests.Answering(Sub() f._comencode_1.PerformClick(), Function(giveup) True)
            Assert.StartsWith("Processing error at comencode_Click", Assert.Single(messages))
            Assert.True(f.Visible)
        Finally
            f.Close()
            batchmode = batch
        End Try
    End Sub

    ' A CASE column is laid out a WHEN to a line: a comment in it is kept, a word that only ends in
    ' "end" is no keyword, and CASEs nest deeper than five.
    <Fact>
    Public Sub CaseColumnKeepsCommentsAndWordsEndingInEndAndDeepNesting()
        Dim s As String = format_sql_case("case /* note */ when weekend = 1 then 'a' else 'b' end", 0)
        Assert.Equal("case /* note */ " & vbCrLf & "     when weekend = 1 then 'a' " & vbCrLf & "     else 'b' " & vbCrLf & "end", s)
        Dim deep As String = "case when a = 1 then case when b = 1 then case when c = 1 then case when d = 1 then " &
            "case when e = 1 then case when f = 1 then 1 end end end end end end"
        Assert.EndsWith(vbCrLf & "end", format_sql_case(deep, 0))
    End Sub

    ' A system query's "?" markers take the values in order; a "?" inside a value is no marker, and
    ' a marker may start the text.
    <Fact>
    Public Sub ParameterMarkersFilledInOrderWhenAValueHoldsAMarker()
        Dim p(9) As String, n As Short
        p(1) = "x?y" : p(2) = "2"
        Assert.Equal("select * from t where a = 'x?y' and b = 2", replace_parms("select * from t where a = ? and b = ?", p, n))
        Assert.Equal(2, n)
        Assert.Equal("'x?y' = c", replace_parms("? = c", p, n))
    End Sub

    ' A bigint or a decimal value with more digits than a Double holds is shown with every digit, in
    ' plain form; leading and trailing zeros are still dropped.
    <Fact>
    Public Sub NumericValueIsShownWithAllItsDigits()
        Assert.Equal("9223372036854775807", format_value(Nothing, "9223372036854775807", -5, 19, False, 0, False, 100, False, ""))
        Assert.Equal("12345678901234567.25", format_value(Nothing, "12345678901234567.250", 3, 21, False, 0, False, 100, False, ""))
        Assert.Equal("12.5", format_value(Nothing, "0012.50", 3, 7, False, 0, False, 100, False, ""))
    End Sub

End Class
