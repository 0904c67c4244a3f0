' Reflows SQL statement text into a column-aligned layout in which each clause keyword is padded
' to nine characters, and also holds helpers for matching column types, collecting foreign keys
' and counting trial days. format_sql_select splits the text at UNION, keeps any words before each
' branch's SELECT keyword, and passes each branch to format_sql_select_one. That function either
' rebuilds the query through aqtQB or lays out the clauses that splitsql_queryinfo extracts.
' Bracketed subqueries in FROM recurse back into format_sql_select. format_sql_insert and
' format_sql_view cut their statements into a header and a query or value list, and reuse
' format_sql_select for the query part. get_fk_addone builds up the shared f_keys collection one
' column pair per call.
#Region "Imports"
Imports System.Collections.ObjectModel
Imports System.data
Imports System.data.odbc
Imports System.Management
Imports System.Text.RegularExpressions
#End Region
Partial Module Module1

    '==================================================================================================================================================
    Function format_sql_select_one(ByRef db As AQTDatabase, ByRef sql As String, Optional sindent As Integer = 0, Optional rewrite As Boolean = False, Optional showallcols As Boolean = False) As String
        ' Lays out a single SELECT with no UNION. Output starts with "SELECT   ", and the first
        ' column sits on that line. Each later column goes on a new line indented by sindent plus
        ' nine spaces. Every column except the last is followed by a comma.
        Dim c_items As Collection
        Dim item As String
        Dim colsql As String
        Dim qi As query_info
        Dim i As Short, k As Short
        Dim indent As String
        Dim w As String
        ' Holds up to 50 FROM entries, filled from index 1 by splitsql_table_list; tabno receives
        ' how many are used.
        Dim tablist(50) As String
        Dim tabno As Short, wordno As Short, more_data As Boolean
        Dim x1 As String
        Dim brak1 As Short
        Dim brak2 As Short
        Dim coldif As Short
        Dim spacer As String
        Dim q As aqtQB

        Try
            ' In rewrite mode the statement is parsed into an aqtQB and regenerated by GenSQL, so
            ' none of the manual layout below runs. selast is cleared only after LoadOptions has
            ' run.
            If rewrite Then
                q = New aqtQB
                q.InterpretSQL(db, sql, False)
                q.Qopt.LoadOptions(db)
                If showallcols Then
                    q.Qopt.selast = False
                End If
                q.SetTableCorrelids(True)
                format_sql_select_one = q.GenSQL(db, "")
                Exit Function
            End If
            indent = Space(sindent)
            qi = Nothing
            init_query_info_type(qi)
            item = ""
            w = ""
            colsql = ""
            init_array(tablist)
            tabno = 0
            wordno = 0
            more_data = False

            ' Fills qi with the separate clause texts and the distinct/all flags that every step
            ' below reads.
            splitsql_queryinfo(db, sql, qi, False, True)
            format_sql_select_one = _
                "SELECT   " & IIf(qi.distinct, "Distinct ", "") & IIf(qi.has_all_clause, "All ", "")

            If qi.collist <> "" Then
                Dim db_brak As Boolean
                ' With no database, db_brak stays False; otherwise it tells the splitter that
                ' identifiers are quoted with square brackets, so commas inside them are not
                ' treated as separators.
                If db Is Nothing Then
                Else
                    db_brak = db.dbms_char_left = "[" And db.dbms_char_right = "]"
                End If
                c_items = splitup_line_coll(qi.collist, ",", True, True, True, "", db_brak, False, False, False, False)
                item = c_items.Item(1)
                ' The first column is formatted at offset 0 and later ones at offset 9, matching
                ' where each starts after the padded keyword.
                colsql = format_sql_col(item, 0, db, sindent)
                format_sql_select_one = format_sql_select_one & colsql _
                    & IIf(c_items.Count > 1, ",", "")

                For i = 2 To ((c_items).Count)
                    item = c_items.Item(i)
                    colsql = format_sql_col(item, 9, db, sindent)
                    format_sql_select_one = format_sql_select_one _
                                & vbCrLf & indent & Space(9) & colsql _
                                & IIf(i < c_items.Count, ",", "")
                Next
            End If

            If qi.into <> "" Then format_sql_select_one = _
                        format_sql_select_one & vbCrLf & indent & "INTO     " _
                        & qi.into

            splitsql_table_list(qi.tablist, 50, tabno, tablist)
            For k = 1 To tabno
                ' A FROM entry that starts with "(" followed by a SELECT is reformatted
                ' recursively with a deeper indent. The text from its closing bracket onward, such
                ' as an alias, is kept as it stands.
                If Left(tablist(k), 1) = "(" Then
                    If IsSelect(tablist(k), 2) Then
                        x1 = findstring(tablist(k), 2, outlen, ")", True, "", False, "", False, False, False)
                        If x1 > 0 Then
                            tablist(k) = "(" & format_sql_select(db, Mid(tablist(k), 2, x1 - 2), sindent + SQL_ODBC_VER, False, False) _
                                & Mid(tablist(k), x1)
                        End If
                    End If
                End If
            Next

            If tabno > 0 Then format_sql_select_one = _
                    format_sql_select_one & vbCrLf & indent & "FROM     " & _
                   tablist(1)
            For k = 2 To tabno
                format_sql_select_one = _
                    format_sql_select_one & vbCrLf & indent & Space(9) & tablist(k)
            Next
            ' The Where text still begins with the WHERE keyword, so Mid from position 6 drops
            ' those five letters before splitting at AND/OR.
            If qi.Where <> "" Then
                qi.Where = Trim(Mid(qi.Where, 6))
                c_items = splitup_andor(qi.Where)
                format_sql_select_one = format_sql_select_one & vbCrLf & indent & "WHERE    " & c_items(1)
                brak1 = 0
                brak2 = 0
                ' Each connector line is indented by the bracket depth left open by the earlier
                ' pieces: (opens minus closes) times 4, with 4 raised to 5 and negatives clamped
                ' to 0. For example, after "(a = 1" the depth is 1, so coldif is 5 and "OR" gets 4
                ' - 2 = 2 trailing spaces. At depth 0, "AND" gets 9 - 3 = 6 spaces, which lines
                ' its condition up under the one after "WHERE    ".
                For i = 2 To c_items.Count
                    brak1 = brak1 + count_char(CStr(c_items(i - 1)), "(")
                    brak2 = brak2 + count_char(CStr(c_items(i - 1)), ")")
                    ' Separates the leading AND/OR word (item) from the rest of the condition (w).
                    split_two(CStr(c_items(i)), " ", item, w, True)
                    coldif = (brak1 - brak2) * 4
                    If coldif = 4 Then coldif = 5
                    If coldif < 0 Then coldif = 0
                    spacer = Space(IIf(coldif = 0, 9, 4) - Len(item))    ', since 4 for 'where' keyword
                    format_sql_select_one = format_sql_select_one & vbCrLf & indent & _
                        Space(coldif) & UCase(item) & spacer & w
                Next
            End If
            If qi.group <> "" Then
                ' Items are split at commas and wrapped by split_into_chunks at a width of 80.
                c_items = splitup_line_coll(qi.group, ",", True, True, True, "", False, False, False, False, False)
                format_sql_select_one = format_sql_select_one & vbCrLf _
                        & indent & "GROUP BY " & _
                        split_into_chunks(c_items, 80, SQL_ODBC_VER)
            End If

            If qi.having <> "" Then

                ' HAVING connectors are padded to the nine-character column with no bracket-depth
                ' indent; for example, "OR" gets 7 spaces.
                c_items = splitup_andor(qi.having)
                format_sql_select_one = format_sql_select_one & vbCrLf & indent & "HAVING   " & c_items(1)
                For i = 2 To c_items.Count
                    split_two(CStr(c_items(i)), " ", item, w, True)
                    format_sql_select_one = format_sql_select_one & vbCrLf _
                        & indent & UCase(item) & Space(9 - Len(item)) & w
                Next

            End If

            If qi.order <> "" Then
                c_items = splitup_line_coll(qi.order, ",", True, True, True, "", False, False, False, False, False)
                format_sql_select_one = format_sql_select_one & vbCrLf _
                        & indent & "ORDER BY " & _
                       split_into_chunks(c_items, 80, SQL_ODBC_VER)
            End If
            ' Any trailing text the parser could not place is appended unindented on its own line.
            If qi.EndBit <> "" Then
                format_sql_select_one = format_sql_select_one & vbCrLf & qi.EndBit
            End If
        Catch ex As Exception
            ' On any failure the error is logged and the input text is returned unchanged.
            err_msg_debug("format_sql_one", ex.Message, "")
            format_sql_select_one = sql
        End Try
    End Function
    '==================================================================================================================================================
    Function format_sql_select(ByRef db As AQTDatabase, ByRef sql As String, Optional indent As Integer = 0, Optional rewrite As Boolean = False, Optional showallcols As Boolean = False) As String
        ' Formats each UNION branch separately and joins the results with line breaks. Text before
        ' a branch's SELECT keyword, such as ALL in UNION ALL, is moved onto that branch's UNION
        ' line. If an error occurs, the input text is returned unchanged.
        On Error GoTo err_rtn
        Dim s_select As Collection
        Dim q_word As String
        Dim x As Integer
        Dim q_priming As String
        Dim temp_sql As String

        format_sql_select = ""
        s_select = splitup_line_coll(sql, " union ", True, True, True, "", False, True, False, False, False)
        For Each q_word In s_select
            x = InStr(1, q_word, AQT_SELECT, CompareMethod.Text)

            If x > 0 Then
                q_priming = Mid(q_word, 1, x - 1)
                q_word = Mid(q_word, x)
            Else
                q_priming = ""
            End If
            temp_sql = format_sql_select_one(db, q_word, indent, rewrite, showallcols)

            ' Only branches after the first get a "UNION" line, which carries the prefix the split
            ' left in front of their SELECT.
            If format_sql_select <> "" Then temp_sql = "UNION " & q_priming & vbCrLf & temp_sql
            format_sql_select = concat(format_sql_select, temp_sql, vbCrLf)
        Next
        Exit Function
err_rtn:
        err_msg_simple("format_sql_sel", Err.Description, "")
        format_sql_select = sql
    End Function
    ''' <summary>
    ''' Splits an INSERT at " values" or, failing that, at " select". A bracketed column list before
    ''' that point is written one column per line. A SELECT source is formatted by
    ''' format_sql_select. A VALUES list is written one value per line, each followed by a "--
    ''' column" note padded toward character 50. If neither a value list nor a SELECT is found, the
    ''' cleaned-up input is returned as it stands.
    ''' </summary>
    Function format_sql_insert(ByRef db As AQTDatabase, sql As String) As String
        On Error GoTo err_rtn
        Dim wordno As Short = 0
        Dim tablen As Integer
        Dim xlen As Integer, s As String, brak1 As String, part1 As String, part2 As String
        Dim c_items_v As Collection = Nothing
        Dim c_items_c As Collection = Nothing
        tablen = 0
        part1 = ""
        part2 = ""
        format_sql_insert = sql
        sql = clean_text3(sql, 10000, False)
        tablen = findstring(sql, 1, outlen, " values", True, "", False, "", False, True, False)
        If tablen > 0 Then
            ' Starts reading at the last letter of "values" and takes the bracketed value list
            ' that follows.
            s = text_between_brak(sql, tablen + 6)
        Else
            s = ""
            tablen = findstring(sql, 1, outlen, " select", True, "", False, "", False, True, False)
            If tablen > 0 Then part2 = Trim(Mid(sql, tablen + 1))
        End If

        If s = "" And part2 = "" Then Exit Function
        ' part1 is everything before the keyword. Its bracketed column list, if present, is cut
        ' out here and written again below, one column per line.
        part1 = Left(sql, tablen - 1)
        brak1 = text_between_brak(part1, 1)
        If brak1 <> "" Then part1 = text_before(part1, "(")
        format_sql_insert = part1
        If brak1 <> "" Then
            format_sql_insert = format_sql_insert & "("
            c_items_c = splitup_line_coll(brak1, ",", True, True, True, "", False, False, False, False, False)
            For wordno = 1 To c_items_c.Count
                format_sql_insert = format_sql_insert _
                            & vbCrLf & Space(9) & c_items_c(wordno) _
                            & IIf(wordno < c_items_c.Count, ",", ")")
            Next
        End If
        If part2 <> "" Then format_sql_insert = format_sql_insert & vbCrLf & format_sql_select(db, part2, 0, False, False)
        If s <> "" Then


            c_items_v = splitup_line_coll(s, ",", True, True, True, "", False, False, False, False, False)

            format_sql_insert = format_sql_insert & vbCrLf & "Values("
            For wordno = 1 To c_items_v.Count
                ' Pads each value to about 50 characters before its note; for example, a
                ' 5-character value gets 45 spaces. Values longer than 49 characters still get at
                ' least one space.
                xlen = 50 - Len(c_items_v(wordno))
                If xlen < 1 Then xlen = 1
                s = ""
                ' Values are paired with columns by position. Extra values beyond the column
                ' count, or a missing column list, get no note.
                If c_items_c IsNot Nothing Then
                    If wordno <= c_items_c.Count Then
                        s = Space(xlen) & "-- " & c_items_c(wordno)
                    End If
                End If
                format_sql_insert = format_sql_insert & vbCrLf & Space(9) & c_items_v(wordno) _
                                                & IIf(wordno < c_items_v.Count, ",", ")") & s
            Next
            ' The VALUES path returns with a trailing line break; the SELECT path does not add
            ' one.
            Return format_sql_insert & vbCrLf
        End If
        Exit Function
err_rtn:
        err_msg_simple("format_sql_insert", Err.Description, "")
    End Function
    ''' <summary>
    ''' Separates a CREATE VIEW header from its query at " select ", "(select " or, for aqt_type
    ''' "R", " sel ". A bracketed column list in the header is put one name per line with a
    ''' nine-space indent. The query goes through format_sql_select. If no query start is found, the
    ''' text is returned unchanged.
    ''' </summary>
    Function format_sql_view(ByRef db As AQTDatabase, ByRef sql As String) As String
        Dim tablen As Integer
        Dim sub_q As String, prim_secd As String
        Dim special_at_end As String
        Dim ancillary As String
        Dim wordno As Short
        Dim words_rec(2) As String
        Dim view_name As String, cols As String
        On Error GoTo err_rtn
        tablen = 0
        prim_secd = "" : sub_q = ""
        init_array(words_rec)
        special_at_end = ""
        cols = ""
        view_name = ""
        ancillary = ""
        format_sql_view = ""

        tablen = findstring(sql, 1, outlen, " select ", False, "", False, "", False, True, False)
        If tablen = 0 Then tablen = findstring(sql, 1, outlen, "(select ", False, "", False, "", False, True, False)
        If tablen = 0 And db.aqt_type = "R" Then tablen = findstring(sql, 1, outlen, " sel ", False, "", False, "", False, True, False)
        If tablen > 0 Then

            prim_secd = Left(sql, tablen)
            sub_q = Mid(sql, tablen + 1)
            tablen = InStr(prim_secd, "(")
            If tablen > 0 Then
                view_name = Left(prim_secd, tablen)
                prim_secd = Mid(prim_secd, tablen + 1)
                prim_secd = clean_text(prim_secd, 0)

                tablen = InStr(prim_secd, ")")
                If tablen > 0 Then
                    cols = Left(prim_secd, tablen - 1)
                    prim_secd = Mid(prim_secd, tablen)
                    words_count = splitup_line_simple(cols, ",", 1000, words, True, False, True, False, "", False, False, False)
                    cols = ""
                    For wordno = 1 To words_count
                        cols = cols & Space(9) & words(wordno) _
                                & IIf(wordno < words_count, "," & vbCrLf, "")
                    Next
                End If
                prim_secd = view_name & vbCrLf & cols & prim_secd
            End If
            ' A trailing WITH CHECK OPTION (also with a word such as LOCAL or CASCADED before
            ' CHECK) or WITH READ ... clause is cut off before formatting and appended afterwards,
            ' so the SELECT parser never sees it.
            tablen = InStrRev(sub_q, " with ", , CompareMethod.Text)
            If tablen > 0 Then

                splitup_line_simple(Mid(sub_q, tablen + 6), " ", 2, words_rec, True, True, True, True, "", False, False, False)
                If StrComp(words_rec(1), "check", CompareMethod.Text) = 0 Or StrComp(words_rec(2), "check", CompareMethod.Text) = 0 _
                    Or StrComp(words_rec(1), "read", CompareMethod.Text) = 0 Then
                    special_at_end = Mid(sub_q, tablen + 1)
                    sub_q = Left(sub_q, tablen)
                End If
            End If
            ancillary = format_sql_select(db, sub_q, 0, False, False)
            format_sql_view = prim_secd & vbCrLf & ancillary
            If Len(special_at_end) > 0 Then format_sql_view = format_sql_view & vbCrLf & special_at_end
        Else
            Return sql
        End If
        Exit Function
err_rtn:
        err_msg_simple("format_sql_view", Err.Description, "")
        format_sql_view = sql
    End Function
    ''' <summary>
    ''' Returns the first entry of dbg.ODBC_ColTypes whose display name matches coltype once both
    ''' pass through fix_coltype, comparing without regard to case. Returns Nothing when no entry
    ''' matches or when coltype is Nothing. Display names have "char(" widened to "character("
    ''' first; fix_coltype then leaves them alone, because "char" inside "character" is followed by
    ''' "a".
    ''' </summary>
    Function get_column_typeno(ByRef dbg As AQTDBGroup, ByRef coltype As String) As ODBC_ColType
        Dim a_item As String, b_item As String
        If coltype Is Nothing Then Return Nothing
        b_item = removeinbrak(coltype)
        b_item = fix_coltype(b_item)
        get_column_typeno = Nothing
        For Each col As ODBC_ColType In dbg.ODBC_ColTypes
            a_item = LCase(col.disp_name)
            a_item = Replace(a_item, "char(", "character(")
            If StrComp(b_item, fix_coltype(a_item), CompareMethod.Text) = 0 Then
                Return col
            End If
        Next
    End Function
    ''' <summary>
    ''' Normalises a type name: trims it and lowercases it. When the first "char" is followed by
    ''' "(", a space or the end, every "char" becomes "character"; for example, "CHAR(10)" becomes
    ''' "character(10)". An exact "int" becomes "INTEGER". The case difference does not matter
    ''' because callers compare in text mode.
    ''' </summary>
    Function fix_coltype(ByVal coltype As String) As String
        Dim c As Short
        Dim d As String
        coltype = coltype.Trim.ToLower
        c = InStr(coltype, "char", CompareMethod.Text)
        If c > 0 Then
            d = Mid(coltype, c + 4, 1)
            If d = "(" Or d = " " Or d = "" Then coltype = Replace(coltype, "char", "character")
        End If
        If coltype = "int" Then coltype = "INTEGER"
        Return coltype
    End Function

    ''' <summary>
    ''' Looks in f_keys for a key matching newfk on database, schema and table on both sides, plus
    ''' key name. If there is none, it adds a copy carrying the update and delete rules, full table
    ''' names from get_tabname and an emptied column list. In either case one pk/fk column pair is
    ''' appended, so calling this once per column builds multi-column keys. newfk itself is never
    ''' stored.
    ''' </summary>
    Sub get_fk_addone(ByRef db As AQTDatabase, ByRef newfk As fkobj, ByRef col1 As String, ByRef col2 As String)
        Dim fk As fkobj
        Dim fc As fkcolobj
        For Each fk In f_keys
            With newfk
                If fk.pk_dbname = .pk_dbname And fk.pk_schema = .pk_schema And fk.pk_tabname = .pk_tabname _
                    And fk.fk_dbname = .fk_dbname And fk.fk_schema = .fk_schema And fk.fk_tabname = .fk_tabname _
                    And fk.f_kname = .f_kname Then
                    GoTo fk_in_list
                End If
            End With
        Next
        fk = New fkobj : f_keys.Add(fk)  'add the new fkobj
        With fk
            .pk_dbname = newfk.pk_dbname : .pk_schema = newfk.pk_schema : .pk_tabname = newfk.pk_tabname
            .fk_dbname = newfk.fk_dbname : .fk_schema = newfk.fk_schema : .fk_tabname = newfk.fk_tabname
            .f_kname = newfk.f_kname : .upd_rule = newfk.upd_rule : .del_rule = newfk.del_rule
            .pk_fullname = get_tabname(db, fk.pk_schema, fk.pk_tabname, False, "", False, False, "")
            .fk_fullname = get_tabname(db, fk.fk_schema, fk.fk_tabname, False, "", False, False, "")
            .cols.Clear()
        End With
fk_in_list:
        fc = New fkcolobj : fk.cols.Add(fc)
        fc.pk_colname = col1 : fc.fk_colname = col2
    End Sub
    ''' <summary>
    ''' Counts days since a stored start key, with a minimum of 1. The registry "masterhash" value
    ''' takes priority over the temp file copy. If neither passes check_trial_key and one of them
    ''' failed the check, or if any error or mismatch occurs, the result is 100.
    ''' </summary>
    Function get_upgrade_days() As Integer
        On Error GoTo L1
        Dim t As String
        Dim ee As String
        Dim mkey As String
        Dim wfile As String, filehash As String, filed As Boolean

        ee = "" : filehash = ""
        filed = False
        t = ""
        wfile = wintempdir & "qzf57.tmp"
        mkey = Get_Setting(REGISTER, "masterhash", "", False, False)
        filehash = read_file(wfile, 0, False, True, False, True, True, "")
        If Not check_trial_key(mkey, 1) Then mkey = "" : filed = True
        If Not check_trial_key(filehash, 1) Then filehash = "" : filed = True
        If mkey <> "" Then t = mkey
        If filehash <> "" And t = "" Then t = filehash
        If t = "" And filed Then
            Return 100
        End If
        ' With no stored key, a new one is generated from today's six-digit day number.
        If t = "" Then

            ee = VB6Format(Today.ToOADate, "000000")
            t = gen_key_date(ee, 1)
        End If

        ' The key is written to the temp file whenever the file held no valid key, so a registry
        ' key is copied there too.
        If filehash = "" Then
            save_file(wfile, t, False, True, False, False, False, False)
            SetFileSystem(wfile)
        End If


        ' Rebuilds the six-digit day number from three two-character slices of the key. The key
        ' must then regenerate the same value, or the result falls back to 100.
        ee = Mid(t, 8, 2) & Mid(t, 15, 2) & Mid(t, 1, 2)
        If t <> gen_key_date(ee, 1) Then GoTo L1
        If CDbl(ee) < 38899 Then ee = 38899

        ' Today's day number minus the stored one, plus one. For example, a key generated today
        ' gives 1.
        get_upgrade_days = Val(VB6Format(Today.ToOADate, "000000")) - Val(ee) + 1
        If get_upgrade_days < 1 Then get_upgrade_days = 1
        Exit Function
L1:
        get_upgrade_days = 100
    End Function
End Module
