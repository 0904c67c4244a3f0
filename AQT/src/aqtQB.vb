Imports System.Text.RegularExpressions

Partial Friend Module dbaguits

    ''' <summary>
    ''' One SELECT statement of the query builder: its tables, select list, joins and where
    ''' conditions. InterpretSQL reads a statement into it and GenSQL writes it out again, laid out
    ''' as Qopt asks.
    ''' </summary>
    Public Class aqtQB
        ''' <summary>
        ''' Options shared by the whole statement. AddWhere, where_text and read_join_condition hand
        ''' this same object to each condition as its QOpt. Its kw writes each keyword, and its
        ''' other settings choose correlation names, qualification, line breaks and how group by and
        ''' order by refer to columns.
        ''' </summary>
        Public Qopt As New QOptions
        ''' <summary>
        ''' Tables in the order they were added. The 1-based position in this collection is the
        ''' number that correlation names of option 3 and the "t" &amp; i names use. from_text falls
        ''' back to this order for tables that no join places, and select_star looks only at the
        ''' first item.
        ''' </summary>
        Public QTabs As New Collection      ' of QTab
        Public QCols As New Collection      ' of QCol
        ''' <summary>
        ''' The order of the conditions comes from each one's whereorder, not from its place in this
        ''' collection. Each one's having flag decides whether it goes to WHERE or to HAVING.
        ''' </summary>
        Public QWheres As New Collection    ' of QWhere
        ''' <summary>
        ''' Each join links Table1 and Table2. from_text uses these links to decide the order of the
        ''' FROM list, and DeleteJoin also takes away a join's JoinLine.
        ''' </summary>
        Public QJoins As New Collection     ' of QJoin
        ''' <summary>
        ''' InterpretSQL fills this in group by order, and DeleteCol takes deleted columns out of
        ''' it. GenSQL does not read it: it builds the group by from each column's GroupOrder.
        ''' </summary>
        Public GroupCols As New Collection  ' of QCol: the columns of the group by
        ''' <summary>
        ''' GenSQL writes GROUP BY and HAVING only while this is True, so having conditions are
        ''' dropped from the SQL when it is False.
        ''' </summary>
        Public GroupBy As Boolean
        Public Comments As String = ""
        Public SelBit As String = ""        ' words between SELECT and the columns
        Public EndBit As String = ""        ' text after the statement (a fetch clause)
        Public TopClauseText As String = ""
        Public UseTopClause As Boolean
        Public HasDistinctClause As Boolean
        Public HasAllClause As Boolean
        Public IntoClause As String = ""
        ''' <summary>
        ''' GenSQL's last step reads this code: W puts the WITH list in front, V puts CREATE VIEW in
        ''' front and O places the select into SQLWrapper. With I, the INTO clause follows the
        ''' select list.
        ''' </summary>
        Public StmtType As String = "S"     ' S select, W with, I select into, V view, O wrapped in SQLWrapper
        ''' <summary>
        ''' GenSQL replaces every "$sql" in this text with the generated select, matching without
        ''' regard to case.
        ''' </summary>
        Public SQLWrapper As String = ""    ' the statement round the select, $sql standing for it
        Public viewname As String = ""
        Public sql_gen_viewcols As Boolean
        Public IsUnion As Boolean           ' the statement read had further parts of a union
        Public StartCommands As String = "" ' the "--aqt" lines the statement began with
        Public TablePositions As String = ""

        Public ReadOnly Property IsWith() As Boolean
            Get
                Return StmtType = "W"
            End Get
        End Property

        ''' <summary>
        ''' Hidden columns count too, because order_list also sorts on columns that are not shown.
        ''' </summary>
        Public ReadOnly Property HasOrderByClause() As Boolean
            Get
                For Each c As QCol In QCols
                    If c.SortOrder > 0 Then Return True
                Next
                Return False
            End Get
        End Property

        ''' <summary>One table, no joins, conditions, grouping or order.</summary>
        Public ReadOnly Property IsSimpleQuery() As Boolean
            Get
                ' Uses And rather than AndAlso, so every part is evaluated, and that includes the
                ' loop over the columns in HasOrderByClause.
                Return QTabs.Count = 1 And QJoins.Count = 0 And QWheres.Count = 0 And Not GroupBy And Not HasOrderByClause And Not IsUnion
            End Get
        End Property

        ''' <summary>
        ''' A new Collection holding the same QCol objects, ordered by ColOrder. Reordering the
        ''' result leaves QCols itself as it was.
        ''' </summary>
        Public ReadOnly Property QColsSorted() As Collection
            Get
                Return sorted_by(QCols, Function(o) CType(o, QCol).ColOrder)
            End Get
        End Property

        Public ReadOnly Property QWheresSorted() As Collection
            Get
                Return sorted_by(QWheres, Function(o) CType(o, QWhere).whereorder)
            End Get
        End Property

        '--The items in order of key, items of equal key kept in their order.
        Private Shared Function sorted_by(ByVal c As Collection, ByVal key As Func(Of Object, Integer)) As Collection
            ' Copied into a List so that LINQ can pair each item with its position.
            Dim l As New List(Of Object)
            For Each o As Object In c
                l.Add(o)
            Next
            Dim res As New Collection
            ' Each item is paired with its index so that ThenBy keeps items with equal keys in
            ' collection order. For example, ColOrders 2, 1, 2 give the second item, then the
            ' first, then the third.
            For Each o As Object In l.Select(Function(x, i) New With {.o = x, .i = i}).OrderBy(Function(x) key(x.o)).ThenBy(Function(x) x.i).Select(Function(x) x.o)
                res.Add(o)
            Next
            Return res
        End Function

#Region "Tables"

        ''' <summary>Adds the table (schema.table, or a table expression in brackets).</summary>
        Public Function AddTable(ByVal db As AQTDatabase, ByVal tabname As String, Optional ByVal getcols As Boolean = True) As QTab
            ' Text that starts with a bracket is taken as a table expression (a subquery).
            ' Anything else is split into server, database, schema and table.
            Dim t As String = Trim(tabname)
            If t.StartsWith("(") Then
                Dim qt As QTab = new_tab(db)
                qt.Expression = remove_enclosing_brackets(t)
                ' An expression table has no tname, so SetTableCorrelids gives it an id such as
                ' "t2" by its position.
                SetTableCorrelids(False)
                If getcols Then qt.GetColsForTable(False, False, False)
                Return qt
            End If
            Dim c As String = "", tn As String = "", D As String = "", srv As String = ""
            ' split_tabname fills c with the schema, tn with the table, D with the database and
            ' srv with the server.
            split_tabname(db, t, c, tn, True, D, srv)
            ' No correlation name is passed and setcorrel is True, so every table still without an
            ' id gets one from the options.
            Return AddTable(db, srv, D, c, tn, "", True, getcols)
        End Function

        ''' <summary>
        ''' Adds the table from its parts; correl is its correlation name, and setcorrel gives the
        ''' tables that have none one by the options.
        ''' </summary>
        Public Function AddTable(ByVal db As AQTDatabase, ByVal servername As String, ByVal dbname As String, ByVal schema As String,
                                 ByVal tname As String, ByVal correl As String, ByVal setcorrel As Boolean, ByVal getcols As Boolean) As QTab
            ' new_tab adds the table to QTabs before its id is set, so index_of finds its position
            ' and correl_used can compare it with the others.
            Dim qt As QTab = new_tab(db)
            qt.servername = servername
            qt.dbname = dbname
            ' Schema and table names are kept without delimiter characters, so the name
            ' comparisons in ResolveCol, JoinIsInQuery and read_col work on the bare names.
            qt.Schema = remove_delim_chars(schema)
            qt.tname = remove_delim_chars(tname)
            If correl <> "" Then
                SetTableCorrelid(qt, correl)
            ElseIf setcorrel Then
                SetTableCorrelids(False)
            End If
            If getcols Then qt.GetColsForTable(False, False, False)
            Return qt
        End Function

        Private Function new_tab(ByVal db As AQTDatabase) As QTab
            Dim qt As New QTab
            ' The table keeps a reference to this builder as well as to the database it comes
            ' from.
            qt.QB = Me
            qt.db = db
            QTabs.Add(qt)
            Return qt
        End Function

        ''' <summary>Adds every column of the table that is not in the select list yet.</summary>
        Public Sub AddAllColsForTable(ByVal tab As QTab, ByVal showonly As Boolean)
            ' A missing table is ignored.
            If tab Is Nothing Then Exit Sub
            For Each tc As QTabCol In tab.Cols
                ' insql marks a table column that is already in the select list, so running this
                ' again adds no duplicates. AddCol sets the flag as well.
                If Not tc.insql Then
                    Dim c As QCol = AddCol()
                    c.TabCol = tc
                    c.Expression = ColRef(tab.db, tc)
                    tc.insql = True
                End If
            Next
        End Sub

        Public Sub DeleteAllColsForTable(ByVal tab As QTab)
            ' Goes backwards through the 1-based Collection, because DeleteCol removes items and
            ' would shift the indexes still to come.
            For i As Integer = QCols.Count To 1 Step -1
                Dim c As QCol = QCols(i)
                If c.TabCol IsNot Nothing AndAlso c.TabCol.Tab Is tab Then DeleteCol(c)
            Next
        End Sub

        ''' <summary>Takes the table out of the query with its columns, conditions and joins.</summary>
        Public Sub DeleteTab(ByVal tab As QTab)
            ' Columns go first, then the conditions on the table's columns, then its joins, and
            ' last the table itself. Conditions whose tabcol is Nothing, such as free-text
            ' expressions, stay even if they mention the table.
            DeleteAllColsForTable(tab)
            For i As Integer = QWheres.Count To 1 Step -1
                Dim w As QWhere = QWheres(i)
                If w.tabcol IsNot Nothing AndAlso w.tabcol.Tab Is tab Then QWheres.Remove(i)
            Next
            For i As Integer = QJoins.Count To 1 Step -1
                Dim j As QJoin = QJoins(i)
                ' DeleteJoin removes the join's line as well as the join itself.
                If j.Table1 Is tab Or j.Table2 Is tab Then DeleteJoin(j)
            Next
            remove_item(QTabs, tab)
        End Sub

        ''' <summary>Gives the table the correlation name, or when it is "" one made as Qopt.tabid_opt says.</summary>
        Public Sub SetTableCorrelid(ByVal tab As QTab, ByVal correl As String)
            If tab Is Nothing Then Exit Sub
            ' A name that is given is marked correl_given. SetTableCorrelids then never replaces
            ' it, and ResolveCol no longer matches the table by its table name.
            If correl <> "" Then
                tab.Correl = correl
                tab.correl_given = True
                Exit Sub
            End If
            tab.correl_given = False
            ' i is the table's 1-based position in QTabs, or 0 when it is not in the collection.
            Dim i As Integer = index_of(QTabs, tab)
            Dim tn As String = tab.tname
            If tn = "" Then tn = "t"
            Dim s As String = ""
            Select Case Qopt.tabid_opt
                Case 0
                    ' Takes tabid_numchars characters, at least one, after skipping
                    ' tabid_numchars_off characters. With the name "orders", an offset of 0 and a
                    ' count of 1, the id is "o".
                    s = Mid(tn, 1 + Qopt.tabid_numchars_off, Math.Max(Qopt.tabid_numchars, 1))
                Case 1
                    s = tn
                Case 2
                    s = ""
                Case 3
                    ' Gives a letter by position: table 1 gets "a" (Chr 97) and table 26 gets "z".
                    ' From table 27 on, the id is "t27" and so on.
                    s = IIf(i <= 26, Chr(96 + i), "t" & i)
                Case 4
                    ' Drops tabid_numchars_end_off characters from the end, then keeps the last
                    ' tabid_numchars_end characters. For "customer" with 2 and 3, "custom" remains
                    ' and "tom" is the id.
                    Dim e As String = Left(tn, Math.Max(Len(tn) - Qopt.tabid_numchars_end_off, 1))
                    s = Right(e, Math.Max(Qopt.tabid_numchars_end, 1))
            End Select
            ' An expression with no name still needs an id for the FROM list, so it falls back to
            ' "t" and its position, such as "t2".
            If tab.IsExpression And tab.tname = "" And s = "" Then s = "t" & i
            If s = "" Then
                ' Without a table id the same table twice still needs one of its own.
                For Each t As QTab In QTabs
                    ' When the same table name appears again without an id, the two references
                    ' must be told apart, so this one becomes the name plus its position, for
                    ' example "orders3".
                    If t IsNot tab AndAlso t.Correl = "" AndAlso StrComp(t.TabName, tab.TabName, CompareMethod.Text) = 0 Then s = tn & i
                Next
            End If
            If s <> "" Then
                ' Makes the id unique by adding 2, 3 and so on to the base until no other table
                ' uses it. If "o" is taken, the id becomes "o2", then "o3".
                Dim b As String = s, n As Integer = 1
                While correl_used(s, tab)
                    n += 1
                    s = b & n
                End While
            End If
            tab.Correl = s
        End Sub

        ''' <summary>
        ''' Compares without regard to case and skips the table being named.
        ''' </summary>
        Private Function correl_used(ByVal s As String, ByVal tab As QTab) As Boolean
            For Each t As QTab In QTabs
                If t IsNot tab AndAlso StrComp(t.Correl, s, CompareMethod.Text) = 0 Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' Makes the correlation names of the tables that got none from the SQL or the user, as
        ''' the options say (all again when remake). A query of one table needs none, nor does a
        ''' WITH table, which has its name.
        ''' </summary>
        Public Sub SetTableCorrelids(ByVal remake As Boolean)
            ' Only with remake does this pass clear anything: it clears the ids that were not
            ' given by the SQL or the user. Without remake it leaves every id as it is.
            For Each t As QTab In QTabs
                If Not t.correl_given And (remake Or t.Correl = "") Then t.Correl = ""
            Next
            For Each t As QTab In QTabs
                ' Expression tables get an id only when they have no tname (a WITH reference has
                ' its name). Named tables get one only when there is more than one table. Going in
                ' QTabs order lets earlier tables claim the plain base name.
                If Not t.correl_given And t.Correl = "" And (If(t.IsExpression, t.tname = "", QTabs.Count > 1)) Then SetTableCorrelid(t, "")
            Next
        End Sub

        ''' <summary>The column as the SQL writes it, qualified where it needs to be.</summary>
        Public Function ColRef(ByVal db As AQTDatabase, ByVal tc As QTabCol, Optional ByVal qualify As Boolean = False) As String
            ' When format_col_name returns the name unchanged, the colnames_case option sets its
            ' case. A name that came back changed keeps the form it was given.
            Dim n As String = format_col_name(db, tc.Colname, False, False)
            If n = tc.Colname Then n = docase(n, Qopt.colnames_case)
            Dim t As QTab = tc.Tab
            If t Is Nothing Then Return n
            ' A correlation name always takes precedence. Otherwise the table name qualifies the
            ' column when the caller asks, when there are several tables, or when qual or QualCol
            ' is set.
            If t.Correl <> "" Then Return format_col_name(db, t.Correl, True, False) & "." & n
            If qualify Or QTabs.Count > 1 Or Qopt.qual Or Qopt.QualCol Then Return t.formatted_name() & "." & n
            Return n
        End Function

#End Region

#Region "Columns, conditions and joins"

        ''' <summary>Adds the column (a new one when none is given) at the end of the select list.</summary>
        Public Function AddCol(Optional ByVal c As QCol = Nothing) As QCol
            ' A new column is created already bound to this builder.
            If c Is Nothing Then c = New QCol(Me)
            c.QB = Me
            ' ColOrder is one more than the largest present, not Count + 1, so gaps left by
            ' deletions stay. For example, orders 1, 2 and 5 give the new column 6.
            Dim m As Short = 0
            For Each x As QCol In QCols
                If x.ColOrder > m Then m = x.ColOrder
            Next
            c.ColOrder = CShort(m + 1)
            QCols.Add(c)
            ' The table column is marked as used so that AddAllColsForTable will not add it a
            ' second time.
            If c.TabCol IsNot Nothing Then c.TabCol.insql = True
            Return c
        End Function

        Public Sub DeleteCol(ByVal c As QCol)
            If c Is Nothing Then Exit Sub
            ' remove_item returns 0 when the column is not in QCols, and then nothing else is
            ' changed.
            If remove_item(QCols, c) = 0 Then Exit Sub
            remove_item(GroupCols, c)
            ' Closes the gap in the sort and group numbers. Deleting sort position 2 of 1, 2, 3
            ' turns the third into 2.
            If c.SortOrder > 0 Then DecreaseSortorder(c.SortOrder)
            If c.GroupOrder > 0 Then DecreaseGrouporder(c.GroupOrder)
            If c.TabCol IsNot Nothing Then
                ' insql stays True while another item in the select list still uses the same table
                ' column, for instance the same column inside a function.
                Dim still As Boolean = False
                For Each x As QCol In QCols
                    If x.TabCol Is c.TabCol Then still = True
                Next
                c.TabCol.insql = still
            End If
        End Sub

        ''' <summary>The sort orders after the one taken away close up.</summary>
        Public Sub DecreaseSortorder(ByVal n As Short)
            ' Only numbers above n move down, so unsorted columns (0) are untouched, because n is
            ' at least 1 whenever it is called.
            For Each c As QCol In QCols
                If c.SortOrder > n Then c.SortOrder = CShort(c.SortOrder - 1)
            Next
        End Sub

        Public Sub DecreaseGrouporder(ByVal n As Short)
            For Each c As QCol In QCols
                If c.GroupOrder > n Then c.GroupOrder = CShort(c.GroupOrder - 1)
            Next
        End Sub

        Public Function AddWhere(Optional ByVal w As QWhere = Nothing) As QWhere
            ' A new condition goes to the end: its whereorder is one above the largest, and it
            ' gets this builder's options.
            If w Is Nothing Then w = New QWhere
            w.QOpt = Qopt
            Dim m As Integer = 0
            For Each x As QWhere In QWheres
                If x.whereorder > m Then m = x.whereorder
            Next
            w.whereorder = m + 1
            QWheres.Add(w)
            Return w
        End Function

        Public Sub DeleteWhere(ByVal w As QWhere)
            remove_item(QWheres, w)
        End Sub

        ''' <summary>The (where, not having) condition on the column, or Nothing.</summary>
        Public Function GetWhere(ByVal tc As QTabCol) As QWhere
            ' Searches in whereorder order, so the first matching condition is returned when the
            ' column has several. Having conditions are skipped.
            For Each w As QWhere In QWheresSorted
                If w.tabcol Is tc And Not w.having Then Return w
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' No check for duplicates; the join is simply appended.
        ''' </summary>
        Public Function AddJoin(ByVal j As QJoin) As QJoin
            QJoins.Add(j)
            Return j
        End Function

        Public Function AddJoin(ByVal tab1 As QTab, ByVal tab2 As QTab, ByVal jointype As String, ByVal joinsource As String) As QJoin
            Dim j As New QJoin
            j.Table1 = tab1
            j.Table2 = tab2
            ' An empty jointype keeps the type a new QJoin starts with.
            If jointype <> "" Then j.jointype = jointype
            j.joinsource = joinsource
            Return AddJoin(j)
        End Function

        Public Sub DeleteJoin(ByVal j As QJoin)
            If j Is Nothing Then Exit Sub
            ' The drawn join line is removed before the join is dropped, so no line is left over
            ' for a join that is gone.
            If j.JoinLine IsNot Nothing Then j.JoinLine.Remove()
            j.JoinLine = Nothing
            remove_item(QJoins, j)
        End Sub

        Public Sub RemoveAllJoinLines()
            For Each j As QJoin In QJoins
                If j.JoinLine IsNot Nothing Then j.JoinLine.Remove()
                j.JoinLine = Nothing
            Next
        End Sub

        ''' <summary>Whether the query already joins the table of the QTabJoin to its related table.</summary>
        Public Function JoinIsInQuery(ByVal tj As QTabJoin) As Boolean
            ' Checks both directions of each join. Only the other table's tname is compared,
            ' without regard to case, so any table of that name counts.
            For Each j As QJoin In QJoins
                Dim other As QTab = Nothing
                If j.Table1 Is tj.tab Then other = j.Table2
                If j.Table2 Is tj.tab Then other = j.Table1
                If other IsNot Nothing AndAlso StrComp(other.tname, tj.rel_tname, CompareMethod.Text) = 0 Then Return True
            Next
            Return False
        End Function

        ''' <summary>
        ''' Matches by reference and returns the 1-based index, or 0 when the object is absent.
        ''' </summary>
        Private Shared Function index_of(ByVal c As Collection, ByVal o As Object) As Integer
            For i As Integer = 1 To c.Count
                If c(i) Is o Then Return i
            Next
            Return 0
        End Function

        Private Shared Function remove_item(ByVal c As Collection, ByVal o As Object) As Integer
            Dim i As Integer = index_of(c, o)
            If i > 0 Then c.Remove(i)
            Return i
        End Function

#End Region

#Region "Generate SQL"

        ''' <summary>
        ''' The where (or having) conditions as text: each after its AND/OR, in its brackets, one
        ''' a line; numbered puts each one's number before it. A condition commented out is shown
        ''' as a comment.
        ''' </summary>
        Public Function GenWhereText(ByVal db As AQTDatabase, Optional ByVal numbered As Boolean = False, Optional ByVal indent As Integer = 0,
                                     Optional ByVal prefix As String = "", Optional ByVal having As Boolean = False) As String
            ' forsql is False here, so conditions that are commented out are listed as comment
            ' lines. Each line starts with indent spaces and prefix and is separated by a line
            ' break.
            Return where_text(having, numbered, Space(indent) & prefix, False, vbCrLf)
        End Function

        ''' <summary>
        ''' Builds either the where list or the having list in whereorder. Only conditions that get
        ''' shown are numbered. When forsql is True, conditions that are commented out are left out
        ''' entirely.
        ''' </summary>
        Private Function where_text(ByVal having As Boolean, ByVal numbered As Boolean, ByVal pre As String, ByVal forsql As Boolean, ByVal sep As String) As String
            Dim s As String = ""
            Dim n As Integer = 0
            For Each w As QWhere In QWheresSorted
                If w.having <> having Then Continue For
                If forsql And w.CommentedOut Then Continue For
                ' The condition is given the current options before it formats itself.
                w.QOpt = Qopt
                n += 1
                Dim line As String = ""
                ' The first condition has no operator. Each later one is preceded by its prevop,
                ' or by "and" when prevop is empty. Conditions a=1 (one left bracket) and b=2 (OR,
                ' one right bracket) give "(" plus the first clause, then "or " plus the second
                ' clause plus ")".
                If s <> "" Then line = Qopt.kw(IIf(w.prevop = "", "and", w.prevop)) & " "
                ' Bracket counts below zero are written as no brackets.
                line &= New String("("c, Math.Max(w.leftbrak, 0)) & w.GenWhereClause() & New String(")"c, Math.Max(w.rightbrak, 0))
                If numbered Then line = n & ". " & line
                ' The comment mark goes in front of the number, giving a line such as "--1. …".
                If w.CommentedOut Then line = "--" & line
                ' The separator goes in only once some text has been collected, so the first line
                ' has none.
                s = concat(s, pre & line, IIf(s = "", "", sep))
            Next
            Return s
        End Function

        ''' <summary>The statement's SQL, each line after indent; "" while it has no table and no column.</summary>
        Public Function GenSQL(ByVal db As AQTDatabase, ByVal indent As String) As String
            ' A statement with no table and no column has no SQL.
            If QTabs.Count = 0 And QCols.Count = 0 Then Return ""
            Dim k As QOptions = Qopt
            Dim nl As String = vbCrLf & indent
            ' With keyb set, each clause starts on a new line after indent. Otherwise clauses
            ' follow each other after a space.
            Dim kb As String = IIf(k.keyb <> 0, nl, " ")
            Dim s As String = ""

            '--select list
            Dim cols As New List(Of String)
            Dim shown As New List(Of QCol)
            For Each c As QCol In QColsSorted
                ' Hidden columns, which were added for group by or order by, stay out of the
                ' select list and out of shown. Numbered order by positions are counted in shown.
                If Not c.ShowCol Then Continue For
                shown.Add(c)
                Dim t As String = c.GenColSQL(db)
                ' The format_case option reformats CASE expressions that are not bound to a table
                ' column.
                If k.format_case AndAlso c.TabCol Is Nothing AndAlso Regex.IsMatch(t, "^case\s", RegexOptions.IgnoreCase) Then t = format_sql_case(t, 0)
                If c.asname <> "" Then t &= " " & k.kw("as") & " " & format_col_name(db, c.asname, True, False)
                cols.Add(t)
            Next
            ' With selast, a list that repeats the only table's columns exactly, in order, is
            ' written as "*".
            If k.selast AndAlso select_star(shown) Then
                cols.Clear()
                cols.Add("*")
            End If
            ' With no visible column, "*" is written, so the SELECT is never empty.
            If cols.Count = 0 Then cols.Add("*")
            Dim head As String = k.kw("select") & " "
            If SelBit <> "" Then head &= SelBit & " "
            If HasDistinctClause Then head &= k.kw("distinct") & " "
            If HasAllClause Then head &= k.kw("all") & " "
            If UseTopClause And TopClauseText <> "" Then head &= k.kw("top") & " " & TopClauseText & " "
            ' Continuation lines are indented by the length of head, so wrapped columns line up
            ' under the first one. "select distinct " is 16 characters, for example.
            s = indent & head & collist_text(cols, nl & Space(Len(head)))
            ' The INTO clause is written only for select-into statements that have one.
            If StmtType = "I" And IntoClause <> "" Then s &= kb & k.kw("into") & " " & IntoClause

            '--from and joins
            Dim extra_where As String = ""
            ' from_text also fills extra_where with join conditions that have to appear as where
            ' conditions, so it has to run before the WHERE clause is built.
            If QTabs.Count > 0 Then s &= kb & k.kw("from") & " " & from_text(db, nl, extra_where)

            '--where
            Dim wsep As String = IIf(k.whereb <> 0, nl & "  ", " ")
            Dim wt As String = where_text(False, False, "", True, wsep)
            ' Join conditions taken from the FROM list come first and are joined to the stored
            ' conditions with AND.
            wt = concat(extra_where, wt, wsep & k.kw("and") & " ")
            If wt <> "" Then s &= kb & k.kw("where") & " " & wt

            '--group by and having
            If GroupBy Then
                ' The group by list comes from each column's GroupOrder, hidden columns included.
                ' HAVING is written only inside this branch.
                Dim g As String = order_list(db, shown, False)
                If g <> "" Then s &= kb & k.kw("group by") & " " & g
                Dim h As String = where_text(True, False, "", True, wsep)
                If h <> "" Then s &= kb & k.kw("having") & " " & h
            End If

            '--order by
            Dim o As String = order_list(db, shown, True)
            If o <> "" Then s &= kb & k.kw("order by") & " " & o
            ' EndBit, such as a fetch clause, goes on a line of its own after everything else.
            If EndBit <> "" Then s &= nl & EndBit

            Select Case StmtType
                Case "W"
                    Dim w As String = with_text(db, nl)
                    ' Mid strips the leading indent from the select, because nl already carries
                    ' indent. The select then starts on the line after the WITH list, indented
                    ' once.
                    If w <> "" Then s = indent & w & nl & Mid(s, Len(indent) + 1)
                Case "V"
                    Dim vc As String = ""
                    If sql_gen_viewcols Then
                        For Each c As QCol In shown
                            ' The view's column names are each column's alias where it has one,
                            ' and otherwise its colname.
                            vc = concat(vc, format_col_name(db, IIf(c.asname <> "", c.asname, c.colname), False, False), ", ")
                        Next
                        vc = " (" & vc & ")"
                    End If
                    s = indent & k.kw("create view") & " " & viewname & vc & " " & k.kw("as") & nl & Mid(s, Len(indent) + 1)
                Case "O"
                    ' Every "$sql" is replaced (count -1), matching without regard to case.
                    If SQLWrapper <> "" Then s = Replace(SQLWrapper, "$sql", s, 1, -1, CompareMethod.Text)
            End Select
            ' Comments read from the statement are put back in front of it.
            If Comments <> "" Then s = Comments & vbCrLf & s
            Return s
        End Function

        '--Every column of the one table, in its order, with no function or alias.
        Private Function select_star(ByVal shown As List(Of QCol)) As Boolean
            ' True only for a single table whose columns, in table order, are exactly the visible
            ' columns, each with no function and no alias.
            If QTabs.Count <> 1 Then Return False
            Dim t As QTab = QTabs(1)
            If t.Cols.Count = 0 Or t.Cols.Count <> shown.Count Then Return False
            For i As Integer = 0 To shown.Count - 1
                Dim c As QCol = shown(i)
                ' The Collection is 1-based and the list 0-based, hence i + 1.
                If c.TabCol IsNot t.Cols(i + 1) Or c.Func <> "" Or c.asname <> "" Then Return False
            Next
            Return True
        End Function

        ''' <summary>
        ''' colb 2 puts each column on its own line. colb 1 breaks only when the line would pass 60
        ''' characters. For items of 30, 25 and 10 characters, the counter runs 32, then 59, and the
        ''' third item breaks the line because 59 + 10 &gt; 60.
        ''' </summary>
        Private Function collist_text(ByVal cols As List(Of String), ByVal nl As String) As String
            Dim s As String = ""
            Dim linelen As Integer = 0
            For i As Integer = 0 To cols.Count - 1
                Dim c As String = cols(i)
                If i = 0 Then
                    s = c
                ElseIf Qopt.colb = 2 Or (Qopt.colb = 1 And linelen + Len(c) > 60) Then
                    ' For a comma in front, the last two characters of nl are dropped and ", "
                    ' takes their place. The column name then starts at the same place as the ones
                    ' without a comma in front.
                    If Qopt.comma_before_colname Then s &= Left(nl, Len(nl) - 2) & ", " & c Else s &= "," & nl & c
                    linelen = 0
                Else
                    s &= ", " & c
                End If
                ' Each item counts its length plus 2 for the ", " after it. The counter restarts
                ' at every line break.
                linelen += Len(c) + 2
            Next
            Return s
        End Function

        '--The group by (sorting False) or order by list, by name, number or alias as the options say.
        Private Function order_list(ByVal db As AQTDatabase, ByVal shown As List(Of QCol), ByVal sorting As Boolean) As String
            ' Taking the columns in ColOrder first, then sorting by their sort or group number,
            ' keeps columns with equal numbers in select-list order, because OrderBy keeps ties in
            ' order.
            Dim l As New List(Of QCol)
            For Each c As QCol In QColsSorted
                If (sorting And c.SortOrder > 0) Or (Not sorting And c.GroupOrder > 0) Then l.Add(c)
            Next
            l = l.OrderBy(Function(c) IIf(sorting, c.SortOrder, c.GroupOrder)).ToList
            Dim s As String = ""
            For Each c As QCol In l
                ' Option 1 writes the column's 1-based position among the visible columns. Option
                ' 2 writes its alias when the column is visible and has one. In every other case,
                ' including hidden columns under option 1, the column's own SQL is written. The
                ' third visible column becomes "3".
                Dim how As Short = IIf(sorting, Qopt.ordnames, Qopt.groupnames)
                Dim t As String = c.GenColSQL(db)
                If how = 1 And shown.Contains(c) Then t = CStr(shown.IndexOf(c) + 1)
                If how = 2 And c.asname <> "" And c.ShowCol Then t = format_col_name(db, c.asname, True, False)
                ' DESC is added only in order by, for columns sorted descending.
                If sorting And Not c.SortAsc Then t &= " " & Qopt.kw("desc")
                s = concat(s, t, ", ")
            Next
            Return s
        End Function

        '--The tables, each joined to one placed before it where a join allows.
        Private Function from_text(ByVal db As AQTDatabase, ByVal nl As String, ByRef extra_where As String) As String
            ' Places tables one at a time. Each round takes the first unused join that links a
            ' placed table to a pending one. When there is no such join, the next pending table in
            ' QTabs order is added after a comma. Every round places one table, so the loop ends.
            Dim k As QOptions = Qopt
            Dim placed As New List(Of QTab)
            Dim used As New List(Of QJoin)
            Dim s As String = ""
            Dim tb As String = IIf(k.tabb <> 0, nl & "  ", " ")
            Dim ob As String = IIf(k.onb <> 0, nl & "    ", " ")
            Dim andt As String = " " & k.kw("and") & " "
            Dim pending As New List(Of QTab)
            For Each t As QTab In QTabs
                pending.Add(t)
            Next
            While pending.Count > 0
                Dim nextt As QTab = Nothing
                Dim via As QJoin = Nothing
                For Each j As QJoin In QJoins
                    If used.Contains(j) Then Continue For
                    If placed.Contains(j.Table1) And pending.Contains(j.Table2) Then nextt = j.Table2
                    If placed.Contains(j.Table2) And pending.Contains(j.Table1) Then nextt = j.Table1
                    If nextt IsNot Nothing Then via = j : Exit For
                Next
                If nextt Is Nothing Then
                    nextt = pending(0)
                    ' The first table in the FROM list has no comma in front of it.
                    If placed.Count > 0 Then s &= "," & tb
                    s &= tab_ref(db, nextt)
                    placed.Add(nextt)
                    pending.Remove(nextt)
                    Continue While
                End If
                '--the join that places nextt, and every other join between it and the tables placed
                Dim cond As String = ""
                Dim jt As String = via.jointype
                ' A join's type reads from Table1 towards Table2. When Table1 is the new table,
                ' the written order is reversed, so Left and Right swap. "a left join b" placed
                ' with b first is written as "b right join a".
                If via.Table1 Is nextt Then
                    If jt = "Left" Then jt = "Right" Else If jt = "Right" Then jt = "Left"
                End If
                placed.Add(nextt)
                pending.Remove(nextt)
                For Each j As QJoin In QJoins
                    If used.Contains(j) Then Continue For
                    ' Every other unused join between the new table and any placed table is also
                    ' used when it has the same type as via. Their conditions are combined with
                    ' AND into one condition.
                    If (j.Table1 Is nextt Or j.Table2 Is nextt) And placed.Contains(j.Table1) And placed.Contains(j.Table2) Then
                        If j Is via Or j.jointype = via.jointype Then
                            used.Add(j)
                            cond = concat(cond, j.GenJoinCondition(db, andt), andt)
                        End If
                    End If
                Next
                Dim dbt As String = If(db Is Nothing, "", db.aqt_type)
                ' With inner_jtype 0, inner joins are written as a comma list, and their
                ' conditions go to the WHERE clause through extra_where.
                If jt = "Inner" And k.inner_jtype = 0 Then
                    s &= "," & tb & tab_ref(db, nextt)
                    extra_where = concat(extra_where, cond, andt)
                ElseIf jt <> "Inner" And jt <> "Full" And k.outer_jtype = 1 And dbt <> "" And InStr("OBEMI", dbt) > 0 Then
                    '--the database's own outer join: a.x = b.y(+), a.x *= b.y, or OUTER b
                    s &= "," & tb & IIf(dbt = "I", k.kw("outer") & " ", "") & tab_ref(db, nextt)
                    Dim opt2 As Boolean = (via.Table2 Is nextt) = (jt = "Left")
                    Dim oc As String = ""
                    For Each jc As QJoinCol In via.JoinCols
                        Dim l As String = jc.side(db, jc.TabCol1, jc.Func1), r As String = jc.side(db, jc.TabCol2, jc.Func2), o As String = jc.JoinOp
                        If dbt = "O" Or dbt = "B" Then
                            If opt2 Then r &= "(+)" Else l &= "(+)"
                        ElseIf dbt <> "I" And o = "=" Then
                            o = IIf(opt2, "*=", "=*")
                        End If
                        oc = concat(oc, l & " " & o & " " & r, andt)
                    Next
                    extra_where = concat(extra_where, oc, andt)
                ElseIf cond = "" Then
                    ' A join with no condition at all is written as a CROSS JOIN.
                    s &= tb & k.kw("cross join") & " " & tab_ref(db, nextt)
                Else
                    ' Writes INNER JOIN, or LEFT, RIGHT or FULL OUTER JOIN. Full joins get this
                    ' form or a cross join, never a comma list.
                    Dim jw As String = IIf(jt = "Inner", "inner join", LCase(jt) & " outer join")
                    s &= tb & k.kw(jw) & " " & tab_ref(db, nextt) & ob & k.kw("on") & " " & cond
                End If
            End While
            Return s
        End Function

        '--A table as the FROM list writes it: its name (a WITH name) or its expression, and its id.
        Private Function tab_ref(ByVal db As AQTDatabase, ByVal t As QTab) As String
            ' In a WITH statement, expression tables are written by their WITH name, with the id
            ' dropped when it equals that name. Otherwise the expression text is written, with the
            ' table's tname as the id when no correlation name is set.
            Dim s As String = t.formatted_name()
            Dim id As String = t.Correl
            If t.IsExpression Then
                If IsWith Then
                    s = format_col_name(db, with_name(t), True, False)
                    If StrComp(id, with_name(t), CompareMethod.Text) = 0 Then id = ""
                Else
                    s = t.ExpressionB
                    If id = "" Then id = t.tname
                End If
            End If
            ' useAS puts the AS keyword between the table and its id.
            If id <> "" Then s &= " " & IIf(Qopt.useAS, Qopt.kw("as") & " ", "") & format_col_name(db, id, True, False)
            Return s
        End Function

        Private Shared Function with_name(ByVal t As QTab) As String
            ' A WITH table is named by its tname, or by its correlation name when tname is empty.
            Return If(t.tname <> "", t.tname, t.Correl)
        End Function

        '--WITH name (cols) AS (expression), ... for the tables that stand for WITH expressions.
        Private Function with_text(ByVal db As AQTDatabase, ByVal nl As String) As String
            ' Writes each WITH name once, matching without regard to case. Continuation lines
            ' start with five spaces so that they line up after "with ".
            Dim s As String = ""
            Dim done As New List(Of String)
            For Each t As QTab In QTabs
                If Not t.IsExpression Then Continue For
                If done.Contains(LCase(with_name(t))) Then Continue For
                done.Add(LCase(with_name(t)))
                Dim cl As String = t.WithColList
                ' With no column list of its own, the WithGenCols option lists the expression's
                ' columns.
                If cl = "" And Qopt.WithGenCols Then
                    For Each tc As QTabCol In t.Cols
                        cl = concat(cl, format_col_name(db, tc.Colname, False, False), ", ")
                    Next
                End If
                Dim one As String = format_col_name(db, with_name(t), True, False) & IIf(cl <> "", " (" & cl & ")", "") & " " & Qopt.kw("as") & " " & t.ExpressionB
                s = concat(s, one, "," & nl & "     ")
            Next
            If s = "" Then Return ""
            Return Qopt.kw("with") & " " & s
        End Function

#End Region

#Region "Read SQL"

        ''' <summary>
        ''' Reads a SELECT statement into the builder: its tables and joins, columns, conditions,
        ''' grouping and order. Only the first part of a union is read (IsUnion tells of the rest).
        ''' </summary>
        Public Sub InterpretSQL(ByVal db As AQTDatabase, ByVal sql As String, Optional ByVal keepold As Boolean = False)
            ' Only the collections and the group and union flags are reset here. For empty SQL,
            ' every other field keeps its old value.
            QTabs.Clear() : QCols.Clear() : QWheres.Clear() : QJoins.Clear() : GroupCols.Clear()
            GroupBy = False : IsUnion = False
            If Trim(sql) = "" Then Exit Sub
            ' The leading command lines are taken from the SQL as given, before comments are
            ' removed.
            StartCommands = get_start_commands(sql)

            Dim verbs As Collection = If(db Is Nothing, SetDefaultUnionVerbs(), db.db_group.unionverbs)
            Dim fv As String = ""
            ' The union search runs on a copy without comments, line breaks or tabs. When a union
            ' verb is found, only the flattened text before it is read further.
            Dim flat As String = Replace(Replace(Replace(remove_comments(sql, False), vbCr, " "), vbLf, " "), vbTab, " ")
            Dim up As Integer = findstring_mult(flat, verbs, fv)
            If up > 0 Then
                IsUnion = True
                sql = Left(flat, up - 1)
            End If

            Dim q As New query_info
            ' splitsql_queryinfo fills q with the parts of the statement, which the lines below
            ' copy into the builder.
            splitsql_queryinfo(db, sql, q, False, False)
            Comments = Trim(q.Comments)
            SelBit = q.SelBit
            EndBit = q.EndBit
            TopClauseText = q.TopClauseText
            UseTopClause = TopClauseText <> ""
            HasDistinctClause = q.distinct
            HasAllClause = q.has_all_clause
            IntoClause = q.into
            ' An empty type means a plain select. A plain select found inside a wrapper becomes
            ' type O, so GenSQL puts the wrapper back.
            StmtType = IIf(q.stmt_type = "", "S", q.stmt_type)
            If q.wrapper <> "" Then
                SQLWrapper = q.wrapper
                If StmtType = "S" Then StmtType = "O"
            End If

            '--tables
            Dim withs As New Dictionary(Of String, QWith)(StringComparer.OrdinalIgnoreCase)
            If q.tabexpressions IsNot Nothing Then
                For Each w As QWith In q.tabexpressions
                    withs(w.AliasName) = w
                Next
            End If
            read_from(db, q.tablist, withs)
            ' Ids are given only after every table has been read, because read_tabref clears the
            ' ids that AddTable made on the way.
            SetTableCorrelids(False)

            '--columns
            For Each item As String In splitup_line_coll(q.collist, ",", True, True, True)
                read_col(db, item)
            Next

            '--conditions
            Dim wh As String = Regex.Replace(Trim(q.Where), "^where\s+", "", RegexOptions.IgnoreCase)
            read_conditions(wh, False, True)

            '--group by, having, order by
            If Trim(q.group) <> "" Then
                GroupBy = True
                Dim n As Short = 0
                For Each item As String In splitup_line_coll(q.group, ",", True, True, True)
                    n += 1
                    ' find_col returns the matching select column, or adds a hidden one. Group
                    ' numbers run from 1 in the order of the text.
                    Dim c As QCol = find_col(db, item)
                    c.GroupOrder = n
                    GroupCols.Add(c)
                Next
                ' Having conditions are read only when there is a group by; takejoins is False for
                ' them.
                read_conditions(Trim(q.having), True, False)
            End If
            If Trim(q.order) <> "" Then
                Dim n As Short = 0
                For Each item As String In splitup_line_coll(q.order, ",", True, True, True)
                    n += 1
                    Dim it As String = Trim(item)
                    Dim asc As Boolean = True
                    ' A trailing ASC or DESC, with an optional NULLS FIRST or LAST, is stripped,
                    ' and the NULLS part is not kept. "sal desc nulls last" gives the column "sal"
                    ' sorted descending. Items with no direction sort ascending.
                    Dim m As Match = Regex.Match(it, "\s+(asc|desc)(\s+nulls\s+(first|last))?$", RegexOptions.IgnoreCase)
                    If m.Success Then
                        asc = (LCase(m.Groups(1).Value) = "asc")
                        it = Trim(Left(it, m.Index))
                    End If
                    Dim c As QCol = find_col(db, it)
                    c.SortOrder = n
                    c.SortAsc = asc
                Next
            End If
        End Sub

        '--The FROM list: tables (or expressions) with their correlation names, and their joins.
        Private Sub read_from(ByVal db As AQTDatabase, ByVal tablist As String, ByVal withs As Dictionary(Of String, QWith))
            ' Each comma group is a chain of JOINs. Each table in it is joined to the table just
            ' before it in the group, with the type written before its JOIN keyword.
            Dim outlen As Integer
            For Each grp As String In splitup_line_coll(tablist, ",", True, True, True)
                Dim rest As String = Trim(grp)
                Dim prev As QTab = Nothing
                Dim jtype As String = ""
                Do
                    ' A space is put in front of rest so that " join " is found right at its start
                    ' too. For "a x join b", p is 5, part is "a x " and rest becomes "b".
                    Dim p As Integer = findstring(" " & rest, 1, outlen, " join ", True, "", False, "", False, True)
                    Dim part As String = IIf(p = 0, rest, Left(rest, Math.Max(p - 1, 0)))
                    Dim nexttype As String = "Inner"
                    If p > 0 Then
                        ' Type words just before JOIN set the type of the next join. "a left
                        ' outer" gives Left and leaves "a". Inner, cross and natural joins are
                        ' stored as Inner.
                        Dim m As Match = Regex.Match(part, "\s*\b(natural\s+)?(inner|cross|(left|right|full)(\s+outer)?)\s*$", RegexOptions.IgnoreCase)
                        If m.Success Then
                            Dim w As String = LCase(m.Groups(2).Value)
                            If w.StartsWith("left") Then nexttype = "Left"
                            If w.StartsWith("right") Then nexttype = "Right"
                            If w.StartsWith("full") Then nexttype = "Full"
                            part = Left(part, m.Index)
                        End If
                    End If
                    Dim cond As String = ""
                    ' Text after " on " is the condition joining this table to the previous one.
                    Dim onp As Integer = findstring(part, 1, outlen, " on ", True, "", False, "", False, True)
                    If onp > 0 Then
                        cond = Trim(Mid(part, onp + 4))
                        part = Left(part, onp - 1)
                    End If
                    Dim t As QTab = read_tabref(db, Trim(part), withs)
                    If t IsNot Nothing And prev IsNot Nothing Then
                        ' jtype was set in the round before, so each join gets the type written
                        ' before its own JOIN keyword. The first table of a group starts no join.
                        Dim j As QJoin = AddJoin(prev, t, IIf(jtype = "", "Inner", jtype), "sql")
                        read_join_condition(j, cond)
                    End If
                    If t IsNot Nothing Then prev = t
                    jtype = nexttype
                    If p = 0 Then Exit Do
                    ' Skips "join " itself, which is 5 characters past p.
                    rest = Trim(Mid(rest, p + 5))
                Loop
            Next
        End Sub

        ''' <summary>
        ''' A bracketed expression runs to the ")" that findstring reports from position 2. Anything
        ''' after it is the alias. A name ends at the first space that findstring reports.
        ''' </summary>
        Private Function read_tabref(ByVal db As AQTDatabase, ByVal s As String, ByVal withs As Dictionary(Of String, QWith)) As QTab
            If s = "" Then Return Nothing
            Dim outlen As Integer
            Dim name As String, alias_ As String = ""
            If s.StartsWith("(") Then
                Dim e As Integer = findstring(s, 2, outlen, ")", True)
                If e = 0 Then e = Len(s)
                name = Left(s, e)
                alias_ = Trim(Mid(s, e + 1))
            Else
                Dim e As Integer = findstring(s, 1, outlen, " ", True, "", False, "", True)
                If e = 0 Then
                    name = s
                Else
                    name = Left(s, e - 1)
                    alias_ = Trim(Mid(s, e + 1))
                End If
            End If
            ' An "as " in front of the alias is dropped, and its delimiters are removed.
            If StrComp(Left(alias_, 3), "as ", CompareMethod.Text) = 0 Then alias_ = Trim(Mid(alias_, 4))
            alias_ = remove_delim_chars(alias_)
            Dim t As QTab
            If name.StartsWith("(") Then
                t = AddTable(db, name, False)
            ElseIf withs.ContainsKey(remove_delim_chars(name)) Then
                Dim w As QWith = withs(remove_delim_chars(name))
                t = new_tab(db)
                t.tname = w.AliasName
                t.Expression = w.Expression
                t.WithColList = w.collist
            Else
                t = AddTable(db, name, False)
            End If
            ' Without an alias, the id that AddTable assigned is cleared again, so InterpretSQL
            ' can assign all ids once every table is known.
            If alias_ <> "" Then SetTableCorrelid(t, alias_) Else t.Correl = ""
            Return t
        End Function

        '--The column pairs of an ON clause; what is no column pair becomes the join's further condition.
        Private Sub read_join_condition(ByVal j As QJoin, ByVal cond As String)
            ' The ON text is split at AND. A comparison whose sides are columns of Table1 and
            ' Table2, in either order, becomes a join column.
            For Each part As String In split_conditions(cond, " and ")
                Dim lhs As String = "", op As String = "", rhs As String = ""
                If split_comparison(part, lhs, op, rhs) Then
                    Dim c1 As QTabCol = ResolveCol(lhs), c2 As QTabCol = ResolveCol(rhs)
                    ' A condition written the other way round is swapped and its operator
                    ' mirrored. "b.x > a.y" with Table1 a becomes "a.y < b.x".
                    If c1 IsNot Nothing AndAlso c2 IsNot Nothing AndAlso c1.Tab Is j.Table2 AndAlso c2.Tab Is j.Table1 Then
                        Dim x As QTabCol = c1 : c1 = c2 : c2 = x
                        Dim y As String = lhs : lhs = rhs : rhs = y
                        op = flip_op(op)
                    End If
                    ' A side that is no column, such as a literal, is kept as text in Func1 or
                    ' Func2, as long as the other side fits its table. "1 = 1" becomes a join
                    ' column with two texts.
                    If (c1 Is Nothing OrElse c1.Tab Is j.Table1) And (c2 Is Nothing OrElse c2.Tab Is j.Table2) Then
                        Dim jc As QJoinCol = j.AddJoinCol()
                        jc.TabCol1 = c1 : jc.TabCol2 = c2 : jc.JoinOp = op
                        If c1 Is Nothing Then jc.Func1 = lhs
                        If c2 Is Nothing Then jc.Func2 = rhs
                        Continue For
                    End If
                End If
                ' Everything that is not a column pair is collected, joined by AND, into one extra
                ' condition of the join.
                If j.JoinWhere Is Nothing Then
                    j.JoinWhere = New QWhere
                    j.JoinWhere.QOpt = Qopt
                    j.JoinWhere.value1 = part
                Else
                    j.JoinWhere.value1 &= " " & Qopt.kw("and") & " " & part
                End If
            Next
        End Sub

        ''' <summary>
        ''' Mirrors an operator for swapped sides. =, &lt;&gt; and != are returned as they are.
        ''' </summary>
        Private Shared Function flip_op(ByVal op As String) As String
            Select Case op
                Case "<" : Return ">"
                Case ">" : Return "<"
                Case "<=" : Return ">="
                Case ">=" : Return "<="
            End Select
            Return op
        End Function

        '--The parts of s between the separators (and/or) outside quotes and brackets.
        Private Shared Function split_conditions(ByVal s As String, ByVal sep As String) As List(Of String)
            ' Empty or blank text gives an empty list. Otherwise there is one trimmed part per
            ' separator plus one, each taken from after the previous separator.
            Dim res As New List(Of String)
            Dim outlen As Integer
            Dim p As Integer = 1
            s = Trim(s)
            If s = "" Then Return res
            Do
                Dim i As Integer = findstring(s, p, outlen, sep, True, "", False, "", False, True)
                If i = 0 Then
                    res.Add(Trim(Mid(s, p)))
                    Exit Do
                End If
                res.Add(Trim(Mid(s, p, i - p)))
                p = i + Len(sep)
            Loop
            Return res
        End Function

        '--"lhs op rhs" with op one of = <> != >= <= < > outside quotes and brackets.
        Private Shared Function split_comparison(ByVal s As String, ByRef lhs As String, ByRef op As String, ByRef rhs As String) As Boolean
            Dim outlen As Integer
            For Each o As String In New String() {"<>", "!=", ">=", "<=", "=", "<", ">"}
                Dim i As Integer = findstring(s, 1, outlen, o, True)
                If i > 0 Then
                    lhs = Trim(Left(s, i - 1))
                    op = o
                    rhs = Trim(Mid(s, i + Len(o)))
                    Return lhs <> "" And rhs <> ""
                End If
            Next
            Return False
        End Function

        ''' <summary>The table column that a column reference (col, or table.col) names, or Nothing.</summary>
        Public Function ResolveCol(ByVal s As String) As QTabCol
            ' Accepts a name with up to three qualifying parts, each a plain word or delimited by
            ' quotes, brackets or backticks. Numbers and expressions are rejected.
            s = Trim(s)
            If Not Regex.IsMatch(s, "^((""[^""]+""|\[[^\]]+\]|`[^`]+`|[\w$#@]+)\.){0,3}(""[^""]+""|\[[^\]]+\]|`[^`]+`|[\w$#@]+)$") Then Return Nothing
            If IsNumeric(s) Then Return Nothing
            Dim outlen As Integer
            Dim prefix As String = "", col As String = s
            Dim p As Integer = 0, i As Integer = 0
            Do
                ' Finds the last dot that findstring reports. For "s.t.col" the prefix is "s.t",
                ' the column is "col" and the last part of the prefix is "t".
                i = findstring(s, i + 1, outlen, ".", False, "", False, "", True)
                If i > 0 Then p = i
            Loop While i > 0
            If p > 0 Then
                prefix = Left(s, p - 1)
                col = Mid(s, p + 1)
            End If
            For Each t As QTab In QTabs
                If prefix <> "" Then
                    Dim pb As String = remove_delim_chars(prefix)
                    Dim lastpart As String = remove_delim_chars(Mid(prefix, InStrRev(prefix, ".") + 1))
                    ' A table matches a prefix by its correlation name, or by its table name when
                    ' its id was not given. Without a prefix, the first table in QTabs that has
                    ' the column wins.
                    If StrComp(t.Correl, pb, CompareMethod.Text) <> 0 And (t.correl_given Or StrComp(t.tname, lastpart, CompareMethod.Text) <> 0) Then Continue For
                End If
                ' Loads the table's columns before the search, so columns are resolved even when
                ' none were loaded when the table was added.
                t.GetColsForTable(False, False, False)
                Dim tc As QTabCol = t.FindCol(col)
                If tc IsNot Nothing Then Return tc
            Next
            Return Nothing
        End Function

        '--One item of the select list: a column, a function of one column, *, t.*, or an expression.
        Private Sub read_col(ByVal db As AQTDatabase, ByVal item As String)
            Dim s As String = Trim(item)
            If s = "" Then Exit Sub
            Dim alias_ As String = ""
            Dim outlen As Integer
            ' An alias after AS counts only when findstring finds the matched text at the place
            ' the regex matched.
            Dim m As Match = Regex.Match(s, "\s+as\s+(""[^""]+""|\[[^\]]+\]|`[^`]+`|[\w$#@]+)$", RegexOptions.IgnoreCase)
            If m.Success AndAlso findstring(s, 1, outlen, Mid(s, m.Index + 1), True) = m.Index + 1 Then
                alias_ = m.Groups(1).Value
                s = Trim(Left(s, m.Index))
            Else
                ' An alias without AS is a name after an expression that ends in a word character,
                ' quote, bracket or backtick. "t.col c" gives the alias "c". Endings inside a
                ' CASE, after an operator or comma, or the word "end" are not taken as aliases.
                m = Regex.Match(s, "^(.*[\w""\]\)`])\s+(""[^""]+""|\[[^\]]+\]|`[^`]+`|[A-Za-z_][\w$#@]*)$", RegexOptions.Singleline)
                If m.Success AndAlso Not Regex.IsMatch(m.Groups(1).Value, "(\bcase\b.*|[-+*/|=<>,]\s*)$", RegexOptions.IgnoreCase) _
                    AndAlso StrComp(m.Groups(2).Value, "end", CompareMethod.Text) <> 0 _
                    AndAlso findstring(s, 1, outlen, " " & m.Groups(2).Value, True) = Len(m.Groups(1).Value) + 1 Then
                    alias_ = m.Groups(2).Value
                    s = Trim(m.Groups(1).Value)
                End If
            End If
            alias_ = remove_delim_chars(alias_)

            ' "*" adds the columns of every table. "x.*" adds those of the table whose id is x, or
            ' whose tname is x when it has no id. Columns already in the list are skipped.
            If s = "*" Or s.EndsWith(".*") Then
                Dim pre As String = If(s = "*", "", Left(s, Len(s) - 2))
                For Each t As QTab In QTabs
                    If pre = "" OrElse StrComp(t.Correl, remove_delim_chars(pre), CompareMethod.Text) = 0 OrElse (t.Correl = "" And StrComp(t.tname, remove_delim_chars(pre), CompareMethod.Text) = 0) Then
                        AddAllColsForTable(t, False)
                    End If
                Next
                Exit Sub
            End If

            Dim c As QCol = AddCol()
            c.Expression = s
            c.asname = alias_
            c.TabCol = ResolveCol(s)
            If c.TabCol Is Nothing Then
                '--a function of one column: func(col, ...)
                m = Regex.Match(s, "^([\w.]+\s*\(\s*(distinct\s+)?)([^(),'""]+?)(\s*(,[^()]*)?\))$", RegexOptions.IgnoreCase)
                If m.Success Then c.TabCol = ResolveCol(m.Groups(3).Value)
                If c.TabCol IsNot Nothing Then
                    c.Func = m.Groups(1).Value & ":" & m.Groups(4).Value
                Else
                    ' An expression that resolves to no column is kept whole as Func.
                    c.Func = s
                End If
            End If
            If c.TabCol IsNot Nothing Then c.TabCol.insql = True
        End Sub

        '--The column of the select list that a group by or order by item names (by number, alias or
        '--text); one not in the list is added to it, hidden.
        Private Function find_col(ByVal db As AQTDatabase, ByVal item As String) As QCol
            ' An item is matched first by position among the visible columns. "2" is the second
            ' visible column, while a number out of range falls through.
            Dim s As String = Trim(item)
            Dim shown As New List(Of QCol)
            For Each c As QCol In QColsSorted
                If c.ShowCol Then shown.Add(c)
            Next
            If IsNumeric(s) Then
                Dim n As Integer = CInt(s)
                If n >= 1 And n <= shown.Count Then Return shown(n - 1)
            End If
            ' Next comes the expression text, compared with spaces removed and without regard to
            ' case, then the alias, then a plain reference to the same table column without a
            ' function.
            Dim flat As String = Replace(s, " ", "")
            Dim tc As QTabCol = ResolveCol(s)
            For Each c As QCol In shown
                If StrComp(Replace(c.Expression, " ", ""), flat, CompareMethod.Text) = 0 Then Return c
            Next
            For Each c As QCol In shown
                If c.asname <> "" And StrComp(c.asname, remove_delim_chars(s), CompareMethod.Text) = 0 Then Return c
                If tc IsNot Nothing And c.TabCol Is tc And c.Func = "" Then Return c
            Next
            ' An item that matches nothing is added as a hidden column. With no resolved column,
            ' its whole text goes into Func.
            Dim nc As QCol = AddCol()
            nc.ShowCol = False
            nc.Expression = s
            nc.TabCol = tc
            If tc Is Nothing Then nc.Func = s
            Return nc
        End Function

        '--The where (or having) conditions: each with its AND/OR before it and its brackets.
        Private Sub read_conditions(ByVal s As String, ByVal having As Boolean, ByVal takejoins As Boolean)
            ' A character scanner. "(a=1 or b=2) and c=3" gives "a=1" (one left bracket), then
            ' "b=2" (OR, one right bracket), then "c=3" (AND). prevop starts as AND.
            s = Trim(s)
            Dim pos As Integer = 1
            Dim prevop As String = "AND"
            Dim n As Integer = Len(s)
            While pos <= n
                Dim w As New QWhere
                w.having = having
                w.prevop = prevop
                '--the brackets that open a group of conditions
                Do
                    While pos <= n AndAlso Mid(s, pos, 1) = " "
                        pos += 1
                    End While
                    ' A "(" opens a group only when what follows its matching ")" is the end, ")",
                    ' "and " or "or ", and when it does not start a subquery.
                    If Mid(s, pos, 1) <> "(" Then Exit Do
                    Dim outlen As Integer
                    Dim e As Integer = findstring(s, pos + 1, outlen, ")", True)
                    If e = 0 Then Exit Do
                    Dim after As String = LCase(LTrim(Mid(s, e + 1)))
                    If Not (after = "" Or after.StartsWith(")") Or after.StartsWith("and ") Or after.StartsWith("or ")) Then Exit Do
                    If Regex.IsMatch(Mid(s, pos + 1), "^\s*select\s", RegexOptions.IgnoreCase) Then Exit Do
                    w.leftbrak += 1
                    pos += 1
                Loop
                '--the condition, up to AND/OR or the bracket that closes a group
                Dim depth As Integer = 0
                Dim q As String = ""
                Dim st As Integer = pos
                Dim inbetween As Boolean = False
                Dim nextop As String = ""
                While pos <= n
                    Dim ch As String = Mid(s, pos, 1)
                    If q <> "" Then
                        If ch = q Then q = ""
                    ElseIf ch = "'" Or ch = """" Then
                        q = ch
                    ElseIf ch = "(" Then
                        depth += 1
                    ElseIf ch = ")" Then
                        If depth = 0 Then Exit While
                        depth -= 1
                    ElseIf depth = 0 And ch = " " Then
                        ' Nine characters are enough to hold " between ", the longest word that is
                        ' checked.
                        Dim rest As String = LCase(Mid(s, pos, 9))
                        If rest.StartsWith(" between ") Then inbetween = True
                        If rest.StartsWith(" and ") Then
                            If inbetween Then
                                inbetween = False
                            Else
                                nextop = "AND" : Exit While
                            End If
                        ElseIf rest.StartsWith(" or ") Then
                            nextop = "OR" : Exit While
                        End If
                    End If
                    pos += 1
                End While
                Dim cond As String = Trim(Mid(s, st, pos - st))
                ' Closing brackets and spaces after the condition count as right brackets until
                ' AND or OR is found.
                While pos <= n AndAlso (Mid(s, pos, 1) = ")" Or Mid(s, pos, 1) = " ") And nextop = ""
                    If Mid(s, pos, 1) = ")" Then w.rightbrak += 1
                    pos += 1
                    Dim rest As String = LCase(Mid(s, pos, 5))
                    If rest.StartsWith(" and ") Then nextop = "AND"
                    If rest.StartsWith(" or ") Then nextop = "OR"
                End While
                ' Skips the operator and its surrounding spaces: 5 characters for " and " and 4
                ' for " or ".
                If nextop <> "" Then pos += Len(nextop) + 2
                prevop = IIf(nextop = "", "AND", nextop)
                ' An empty condition is dropped, but its operator still carries over to the next
                ' one.
                If cond = "" Then Continue While
                ' Only conditions with no brackets, linked by AND and not followed by OR, may
                ' become joins. Any other condition stays a where condition.
                If takejoins AndAlso w.leftbrak = 0 AndAlso w.rightbrak = 0 AndAlso w.prevop = "AND" AndAlso nextop <> "OR" AndAlso read_where_join(cond) Then Continue While
                read_where(w, cond)
                AddWhere(w)
            End While
        End Sub

        '--"t1.a = t2.b" between two tables of a comma list joins them.
        Private Function read_where_join(ByVal cond As String) As Boolean
            ' Only "=" between columns of two different table objects counts. An existing join
            ' between them is reused in either direction. An outer join is not extended, so the
            ' condition stays in WHERE.
            Dim lhs As String = "", op As String = "", rhs As String = ""
            If Not split_comparison(cond, lhs, op, rhs) OrElse op <> "=" Then Return False
            Dim c1 As QTabCol = ResolveCol(lhs), c2 As QTabCol = ResolveCol(rhs)
            If c1 Is Nothing Or c2 Is Nothing Then Return False
            If c1.Tab Is c2.Tab Then Return False
            Dim j As QJoin = Nothing
            For Each x As QJoin In QJoins
                If (x.Table1 Is c1.Tab And x.Table2 Is c2.Tab) Or (x.Table1 Is c2.Tab And x.Table2 Is c1.Tab) Then j = x
            Next
            If j IsNot Nothing AndAlso j.jointype <> "Inner" Then Return False
            If j Is Nothing Then j = AddJoin(c1.Tab, c2.Tab, "Inner", "sql")
            ' The column pair is stored in the join's own orientation, Table1 first.
            Dim jc As QJoinCol = j.AddJoinCol()
            If j.Table1 Is c1.Tab Then
                jc.TabCol1 = c1 : jc.TabCol2 = c2
            Else
                jc.TabCol1 = c2 : jc.TabCol2 = c1
            End If
            Return True
        End Function

        '--One condition: [not] lhs op value, or the text as it is.
        Private Sub read_where(ByVal w As QWhere, ByVal cond As String)
            Dim s As String = cond
            ' A leading NOT, other than NOT EXISTS, sets nt. Each further NOT in the operator
            ' toggles it again.
            Dim m As Match = Regex.Match(s, "^not\s+(.*)$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            Dim nt As Boolean = False
            If m.Success AndAlso Not Regex.IsMatch(s, "^not\s+exists\b", RegexOptions.IgnoreCase) Then
                nt = True
                s = Trim(m.Groups(1).Value)
            End If
            ' EXISTS keeps the subquery with its outer brackets removed, and its NOT in opnot.
            m = Regex.Match(s, "^(not\s+)?exists\s*(\(.*\))$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If m.Success Then
                w.op = "EXISTS"
                w.opnot = m.Groups(1).Success
                w.value1 = removebrak(m.Groups(2).Value)
                Exit Sub
            End If
            Dim outlen As Integer
            Dim lhs As String = "", rest As String = ""
            ' Keywords are tried in list order, so " not between " is found before " between " and
            ' " is not " before " is ".
            For Each kwd As String In New String() {" not between ", " between ", " not in ", " in ", " not like ", " like ", " is not ", " is "}
                Dim i As Integer = findstring(s, 1, outlen, kwd, True, "", False, "", False, True)
                If i > 0 Then
                    lhs = Trim(Left(s, i - 1))
                    rest = Trim(Mid(s, i + Len(kwd)))
                    Dim k As String = Trim(kwd)
                    If k.StartsWith("not ") Then nt = Not nt : k = Mid(k, 5)
                    If k = "is not" Then nt = Not nt : k = "is"
                    Select Case k
                        Case "between"
                            Dim a As Integer = findstring(rest, 1, outlen, " and ", True, "", False, "", False, True)
                            ' A BETWEEN with no AND leaves op empty, and the text is then tried as
                            ' a plain comparison.
                            If a = 0 Then Exit For
                            w.op = "BETWEEN"
                            w.value1 = Trim(Left(rest, a - 1))
                            w.value2 = Trim(Mid(rest, a + 5))
                        Case "in"
                            w.op = "IN"
                            w.value1 = removebrak(Trim(rest))
                        Case "like"
                            w.op = "LIKE"
                            w.value1 = rest
                        Case "is"
                            w.op = "is"
                            w.value1 = rest
                    End Select
                    Exit For
                End If
            Next
            If w.op = "" Then
                Dim o As String = ""
                If split_comparison(s, lhs, o, rest) Then
                    w.op = o
                    w.value1 = rest
                End If
            End If
            ' A condition that is not recognised keeps its full original text, NOT included, as
            ' value1 with no operator.
            If w.op = "" Then
                w.value1 = cond
                Exit Sub
            End If
            w.opnot = nt
            ' The left side is bound to a table column when it names one. Otherwise it is kept as
            ' expression text.
            w.tabcol = ResolveCol(lhs)
            If w.tabcol Is Nothing Then w.expression = lhs
        End Sub

        ''' <summary>Reads CASE [expression] WHEN ... THEN ... [ELSE ...] END.</summary>
        Public Function interpret_case_clause(ByVal insql As String) As QBCase
            Dim c As New QBCase
            c.QB = Me
            Dim s As String = Trim(insql)
            ' Text that is not CASE … END gives an empty QBCase. The lazy match with "end$" takes
            ' everything up to the final END.
            Dim m As Match = Regex.Match(s, "^case\s+(.*?)\s*end$", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            If Not m.Success Then Return c
            s = " " & m.Groups(1).Value
            Dim outlen As Integer
            ' The ELSE part is all text after the " else " that findstring reports, and it is cut
            ' off before the WHEN parts are split.
            Dim e As Integer = findstring(s, 1, outlen, " else ", True, "", False, "", False, True)
            If e > 0 Then
                c.elsepart = Trim(Mid(s, e + 6))
                s = Left(s, e - 1)
            End If
            Dim parts As List(Of String) = split_conditions(s, " when ")
            ' The text before the first part split at " when " becomes the case expression when it
            ' is not empty. It is bound to a column, or to a function of one column with Func
            ' texts joined by ":" as in read_col.
            Dim expr As String = Trim(parts(0))
            If expr <> "" Then
                c.HasCaseExpression = True
                c.col = ResolveCol(expr)
                If c.col Is Nothing Then
                    m = Regex.Match(expr, "^([\w.]+\s*\(\s*)([^(),'""]+?)(\s*(,[^()]*)?\))$")
                    If m.Success Then c.col = ResolveCol(m.Groups(2).Value)
                    If c.col IsNot Nothing Then c.func = m.Groups(1).Value & ":" & m.Groups(3).Value
                End If
                If c.col IsNot Nothing Then c.tab = c.col.Tab
            End If
            For i As Integer = 1 To parts.Count - 1
                ' Each WHEN part is split at " then ". A part without THEN keeps all its text as
                ' the when part.
                Dim t As Integer = findstring(parts(i), 1, outlen, " then ", True, "", False, "", False, True)
                Dim w As New QBCase.WhenClause
                If t > 0 Then
                    w.whenpart = Trim(Left(parts(i), t - 1))
                    w.thenpart = Trim(Mid(parts(i), t + 6))
                Else
                    w.whenpart = Trim(parts(i))
                End If
                c.whenclauses.Add(w)
            Next
            Return c
        End Function

#End Region

    End Class

End Module
