' Collects database helper routines: reading foreign keys from a system catalog query, deciding
' whether a column type is numeric, reading the current schema, building CREATE TABLE or VIEW text
' from cached column info, switching transaction mode, and reformatting SQL text. The query-driven
' routines share module-level state. They call disp_colinfo_array_new with the SQL text and then
' read the rows from query_results, bounded by query_results_rows and query_results_cols.
' get_FK_system must also load sql_parms_value before the query text is built, because those
' values are substituted into it.
Imports AQT.AQTUtils
Imports AQT.modcolsel
Imports System.Data.Odbc
Imports AQT.ModString
Imports AQT.AQTUtils.CasingOrder

Partial Module Module1

    ''' <summary>
    ''' Builds one fkobj per row of system query qno and passes each, with its update and delete
    ''' rules, to get_fk_addone. With querytype "D" the given table is the parent and the rows name
    ''' the child tables. With any other value the given table is the child and the rows name the
    ''' parents.
    ''' </summary>
    Public Sub get_FK_system(ByRef db As AQTDatabase,
                                   ByRef j As Short,
                                   ByRef creator As String,
                                   ByRef Tname As String,
                                   ByRef querytype As String,
                                   ByRef qno As Short)
        On Error GoTo err_

        Dim sqlstring1 As String = ""
        Dim i As Short = 0
        Dim fkval As fkobj
        Dim upd_rule, del_rule As String
        del_rule = ""
        Dim pos As Short

        Const thisproc As String = "get_FK_system"
        If dbug Then mod_trace(thisproc, get_dbname(db), creator, Tname, querytype, qno)
        sql_parms_value(1) = creator
        sql_parms_value(2) = Tname

        sqlstring1 = Get_System_Query_Text(db, qno)
        If db.aqt_type = "H" Then
            sqlstring1 = amend_sqlmx_system_query(db, sqlstring1)
        End If
        ' Values are written inline unless both the global option and the database group allow
        ' parameter markers.
        If (Not opt.useparms(db) Or Not db.db_group.useparms) Then
            sqlstring1 = replace_parms(sqlstring1, sql_parms_value, pos)
        End If

        disp_colinfo_array_new(db, sqlstring1)
        ' A query returning zero rows adds no keys.
        For i = 1 To query_results_rows
            fkval = New fkobj
            fkval.pk_dbname = ""
            fkval.fk_dbname = ""

            ' The rule columns swap with direction: for "D", column 4 is the update rule and
            ' column 5 the delete rule; otherwise column 4 is the delete rule and column 5 the
            ' update rule.
            If querytype = "D" Then
                fkval.pk_schema = creator
                fkval.pk_tabname = Tname
                fkval.fk_schema = query_results(i, 1)
                fkval.fk_tabname = query_results(i, 2)
                upd_rule = query_results(i, 4)
                del_rule = query_results(i, 5)
            Else
                fkval.fk_schema = creator
                fkval.fk_tabname = Tname
                fkval.pk_schema = query_results(i, 1)
                fkval.pk_tabname = query_results(i, 2)
                del_rule = query_results(i, 4)
                upd_rule = query_results(i, 5)
            End If
            ' Only some catalog queries return columns 6 and 7, so the rule text is stored on the
            ' object only when those columns exist.
            If query_results_cols >= 6 Then
                fkval.del_rule = query_results(i, 6)
            End If
            If query_results_cols >= 7 Then
                fkval.upd_rule = query_results(i, 7)
            End If
            fkval.f_kname = query_results(i, 3)
            fkval.pk_fullname = get_tabname(db, fkval.pk_schema, fkval.pk_tabname)
            fkval.fk_fullname = get_tabname(db, fkval.fk_schema, fkval.fk_tabname)
            get_fk_addone(db, fkval, upd_rule, del_rule)
        Next i

        Exit Sub
' The error is reported and not raised again, so keys already passed to get_fk_addone stay added.
err_:
        err_msg_simple(thisproc, Err.Description)
    End Sub


    ''' <summary>
    ''' When the type is in the driver's type list, it counts as numeric if its literals need no
    ''' prefix or only "$". Otherwise the upper-cased name is matched: "decimal(10,2)" starts with
    ''' "DECI" and is numeric, "VARCHAR" is not, and INTEGER and SMALLINT match through "INT".
    ''' </summary>
    Public Function is_coltype_numeric(db As AQTDatabase, ByRef coltype As String) As Boolean

        'determine if this coltype is in range of number types
        Dim usetype As ODBC_ColType

        usetype = get_column_typeno(db.db_group, coltype)
        If usetype Is Nothing Then
            'NOTE="LONG" is a type for Oracle and Adabas.
            Dim str1 As String = coltype.ToUpper()
            Dim bname As String
            bname = Left(str1, 4)
            is_coltype_numeric = _
                InStr(str1, "INT") > 0 Or bname = "NUMB" Or bname = "DOUB" Or bname = "NUME" _
                Or bname = "CURR" Or bname = "DECI" Or bname = "COUN" Or bname = "MONE" _
                Or bname = "REAL" Or bname = "FLOA" Or (db.aqt_type <> "O" And str1 = "LONG")
        Else
            is_coltype_numeric = (usetype.literal_prefix = "" Or _
                usetype.literal_prefix = "$")
        End If

    End Function

    Public Sub get_options_export_unused(ByVal export_options As Object)

    End Sub

    Public Sub unsued_get_options_lobs()

    End Sub

    ''' <summary>
    ''' Only aqt_type "D" and "3" are queried; every other type returns "".
    ''' </summary>
    Public Function get_schema(ByRef db As AQTDatabase) As String
        Dim schema As String = ""
        Dim sqlstring As String
        Select Case db.aqt_type
            Case "D"
                sqlstring = "values current schema, user"
            Case "3"
                sqlstring = "select current schema, user from sysibm.sysdummy"
            Case Else
                Return schema
        End Select
        disp_colinfo_array_new(db, sqlstring)
        ' The schema is returned only when it differs from the user. For a session whose schema
        ' equals its user name, the result is "".
        If query_results_rows > 0 AndAlso query_results(1, 1) <> query_results(1, 2) Then schema = query_results(1, 1)
        Return schema
    End Function


    ''' <summary>
    ''' The result is "" when slotno is 0 or the table has no cached columns, even though the header
    ''' was already built. tabtype is joined directly to tabname, so any separator has to be inside
    ''' tabtype.
    ''' </summary>
    Public Function gen_tab_ddl(ByRef source_db As AQTDatabase, ByRef target_db As AQTDatabase, ByRef slotno As Short,
                                ByRef tabname As String, ByRef tabtype As String, ByRef tabcomm As String, ByRef typenative As Boolean) As String

        'typenative =True if types get generated db native, False if get generated 
        ' to make db types into common types, ie. generate char instead of nchar.
        ' Currently used for data transfers in Export/Import, to ensure Unicode materializes.
        On Error GoTo err_
        Dim outp As String
        If dbug Then mod_trace("gen_tab_ddl", get_dbname(target_db), tabname, tabtype)
        outp = New String("-"c, 60) & vbCrLf
        outp = outp & "-- DDL statements for " & LCase(tabtype) & tabname & vbCrLf
        outp = outp & New String("-"c, 60) & vbCrLf

        outp = outp & "--Drop " & tabtype & tabname & ";" & vbCrLf
        outp = outp & "Create " & tabtype & tabname & "(" & vbCrLf
        gen_tab_ddl = ""
        If slotno = 0 Then Exit Function
        If tabinfo(slotno).cols.Count = 0 Then Exit Function
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Dim cj As Integer
        cj = 0

        Dim col As column_type
        Dim s1 As String
        Dim ct As String
        Dim pos As Integer

        For Each col In tabinfo(slotno).cols
            cj = cj + 1
            s1 = format_col_name(target_db, col.Name, True)
            ' The Mid statement overwrites characters without changing the string's length, so the
            ' 200 blanks give room for the type, default and NOT NULL text. Anything past that
            ' padding is cut off.
            s1 = s1 & New String(" "c, 200)
            ' View columns get only their names.
            If Left(tabtype, 1) = "V" Then
            Else
                ' Each part starts at least two characters after the text already written, with
                ' minimum starting columns of SQL_MAX_CURSOR_NAME_LEN for the type, 51 for the
                ' default and 61 for NOT NULL.
                pos = maxl(Len(Trim(s1)) + 2, SQL_MAX_CURSOR_NAME_LEN)
                ct = col.type

                ct = convert_coltype(source_db.db_group, target_db.db_group, ct)
                ' For these target types, a non-empty col.Desc replaces the converted type unless
                ' native types were requested.
                If (target_db.aqt_type = "E" Or target_db.aqt_type = "M" _
                    Or target_db.aqt_type = "S" Or target_db.aqt_type = "Q" _
                    Or target_db.aqt_type = "SQ") And Not typenative Then
                    If col.Desc <> "" Then
                        ct = col.Desc
                    End If
                End If

                Mid(s1, pos) = format_col_type_new(target_db, ct, col.len_Renamed, col.dscale)
                pos = maxl(Len(Trim(s1)) + 2, 51)
                ' A default is written only when the dialog's checkbox is ticked, the default is
                ' non-blank and the target does not use ODBC.
                If dbaddl.chkdef.CheckState = System.Windows.Forms.CheckState.Checked And Trim(col.default_Renamed) <> "" And Not target_db.useodbc Then
                    Mid(s1, pos) = "Default " & col.default_Renamed
                End If
                pos = maxl(Len(Trim(s1)) + 2, 61)
                If col.nulls = "N" Then
                    Mid(s1, pos) = "NOT NULL"
                End If
            End If
            ' The last column closes the parenthesis; every earlier column ends with a comma.
            If cj = tabinfo(slotno).cols.Count Then
                outp = outp & Trim(s1) & ")" & vbCrLf
            Else
                outp = outp & Trim(s1) & "," & vbCrLf
            End If
        Next

        ' View text ends at AS with no query after it, while table text ends with a semicolon.
        If Left(tabtype, 1) = "V" Then
            outp = outp & " AS " & vbCrLf
        Else
            outp = outp & ";" & vbCrLf
        End If
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        gen_tab_ddl = outp
        Exit Function
' On error the function returns what was last assigned to it, which is "" once the header lines
' are past, and the wait cursor is cleared.
err_:
        err_msg_simple("gen_tab_dll", Err.Description)
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Function

    ''' <summary>
    ''' opt_ 0 starts transaction mode, 1 commits and 2 rolls back. A non-empty string from
    ''' db_trans, db_commit or db_rollback means failure, and its text is shown from errmsg. After a
    ''' commit or rollback, transaction mode is turned off again when autocommit is set for db.
    ''' </summary>
    Public Sub do_trans(ByRef db As AQTDatabase, ByRef opt_ As Short)
        On Error GoTo err_
        Select Case opt_
            Case 0
                If Len(db_trans(db, True)) > 0 Then
                    MsgBox(errmsg)
                Else
                    MsgBox("System put into Transaction mode." & vbCr & _
                           "Changes will not be committed until Commit or Rollback is selected.")
                End If
            Case 1
                If Len(db_commit(db)) > 0 Then
                    MsgBox(errmsg)
                Else
                    If opt.autocommit(db) Then
                        If Len(db_trans(db, False)) > 0 Then
                            MsgBox(errmsg)
                            Exit Sub
                        End If
                    End If
                End If
            Case 2
                If Len(db_rollback(db)) > 0 Then
                    MsgBox(errmsg)

                End If
                ' This runs even when the rollback failed.
                If opt.autocommit(db) Then
                    If Len(db_trans(db, False)) > 0 Then
                        MsgBox(errmsg)
                        Exit Sub
                    End If
                End If
        End Select

        Exit Sub
err_:
        err_msg_simple("Transaction error", Err.Description, Str(opt_))
    End Sub

    ''' <summary>
    ''' Breaks a line before each case-insensitive match of fstring when is_ctl_char holds for the
    ''' character after it and the one before it. The text before the match is cut at findnb's
    ''' result, and CRLF plus indentchars blanks are inserted.
    ''' </summary>
    Public Function format_sql_one(ByRef s As String, ByRef fstring As String, ByRef indentchars As Short) As String
        Dim pos1 As Integer
        Dim s1 As String
        Dim s2 As String
        Dim nosp As String
        s1 = s
        nosp = ""
        If indentchars > 0 Then
            nosp = Space(indentchars)
        End If

        pos1 = findstring(UCase(s1), 1, outlen, UCase(fstring))
        While pos1 > 0
            s2 = Mid(s1, pos1 + Len(fstring), 1)
            If is_ctl_char(s2) Then
                If pos1 > 1 Then
                    s2 = Mid(s1, pos1 - 1, 1)
                    If is_ctl_char(s2) Then
                        s1 = Left(s1, findnb(s1, pos1 - 1, -1, True)) & vbCrLf & _
                        nosp & Mid(s1, pos1)
                    End If
                End If
            End If
            s2 = UCase(s1)
            ' The search resumes indentchars+3 characters past the old match, which skips the
            ' keyword just moved. For example, with indent 2 and a match at 10 and no blanks cut,
            ' the keyword moves to 14 and the search resumes at 15.
            pos1 = findstring(s2, pos1 + indentchars + 3, outlen, UCase(fstring))
        End While
        format_sql_one = s1
    End Function

    ''' <summary>
    ''' Dispatches on the first word to the SELECT, INSERT or CREATE VIEW formatter. Any other
    ''' statement gets msg set and s returned unformatted.
    ''' </summary>
    Public Function format_sql(ByRef db As AQTDatabase,
                               ByRef s As String,
                               ByRef msg As String,
                               Optional ByVal rewrite As Boolean = False,
                               Optional showallcols As Boolean = False) As String
        On Error GoTo err_
        Dim retv As Integer
        Dim wds, s2, pre_ As String
        Dim found_brackets As Boolean
        msg = ""
        ' Non-breaking spaces, Chr(160), become ordinary spaces so that splitting on " " finds the
        ' words.
        s = Replace(s, Chr(160), " ", , , CompareMethod.Binary)
        s2 = clean_text3(s)
        format_sql = s
        If s = "" Then
            Exit Function
        End If

        pre_ = ""
        s2 = Trim(s2)
        ' For "(select a from t) x", the text inside the brackets is formatted and " x" is kept in
        ' pre_ to be re-attached after the closing bracket.
        If Left(s2, 1) = "(" Then 'if Select is bracketed, take brackets off before parsing
            retv = findstring(s2, 2, outlen, ")", True)
            If retv > 0 Then
                found_brackets = True
                pre_ = Mid(s2, retv + 1)
                s2 = Mid(s2, 2, retv - 2).Trim()
            End If
        End If

        wds = ""

        split_two(s2, " ", wds, s)
        splitup_line_simple(s2, " ", 4, words, True, True, True)

        wds = words(1)
        Select Case LCase(wds)
            Case AQT_SELECT
                format_sql = format_sql_select(db, s2, , rewrite, showallcols)
            Case "insert"
                format_sql = format_sql_insert(db, s2)
            ' CREATE OR REPLACE VIEW is detected by moving words(4) into words(2).
            Case "create", "replace"
                ' can be CREATE OR REPLACE VIEW, so check for 'replace'
                If LCase(words(2)) = "or" And LCase(words(3)) = "replace" Then
                    words(2) = words(4)
                End If
                Select Case LCase(words(2))
                    Case "view"
                        format_sql = format_sql_view(db, s2)
                    Case Else
                        format_sql = s
                        msg = "SQL not formatted, as not a SELECT, INSERT or CREATE VIEW statement"
                        Return format_sql
                End Select
            Case Else
                format_sql = s
                msg = "SQL not formatted, as not a SELECT, INSERT or CREATE VIEW statement"
                Return format_sql
        End Select
        If found_brackets Then
            Return "(" & format_sql & ")" & pre_
        End If
        Return format_sql

err_:
        err_msg_simple("format_sql", Err.Description)
    End Function

    ''' <summary>
    ''' Compares the first 9 characters with AQTFILE and returns the text from character 10 on, or
    ''' "" when there is no match.
    ''' </summary>
    Public Function get_aqtfile(ByRef s As String) As String

        If Left(s, 9) = AQTFILE Then
            get_aqtfile = Mid(s, 10)
        Else
            get_aqtfile = ""
        End If
    End Function


    ''' <summary>
    ''' Returns the description of the first data source whose name matches dbs, ignoring case. The
    ''' result is "" when nothing matches or when reading the sources throws.
    ''' </summary>
    Public Function get_driver_for_dbs(ByRef dbs As String) As String
        Dim dbsrc As aqtdbinterface.aqtdb_DataSource
        Dim dbsources As Collection
        get_driver_for_dbs = ""
        Try
            dbsources = dbenv.GetDataSources()
            For Each dbsrc In dbsources
                If StrComp(dbsrc.DataSourceName, dbs, CompareMethod.Text) = 0 Then
                    get_driver_for_dbs = dbsrc.DataSourceDesc
                    Exit Function
                End If
            Next
        Catch e As Exception
        End Try
    End Function


End Module
