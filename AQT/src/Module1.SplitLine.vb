Imports System.Web.Services.Description
Partial Module Module1

    '--
    '-- Each aqt file that is called on the command line must following the <aqtfile> tag line.
    '-- This tag signifies the start of the use batch sql and also marks the very start of the
    '-- database specification needed for the batch run. Failure to supply the tag or a database
    '-- spec line will abort the run.
    '--

    Public Sub splitup_line(inline As String, ByRef delim As String, ByRef ignorequotes As Boolean, Optional ByRef ignore_in_brak As Boolean = True)

        '--Note: If only ignoring quotes then this just uses the simple InStr function.
        '--If ignoring brakets then this uses the more complex findstring function as well.
        On Error GoTo getout

        Dim i As Integer
        Dim loc As Integer
        Dim delimlen As Integer
        delimlen = Len(delim)
        ' Only the first 20 slots are cleared. Beyond that, callers must go by words_count, and
        ' the slot after the last word is blanked below.
        For i = 1 To SQL_ACCESSIBLE_PROCEDURES
            words(i) = ""
        Next
        abort = False
        ' Stays 1000 if the loop ends without reaching a last piece, either after 1000 pieces or
        ' when stopped by abort. In that case no slot is blanked.
        words_count = 1000
        For i = 1 To 1000
            ' ignore_in_brak defaults to True, so findstring is used unless both flags are passed
            ' False. The search starts at 1 each pass because inline is cut down after every
            ' piece.
            If ignorequotes = True Or ignore_in_brak = True Then  '--Ignores all data between quotes.
                loc = findstring(inline, 1, outlen, delim, ignore_in_brak, "", False, "", False, False, False)
            Else
                loc = InStr(inline, delim, vbBinaryCompare)
            End If
            If loc = 0 Then
                words(i) = Trim(inline)
                If Len(words(i)) = 0 Then
                    words_count = i - 1
                Else
                    words_count = i
                End If
                Exit For
            End If
            ' Text before the delimiter keeps its trailing blanks; only leading blanks are
            ' removed, by the LTrim below. A blank last piece is not counted.
            words(i) = Left(inline, loc - 1)
            inline = LTrim(Mid(inline, loc + delimlen))
            If abort = True Then Exit For
        Next
        If words_count < 1000 Then
            words(words_count + 1) = ""
        End If
        Exit Sub
getout:
        Dim pname As String
        pname = "splitup_line"
        err_msg_simple(pname, Err.Description, "")
    End Sub
    Public Function splitup_line_simple(ByRef inline As String, ByRef delim As String, ByRef maxentries As Short, ByRef outline() As String, Optional ByRef trimvals As Boolean = True, Optional ByRef blank_extra_parms As Boolean = False, Optional ByRef ignore_in_quotes As Boolean = False, Optional ByRef ignore_in_brak As Boolean = False, Optional ByRef string_delim As String = "", Optional ByRef ignore_in_square_brak As Boolean = False, Optional ByRef ignorecase As Boolean = False, Optional no_doevents As Boolean = False) As Short
        '--Note: If only ignoring quotes then this just uses the simple InStr function.
        '--If ignoring brakets then this uses the more complex findstring function as well.
        On Error GoTo getout

        Dim loc As Integer
        Dim delimlen As Short
        Dim wordnum As Short
        Dim ii As Short
        Dim stype As Short
        delimlen = Len(delim)
        Dim extras As Short
        Dim loc_delta As Integer
        loc_delta = 1
        abort = False
        extras = 0
        If string_delim <> "" Then  '--New 5.2 (09/05)
            stype = 3
        Else
            If ignore_in_quotes = True Or ignore_in_brak = True Or ignore_in_square_brak Then
                stype = 2
            Else
                stype = 1
                ' A delimiter without letters has no case, so a plain binary InStr is used. One
                ' with letters is matched in any case.
                If LCase(delim) = UCase(delim) Then '--If delimeter is not case sensitive
                    stype = 0
                End If
            End If
        End If
        ' outline is filled from index 1 and must hold maxentries + 1 slots. Returns the number of
        ' pieces, not counting a blank last one: "a,b,,c" gives 4 with outline(3) = "", and "a,b,"
        ' gives 2. Once maxentries pieces are taken, any text after the last one is dropped.
        For wordnum = 1 To maxentries
            Select Case stype
                Case 0
                    loc = InStr(loc_delta, inline, delim, vbBinaryCompare)
                Case 1
                    loc = InStr(loc_delta, inline, delim, vbTextCompare) '--New 5.2 (09/05)
                Case 2
                    '--Note: the findstring procedure in no longer called with the syntax parm and
                    '--has been correspondingly modified.
                    loc = findstring(inline, loc_delta, outlen, delim, ignore_in_brak, "", False, "", ignore_in_square_brak, ignorecase, False)
                Case 3
                    loc = findstring_delim(inline, loc_delta, delim, string_delim)
            End Select
            If loc = 0 Or abort = True Then
                outline(wordnum) = Mid(inline, loc_delta)
                If trimvals = True Then outline(wordnum) = Trim(outline(wordnum))
                If Len(outline(wordnum)) = 0 Then
                    extras = wordnum - 1
                Else
                    extras = wordnum
                End If
                If blank_extra_parms = True Then
                    For ii = extras + 1 To maxentries '--New 6.0.62
                        outline(ii) = ""
                    Next
                End If
                Return extras
            End If
            outline(wordnum) = Mid(inline, loc_delta, loc - loc_delta)
            If trimvals = True Then outline(wordnum) = Trim(outline(wordnum))
            If delim = " " Then '--New 5.1 - Allow embedded blanks (lose them for now).
                loc_delta = findnb(inline, loc + 1, 1, False)
            Else
                loc_delta = loc + delimlen
            End If
            ' SQL_ODBC_VER is used as the count 10 here. DoEvents lets queued UI events run in the
            ' middle of a split.
            If wordnum Mod SQL_ODBC_VER = 0 And no_doevents = False Then
                Application.DoEvents()
            End If
        Next
        Return maxentries
getout:
        Dim pname As String
        pname = "split_simple"
        err_msg_simple(pname, Left(inline, 100), Err.Description)
        ' extras is set only on the normal exit path, so after an error this usually returns 0
        ' even though outline may already hold pieces.
        Return extras

    End Function
    Public Function splitup_line_coll(ByRef inline As String, ByRef delim As String, Optional ByRef trimvals As Boolean = True, Optional ByRef ignore_in_quotes As Boolean = False, Optional ByRef ignore_in_brak As Boolean = False, Optional ByRef string_delim As String = "", Optional ByRef ignore_in_square_brak As Boolean = False, Optional ByRef ignorecase As Boolean = False, Optional replace_delim As Boolean = False, Optional no_doevents As Boolean = False, Optional ByRef ignore_in_curly_brak As Boolean = False) As Collection
        '--Note: If only ignoring quotes then this just uses the simple InStr function.
        '--If ignoring brakets then this uses the more complex findstring function as well.
        '--No_doevents defaults to false and if set to true can be used to turn off the
        '--periodic yield during the function.
        On Error GoTo getout

        Dim loc As Integer
        Dim delimlen As Short
        Dim stype As Short
        delimlen = Len(delim)
        Dim wordval As String
        Dim loc_delta As Integer
        Dim coll As Collection
        Dim wordnum As Integer
        loc_delta = 1
        abort = False
        coll = New Collection
        If string_delim <> "" Then  '--New 5.2 (09/05)
            stype = 3
        Else
            If ignore_in_quotes = True Or ignore_in_brak = True Or ignore_in_square_brak Then '--Note square_brak not honered for simple.
                stype = 2
            Else
                stype = 1
                If LCase(delim) = UCase(delim) Then '--If delimeter is not case sensitive
                    stype = 0
                End If
            End If
        End If
        ' Ends only when no further delimiter is found or abort is set; there is no entry limit.
        ' The returned Collection is 1-based.
        Do While True
            wordnum = wordnum + 1
            Select Case stype
                Case 0
                    loc = InStr(loc_delta, inline, delim, vbBinaryCompare)
                Case 1
                    loc = InStr(loc_delta, inline, delim, vbTextCompare) '--New 5.2 (09/05)
                Case 2
                    loc = findstring(inline, loc_delta, outlen, delim, ignore_in_brak, "", False, "", ignore_in_square_brak, ignorecase, ignore_in_curly_brak)
                Case 3
                    loc = findstring_delim(inline, loc_delta, delim, string_delim)
            End Select
            If loc = 0 Or abort Then
                wordval = Mid(inline, loc_delta)
                If trimvals Then wordval = Trim(wordval)
                If replace_delim Then wordval = replace_placeholders(wordval)
                ' A blank last piece is dropped, but blank pieces between delimiters are kept:
                ' "a,,b," gives "a", "", "b".
                If wordval <> "" Then
                    coll.Add(wordval)
                End If
                Return coll
            End If
            wordval = Mid(inline, loc_delta, loc - loc_delta)
            If trimvals = True Then wordval = Trim(wordval)
            ' Placeholders are expanded after trimming, so a <cr> or <lf> at either end of a piece
            ' survives. Example: " a<squote>b " becomes "a'b".
            If replace_delim Then wordval = replace_placeholders(wordval)
            coll.Add(wordval)
            If delim = " " Then '--New 5.1 - Allow embedded blanks (lose them for now).
                loc_delta = findnb(inline, loc + 1, 1, False)
            Else
                loc_delta = loc + delimlen
            End If
            If wordnum > 0 And wordnum Mod 100 = 0 And no_doevents = False Then
                Application.DoEvents()
            End If
        Loop
getout:
        Dim pname As String
        pname = "split_simple"
        err_msg_simple(pname, inline, Err.Description)
        ' After an error, the pieces gathered so far are returned.
        Return coll
    End Function

    ' Expands the placeholders of a piece: <squote>, <dquote>, <cr> and <lf>.
    Private Function replace_placeholders(ByVal wordval As String) As String
        wordval = Replace(wordval, "<squote>", "'")
        wordval = Replace(wordval, "<dquote>", Chr(34)) '--Always double quote.
        wordval = Replace(wordval, "<cr>", vbCr)
        wordval = Replace(wordval, "<lf>", vbLf)
        ' VB's Replace returns Nothing for an empty input, so an empty piece is turned
        ' back into "" before it is added.
        If wordval Is Nothing Then wordval = ""
        Return wordval
    End Function
    Public Function splitup_line_simple_net(ByRef inline As String, ByRef delim As String, ByRef maxentries As Short, ByRef outline() As String, Optional ByRef trimvals As Boolean = True, Optional ByRef blank_extra_parms As Boolean = False, Optional ByRef ignore_in_quotes As Boolean = False, Optional ByRef ignore_in_brak As Boolean = False, Optional ByRef string_delim As String = "", Optional ByRef ignore_in_square_brak As Boolean = False, Optional ByRef ignorecase As Boolean = False) As Short
        '--This is identical to the normal split_up_line_simple except that the array is count from 0.
        '--This variant allows for the "more arrays" 10.1 feature.
        '--Note: If only ignoring quotes then this just uses the simple InStr function.
        '--If ignoring brakets then this uses the more complex findstring function as well.
        On Error GoTo getout
        Dim loc As Integer
        Dim delimlen As Short
        Dim wordnum As Short
        Dim ii As Short
        Dim stype As Short
        delimlen = Len(delim)
        Dim extras As Short
        Dim loc_delta As Integer
        loc_delta = 1
        abort = False
        extras = 0
        If string_delim <> "" Then  '--New 5.2 (09/05)
            stype = 3
        Else
            If ignore_in_quotes = True Or ignore_in_brak = True Or ignore_in_square_brak Then
                stype = 2
            Else
                stype = 1
                If LCase(delim) = UCase(delim) Then '--If delimeter is not case sensitive
                    stype = 0
                End If
            End If
        End If
        ' Loops 0 To maxentries, so outline needs maxentries + 1 slots and up to maxentries + 1
        ' pieces are written.
        For wordnum = 0 To maxentries
            Select Case stype
                Case 0
                    loc = InStr(loc_delta, inline, delim, vbBinaryCompare)
                Case 1
                    loc = InStr(loc_delta, inline, delim, vbTextCompare) '--New 5.2 (09/05)
                Case 2
                    '--Note: the findstring procedure in no longer called with the syntax parm and
                    '--has been correspondingly modified.
                    loc = findstring(inline, loc_delta, outlen, delim, ignore_in_brak, "", False, "", ignore_in_square_brak, ignorecase, False)
                Case 3
                    loc = findstring_delim(inline, loc_delta, delim, string_delim)
            End Select
            If loc = 0 Or abort = True Then
                outline(wordnum) = Mid(inline, loc_delta)
                If trimvals = True Then outline(wordnum) = Trim(outline(wordnum))
                If Len(outline(wordnum)) = 0 Then
                    ' Indexes start at 0, so the return is the highest filled index rather than a
                    ' count. "a,b" gives 1, and an empty or blank line gives -1.
                    extras = wordnum - 1
                Else
                    extras = wordnum
                End If
                If blank_extra_parms = True Then
                    For ii = extras + 1 To maxentries '--New 6.0.62
                        outline(ii) = ""
                    Next
                End If
                Return extras
            End If
            outline(wordnum) = Mid(inline, loc_delta, loc - loc_delta)
            If trimvals = True Then outline(wordnum) = Trim(outline(wordnum))
            If delim = " " Then '--New 5.1 - Allow embedded blanks (lose them for now).
                loc_delta = findnb(inline, loc + 1, 1, False)
            Else
                loc_delta = loc + delimlen
            End If
            If wordnum > 0 And wordnum Mod 100 = 0 Then
                Application.DoEvents()
            End If
        Next
        extras = maxentries
        Return extras
getout:
        Dim pname As String
        pname = "split_simple"
        err_msg_simple(pname, Err.Description, "")
        ' Resume Next reports the error and then carries on after the failing statement, whereas
        ' the other splitters stop.
        Resume Next
        Return extras

    End Function
    Public Function GetUniqueId() As String
        Return System.Guid.NewGuid().ToString
    End Function
    ''' <summary>
    ''' Reads one piece per call starting at spos and moves spos past the delimiter. Example: "a;b"
    ''' from spos 1 returns "a" with spos 3, then "b" with nomore True. An spos of 0 is treated as
    ''' 1.
    ''' </summary>
    Function get_line(ByRef inline As String, ByRef delim As String, ByRef spos As Integer, ByRef nomore As Boolean, Optional ByRef trimvals As Boolean = True, Optional ByRef ignore_in_quotes As Boolean = False, Optional ByRef ignore_in_brak As Boolean = False, Optional ByRef string_delim As String = "", Optional ByRef ignore_in_square_brak As Boolean = False) As String
        '--Note: If only ignoring quotes then this just uses the simple InStr function.
        '--If ignoring brakets then this uses the more complex findstring function as well.

        On Error GoTo getout
        Dim loc As Integer
        Dim delimlen As Short
        Dim stype As Short
        Dim lineval As String
        lineval = ""
        delimlen = Len(delim)
        If spos = 0 Then spos = 1
        If spos > Len(inline) Then
            ' nomore is only ever set to True here, so it must be reset before starting a new
            ' scan.
            nomore = True
            Return lineval
        End If
        If string_delim <> "" Then  '--New 5.2 (09/05)
            stype = 3
        Else
            If ignore_in_quotes = True Or ignore_in_brak = True Or ignore_in_square_brak = True Then
                stype = 2
            Else
                stype = 1
                If LCase(delim) = UCase(delim) Then '--If delimeter is not case sensitive
                    stype = 0
                End If
            End If
        End If
        Select Case stype
            Case 0
                loc = InStr(spos, inline, delim, vbBinaryCompare)
            Case 1
                loc = InStr(spos, inline, delim, vbTextCompare) '--New 5.2 (09/05)
            Case 2
                ' Unlike the splitters, ignorecase is always passed False here.
                loc = findstring(inline, spos, outlen, delim, ignore_in_brak, "", False, "", ignore_in_square_brak, False, False)
            Case 3
                loc = findstring_delim(inline, spos, delim, string_delim)
        End Select
        If loc = 0 Then
            lineval = Mid(inline, spos)
            If trimvals Then lineval = Trim(lineval)
            nomore = True
            Return lineval
        End If
        lineval = Mid(inline, spos, loc - spos)
        If trimvals Then lineval = Trim(lineval)
        If delim = " " Then '--New 5.1 - Allow embedded blanks (lose them for now).
            spos = findnb(inline, loc + 1, 1, False)
        Else
            spos = loc + delimlen
        End If
        ' A trailing delimiter ends the scan without returning an empty piece: "a;" returns "a"
        ' with nomore True.
        If spos > Len(inline) Then nomore = True
        Return lineval
getout:
        Dim pname As String
        pname = "get_line"
        err_msg_simple(pname, Err.Description, "")
        Return lineval
    End Function
    Public Sub splitup_line_rev(ByVal inline As String, ByRef delim As String, ByRef ignorequotes As Boolean)

        '--Note: If only ignoring quotes then this just uses the simple InStr function.
        '--If ignoring brakets then this uses the more complex findstring function as well.
        Dim j As Short
        ' Splitting the reversed text puts the last word first. inline is ByVal, so the caller's
        ' string is unchanged.
        inline = StrReverse(inline)
        splitup_line(inline, " ", True, True)
        ' SQL_ODBC_VER is used here only as the count 10. Words 1 to 10 are turned back to reading
        ' order; any further words stay reversed. Example: "select a from t" gives words(1) = "t"
        ' and words(4) = "select".
        For j = 1 To SQL_ODBC_VER
            words(j) = StrReverse(words(j))
        Next

    End Sub
    Public Function iscomment(ByRef db As AQTDatabase, ByRef sqltext As String, Optional ByRef aqtcomm As Boolean = False) As Boolean
        On Error GoTo getout
        Dim temp As String
        ' --aqt lines are directives, not comments. They are reported through the ByRef aqtcomm
        ' flag, which shadows the module constant of the same name.
        If isaqtcomm(sqltext) Then '--new 5.1
            aqtcomm = True
            Return False
        End If
        aqtcomm = False
        ' The "--" test is on the untrimmed text, while the REM and "@" tests below trim first. An
        ' indented "--" line is therefore not taken as a comment by this test.
        If Left(sqltext, 2) = "--" Then Return True
        If db Is Nothing = False Then
            If db.aqt_type = "O" Then
                temp = UCase(Left(Trim(sqltext), 4))
                If temp = "REM " Then Return True
                If Left(temp, 1) = "@" Then
                    Return True
                End If
            End If
        End If
        Return False
getout:
        Dim pname As String = "iscomment"
        ' After an error the function returns False.
        err_msg_simple(pname, Err.Description, "")
    End Function
    Public Function isaqtcomm(ByRef s As String) As Boolean
        If s Is Nothing Then Return False
        Return s.ToLower().StartsWith(aqtcomm)
    End Function
    Public Function isaqtcomm_runable(ByRef sql As String) As Boolean
        '--These are aqt comments that run as execute sql.
        Dim ss As String
        ' Assumes the text starts with "--aqt" and skips those five characters. The directive name
        ' runs to the first comma and is matched in any case. Example: "--aqt load,x" gives
        ' "load".
        ss = Trim(Mid(sql, 6))
        ss = text_before(ss, ",")
        Select Case LCase(ss)
            Case "datacomp", "load", "chart", "showreg", "renamebutt", "compschema", "connect", "use", "objcomp", "loadmult", "datacompmult", "activate", "deactivate", "genddl"
                Return True
            Case Else
                Return False
        End Select
    End Function
    Public Function isaqtcomm_inline(ByRef sql As String) As Boolean
        '--These are aqt comments that run inline while reading the command file.
        Dim ss As String
        ss = Trim(Mid(sql, 6))
        ss = text_before(ss, ",")
        Select Case LCase(ss)
            Case "setparm", "queryparm", "options"
                Return True
            Case Else
                Return False
        End Select
    End Function
    Public Function isaqtfile(ByRef s As String) As Boolean
        If s Is Nothing Then Return False
        Return s.ToLower().StartsWith(AQTFILE)
    End Function
    Private Sub unused_sql_analyse_collist(ByRef db As AQTDatabase, ByRef sql_tabs_count As Short, ByRef sql_tabs() As tablist_type, ByRef sql_tab_cols(,) As sqlcolumn_type, ByRef sql_colexpressions() As String, ByRef sql_colexpressions_count As Short)

    End Sub
    Private Sub unused_sql_analyse_one_col(ByRef db As AQTDatabase, ByRef colstring1 As String, ByRef tnum As Short, ByRef cnum As Short, ByRef cfunc As String, ByRef asname As String, ByRef sql_tabs_count As Short, ByRef sql_tabs() As tablist_type)

    End Sub
    Public Sub sql_get_tab_cols(ByRef db As AQTDatabase, ByRef D As String, ByRef c As String, ByRef t As String, ByRef setinsql As Boolean, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef sqltab As tablist_type, Optional ByRef tabexpression As String = "", Optional ByVal abortbutton As ToolStripButton = Nothing)

        Dim tabnum As Short
        ' The returned number indexes tabinfo, whose column list is copied below.
        tabnum = get_colinfo(db, tabexpression, c, t, D, "", "", stat, ca, False, False, False, "", abortbutton, False, "T", True, "", False)
        sqltab.got_cols = True
        sqltab.cols.Clear()
        For Each col1 As column_type In tabinfo(tabnum).cols
            ' Hidden columns are left out of the SQL column list.
            If col1.HiddenCol Then GoTo nextcol
            Dim sqlcolumn As New sqlcolumn_type
            sqltab.cols.Add(sqlcolumn)
            sqlcolumn.colname = col1.Name
            sqlcolumn.coltype = format_col_type(col1.type, col1.len_Renamed, col1.dscale)
            sqlcolumn.coldesc = col1.Desc
            ' insql is only cleared when setinsql is True; otherwise the value a new
            ' sqlcolumn_type starts with stands.
            If setinsql Then sqlcolumn.insql = False
            sqlcolumn.pkcol = False '--This is done separately.
nextcol:
        Next
    End Sub
    Public Sub swap(ByRef firstval As String, ByRef secondval As String)

        Dim swapvar As String

        swapvar = firstval
        firstval = secondval
        secondval = swapvar
    End Sub
    Public Sub swapl(ByRef firstval As Integer, ByRef secondval As Integer)

        Dim swapvar As Integer

        swapvar = firstval
        firstval = secondval
        secondval = swapvar
    End Sub
    Public Function sqlmx_change_type(ByVal coltype As String) As String
        '--Note unsigned types are not supported by SQL/MX.
        Dim newtype As String
        newtype = coltype
        Dim trantype As String
        trantype = "SIGNED"
        If Left(coltype, 6) = trantype Then
            ' "SIGNED INTEGER" becomes "INTEGER SIGNED". "UNSIGNED" does not start with "SIGNED",
            ' so the two checks never both apply. Matching is case-sensitive.
            newtype = Mid(coltype, 8) & " " & trantype
        End If
        trantype = "UNSIGNED"
        If Left(coltype, 8) = trantype Then
            ' SQL_ODBC_VER serves as the offset 10, just past "UNSIGNED ". "UNSIGNED SMALLINT"
            ' becomes "SMALLINT UNSIGNED".
            newtype = Mid(coltype, SQL_ODBC_VER) & " " & trantype
        End If
        Return newtype
    End Function
    Public Function exasol_change_type(ByVal coltype As String) As String
        Dim newtype As String
        newtype = coltype
        ' InStr's position is used as a truth value, so any non-zero position counts.
        ' "VARCHAR(20)" and "DECIMAL(10,2)" lose their length and scale; other types pass through
        ' unchanged. Matching is case-sensitive.
        If InStr(coltype, "CHAR") > 0 Or InStr(coltype, "DECIMAL") Then
            newtype = text_before(coltype, "(")
        End If
        Return newtype
    End Function
    Public Function vertica_change_type(ByVal coltype As String) As String

        Return text_before(coltype, "(")

    End Function
End Module
