Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports Xceed.Grid
Imports Xceed.Grid.Viewers
Imports Xceed.Grid.Editors
Imports Xceed
Imports Xceed.Editors
Imports Xceed.Utils
Imports System.Data.OleDb
Imports Xceed.Grid.Reporting
Imports Xceed.Chart.Standard


Partial Module Module1

#Region "Global Variables"

#End Region

#Region "api"

#End Region

#Region "Format Column Name Types"

    Function format_col_name(ByRef db As AQTDatabase, ByRef cname As String, Optional ByRef dontworryaboutcase As Boolean = False, Optional ByRef always_use_quotes As Boolean = False) As String
        Dim tcname, dqleft, dqright, firstchar, lastchar As String
        Dim i As Short, word As String

        tcname = cname
        format_col_name = cname
        If cname = "" Then Exit Function
        If db Is Nothing Or always_use_quotes Then
            dqleft = """"
            dqright = """"
        Else
            dqleft = db.dbms_char_left
            dqright = db.dbms_char_right
        End If
        firstchar = Left$(cname, 1)
        lastchar = Right$(cname, 1)
        ' A name already quoted with plain double quotes or this database's quote characters is
        ' returned unchanged.
        If (firstchar = """" Or firstchar = dqleft) And (lastchar = """" Or lastchar = dqright) Then
            Exit Function
        End If

        ' This check comes before the no-quoting check, so a name starting with a digit is quoted
        ' even when the database's quote character is a space.
        If IsNumeric(firstchar) Then GoTo iexit   ' cant start with a number
        If dqleft = " " Then Exit Function   'So users with no quoting string always get no quoting.
        If opt.quotenames(db) = True Then GoTo iexit
        If InStr(cname, " ") > 0 Then GoTo iexit    'Always have to quote names with spaces
        If firstchar = "@" Then GoTo iexit
        For i = 1 To Len(invalid_chars)
            If InStr(cname, Mid(invalid_chars, i, 1)) > 0 Then GoTo iexit
        Next i
        If db Is Nothing Then Exit Function
        ' A "#" forces quoting except for database type "E".
        If InStr(cname, "#") > 0 And db.aqt_type <> "E" Then GoTo iexit   'Excel column #1
        If Not dontworryaboutcase Then
            ' casenames 1 quotes any name that is not all uppercase. casenames 2 quotes any name
            ' that is not all lowercase.
            If db.casenames = clsDBG.cDB_USERCASE.csUP And StrComp(UCase$(cname), cname) <> 0 Then GoTo iexit  'All uppercase.
            If db.casenames = clsDBG.cDB_USERCASE.csLOW And StrComp(LCase$(cname), cname) <> 0 Then GoTo iexit
        End If
        For Each word In db.db_group.keywords
            If StrComp(cname, word, CompareMethod.Text) = 0 Then GoTo iexit
        Next
        ' keywords2 is searched as ",name,", so every entry needs a comma on both sides, including
        ' the first and the last.
        If InStr(db.db_group.keywords2, "," & cname & ",", CompareMethod.Text) > 0 Then GoTo iexit
        'LOOK FOR UNICODE CHARS
        If opt.unicode_cols.value Then
            If modunicode.is_unicode(cname, 100) Then GoTo iexit
        End If

        'SHOULD BE NO UNICODE CHARACTERS IN THE NAME.

        Exit Function

iexit:
        ' A space as the quote character falls back to double quotes.
        If dqleft = " " Then
            tcname = """" & cname & """"
        Else
            tcname = dqleft & cname & dqright
        End If

        format_col_name = tcname
    End Function


    Function format_col_name_add_function(db As AQTDatabase, colname As String, coltype As String) As String
        Dim coltypef = UCase(Left(coltype, 6))
        Dim s As String, newcc As String

        s = colname
        If db.aqt_type = "O" Then
            If Left(coltypef, 6) = "TIMEST" Then
                'This for Oracle only.
                newcc = db.dformat + " " + db.tformat
                newcc = Replace(newcc, "mmm", "mon", 1, -1, CompareMethod.Text)
                ' Order matters: "mmm" becomes "mon" first so a month name is not turned into
                ' minutes, then lowercase "nn"/"mm" become minutes "mi", and only then uppercase
                ' "MM" becomes month "mm".
                newcc = Replace(newcc, "nn", "mi", 1, -1, CompareMethod.Binary)
                newcc = Replace(newcc, "mm", "mi", 1, -1, CompareMethod.Binary)
                newcc = Replace(newcc, "MM", "mm", 1, -1, CompareMethod.Binary)
                ' Matches "hh" in either case, so "dd-MMM-yyyy" plus "hh:nn:ss" gives "dd-mon-yyyy
                ' hh24:mi:ss.ff".
                newcc = Replace(newcc, "hh", "hh24", 1, -1, CompareMethod.Text)
                newcc = newcc & ".ff"
                s = "TO_CHAR(" + colname + ",'" + newcc + "')"
            ElseIf Left(coltypef, 6) = "INTERV" Then
                s = "TO_CHAR(" + colname + ")"
            End If
        End If

        format_col_name_add_function = s

    End Function

    Function format_col_type(coltype As String, ByRef clen As Integer, ByRef cdeci As Short) As String

        Dim tcoltype As String
        Dim otype As String
        Dim firstparen As Short

        tcoltype = ""
        If coltype = "" Then Return tcoltype
        coltype = UCase$(coltype)
        otype = Left$(coltype, 4)
        ' "BIT" has three letters and is compared with the first four, so it matches only the
        ' exact type BIT. TEXT and NTEXT keep no length only when clen is 0.
        If Left$(coltype, 3) = "INT" Or
            Left$(coltype, 6) = "SMALLI" Or
            Left$(coltype, 4) = "BIGI" Or
            Left$(coltype, 6) = "TINYIN" Or
            otype = AQT_DATE Or
            otype = AQT_TIME Or
            otype = "LONG" Or
            otype = "DOUB" Or
            otype = "IMAG" Or
            ((otype = "TEXT" Or otype = "NTEX") And clen = 0) Or
            otype = "BIT" Or
            otype = "MONE" Or
            otype = "BOOL" Or
            otype = "FLOA" Then
            tcoltype = coltype
        ElseIf Left$(coltype, 3) = "DEC" Or
            Left$(coltype, 3) = "NUM" Or
            Left$(coltype, 3) = "CUR" Then
            ' A zero length leaves the type bare. For example, DECIMAL with 10 and 2 gives
            ' "DECIMAL(10,2)", and with 10 and 0 it gives "DECIMAL(10)".
            If clen = 0 Then
                tcoltype = coltype
            Else
                If cdeci = 0 Then
                    tcoltype = coltype & "(" & clen & ")"
                Else
                    tcoltype = coltype & "(" & clen & "," & cdeci & ")"
                End If
            End If
        Else
            'everything else.
            'generally, put the integer at the end, unless there is already
            'a letter in the parentheses

            'char(30)
            'varchar(30)
            'binary(900)
            'varbinary(900)
            'nvarchar(max)
            'varchar(max)
            'real
            'nchar(30)

            'varchar2(30 char)   [Oracle]
            'nvarchar2[Oracle]
            'raw [Oracle, you can't insert]

            firstparen = InStr(coltype, "(")
            If firstparen = 0 Then
                'CAN HAVE NO LENGTH PARAM AT ALL
                Dim str As String
                ' clen -1 means unlimited, so VARCHAR gives "VARCHAR(max)".
                If clen = -1 Then
                    str = "max"
                Else
                    str = clen.ToString
                End If
                tcoltype = coltype & "(" & str & ")"
            Else
                ' The length goes right after the first parenthesis, so "VARCHAR2( CHAR)" with 30
                ' gives "VARCHAR2(30 CHAR)".
                tcoltype = Left$(coltype, firstparen) & clen & Mid$(coltype, firstparen + 1)
            End If
        End If

        format_col_type = tcoltype

    End Function

    Function format_parm_type(ByRef ptype As Short) As String

        Select Case ptype
            Case 0 : format_parm_type = "UNKNOWN"
            Case 1 : format_parm_type = AQT_IN
            Case 2 : format_parm_type = "INOUT"
            Case 3 : format_parm_type = "RESULT"
            Case 4 : format_parm_type = "OUT"
            Case 5 : format_parm_type = "RC"
            Case Else
                ' Codes outside 0 to 5 are shown with their number rather than failing.
                format_parm_type = "? (" & ptype & ")"
        End Select
    End Function

#End Region

    Sub set_oracle_nls(ByRef date_format As String, ByRef db As AQTDatabase)

        Dim sqlc As String
        Dim otd As String, rc As String

        ' The format is stored on db and its dbobj even if the ALTER SESSION below fails.
        db.dformat = date_format

        If Not db.dbobj Is Nothing Then
            db.dbobj.format_dateformat = date_format
        End If

        otd = Replace(date_format, "mmm", "mon", 1, -1, CompareMethod.Text)
        otd = Replace(otd, "MM", "mm", 1, -1, CompareMethod.Binary)

        ' Single quotes are doubled so the format fits inside the SQL string literal.
        sqlc = "alter session set nls_date_format = '" & Replace(otd, "'", "''") & "'"

        rc = Database.SQLExecD(db, sqlc, False, "", True, True, Nothing, 0, Nothing)
        If rc <> "" Then
            err_msg("Warning: cannot set Oracle NLS_DATE_FORMAT to " & otd)
        End If

        ' The timestamp format is fixed and does not depend on date_format.
        otd = "yyyy-mm-dd hh24:mi:ss.ff"
        sqlc = "alter session set nls_timestamp_format = '" & otd & "'"

        rc = Database.SQLExecD(db, sqlc, False, "", True, True, Nothing, 0, Nothing)


    End Sub


    Sub set_informix_dateformat(ByRef date_format As String, ByRef db As AQTDatabase)
    End Sub

#Region "SPLIT SQL UNION & MULT 7/2007"

    Sub splitsql_union(sql As String, db As AQTDatabase, qball As aqtQBall, Qopt As QOptions, Optional in_unionclause As String = "", Optional is_sublevel As Boolean = False, Optional in_lbrak As Short = 0, Optional in_rbrak As Short = 0)

        'sql is a statement such as SELECT a,b,c FROM hello UNION SELECT a1,b2,c3 FROM hello2
        'This function breaks down that statement, bascially on unions, and stores
        'each part into a new object in the Query Builder's qbcol variable.
        '
        'Obvioulsy, this will grow to accomodate more SQL power.
        'It may have to become recursive.
        'It will also need to strip out the stuff between quotes so I
        'don't search for a UNION word between brackets, which would be a
        'variable named [this.is.a.union]

        'This procedure is only called in a certain state of accomplishment
        'in the QB.
        'When it breaks the strings down, it must still try to recognizd the column
        'names.  This procedure calls the normal SQL2qb code but in its subLEVEL 1 version.

        Dim rb As Integer, sql2qb As String, restsql As String
        Dim unionverb As String, unionclause As String, foundverb As String

        Dim call_level As Short = 0

        Try

            sql2qb = ModString.remove_comments(sql, True)
            Dim lbrak As Short, rbrak As Short
            Dim comds As String
            comds = ModString.get_start_commands(sql)
            ' With start commands present, remove_comments is called again with False in place of
            ' True.
            If comds <> "" Then
                'ONLY IN WITH, no call has a WITH in 2nd part(0).
                sql2qb = ModString.remove_comments(sql, False)
            End If

            sql2qb = Replace(sql2qb, vbCr, " ")
            sql2qb = Replace(sql2qb, Chr(9), " ")
            ' Line breaks and tabs become spaces so a union verb split across lines is still
            ' found.
            sql2qb = Trim(Replace(sql2qb, vbLf, " "))

            rb = 1
            unionverb = in_unionclause
            If unionverb = "" Then unionverb = "union"

            ' rb starts at 1 so the loop runs at least once. It stops after the part that has no
            ' union verb after it.
            Do While rb <> 0

                call_level = call_level + 1

                foundverb = ""
                rb = ModString.findstring_mult(sql2qb, db.db_group.unionverbs, foundverb)
                If rb > 0 Then
                    'A union was found.  Find out what everything on the left was.

                    unionclause = Left$(sql2qb, rb - 1).Trim
                    restsql = Mid$(sql2qb, rb).Trim
                Else
                    unionclause = sql2qb
                    restsql = ""    'No other union struff.
                End If

                If restsql <> "" Then
                    restsql = Mid$(restsql, Len(foundverb) + 1).Trim
                    If restsql.StartsWith("all ", StringComparison.CurrentCultureIgnoreCase) Then
                        foundverb = foundverb & " all"
                        ' Skips the four characters "all " so that "union all" is kept as one
                        ' verb.
                        restsql = Mid$(restsql, 5).Trim
                    End If
                End If

                lbrak = 0
                rbrak = 0
                If is_sublevel Then
                    'ONLY START filling this in when at level one.
                    If call_level = 1 Then lbrak = in_lbrak + 1
                    If restsql = "" Then rbrak = in_rbrak + 1
                End If

                If unionclause.StartsWith("(") And unionclause.EndsWith(")") Then
                    'Multiple unions.
                    'must strip off parens
                    unionclause = Mid$(unionclause, 2, Len(unionclause) - 2)

                    ' The outer parentheses were stripped above. The bracket counts go to the
                    ' recursive call so the nesting can be rebuilt.
                    splitsql_union(unionclause, db, qball, Qopt, unionverb, True, lbrak, rbrak)

                Else
                    'ONLY ON FIRST.
                    qball.AddQB(db, unionclause, Qopt, unionverb, lbrak, rbrak, comds)
                    ' Start commands such as a WITH clause are passed only with the first part.
                    comds = ""  'should only add it to the first.
                End If

                ' The verb just found belongs to the next part, so each part is stored with the
                ' verb that came before it. The first part uses in_unionclause, or "union" when
                ' that is empty.
                unionverb = foundverb
                sql2qb = restsql
            Loop
        Catch ex As Exception
            err_msg("Error splitting SQL on union: " & ex.Message)
        End Try
    End Sub


#End Region


End Module
