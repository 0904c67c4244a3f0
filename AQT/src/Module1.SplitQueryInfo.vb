' Splits one SQL statement into its clauses and stores them, with their positions, in a query_info
' record. The text is first normalised: comments, tabs, line feeds and a trailing semicolon are
' removed. Prefixes such as CREATE/REPLACE or an enclosing statement are moved into q.wrapper, a
' WITH is expanded, and anything after the first UNION-type verb is dropped. Procedure calls
' return early. Otherwise the clause keywords are located, sorted by position and sliced, and the
' database's sqlparse rules peel off dialect-specific leading and trailing words.
Imports System.Data.Odbc
Imports AQTDBInterface
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports System.Reflection

Partial Module Module1

    ''' <summary>
    ''' Every field of q is reset first, so the same record can be reused. The sub can leave early
    ''' with only part of q filled: for a procedure call (type "PROC") or when no SELECT is found
    ''' (type from stmt_types or "UNK").
    ''' </summary>
    Public Sub splitsql_queryinfo(ByRef db As AQTDatabase, sql As String, ByRef q As query_info, Optional ByRef union_warning As Boolean = False, Optional ByVal retain_delimiters As Boolean = False)

        'Purpose: to split a SQL statement into its parts

        'Passed: db-                a database object usually containing a connection to an open db
        '           sql-           a string containing the SQL
        '           q–          a query_info object that receives the parts of the SQL
        Dim word_start As Integer, word_end As Integer
        ' p holds clause start positions: 0 select, 1 from, 2 where, 3 group, 4 having, 5 order,
        ' and 6 as the end sentinel. clause_order records which clause each slot holds after
        ' sorting.
        Dim p(8) As Integer, clause_order(8) As Short
        On Error GoTo err_jump

        Dim unionverbs As Collection, value As String

        Dim temp_sql As String, kwd As String
        Dim i As Integer, j As Integer, k As Integer, clause As Integer, tmp_pos As Integer

        Dim found As Boolean, matched As Boolean
        Dim tempstr As String
        Dim sel_len As Short

        If dbug = True Then _
            mod_trace("splitsql_queryinfo", get_dbname(db), clean_text(sql, 100), "", "", "", "", "", "")

        found = False
        tempstr = ""

        q.pos_sel = 0
        q.pos_from = 0
        q.pos_having = 0
        q.pos_order = 0
        q.pos_where = 0
        q.pos_group = 0

        q.ReadOnly_Renamed = False
        q.numtabs = 0
        q.collist = ""
        q.tablist = ""
        q.Where = ""
        q.order = ""
        q.group = ""
        q.having = ""
        q.into = ""
        q.tab1_quoted = ""
        q.table_list = New Collection
        q.tab1 = ""
        q.sql = sql
        q.db = db
        q.groupquery = False
        q.procquery = False
        q.wrapper = ""
        q.stmt_type = "S"
        q.distinct = False
        q.type = "SEL"   'default 
        q.is_union = False
        q.Comments = ""
        q.EndBit = ""
        q.is_with = False
        ' The leading comments are captured from the raw sql before any stripping.
        q.Comments = get_start_comments(db, sql)
        ' turn CR's into spaces
        kwd = Replace(remove_comments(sql, False), vbCr, " ")
        kwd = Trim(kwd)
        'remove a leading block comment
        If Left(kwd, 2) = "/*" Then
            i = InStr(kwd, "*/")
            If i > 0 Then
                q.Comments = concat(q.Comments, Mid(kwd, 1, i + 1), vbCrLf)
                kwd = Trim(Mid(kwd, i + 2))
            End If
        End If
        kwd = remove_block_comments(kwd)
        kwd = Replace(kwd, vbTab, " ")
        kwd = Trim(Replace(kwd, Chr(10), " "))
        If Right(kwd, 1) = ";" Then
            kwd = Left(kwd, Len(kwd) - 1)
        End If

        ' Holds the first five characters, uppercased, which are matched against "EXEC ", "CALL "
        ' and the stmt_types prefixes. A single leading "(" is skipped first.
        temp_sql = LTrim(UCase(Left(kwd, 5)))
        If Left(temp_sql, 1) = "(" Then
            temp_sql = UCase(Left(Trim(Mid(kwd, 2)), 5))
        End If

        ' This flag is set only for databases using "[" delimiters, and only when
        ' retain_delimiters is off. It is passed unchanged to each FindKeyword and findstring call
        ' below.
        If db IsNot Nothing And Not retain_delimiters Then
            If (db.dbms_char_left = "[") Then found = True
        End If
        q.pos_sel = FindKeyword(kwd, AQT_SELECT, 1, True, found)

        If db IsNot Nothing Then
            If q.pos_sel = 0 And db.aqt_type = "R" Then
                q.pos_sel = FindKeyword(kwd, "SEL", 1, True, found)
            End If
        End If
        q.pos_with = FindKeyword(kwd, AQT_WITH, 1, True, True)
        If kwd.Length - q.pos_with < SQL_ACCESSIBLE_PROCEDURES Then q.pos_with = 0
        ' A statement counts as a WITH query only when WITH appears before the first SELECT.
        If q.pos_with > 0 And q.pos_with < q.pos_sel Then q.is_with = True

        If q.is_with Then
            i = q.pos_with
        Else
            i = q.pos_sel
        End If

        'deal with create and replace at the start of the sql 
        If i > 0 And (kwd.StartsWith("CREATE ", StringComparison.CurrentCultureIgnoreCase) Or kwd.StartsWith("REPLACE ", StringComparison.CurrentCultureIgnoreCase)) Then
            ' Example: for "CREATE VIEW v AS SELECT a FROM t", i is 18, so the wrapper becomes
            ' "CREATE VIEW v AS $sql" and kwd is left as "SELECT a FROM t".
            q.wrapper = Left(kwd, i - 1) & "$sql"
            kwd = Mid(kwd, i)
            temp_sql = UCase(Left(Trim(Mid(kwd, 1)), 5))
            i = 1
        End If
        'if WITH then kwd will change here
        If q.is_with Then
            ' Interpret_WITH_statement returns rewritten text and fills q.tabexpressions. That
            ' text may contain new tabs and line feeds, so it is normalised again.
            kwd = Interpret_WITH_statement(kwd, q.tabexpressions)
            kwd = Replace(kwd, vbTab, " ")
            kwd = Trim(Replace(kwd, Chr(10), " "))

            q.stmt_type = "W"
        End If

        If db Is Nothing Then
            unionverbs = SetDefaultUnionVerbs()
        Else
            unionverbs = db.db_group.unionverbs
        End If

        ' Both sql and kwd are cut at the first union verb, so only the first SELECT is parsed.
        ' q.is_union records that something was dropped.
        i = findstring_mult(kwd, unionverbs, "")
        If i > 0 Then
            'truncate sql and kwd
            sql = Left(sql, i - 1)
            kwd = Left(kwd, i - 1)
            If union_warning Then MsgBox("Your SQL consists of multiple Select statements Unioned together. " _
                         & "AQT will only process the first Select statement", MsgBoxStyle.Information)
            q.is_union = True
        End If

        'find the procedure name - if there is one - storing it in q.procname
        'call can be with or without brackets depending whether there are args 	
        If Left(kwd, 1) = "{" Or temp_sql = "EXEC " Or temp_sql = "CALL " Then
            q.procquery = True
            q.tab1 = ""
            q.tab1_quoted = ""
            If Left(kwd, 1) = "{" Then
                kwd = Trim(Mid(kwd, 2))
            End If
            kwd = Trim(kwd)
            ' Skips the five-character "EXEC " or "CALL " (after any "{" has been removed). For
            ' "{call p(1)}" this leaves "p(1)}", and procname becomes "p".
            temp_sql = Trim(Mid(kwd, 6))
            i = InStr(temp_sql, " ")
            ' Without a space or "(" the whole remaining text is taken as the name.
            If i = 0 Then i = Len(temp_sql) + 1
            j = InStr(temp_sql, "(")
            If j = 0 Then j = Len(temp_sql) + 1
            If j < i Then i = j
            q.procname = Left(temp_sql, i - 1)
            q.ReadOnly_Renamed = True
            q.type = "PROC"
            Exit Sub
        End If

        q.type = "UNK"   'default 
        For Each st As stmt_type_type In stmt_types

            If Trim(temp_sql) = st.intype Then
                q.type = st.outtype
                If db IsNot Nothing Then
                    ' For aqt_type "Y" or "R", a statement that stmt_types maps to "EXP" is
                    ' treated as an ordinary select.
                    If q.type = "EXP" And (db.aqt_type = "Y" Or db.aqt_type = "R") Then
                        q.type = "SEL"
                    End If
                End If
                Exit For
            End If
        Next


        ' Mid(value, 8) skips the seven characters of "SELECT " when the column list is taken.
        sel_len = 8  '"SEL"
        ' Searched again because kwd may have been shortened by the CREATE, WITH or union handling
        ' above.
        q.pos_sel = FindKeyword(kwd, AQT_SELECT, 1, True, found)
        If db IsNot Nothing Then
            If q.pos_sel = 0 And db.aqt_type = "R" Then
                q.pos_sel = FindKeyword(kwd, "SEL", 1, True, found)
            End If
        End If

        If q.pos_sel = 0 Then

            Exit Sub
        End If

        'deal with open statements here 
        If q.pos_sel > 1 Then
            i = q.pos_sel - 1
            ' findnb is called with a step of -1, so it looks backwards from just before SELECT.
            ' Non-blank text there marks an open statement, and that text becomes the wrapper.
            ' When it ends in "(", the text from the matching ")" onward is kept in the wrapper,
            ' and kwd is cut before it.
            j = findnb(kwd, i, -1, False)
            If j > 0 Then
                q.wrapper = Left(kwd, q.pos_sel - 1) & "$sql"   'will need $wrapperN in case tables have the same names in separate queries
                q.stmt_type = "O"
                If Mid(kwd, j, 1) = "(" Then
                    j = findstring(kwd, j, outlen, ")", True, "", False, "", found, False, False)
                    If j > 1 Then
                        q.wrapper = Left(kwd, q.pos_sel - 1) & "$sql" & Mid(sql, j)
                        kwd = Mid(kwd, 1, j - 1)
                    End If
                End If
            End If
        End If

        matched = False
        If db IsNot Nothing Then
            For Each sp As AQTDBGroup.AQTsqlparse In db.db_group.sqlparse
                If sp.location = AQT_END Then
                    ' sqlparse entries with location AQT_END describe trailing dialect words.
                    ' word2 of "" accepts any following word, "NUM" requires a number, and any
                    ' other value must match exactly. When a rule matches, the tail from there
                    ' goes to q.EndBit and is removed from kwd.
                    i = findstring(kwd, 1, outlen, " " & sp.word1, False, "", False, "", False, True, False)
                    If i > 0 Then
                        ' Steps past the leading space that was part of the search string.
                        i = i + 1
                        Select Case sp.word2
                            Case ""
                                matched = True
                            Case "NUM"
                                matched = IsNumeric(get_next_word(kwd, i))
                            Case Else
                                matched = get_next_word(kwd, i) = sp.word2
                        End Select
                        If matched Then
                            q.EndBit = Mid(sql, i)
                            kwd = Mid(kwd, 1, i - 1)
                            Exit For
                        End If
                    End If
                End If
            Next
        End If

        'look for from
        q.pos_from = findstring(kwd, q.pos_sel, outlen, " FROM ", True, "", False, "", found, True, False)
        ' With no FROM, the select clause runs to the end of the text.
        If q.pos_from = 0 Then q.pos_from = Len(kwd) + 1

        p(0) = q.pos_sel
        p(1) = q.pos_from

        'look for where
        i = q.pos_from
        ' Each clause search starts from the last clause found, so the clauses are expected in SQL
        ' order. Positions returned point at the leading space, so adding 1 makes p point at the
        ' keyword itself. A clause that is not found stays 0.
        p(2) = findstring(kwd, i, outlen, " WHERE ", True, "", False, "", found, True, False)
        If p(2) = 0 Then
            p(2) = findstring(kwd, i, outlen, " WHERE(", True, "", False, "", found, True, False)
        End If

        If p(2) > 1 Then
            i = p(2)
            p(2) = p(2) + 1
        End If

        p(3) = findstring(kwd, i, outlen, " GROUP ", True, "", False, "", found, True, False)
        If p(3) > 1 Then
            i = p(3)
            p(3) = p(3) + 1
        End If

        p(4) = findstring(kwd, i, outlen, " HAVING ", True, "", False, "", found, True, False)
        If p(4) > 1 Then
            i = p(4)
            p(4) = p(4) + 1
        End If

        p(5) = findstring(kwd, i, outlen, " ORDER ", True, "", False, "", found, True, False)
        If p(5) > 1 Then
            i = p(5)
            p(5) = p(5) + 1
        End If

        ' The end sentinel, so the last real clause's length can be computed as p(6) minus its
        ' start.
        p(6) = Len(sql) + 1

        For j = 0 To 6
            clause_order(j) = CShort(j)
        Next

        ' Exchange sort of the positions into ascending order, carrying clause_order along.
        ' Clauses that were not found (0) sort to the front and are skipped in the loop below.
        For j = 0 To 5
            For k = j + 1 To 6
                If p(j) > p(k) Then
                    tmp_pos = p(j)
                    p(j) = p(k)
                    p(k) = tmp_pos
                    tmp_pos = clause_order(j)
                    clause_order(j) = clause_order(k)
                    clause_order(k) = CShort(tmp_pos)
                End If
            Next k
        Next j

        'store all the components
        clause = 0

        ' Each non-zero slot is cut from its start up to the next slot. clause names the segment
        ' being stored, and is then updated to clause_order(j), the segment that starts next.
        ' Example: "SELECT a FROM t WHERE x=1" sorts to 0,0,0,1,9,17,26, which gives collist "a",
        ' tablist "t" and Where "WHERE x=1".
        For j = 1 To 6
            If (p(j - 1)) > 0 Then
                value = Mid(kwd, p(j - 1), p(j) - p(j - 1))
                Select Case clause
                    Case 0 'select
                        q.collist = Trim(Mid(value, sel_len))

                        q.pos_collist = p(j - 1) + sel_len - 1   'required - adjust for the offset of p being the start of select and not the start of the whole sql

                    Case 1 'from
                        q.tablist = Trim(Mid(value, 6))

                    Case 2 'where
                        ' Unlike the other clauses, Where keeps its own "WHERE" keyword.
                        q.Where = Trim(value)
                        q.pos_where = p(j - 1)
                    Case 3 'group by
                        ' Mid(value, 9) skips "GROUP BY".
                        q.group = Trim(Mid(value, 9))
                        q.pos_group = p(j - 1)
                    Case 4 'having
                        q.having = Trim(Mid(value, 7))
                        q.pos_having = p(j - 1)
                    Case 5 'order
                        q.order = Trim(Mid(value, 6))
                        ' The first Mid skips "ORDER" and this one skips "BY". For example, "ORDER
                        ' BY a DESC" gives "a DESC".
                        q.order = Trim(Mid(q.order, 3))
                        q.pos_order = p(j - 1)
                End Select
                clause = clause_order(j)
            End If
        Next
        If Len(q.group) > 0 Then
            q.groupquery = True
            q.ReadOnly_Renamed = True
        End If

        'get the select word
        matched = False
        If db IsNot Nothing Then
            For Each sp As AQTDBGroup.AQTsqlparse In db.db_group.sqlparse
                ' sqlparse entries with location "SEL" describe dialect words that can lead the
                ' column list. When one matches, those words move into q.SelBit and pos_collist is
                ' advanced past them.
                If sp.location = "SEL" Then
                    If q.collist.ToUpper.StartsWith(sp.word1 & " ") Then
                        tempstr = get_next_word(q.collist, 1).ToUpper
                        If tempstr = "" Then Exit For
                        Select Case sp.word2
                            Case ""
                                matched = True
                            Case "NUM"
                                matched = IsNumeric(tempstr)
                            Case Else
                                matched = (tempstr = sp.word2)
                        End Select
                        If matched Then
                            If sp.word2 = "" Then
                                i = Len(sp.word1)
                            Else
                                i = InStr(q.collist, tempstr, CompareMethod.Text) + Len(tempstr) - 1
                            End If
                            q.SelBit = Left(q.collist, i)
                            q.collist = Trim(Mid(q.collist, i + 1))
                            q.pos_collist += i
                        End If
                    End If
                End If
            Next
        End If

        If StrComp(Left(q.collist, 9), "DISTINCT ", CompareMethod.Text) = 0 Then
            q.collist = Trim(Mid(q.collist, 9))

            i = InStr(kwd, " DISTINCT ", CompareMethod.Text)
            ' Ten is the length of " DISTINCT ", so pos_collist points just after it in kwd.
            q.pos_collist = i + 10
            q.distinct = True
        End If

        If q.collist.StartsWith("ALL ", StringComparison.CurrentCultureIgnoreCase) Then
            q.collist = Trim(Mid(q.collist, 4))

            q.has_all_clause = True
            q.pos_collist += 4
        End If
        If db IsNot Nothing Then
            If db.TOPClauseAllowed Then
                If q.collist.StartsWith("top ", StringComparison.CurrentCultureIgnoreCase) Or q.collist.StartsWith("top(", StringComparison.CurrentCultureIgnoreCase) Then
                    ' Finds the TOP argument, either a parenthesised expression or a word ending
                    ' at the next space, then any PERCENT and WITH TIES. Example: "TOP 10 a, b"
                    ' gives j = 7, TopClauseText "10" and collist "a, b".
                    j = findnb(q.collist, 4, 1, False)
                    If Mid(q.collist, j, 1) = "(" Then
                        j = InStr(j, q.collist, ")") + 1
                    Else
                        j = InStr(j, q.collist, " ")
                    End If

                    If Find_Next_Word(q.collist, j, word_start, word_end).ToLower = "percent" Then j = word_end + 1
                    If Find_Next_Word(q.collist, j, word_start, word_end).ToLower = AQT_WITH Then
                        j = word_end + 1
                        If Find_Next_Word(q.collist, j, word_start, word_end).ToLower = "ties" Then j = word_end + 1
                    End If
                    q.pos_collist += j
                    q.TopClauseText = Mid(q.collist, 4, j - 3).Trim
                    q.collist = Mid(q.collist, j + 1).Trim
                End If
            End If
        End If
        'Now that the INTO is left in the col list pull it out and store it for the select into statement types
        j = InStr(1, q.collist, " INTO ", CompareMethod.Text)
        If j > 0 Then
            j = findstring(q.collist, 1, outlen, " INTO ", False, "", False, "", found, True, False)
        End If
        If j > 0 Then
            ' Six is the length of " INTO ". Everything after it becomes q.into, and the statement
            ' is marked as an insert.
            q.into = Trim(Mid(q.collist, j + 6))
            q.collist = Trim(Left(q.collist, j - 1))
            q.stmt_type = "I"
            q.type = "INS"   'default 
        End If


        'now deal with the from - to populate tab1 and tab1_quoted
        splitsql_tablist_simple(db, q.tablist, q.tab1, q.tab1_quoted, q.table_list)
        q.numtabs = CShort(q.table_list.Count)

        ' The query is marked read-only when there is not exactly one table, or when the first
        ' table is a parenthesised subquery.
        If q.numtabs <> 1 Then
            q.ReadOnly_Renamed = True
        End If
        If Left(q.tab1_quoted, 1) = "(" Then
            q.ReadOnly_Renamed = True

        End If
        Exit Sub

' The error is reported through err_msg_simple and not raised again. q keeps whatever was set
' before the failure.
err_jump:
        Dim err_msg As String = Err.Description
        err_msg_simple("splitsql_queryinfo", err_msg, "")
        Err.Description = err_msg


    End Sub


End Module
