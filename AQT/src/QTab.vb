Partial Friend Module dbaguits

    ''' <summary>
    ''' A table of a query in the builder: a table of the database or a table expression (a
    ''' sub-select, or a WITH table), with its columns and the joins the database knows for it.
    ''' </summary>
    Public Class QTab
        Public QB As aqtQB
        Public db As AQTDatabase
        Public servername As String = ""
        Public dbname As String = ""
        Public Schema As String = ""
        Public tname As String = ""
        Public Correl As String = ""
        Public correl_given As Boolean          ' the correlation name came from the SQL or the user
        Public Expression As String = ""        ' the SQL of a table expression
        Public WithColList As String = ""       ' the column list of a WITH table
        Public guitab As dbaguitab
        Public QBWindow As dbagui               ' the builder window that edits this table expression
        Public gotfks As Boolean
        Public gotpks As Boolean
        Public gotudrjoins As Boolean
        Public ColinfoErr As String = ""
        Public TabJoins As New Collection       ' of QTabJoin
        Private m_cols As New Collection        ' of QTabCol
        Private gotcols As Boolean

        Public ReadOnly Property IsExpression() As Boolean
            Get
                Return Expression <> ""
            End Get
        End Property

        ''' <summary>The table expression in brackets.</summary>
        Public ReadOnly Property ExpressionB() As String
            Get
                Return "(" & remove_enclosing_brackets(Trim(Expression)) & ")"
            End Get
        End Property

        ''' <summary>The name as a user reads it: schema.table, the WITH name, or an expression's SQL.</summary>
        Public ReadOnly Property TabName() As String
            Get
                If IsExpression And tname = "" Then Return ExpressionB
                If Schema <> "" Then Return Schema & "." & tname
                Return tname
            End Get
        End Property

        ''' <summary>The name as the database takes it, quoted where it needs quotes.</summary>
        Public ReadOnly Property tabname_quoted() As String
            Get
                If IsExpression And tname = "" Then Return ExpressionB
                If db Is Nothing Then Return TabName
                Return get_tabname(db, Schema, tname, True, dbname, False, False, servername)
            End Get
        End Property

        ''' <summary>The name as the generated SQL writes it, in the case the options ask for.</summary>
        Public Function formatted_name() As String
            Dim s As String = tabname_quoted
            If IsExpression And tname = "" Then Return s
            If QB IsNot Nothing AndAlso InStr(s, """") = 0 AndAlso InStr(s, "[") = 0 AndAlso InStr(s, "`") = 0 Then
                s = docase(s, QB.Qopt.tabnames)
            End If
            Return s
        End Function

        ''' <summary>What a column of this table is qualified with: the correlation name, else the table name.</summary>
        Public Function Correl_formatted() As String
            If Correl <> "" Then Return format_col_name(db, Correl, True, False)
            Return formatted_name()
        End Function

        ''' <summary>The statement that selects everything from the table.</summary>
        Public ReadOnly Property SQL() As String
            Get
                Return "select * from " & tabname_quoted
            End Get
        End Property

        ''' <summary>The columns in the table's order.</summary>
        Public ReadOnly Property Cols() As Collection
            Get
                If Not gotcols Then GetColsForTable(False, False, False)
                Return m_cols
            End Get
        End Property

        ''' <summary>Column index (1-based).</summary>
        Public ReadOnly Property Cols(ByVal index As Integer) As QTabCol
            Get
                Return Cols()(index)
            End Get
        End Property

        ''' <summary>The columns sorted by name (byname), or by type and then name.</summary>
        Public ReadOnly Property Cols(ByVal sorted As Boolean, ByVal byname As Boolean) As Collection
            Get
                If Not sorted Then Return Cols()
                Dim l As New List(Of QTabCol)
                For Each tc As QTabCol In Cols()
                    l.Add(tc)
                Next
                Dim res As New Collection
                For Each tc As QTabCol In l.OrderBy(Function(c) If(byname, "", UCase(c.coltype))).ThenBy(Function(c) UCase(c.Colname))
                    res.Add(tc)
                Next
                Return res
            End Get
        End Property

        ''' <summary>
        ''' Reads the table's columns from the database (a table expression's from its result),
        ''' once unless alwaysget. The columns already chosen keep their QTabCol.
        ''' </summary>
        Public Sub GetColsForTable(ByVal alwaysget As Boolean, ByVal sortcols As Boolean, ByVal setinsql As Boolean)
            If gotcols And Not alwaysget Then Exit Sub
            gotcols = True
            ColinfoErr = ""
            If db Is Nothing Then Exit Sub
            Dim D As String = dbname
            Dim texpr As String = ""
            If IsExpression Then texpr = ExpressionB
            Dim n As Short = get_colinfo(db, texpr, Schema, tname, D, "", "", Nothing, Nothing, alwaysget, False, sortcols, "", Nothing, False, "T", True, servername, False)
            If n = 0 Then
                ColinfoErr = colinfo_err
                Exit Sub
            End If
            Dim newcols As New Collection
            For Each c As column_type In tabinfo(n).cols
                Dim tc As QTabCol = find_in(m_cols, c.Name)
                If tc Is Nothing Then tc = New QTabCol
                tc.Tab = Me
                tc.Colname = c.Name
                tc.coltype = c.type
                tc.collen = c.len_Renamed
                tc.coltypefull = format_col_type(c.type, c.len_Renamed, c.dscale)
                tc.coldesc = c.Desc
                If setinsql Then tc.insql = False
                newcols.Add(tc)
            Next
            m_cols = newcols
            ApplyWithAliases()
        End Sub

        ''' <summary>Reads the columns again (after the table or its expression changed).</summary>
        Public Sub RedoCols()
            GetColsForTable(True, False, False)
        End Sub

        ''' <summary>The column of that name (any case), or Nothing.</summary>
        Public Function FindCol(ByVal colname As String) As QTabCol
            If Not gotcols Then GetColsForTable(False, False, False)
            Return find_in(m_cols, colname)
        End Function

        Private Shared Function find_in(ByVal cols As Collection, ByVal colname As String) As QTabCol
            If colname Is Nothing Then Return Nothing
            Dim bare As String = remove_delim_chars(colname)
            For Each tc As QTabCol In cols
                If StrComp(tc.Colname, bare, CompareMethod.Text) = 0 Then Return tc
            Next
            Return Nothing
        End Function

        ''' <summary>A WITH table's column list renames its columns, in order.</summary>
        Public Sub ApplyWithAliases()
            If Trim(WithColList) = "" Then Exit Sub
            Dim names As Collection = splitup_line_coll(WithColList, ",", True, True, True)
            Dim i As Integer = 0
            For Each tc As QTabCol In m_cols
                i += 1
                If i > names.Count Then Exit For
                tc.Colname = remove_delim_chars(CStr(names(i)))
            Next
        End Sub

        ''' <summary>
        ''' The joins of the table: those the database's foreign keys give (to its parents and from
        ''' its children), read until gotfks is cleared, and the user's own relationships, read
        ''' until gotudrjoins is cleared. These are kept one a line in the connection's udr file
        ''' as "table=...;reltable=...;cols=a,b;relcols=c,d;alias=...;where=...;desc=...".
        ''' </summary>
        Public Sub GetAllJoinsForTable()
            If IsExpression Or db Is Nothing Then Exit Sub
            If Not gotfks Then
                gotfks = True
                remove_joins("fk")
                For Each kind As String In New String() {"P", "D"}
                    getODBCForeignKeys(db, 3, Schema, tname, kind, False)
                    For Each f As fkobj In f_keys
                        Dim tj As QTabJoin = new_join("fk")
                        tj.isfkjoin = True
                        If kind = "P" Then
                            tj.rel_dbname = f.pk_dbname : tj.rel_schema = f.pk_schema : tj.rel_tname = f.pk_tabname
                            tj.Desc = "Parent " & f.f_kname
                        Else
                            tj.rel_dbname = f.fk_dbname : tj.rel_schema = f.fk_schema : tj.rel_tname = f.fk_tabname
                            tj.Desc = "Child " & f.f_kname
                        End If
                        For Each fc As fkcolobj In f.cols
                            If kind = "P" Then tj.add_col(fc.fk_colname, fc.pk_colname) Else tj.add_col(fc.pk_colname, fc.fk_colname)
                        Next
                    Next
                Next
            End If
            If Not gotudrjoins Then
                gotudrjoins = True
                remove_joins("udr")
                If db.udr_filename = "" Then Exit Sub
                For Each ln As String In read_file_lines(db.udr_filename)
                    Dim v As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    For Each p As twovals In split_into_value_pairs(ln, ";", "=")
                        v(p.s1) = p.s2
                    Next
                    If Not v.ContainsKey("table") Or Not v.ContainsKey("reltable") Then Continue For
                    Dim mine As Boolean = same_table(v("table")), theirs As Boolean = same_table(v("reltable"))
                    If Not mine And Not theirs Then Continue For
                    Dim tj As QTabJoin = new_join("udr")
                    Dim rel As String = v(If(mine, "reltable", "table"))
                    split_tabname(db, rel, tj.rel_schema, tj.rel_tname, True, tj.rel_dbname)
                    If v.ContainsKey("alias") Then tj.udralias = v("alias")
                    If v.ContainsKey("where") Then tj.joinwhere = v("where")
                    If v.ContainsKey("desc") Then tj.Desc = v("desc")
                    Dim c1() As String = Split(If(v.ContainsKey("cols"), v("cols"), ""), ",")
                    Dim c2() As String = Split(If(v.ContainsKey("relcols"), v("relcols"), ""), ",")
                    For i As Integer = 0 To Math.Min(UBound(c1), UBound(c2))
                        If mine Then tj.add_col(Trim(c1(i)), Trim(c2(i))) Else tj.add_col(Trim(c2(i)), Trim(c1(i)))
                    Next
                Next
            End If
        End Sub

        Private Function new_join(ByVal source As String) As QTabJoin
            Dim tj As New QTabJoin
            tj.tab = Me
            tj.join_source = source
            TabJoins.Add(tj)
            Return tj
        End Function

        Private Sub remove_joins(ByVal source As String)
            For i As Integer = TabJoins.Count To 1 Step -1
                If CType(TabJoins(i), QTabJoin).join_source = source Then TabJoins.Remove(i)
            Next
        End Sub

        '--Whether a table name (schema.table or table) names this table.
        Private Function same_table(ByVal name As String) As Boolean
            Dim c As String = "", t As String = ""
            split_tabname(db, name, c, t, True)
            If StrComp(remove_delim_chars(t), tname, CompareMethod.Text) <> 0 Then Return False
            Return c = "" Or Schema = "" Or StrComp(remove_delim_chars(c), Schema, CompareMethod.Text) = 0
        End Function

        Public Overrides Function ToString() As String
            If Correl <> "" Then Return TabName & " " & Correl
            Return TabName
        End Function
    End Class

    ''' <summary>A column of a QTab.</summary>
    Public Class QTabCol
        Public Tab As QTab
        Public Colname As String = ""
        Public coltype As String = ""
        Public coltypefull As String = ""
        Public collen As Integer
        Public coldesc As String = ""
        Public DisplayName As String = ""
        Public insql As Boolean          ' the column is in the select list
        Public pkcol As Boolean           ' the column is in the table's primary key
        Public txtbox As System.Windows.Forms.Label  ' the column's label in the table's box on the joins plane

        Public Overrides Function ToString() As String
            Return Colname
        End Function
    End Class

    ''' <summary>A join that the database (a foreign key) or the user gives for a table: to rel_tabname.</summary>
    Public Class QTabJoin
        Public tab As QTab
        Public rel_dbname As String = ""
        Public rel_schema As String = ""
        Public rel_tname As String = ""
        Public isfkjoin As Boolean
        Public join_source As String = ""   ' fk (a foreign key), udr (user defined)
        Public join_type As String = "Inner"
        Public udralias As String = ""
        Public joinwhere As String = ""
        Public Desc As String = ""
        Public JoinCols As New Collection  ' of QTabJoinCol

        Public ReadOnly Property rel_tabname() As String
            Get
                If rel_schema <> "" Then Return rel_schema & "." & rel_tname
                Return rel_tname
            End Get
        End Property

        ''' <summary>The related table's name as the database takes it.</summary>
        Default Public ReadOnly Property Item(ByVal db As AQTDatabase) As String
            Get
                Return get_tabname(db, rel_schema, rel_tname, True, rel_dbname)
            End Get
        End Property

        ''' <summary>The join's columns, "a,b": this table's (own) or the related table's.</summary>
        Public Function get_collist(ByVal own As Boolean) As String
            Dim s As String = ""
            For Each jc As QTabJoinCol In JoinCols
                s = concat(s, IIf(own, jc.colname, jc.rel_colname), ",")
            Next
            Return s
        End Function

        Friend Sub add_col(ByVal colname As String, ByVal rel_colname As String)
            Dim jc As New QTabJoinCol
            jc.colname = colname
            jc.rel_colname = rel_colname
            JoinCols.Add(jc)
        End Sub

        Public Overrides Function ToString() As String
            Return rel_tabname & " (" & get_collist(True) & ")"
        End Function
    End Class

    ''' <summary>A column pair of a QTabJoin.</summary>
    Public Class QTabJoinCol
        Public colname As String = ""
        Public rel_colname As String = ""
        Public func As String = ""
        Public relfunc As String = ""
        Public joinop As String = "="
    End Class

    ''' <summary>
    ''' Remember Join: the join is added to the connection's udr file as a user defined
    ''' relationship, which GetAllJoinsForTable offers for every query; its tables read their
    ''' joins again.
    ''' </summary>
    Public Sub sql_save_join(ByVal db As AQTDatabase, ByVal j As QJoin)
        If j Is Nothing OrElse j.Table1 Is Nothing OrElse j.Table2 Is Nothing Then Exit Sub
        If db Is Nothing OrElse db.udr_filename = "" OrElse j.Table1.IsExpression OrElse j.Table2.IsExpression Then Exit Sub
        Dim c1 As String = "", c2 As String = ""
        For Each jc As QJoinCol In j.JoinCols
            c1 = concat(c1, If(jc.TabCol1 Is Nothing, jc.Func1, jc.TabCol1.Colname), ",")
            c2 = concat(c2, If(jc.TabCol2 Is Nothing, jc.Func2, jc.TabCol2.Colname), ",")
        Next
        Dim ln As String = "table=" & j.Table1.TabName & ";reltable=" & j.Table2.TabName & ";cols=" & c1 & ";relcols=" & c2
        If j.Table2.correl_given Then ln &= ";alias=" & j.Table2.Correl
        Dim emsg As String = save_file(db.udr_filename, ln, True, False)
        If emsg <> "" Then
            MsgBox(emsg, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        j.Table1.gotudrjoins = False
        j.Table2.gotudrjoins = False
        MsgBox("The join has been remembered in " & db.udr_filename, MsgBoxStyle.Information)
    End Sub

    '--A name without the quotes or brackets round it.
    Friend Function remove_delim_chars(ByVal s As String) As String
        s = Trim(s)
        If Len(s) >= 2 Then
            Dim f As String = Left(s, 1), l As String = Right(s, 1)
            If (f = """" And l = """") Or (f = "[" And l = "]") Or (f = "`" And l = "`") Then Return Mid(s, 2, Len(s) - 2)
        End If
        Return s
    End Function

End Module
