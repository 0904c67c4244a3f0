' Parses table references out of SQL text, turns values into SQL literal text for the connected
' database, and provides small debug-trace, audit and view-text helpers. sql_interpet_table_name
' splits a reference into server, database, creator, table and correlation parts, then builds an
' unquoted and a quoted full name through get_tabname. format_literal chooses a literal form from
' a numeric type code, format_literal_string from a type-name string, and
' format_literal_string_new from the literal prefix registered for the type in the group's ODBC
' column types; most quoting is left to quote_string. Many branches depend on db.aqt_type, and
' several paths read db members without first checking that db is set. Trace routines write to
' dbugfile only while dbug is true, and the audit routines write through the shared audit object.
Partial Module Module1
#Region "Constants"

#Region "Options"
#End Region

#End Region

#Region "SQL Parsing"

    Public Sub sql_interpet_table_name(ByRef db As AQTDatabase, ByRef tabstring As String, ByRef servername As String, _
    ByRef dname As String, ByRef correl As String, ByRef creator As String, _
    ByRef Tname As String, ByRef quoted As Boolean, ByRef fullname As String, ByRef quotedname As String)

        Dim pos As Integer
        Dim lchar As String

        Dim cleft As String
        Dim cright As String
        Dim quoted_creator As Boolean
        Dim quoted_tname As Boolean

        ' Only these outputs are reset here; correl and Tname keep the caller's values until a
        ' branch assigns them, so a bare name with no alias leaves correl as passed in.
        servername = ""
        dname = ""
        creator = ""
        quoted = False


        ' With no database the double quote serves as both identifier delimiters, so quoting
        ' checks later on still work.
        If db Is Nothing Then
            cleft = Chr(34)
            cright = Chr(34)
        Else
            cleft = db.dbms_char_left
            cright = db.dbms_char_right
        End If

        If Not (db Is Nothing) Then
            ' For type "I", a prefix before ":" is taken as the database name and removed before
            ' the rest of the parsing.
            If db.aqt_type = "I" Then
                pos = findstring(tabstring, 1, outlen, ":", False, "", False, "", False, False, False)
                If pos > 0 Then
                    dname = Left(tabstring, pos - 1)
                    tabstring = Mid(tabstring, pos + 1)
                End If
            End If
        End If
        'this handles a creator.tabname.columnname format
        'field reference e.g. tabname.colname, sometimes omitted
        tabstring = Trim(tabstring)
        ' A parenthesised reference such as "(select ...) as x" keeps only the text inside the
        ' last closing bracket, and any text after that bracket becomes the correlation name with
        ' a leading "as " dropped. Without a closing bracket only the opening one is removed.
        If Left(tabstring, 1) = "(" Then
            pos = InStrRev(tabstring, ")")
            If pos > 0 Then
                correl = Trim(Mid(tabstring, pos + 1))
                If StrComp(Left(correl, 3), "as ", CompareMethod.Text) = 0 Then
                    correl = Trim(Mid(correl, 4))
                End If
                'remove the bracket and lose anything after it
                tabstring = Mid(tabstring, 2, pos - 2)
            Else
                tabstring = Mid(tabstring, 2, Len(tabstring) - 1)
            End If
            tabstring = Trim(tabstring)
        End If

        tabstring = remove_enclosing_brackets(tabstring)
        ' Both sides are compared in lower case, so a derived table is recognised whatever the
        ' case of its leading keyword; it is given the placeholder name "(expression)" and no name
        ' parts.
        If tabstring.ToLower().StartsWith(AQT_SELECT) Or tabstring.ToLower().StartsWith(AQT_WITH) Then
            Tname = "(expression)"
            fullname = Tname
            quotedname = "(" & Replace(tabstring, vbCrLf, "") & ")"

            correl = unformat_col_name(db, Trim(correl))
        Else

            ' The dotted prefixes are shifted one slot at a time. For "s.d.c.t x" the first split
            ' gives creator "s"; a second separator moves "s" to dname and "d" to creator; a third
            ' moves them on again, ending with servername "s", dname "d", creator "c" and the
            ' remaining text "t x".
            pos = findstring(tabstring, 1, outlen, ".", False, "", False, "", True, False, False)
            If pos > 0 Then
                creator = Left(tabstring, pos - 1).Trim
                tabstring = Mid(tabstring, pos + 1).Trim
                pos = instr_name(db, tabstring)
                If pos > 0 Then
                    dname = creator
                    creator = Left(tabstring, pos - 1)
                    tabstring = Mid(tabstring, pos + 1)
                    pos = instr_name(db, tabstring)
                    If pos > 0 Then
                        servername = dname
                        dname = creator
                        creator = Left(tabstring, pos - 1)
                        tabstring = Mid(tabstring, pos + 1)
                    End If
                End If
            End If

            ' The " AS " search runs on an upper-case copy, but the positions are applied to the
            ' original text, so the alias keeps its own case.
            lchar = UCase(tabstring)
            pos = findstring(lchar, 1, outlen, " AS ", False, "", False, "", False, False, False)
            If pos > 0 Then
                Tname = Trim(Left(tabstring, pos - 1))
                correl = Trim(Mid(tabstring, pos + 4))
            Else
                tabstring = Trim(tabstring)
                ' Chooses the character that ends the table name: the database's right delimiter
                ' when the name starts with its left one, a double quote when it starts with one,
                ' and otherwise a space. The search starts at position 2 so that an opening quote
                ' is not taken as the end.
                Select Case Left(tabstring, 1)
                    Case cleft
                        cright = cright
                    Case Chr(34)
                        cright = Chr(34)
                    Case Else
                        cright = " "
                End Select
                pos = findstring(tabstring, 2, outlen, cright, False, "", False, "", False, False, False)
                If pos > 0 Then
                    ' A quoted name keeps its closing delimiter, so "\"My Tab\" t" yields the name
                    ' "\"My Tab\"" and the correlation " t"; an unquoted name stops before the
                    ' space. With no terminator the whole text becomes the name.
                    If cright = " " Then
                        Tname = Left(tabstring, pos - 1)
                    Else
                        Tname = Left(tabstring, pos)
                    End If
                    correl = Mid(tabstring, pos + 1)
                Else
                    Tname = tabstring
                End If
            End If

            ' The quoting flags must be read before unformat_col_name is applied, because the
            ' case-folding step below uses them to leave quoted creator and table names as
            ' written.
            quoted_creator = Left(creator, 1) = cleft Or Left(creator, 1) = Chr(34)
            creator = unformat_col_name(db, Trim(creator))
            Tname = Trim(Tname)
            quoted_tname = (Left(Tname, 1) = cleft) Or (Left(Tname, 1) = Chr(34))
            Tname = unformat_col_name(db, Trim(Tname))
            dname = Trim(dname)

            If Not db Is Nothing Then
                Select Case db.casenames
                    Case clsDBG.cDB_USERCASE.csUP
                        If Not quoted_creator Then creator = AQTUcase(creator, True)
                        If Not (quoted_tname) Then Tname = AQTUcase(Tname, True)
                        ' The database name is folded whenever it is present, whether or not it
                        ' was quoted.
                        If Len(dname) > 0 Then dname = AQTUcase(dname, True)
                    Case clsDBG.cDB_USERCASE.csLOW
                        If Not quoted_creator Then creator = AQTLcase(creator, True)
                        If Not (quoted_tname) Then Tname = AQTLcase(Tname, True)
                        If Len(dname) > 0 Then dname = AQTLcase(dname, True)
                End Select
            End If
            correl = unformat_col_name(db, Trim(correl))
            quoted = quoted_creator Or quoted_tname
            ' The two names differ only in the quoting flag passed to get_tabname: fullname is
            ' built unquoted, and quotedname keeps quoting if either the creator or the table was
            ' quoted.
            fullname = get_tabname(db, creator, Tname, False, dname, False, False, servername)
            quotedname = get_tabname(db, creator, Tname, quoted, dname, False, False, servername)
        End If
    End Sub

#Region "Formatting/unformatting literals in SQL"

    ''' <summary>
    ''' Matching is case-insensitive. It returns 1 for AQT_IN, 2 for INOUT, 3 for RESULT, 4 for OUT,
    ''' and 0 for any other text, including an empty string.
    ''' </summary>
    Public Function unformat_parm_type(ByRef ptype As String) As Short
        Select Case UCase(ptype)
            Case AQT_IN : Return 1
            Case "INOUT" : Return 2
            Case "RESULT" : Return 3
            Case "OUT" : Return 4
            Case Else : Return 0
        End Select
    End Function

    Public Function format_literal(ByRef db As AQTDatabase, ByRef val_Renamed As String, _
        ByRef valtype As Short, _
        Optional ByRef fType As Short = 0, _
        Optional ByRef do_to_date As Boolean = False, _
        Optional ByRef nulls_only_check_optnull As Boolean = False, _
        Optional ByVal do_not_add_if_already_there As Boolean = False, _
        Optional ByVal DataType As String = "", Optional ByVal UseColumnFunction As Boolean = False) As String

        Dim ret As String
        Dim nil As Boolean
        Dim aqttype As String
        Dim dival As String
        Dim tt As display_coltype
        ' In this mode only a value equal to a non-empty null display string counts as null, so an
        ' empty value goes on to the type rules instead.
        If nulls_only_check_optnull Then
            dival = opt.null_display(db)
            nil = ((val_Renamed = dival) And (dival <> ""))
        Else
            nil = isnullstring(val_Renamed) Or (val_Renamed Is Nothing)
        End If

        If nil Then
            ret = "Null"
        Else
            If val_Renamed = "(blank)" Then
                ret = "''"
            Else
                ' When a column function is requested, the first insert column type whose name
                ' matches DataType, ignoring case, supplies a template. Its ":" is replaced by the
                ' value, and the result is returned without any type-based formatting.
                If UseColumnFunction And Not db Is Nothing Then
                    For Each tt In db.db_group.insert_coltypes
                        If StrComp(DataType, tt.coltype, CompareMethod.Text) = 0 Then
                            ret = Replace(tt.func, ":", val_Renamed)
                            Return ret
                        End If
                    Next
                End If

                ret = val_Renamed

                aqttype = get_aqt_type(db)
                Select Case valtype
                    ' Codes -6, -5 and 2 through 8 are emitted unquoted, with an empty value
                    ' becoming Null.
                    Case -6, -5, 2 To 8
                        If val_Renamed = "" Then
                            ret = "Null"
                        Else
                            ret = val_Renamed
                        End If
                    Case 9 To 11
                        ' For output parameters the value is left raw. Otherwise an empty value
                        ' becomes Null. Type "O" with do_to_date goes through format_date_todate,
                        ' and types "H" and "MP" get a DATE, TIME or TIMESTAMP keyword before the
                        ' quoted value.
                        If Not fType = CoreParmType.Out Then
                            If Len(val_Renamed) > 0 Then
                                If (do_to_date) And (aqttype = "O") Then
                                    ret = format_date_todate(db, val_Renamed, True)
                                ElseIf (aqttype = "H") Or (aqttype = "MP") Then
                                    dival = quote_string(db, val_Renamed, do_not_add_if_already_there)
                                    Select Case valtype
                                        Case 9 : ret = "DATE " & dival
                                        Case 10 : ret = "TIME " & dival
                                        Case 11 : ret = "TIMESTAMP " & dival
                                    End Select
                                Else
                                    If Not db Is Nothing Then
                                        If do_not_add_if_already_there Then
                                            ' An input that already begins and ends with datechar
                                            ' is returned unchanged when the flag asks for that.
                                            ' Otherwise only values whose first character is a
                                            ' digit are wrapped in datechar, and any other value
                                            ' stays raw.
                                            If val_Renamed.StartsWith(db.datechar) And val_Renamed.EndsWith(db.datechar) Then
                                                Return val_Renamed
                                            End If
                                        End If
                                        If IsNumeric(Left(val_Renamed, 1)) Then ret = db.datechar & val_Renamed & db.datechar
                                    End If

                                End If
                            Else
                                ret = "Null"
                            End If
                        End If
                    Case -4 To -2
                        If Not fType = CoreParmType.Out Then
                            If do_not_add_if_already_there Then
                                If (val_Renamed.StartsWith("'")) And (val_Renamed.EndsWith("'")) Then Return val_Renamed
                            End If
                            ' A value starting with x' is treated as a hex literal that is already
                            ' quoted, so its doubled quotes are collapsed instead of adding new
                            ' ones.
                            If Left(val_Renamed, 2) = "x'" Then
                                ret = Replace(val_Renamed, "''", "'")
                            Else
                                ret = "'" & val_Renamed & "'"
                            End If
                        End If
                        ' For code -3 on type "O" this step overrides the quoting above, and it
                        ' runs for output parameters too. An empty value gives an empty string, a
                        ' 0x prefix is dropped, and any other value is hex-encoded by StringToHex
                        ' before being wrapped in HEXTORAW.
                        If (valtype = -3) And (db.aqt_type = "O") Then
                            If Len(val_Renamed) = 0 Then
                                ret = ""
                            Else
                                If LCase(Left(val_Renamed, 2)) = "0x" Then
                                    dival = Mid(val_Renamed, 3)
                                Else
                                    dival = StringToHex(val_Renamed, 0, False, False)
                                End If
                                ret = "HEXTORAW('" & dival & "')"
                            End If
                        End If

                    Case -7
                        If Not fType = CoreParmType.Out Then
                            If aqttype <> "Z" Then
                                ' Only the first four characters of the trimmed value are checked,
                                ' so "true" and "False" both map, while a value such as "t" passes
                                ' through unchanged. Type "Z" always keeps the original text.
                                Select Case UCase(Left((Trim(val_Renamed)), 4))
                                    Case "TRUE"
                                        ret = "1"
                                    Case "FALS"
                                        ret = "0"
                                    Case Else
                                        ret = val_Renamed
                                End Select
                            End If
                        End If


                    ' Code 93 is formatted even for output parameters, unlike the other quoted
                    ' cases.
                    Case 93
                        If (do_to_date) And (aqttype = "O") Then
                            ret = format_date_totimestamp(db, val_Renamed, True, False)
                        Else
                            ret = quote_string(db, val_Renamed, do_not_add_if_already_there)
                        End If

                    Case Else
                        ' A value already wrapped in the database's binary start and end markers
                        ' is taken to be a literal and kept as it is.
                        If val_Renamed.StartsWith(db.dbobj.format_binstart) And val_Renamed.EndsWith(db.dbobj.format_binend) Then
                            ret = val_Renamed
                        Else
                            If Not fType = CoreParmType.Out Then
                                ret = quote_string(db, val_Renamed, do_not_add_if_already_there)

                            End If
                        End If

                End Select
            End If
        End If

        Return ret

    End Function

    ''' <summary>
    ''' modified trace
    ''' </summary>
    Public Sub mod_trace(ByRef p As String, Optional ByRef p1 As String = "", Optional ByRef p2 As String = "", Optional ByRef p3 As String = "", Optional ByRef p4 As String = "",
                         Optional ByRef p5 As String = "", Optional ByRef p6 As String = "", Optional ByRef p7 As String = "",
                         Optional ByRef p8 As String = "")
        ' On any write failure the handler turns dbug off, so later trace calls skip the file
        ' instead of failing on every call.
        On Error GoTo traceerr
        If dbug Then
            ' Each line always has ten semicolon-separated fields after the timestamp, with unused
            ' parameters left as empty fields, so the column positions stay fixed.
            Dim s As String = Now.ToString("yyyy-MM-dd HH:mm:ss.ffffff") & ";" & p & ";" & p1 & ";" & p2 & ";" & p3 & ";" & p4 & ";" & p5 & ";" & p6 & ";" & p7 & ";" & p8
            file_write_one_line(dbugfile, s, True, False)
        End If
        Exit Sub
traceerr:
        dbug = False
        err_msg("Error writing to debug file " & dbugfile & ". Debug mode will be switched off" & vbCrLf & Err.Description)
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' modified trace spacer
    ''' </summary>
    Public Sub mod_trace_spacer()
        ' Unlike mod_trace, a write error here is silently ignored and debug mode stays on.
        Try
            If dbug Then
                Dim s As String = New String("=", 60)
                file_write_one_line(dbugfile, s, True, False)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Public Sub set_sqlserver_database(ByRef db As AQTDatabase)
        Dim s, res As String
        ' The logon database name goes through format_col_name so that it is quoted as an
        ' identifier in the use statement; the statement's result is not inspected.
        s = "use " & format_col_name(db, db.logon_database, False, False)
        res = SQLExecD(db, s, False, "", False, True, Nothing, 0, Nothing)
    End Sub


#End Region

#Region "Auditing"

    ''' <summary>
    ''' do audit start
    ''' </summary>
    Public Function do_audit_start(ByRef db As AQTDatabase, ByRef s As String, ByRef write_header As Boolean) As String
        ' Returns whatever audit.WriteLine returns for the opening line.
        do_audit_start = audit.WriteLine(db, s, write_header)
    End Function

    ''' <summary>
    ''' do audit end
    ''' </summary>
    Public Sub do_audit_end(ByRef db As AQTDatabase, ByRef sql As String, ByRef result As String, ByRef elapsed As String,
                            ByVal numrows As Integer, ByRef write_header As Boolean)
        Dim s As String
        ' The closing entry is a line of dashes, followed by the elapsed time when one is given
        ' and then the result text. An empty line then separates it from the next audit entry.
        s = New String("-", SQL_ODBC_VER)
        If elapsed <> "" Then s = s & "(" & elapsed & " secs) "
        s = s & result
        audit.WriteLine(db, s, write_header)
        audit.WriteLine(db, "", False)
    End Sub

    ''' <summary>
    ''' Do audit results
    ''' </summary>
    Public Sub do_audit_results(ByRef db As AQTDatabase, ByRef s As String)
        ' Result lines are always written without a header.
        audit.WriteLine(db, s, False)
    End Sub

#End Region


    Public Function format_literal_string(ByRef db As AQTDatabase, ByRef val_Renamed As String, _
        ByRef valtype As String, _
        Optional ByRef do_todate As Boolean = False, _
    Optional ByRef nulls_only_check_optnull As Boolean = False, _
    Optional ByVal do_not_add_if_already_there As Boolean = False) As String

        Dim aqt_type As String
        Dim ret As String
        Dim vtype As String
        Dim vtype2 As String
        Dim tt As String
        Dim dival As String
        Dim nil As Boolean
        Dim i As Short

        ' The full upper-cased name and its first four and first six characters drive every test
        ' below, so names are matched mostly by prefix.
        aqt_type = UCase(valtype)
        vtype = Left(aqt_type, 4)
        vtype2 = Left(aqt_type, 6)

        ' The quoted form is built once here because several type branches below put a keyword in
        ' front of it.
        tt = quote_string(db, val_Renamed, do_not_add_if_already_there)

        If nulls_only_check_optnull Then
            dival = opt.null_display(db)
            nil = ((val_Renamed = dival) And (dival <> ""))
        Else
            nil = isnullstring(val_Renamed)
        End If
        ' Null is emitted as AQTNULL here, rather than the literal Null used by format_literal.
        If nil Then
            ret = AQTNULL
        Else
            If val_Renamed = "(blank)" Then
                ret = "''"
            Else

                ' The INTERV test has to come before the numeric test, because any interval name
                ' contains "INT" and would otherwise be emitted unquoted. For type "H" with
                ' valtype "INTERVAL DAY TO MINUTE", the text after the first space, " DAY TO
                ' MINUTE", follows the quoted value.
                If vtype2 = "INTERV" Then ' SQL_INTERVAL_DAY_TO_MINUTE or some other interval
                    'SQL_INTERVAL_DAY_TO_MINUTE   INTERVAL '19' DAY TO MINUTE
                    ret = tt
                    If db.aqt_type = "H" Then
                        ret = "INTERVAL " & tt
                        i = InStr(valtype, " ")
                        If i > 0 Then ret = ret & Mid(valtype, i)
                    End If
                ElseIf (InStr(aqt_type, "INT") > 0) Or (vtype = "NUMB") Or (vtype = "DOUB") Or (vtype = "NUME") _
                        Or (vtype = "CURR") Or (vtype = "DECI") Or (vtype = "COUN") Or (vtype = "MONE") _
                        Or (vtype = "REAL") Or (vtype = "FLOA") _
                        Or (Not (db.aqt_type = "O") And (aqt_type = "LONG")) _
                        Or (vtype = "LOGI") Then
                    ret = val_Renamed
                ElseIf vtype2 = "SIGNED" Or vtype2 = "UNSIGN" Then
                    ret = val_Renamed
                ElseIf (aqt_type = "BIT") Or (vtype = "BOOL") Then
                    If db.aqt_type <> "Z" Then
                        Select Case UCase(Left((Trim(val_Renamed)), 4))
                            Case "TRUE"
                                ret = "1"
                            Case "FALS"
                                ret = "0"
                            Case Else
                                ret = val_Renamed
                        End Select
                    Else
                        ret = val_Renamed
                    End If
                ElseIf vtype = AQT_DATE Then
                    ' The date-conversion function is used only when do_todate is set and the
                    ' database type is "O". Type "H" adds a DATE keyword, and every other type
                    ' gets a plain quoted string.
                    If Not (do_todate) Or (Not (db.aqt_type = "O")) Then
                        If db.aqt_type = "H" Then
                            ret = "DATE " & tt
                        Else
                            ret = quote_string(db, val_Renamed, do_not_add_if_already_there)
                        End If
                    Else
                        ret = format_date_todate(db, val_Renamed, True)
                    End If
                ElseIf (vtype2 = "TIMEST") And (db.aqt_type = "H") Then
                    ' A ten-character value gets a midnight time added inside new quotes,
                    ' replacing the quote_string result. The value "2" padded to ten characters,
                    ' for example, would become '<value> 00:00:00'.
                    If Len(val_Renamed) = 10 Then tt = "'" & val_Renamed & " 00:00:00'"
                    ret = "TIMESTAMP " & tt
                ElseIf (vtype = AQT_TIME) And (db.aqt_type = "H") Then
                    ret = "TIME " & tt
                Else
                    'other - it is a string
                    ret = quote_string(db, val_Renamed, do_not_add_if_already_there)

                End If
                ' This check runs after every branch, so for type "A" any name starting with the
                ' date text ends up in # delimiters, overriding earlier results.
                If (db.aqt_type = "A") And (vtype = AQT_DATE) Then ret = "#" & val_Renamed & "#"
            End If
        End If


        Return ret

    End Function

#Region "new ODBC type"
    Public Function format_literal_string_new(ByRef dbg As AQTDBGroup, ByRef db As AQTDatabase, ByRef val_Renamed As String, _
 ByRef valtype As String) As String
        Dim setprefix As Boolean = False
        Dim x As ODBC_ColType
        ' The first column type whose name matches valtype, ignoring case, decides the result;
        ' StrComp returns 0 on a match, which equals vbFalse. With no match, or an empty literal
        ' prefix, the value is returned unchanged.
        For Each x In dbg.ODBC_ColTypes
            If StrComp(x.Name, valtype, CompareMethod.Text) = vbFalse Then
                setprefix = Len(x.literal_prefix) > 0
                Exit For
            End If
        Next

        format_literal_string_new = val_Renamed

        If Not setprefix Then Exit Function

        ' A value already enclosed in single quotes is returned without quoting it again.
        If Left(val_Renamed, 1) = "'" And Right(val_Renamed, 1) = "'" Then Exit Function

        format_literal_string_new = quote_string(db, val_Renamed, False)

        ' For type "A" the # form is used only when the type name contains the date type text.
        If db.aqt_type = "A" And InStr(1, valtype, AQT_DATE, CompareMethod.Text) > 0 Then format_literal_string_new = "#" & val_Renamed & "#"
        ' This step runs only after the early exits, so "(blank)" is turned into an empty literal
        ' only for types that have a literal prefix.
        If val_Renamed = "(blank)" Then
            format_literal_string_new = "''"
        End If
    End Function

#End Region


    Public Function get_viewtext_format(ByRef db As AQTDatabase, viewdefn As String, ByRef tabname As String, ByRef remove_comm As Boolean, ByRef remove_formatting As Boolean, ByRef add_oracle As Boolean) As String

        ' The Create View header is added before comments are stripped, so it always survives in
        ' the result.
        If ((db.aqt_type = "O") Or (db.aqt_type = "B") Or (db.aqt_type = "4")) And (add_oracle) Then
            viewdefn = "Create View " & tabname & " As " & viewdefn
        End If

        If remove_comm Then viewdefn = remove_comments(viewdefn, False)
        If remove_comm Then viewdefn = remove_block_comments(viewdefn)

        ' Line breaks, tabs and null characters become single spaces rather than being deleted, so
        ' tokens on either side stay apart.
        If remove_formatting Then
            viewdefn = Replace(viewdefn, vbCr, " ")
            viewdefn = Replace(viewdefn, vbLf, " ")
            viewdefn = Replace(viewdefn, vbTab, " ")
            viewdefn = Replace(viewdefn, vbNullChar, " ")
        End If

        Return viewdefn

    End Function


#End Region

End Module
