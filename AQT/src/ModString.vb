Module ModString

    '-- String helpers: splitting, searching, quoting and cleaning the text of SQL statements,
    '-- settings and lists. Positions are 1-based, as Mid and InStr take them.

    Public Class twovals
        Public s1 As String
        Public s2 As String
        Public Sub New(ByVal v1 As String, ByVal v2 As String)
            s1 = v1
            s2 = v2
        End Sub
        Public Overrides Function ToString() As String
            Return s1
        End Function
    End Class

    Public Class threevals
        Public s1 As String
        Public s2 As String
        Public s3 As String
        Public Sub New(ByVal v1 As String, ByVal v2 As String, ByVal v3 As String)
            s1 = v1
            s2 = v2
            s3 = v3
        End Sub
        Public Overrides Function ToString() As String
            Return s1
        End Function
    End Class

    '--The folder of a file name, with its closing "\" ("" when it names none).
    Public Function file_dir(ByVal f As String) As String
        If f Is Nothing Then Return ""
        Return Left(f, Math.Max(InStrRev(f, "\"), InStrRev(f, "/")))
    End Function

    '--A file name without its extension ("a\b.txt" gives "a\b").
    Public Function file_name(ByVal f As String) As String
        If f Is Nothing Then Return ""
        Dim p As Integer = InStrRev(f, ".")
        If p = 0 Or p < Math.Max(InStrRev(f, "\"), InStrRev(f, "/")) Then Return f
        Return Left(f, p - 1)
    End Function

    '--Yes/no settings are kept as "Y"/"N"; anything starting with Y (or "true", "1") is yes.
    Public Function is_yes(ByVal s As Object) As Boolean
        If s Is Nothing OrElse IsDBNull(s) Then Return False
        Dim v As String = UCase(Trim(CStr(s)))
        Return Left(v, 1) = "Y" Or v = "TRUE" Or v = "1"
    End Function

    Public Function set_yn(ByVal b As Boolean, Optional ByVal fullword As Boolean = False) As String
        If fullword Then Return IIf(b, "Yes", "No")
        Return IIf(b, "Y", "N")
    End Function

    Public Function set_check(ByVal b As Boolean) As CheckState
        Return IIf(b, CheckState.Checked, CheckState.Unchecked)
    End Function

    '--Appends s2 to s1 with sep between them; no separator when s1 is empty.
    Public Function concat(ByVal s1 As String, ByVal s2 As String, ByVal sep As String) As String
        If Len(s1) = 0 Then Return s2
        Return s1 & sep & s2
    End Function

    Public Function strLeft(ByVal s As String, ByVal n As Integer) As String
        If n <= 0 Then Return ""
        Return Left(s, n)
    End Function

    '--s cut to at most n characters.
    Public Function trunc(ByVal s As String, ByVal n As Integer) As String
        Return strLeft(s, n)
    End Function

    '--A new, empty entry of the admin SQL list (sysadmin.adm_sql).
    Public Sub init_adm_sql_type(Of T As New)(ByRef entry As T)
        entry = New T
    End Sub

    Public Function strRight(ByVal s As String, ByVal n As Integer) As String
        If n <= 0 Then Return ""
        Return Right(s, n)
    End Function

    Public Function AQTUcase(ByVal s As String, Optional ByVal ignore_quoted As Boolean = False) As String
        If s Is Nothing Then Return ""
        If ignore_quoted AndAlso s.StartsWith("""") Then Return s
        Return UCase(s)
    End Function

    Public Function AQTLcase(ByVal s As String, Optional ByVal ignore_quoted As Boolean = False) As String
        If s Is Nothing Then Return ""
        If ignore_quoted AndAlso s.StartsWith("""") Then Return s
        Return LCase(s)
    End Function

    Public Function AQTInstr(ByVal s As String, ByVal f As String) As Integer
        Return InStr(s, f, CompareMethod.Text)
    End Function

    Public Function AQTStrComp(ByVal s1 As String, ByVal s2 As String, Optional ByVal compare As CompareMethod = CompareMethod.Binary) As Integer
        Return StrComp(s1, s2, compare)
    End Function

    '--Finds search in s from startpos, skipping text in quotes ('...' and "..."), and when asked
    '--text in brackets: ( ) nest, so searching ")" from inside a bracket finds its closing one.
    '--outlen is set to the length of what was found. Returns 0 when not found.
    Public Function findstring(ByVal s As String, ByVal startpos As Integer, ByRef outlen As Integer,
                               ByVal search As String, Optional ByVal ignore_in_brak As Boolean = False,
                               Optional ByVal reserved1 As String = "", Optional ByVal reserved2 As Boolean = False,
                               Optional ByVal reserved3 As String = "", Optional ByVal ignore_in_square_brak As Boolean = False,
                               Optional ByVal ignorecase As Boolean = False, Optional ByVal ignore_in_curly_brak As Boolean = False) As Integer
        Dim i As Integer
        Dim c As String
        Dim inquote As String = ""
        Dim depth, sqdepth, cudepth As Integer
        Dim slen As Integer = Len(search)
        Dim cmp As CompareMethod = IIf(ignorecase, CompareMethod.Text, CompareMethod.Binary)
        outlen = 0
        If s Is Nothing Or slen = 0 Then Return 0
        If startpos < 1 Then startpos = 1
        For i = startpos To Len(s) - slen + 1
            c = Mid(s, i, 1)
            If inquote <> "" Then
                If c = inquote Then inquote = ""
                Continue For
            End If
            If depth = 0 And sqdepth = 0 And cudepth = 0 Then
                If StrComp(Mid(s, i, slen), search, cmp) = 0 Then
                    outlen = slen
                    Return i
                End If
            End If
            Select Case c
                Case "'", """"
                    inquote = c
                Case "("
                    If ignore_in_brak Then depth += 1
                Case ")"
                    If ignore_in_brak And depth > 0 Then depth -= 1
                Case "["
                    If ignore_in_square_brak Then sqdepth += 1
                Case "]"
                    If ignore_in_square_brak And sqdepth > 0 Then sqdepth -= 1
                Case "{"
                    If ignore_in_curly_brak Then cudepth += 1
                Case "}"
                    If ignore_in_curly_brak And cudepth > 0 Then cudepth -= 1
            End Select
        Next
        Return 0
    End Function

    '--Finds delim from startpos, skipping text enclosed in string_delim.
    Public Function findstring_delim(ByVal s As String, ByVal startpos As Integer, ByVal delim As String, ByVal string_delim As String) As Integer
        Dim i As Integer
        Dim inquote As Boolean = False
        If startpos < 1 Then startpos = 1
        For i = startpos To Len(s)
            If Len(string_delim) > 0 AndAlso Mid(s, i, Len(string_delim)) = string_delim Then
                inquote = Not inquote
                i += Len(string_delim) - 1
            ElseIf Not inquote AndAlso Mid(s, i, Len(delim)) = delim Then
                Return i
            End If
        Next
        Return 0
    End Function

    '--Finds the first of the verbs (as words, outside quotes and brackets, any case);
    '--foundverb is set to the verb found. The longest verb wins where two start at the same place.
    Public Function findstring_mult(ByVal s As String, ByVal verbs As Collection, ByRef foundverb As String) As Integer
        Dim best As Integer = 0
        Dim p As Integer
        Dim l As Integer
        foundverb = ""
        If verbs Is Nothing Then Return 0
        For Each v As Object In verbs
            p = findstring(" " & s & " ", 1, l, " " & CStr(v) & " ", True, "", False, "", False, True, False)
            If p > 0 Then
                If best = 0 Or p < best Or (p = best And Len(CStr(v)) > Len(foundverb)) Then
                    best = p
                    foundverb = CStr(v)
                End If
            End If
        Next
        Return best
    End Function

    Public Function SetDefaultUnionVerbs() As Collection
        Dim c As New Collection
        c.Add("union all")
        c.Add("union")
        c.Add("intersect")
        c.Add("except")
        c.Add("minus")
        Return c
    End Function

    '--Position of the next "." that separates the parts of a name, outside quoted names.
    Public Function instr_name(ByRef db As AQTDatabase, ByVal s As String) As Integer
        Return findstring(s, 1, outlen, ".", False, "", False, "", True, False, False)
    End Function

    '--First position from start of any of the characters in chars; which is set to its index in chars.
    Public Function instr_any(ByVal s As String, ByVal chars As String, ByVal start As Integer, ByRef which As Integer) As Integer
        Dim i As Integer
        If start < 1 Then start = 1
        For i = start To Len(s)
            Dim k As Integer = InStr(chars, Mid(s, i, 1))
            If k > 0 Then
                which = k
                Return i
            End If
        Next
        Return 0
    End Function

    Private Function is_blank_char(ByVal c As String, ByVal ctl_too As Boolean) As Boolean
        Return c = " " Or (ctl_too And c <> "" AndAlso AscW(c) < 32)
    End Function

    Public Function is_ctl_char(ByVal c As String) As Boolean
        Return c = "" OrElse AscW(c) <= 32
    End Function

    '--From pos, steps by dir (1 or -1) to the first non-blank character; ctl_too counts tabs,
    '--CR and LF as blanks. Returns 0 when there is none.
    Public Function findnb(ByVal s As String, ByVal pos As Integer, ByVal dir As Integer, Optional ByVal ctl_too As Boolean = False) As Integer
        Dim i As Integer = pos
        If dir = 0 Then dir = 1
        While i >= 1 And i <= Len(s)
            If Not is_blank_char(Mid(s, i, 1), ctl_too) Then Return i
            i += dir
        End While
        Return 0
    End Function

    '--From pos, steps by dir to the first blank (or, when asked, control character or punctuation).
    Public Function findb(ByVal s As String, ByVal pos As Integer, ByVal dir As Integer, Optional ByVal ctl_too As Boolean = False,
                          Optional ByVal brackets_too As Boolean = False, Optional ByVal punct_too As Boolean = False) As Integer
        Dim i As Integer = pos
        Dim c As String
        If dir = 0 Then dir = 1
        While i >= 1 And i <= Len(s)
            c = Mid(s, i, 1)
            If is_blank_char(c, ctl_too) Then Return i
            If brackets_too And InStr("()", c) > 0 Then Return i
            If punct_too And InStr(",;=<>+-*/", c) > 0 Then Return i
            i += dir
        End While
        Return 0
    End Function

    '--The word that ends at or before pos; wordstart is set to where it starts. With
    '--punct_delims, brackets, commas and operators end a word as blanks do.
    Public Function prevword(ByVal s As String, ByVal pos As Integer, Optional ByRef wordstart As Integer = 0, Optional ByVal punct_delims As Boolean = True) As String
        If pos > Len(s) Then pos = Len(s)
        Dim e As Integer = findnb(s, pos, -1, True)
        wordstart = 0
        If e = 0 Then Return ""
        Dim b As Integer = findb(s, e, -1, True, punct_delims, punct_delims)
        If b = e Then
            wordstart = e
            Return Mid(s, e, 1)
        End If
        wordstart = b + 1
        Return Mid(s, b + 1, e - b)
    End Function

    Public Function get_next_word(ByVal s As String, ByRef pos As Integer) As String
        Dim b As Integer = findnb(s, pos, 1, True)
        If b = 0 Then
            pos = Len(s) + 1
            Return ""
        End If
        Dim e As Integer = findb(s, b, 1, True)
        If e = 0 Then e = Len(s) + 1
        pos = e
        Return Mid(s, b, e - b)
    End Function

    '--True when the text from pos starts a query (SELECT or WITH).
    Public Function IsSelect(ByVal s As String, Optional ByVal pos As Integer = 1) As Boolean
        Dim t As String = LCase(LTrim(Replace(Replace(Replace(Mid(s, pos), vbCr, " "), vbLf, " "), vbTab, " ")))
        Return t.StartsWith("select ") Or t.StartsWith("with ") Or t = "select"
    End Function

    '--Text with control characters turned into blanks, runs of blanks made one, trimmed and cut
    '--to maxlen characters (0: no limit). For one-line displays of SQL.
    Public Function clean_text(ByVal s As String, Optional ByVal maxlen As Integer = 0) As String
        s = clean_text3(s, 0, True)
        While InStr(s, "  ") > 0
            s = Replace(s, "  ", " ")
        End While
        If maxlen > 0 And Len(s) > maxlen Then s = Left(s, maxlen)
        Return s
    End Function

    '--Control characters become blanks; trimmed when asked; cut to maxlen (0: no limit).
    Public Function clean_text3(ByVal s As String, Optional ByVal maxlen As Integer = 0, Optional ByVal trimit As Boolean = False) As String
        If s Is Nothing Then Return ""
        Dim sb As New System.Text.StringBuilder(s)
        For i As Integer = 0 To sb.Length - 1
            If AscW(sb(i)) < 32 Then sb(i) = " "c
        Next
        s = sb.ToString
        If trimit Then s = Trim(s)
        If maxlen > 0 And Len(s) > maxlen Then s = Left(s, maxlen)
        Return s
    End Function

    '--A heading read from a file: line breaks and tabs become blanks, trimmed.
    Public Function clean_text4(ByVal s As String) As String
        Return clean_text3(s, 0, True)
    End Function

    Public Function clean_text_start(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Dim i As Integer = findnb(s, 1, 1, True)
        If i = 0 Then Return ""
        Return Mid(s, i)
    End Function

    Public Function clean_text_end(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Dim i As Integer = findnb(s, Len(s), -1, True)
        Return Left(s, i)
    End Function

    '--Splits s at the first delim into s1 and s2 (s2 empty when there is none); trimmed when asked.
    Public Sub split_two(ByVal s As String, ByVal delim As String, ByRef s1 As String, ByRef s2 As String, Optional ByVal trimit As Boolean = True)
        Dim p As Integer = InStr(s, delim)
        If p = 0 Then
            s1 = s
            s2 = ""
        Else
            s1 = Left(s, p - 1)
            s2 = Mid(s, p + Len(delim))
        End If
        If trimit Then
            s1 = Trim(s1)
            s2 = Trim(s2)
        End If
    End Sub

    Public Sub split_two_num(ByVal s As String, ByVal delim As String, ByRef n1 As Integer, ByRef n2 As Integer)
        Dim s1 As String = "", s2 As String = ""
        split_two(s, delim, s1, s2, True)
        n1 = CInt(Val(s1))
        n2 = CInt(Val(s2))
    End Sub

    '--"a=1,b=2" into twovals (name, value).
    Public Function split_into_value_pairs(ByVal s As String, ByVal delim As String, ByVal eq As String) As Collection
        Dim c As New Collection
        Dim n As String = "", v As String = ""
        For Each part As String In splitup_line_coll(s, delim, True, True, False, "", False, False, False, False, True)
            split_two(part, eq, n, v, True)
            c.Add(New twovals(n, dequote(v)))
        Next
        Return c
    End Function

    Public Function splitup_parm_pairs(ByVal s As String, ByVal delim As String, ByVal eq As String) As Collection
        Return split_into_value_pairs(s, delim, eq)
    End Function

    '--Cuts s into lines of at most len characters, breaking at a blank where there is one.
    Public Function split_to_len(ByVal s As String, ByVal maxlen As Integer) As String
        Dim res As New System.Text.StringBuilder
        For Each ln As String In Split(Replace(s, vbCrLf, vbLf), vbLf)
            While Len(ln) > maxlen
                Dim p As Integer = InStrRev(ln, " ", maxlen)
                If p <= 1 Then p = maxlen
                res.Append(RTrim(Left(ln, p))).Append(vbCrLf)
                ln = Mid(ln, p + 1)
            End While
            res.Append(ln).Append(vbCrLf)
        Next
        Return Left(res.ToString, res.Length - 2)
    End Function

    Public Function split_to_len_simpler(ByVal s As String, ByVal maxlen As Integer) As String
        Dim res As New System.Text.StringBuilder
        While Len(s) > maxlen
            res.Append(Left(s, maxlen)).Append(vbCrLf)
            s = Mid(s, maxlen + 1)
        End While
        res.Append(s)
        Return res.ToString
    End Function

    '--Drops the last character when it is c.
    Public Function remove_last_char(ByVal s As String, ByVal c As String) As String
        If s Is Nothing Then Return ""
        If Len(c) > 0 AndAlso s.EndsWith(c) Then Return Left(s, Len(s) - Len(c))
        Return s
    End Function

    '--Drops a trailing word (any case); removed tells whether it did.
    Public Function removefromend(ByVal s As String, ByVal word As String, ByRef removed As Boolean) As String
        Dim t As String = RTrim(s)
        removed = LCase(Right(t, Len(word) + 1)) = " " & LCase(word) Or LCase(t) = LCase(word)
        If removed Then Return RTrim(Left(t, Len(t) - Len(word)))
        Return s
    End Function

    '--Removes every c from s; with outside_quotes_only, not inside quotes.
    Public Function removechar(ByVal s As String, ByVal c As String, Optional ByVal outside_quotes_only As Boolean = False) As String
        If s Is Nothing Then Return ""
        If Len(c) = 0 Then Return s
        If Not outside_quotes_only Then Return Replace(s, c, "")
        Return replace_outside_quotes(s, c, "", "'")
    End Function

    '--Drops the outer brackets of "(...)".
    Public Function removebrak(ByVal s As String) As String
        Dim t As String = Trim(s)
        If Left(t, 1) = "(" And Right(t, 1) = ")" Then Return Mid(t, 2, Len(t) - 2)
        Return s
    End Function

    '--Drops the outer brackets while they enclose the whole text.
    Public Function remove_enclosing_brackets(ByVal s As String) As String
        Dim t As String = Trim(s)
        While Left(t, 1) = "(" AndAlso findstring(t, 2, outlen, ")", True) = Len(t)
            t = Trim(Mid(t, 2, Len(t) - 2))
        End While
        Return t
    End Function

    '--Drops everything in brackets, brackets included: "char(10)" gives "char".
    Public Function removeinbrak(ByVal s As String) As String
        Dim res As New System.Text.StringBuilder
        Dim depth As Integer = 0
        For Each c As Char In s
            If c = "("c Then
                depth += 1
            ElseIf c = ")"c Then
                If depth > 0 Then depth -= 1
            ElseIf depth = 0 Then
                res.Append(c)
            End If
        Next
        Return Trim(res.ToString)
    End Function

    Public Function text_before(ByVal s As String, ByVal f As String) As String
        If s Is Nothing Then Return ""
        Dim p As Integer = InStr(s, f)
        If p = 0 Then Return s
        Return Left(s, p - 1)
    End Function

    Public Function text_after(ByVal s As String, ByVal f As String) As String
        If s Is Nothing Then Return ""
        Dim p As Integer = InStr(s, f)
        If p = 0 Then Return s
        Return Mid(s, p + Len(f))
    End Function

    '--The text between s1 and the next s2 (to the end when s2 is missing); "" without s1. s1 matches in any case.
    Public Function text_between(ByVal s As String, ByVal s1 As String, ByVal s2 As String) As String
        If s Is Nothing Then Return ""
        Dim p As Integer = InStr(s, s1, CompareMethod.Text)
        If p = 0 Then Return ""
        p += Len(s1)
        Dim e As Integer = InStr(p, s, s2)
        If e = 0 Then Return Mid(s, p)
        Return Mid(s, p, e - p)
    End Function

    '--The text inside the first bracket at or after pos, to its matching ")".
    Public Function text_between_brak(ByVal s As String, ByVal pos As Integer) As String
        Dim b As Integer = InStr(pos, s, "(")
        If b = 0 Then Return ""
        Dim e As Integer = findstring(s, b + 1, outlen, ")", True)
        If e = 0 Then Return Mid(s, b + 1)
        Return Mid(s, b + 1, e - b - 1)
    End Function

    Public Function replace_outside_quotes(ByVal s As String, ByVal f As String, ByVal r As String, ByVal quotechar As String) As String
        If s Is Nothing Then Return ""
        Dim res As New System.Text.StringBuilder
        Dim inq As Boolean = False
        Dim i As Integer = 1
        While i <= Len(s)
            Dim c As String = Mid(s, i, 1)
            If c = quotechar Then
                inq = Not inq
            ElseIf Not inq AndAlso Len(f) > 0 AndAlso Mid(s, i, Len(f)) = f Then
                res.Append(r)
                i += Len(f)
                Continue While
            End If
            res.Append(c)
            i += 1
        End While
        Return res.ToString
    End Function

    Public Function isnullstring(ByVal s As Object) As Boolean
        If s Is Nothing OrElse IsDBNull(s) Then Return True
        Return StrComp(Trim(CStr(s)), "NULL", CompareMethod.Text) = 0
    End Function

    Public Function get_obj_value(ByVal o As Object) As String
        If o Is Nothing OrElse IsDBNull(o) Then Return ""
        Return CStr(o)
    End Function

    '--Puts q1 ... q2 round s when it holds delim.
    Public Function enquote(ByVal s As String, ByVal delim As String, ByVal q1 As String, ByVal q2 As String) As String
        If s Is Nothing Then Return ""
        If InStr(s, delim) > 0 Then Return q1 & s & q2
        Return s
    End Function

    Public Function enquoteD(ByVal s As String) As String
        Return """" & s & """"
    End Function

    '--Drops the double (or single) quotes round s.
    Public Function dequote(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Dim t As String = Trim(s)
        If Len(t) >= 2 AndAlso ((Left(t, 1) = """" And Right(t, 1) = """") Or (Left(t, 1) = "'" And Right(t, 1) = "'")) Then
            Return Mid(t, 2, Len(t) - 2)
        End If
        Return s
    End Function

    '--Adds the delimiter round a value that holds it ("a;b" with ";" gives """a;b""").
    Public Function add_delim(ByVal s As String, ByVal delim As String) As String
        If InStr(s, delim) > 0 Then Return """" & Replace(s, """", """""") & """"
        Return s
    End Function

    '--A string literal for the database: in single quotes with quotes inside doubled. With
    '--do_not_add_if_already_there, a value already in quotes stays as it is.
    Public Function quote_string(ByRef db As AQTDatabase, ByVal s As String, Optional ByVal do_not_add_if_already_there As Boolean = False) As String
        If s Is Nothing Then s = ""
        If do_not_add_if_already_there AndAlso Len(s) >= 2 AndAlso Left(s, 1) = "'" AndAlso Right(s, 1) = "'" Then Return s
        Return "'" & Replace(s, "'", "''") & "'"
    End Function

    Public Function count_char(ByVal s As String, ByVal c As String) As Integer
        If s Is Nothing Or Len(c) = 0 Then Return 0
        Return (Len(s) - Len(Replace(s, c, ""))) \ Len(c)
    End Function

    Public Function count_char_int(ByVal s As String, ByVal c As String) As Integer
        Return count_char(s, c)
    End Function

    Public Function count_char_long(ByVal s As String, ByVal c As String) As Long
        Return count_char(s, c)
    End Function

    '--Appends add to s; pos is the next free position, so pos - 1 is the length written.
    Public Sub addstring(ByRef s As String, ByVal add As String, ByRef pos As Integer)
        If pos < 1 Then pos = 1
        s = Left(s, pos - 1) & add
        pos = pos + Len(add)
    End Sub

    '--Case by index: 0 as it is, 1 lower, 2 upper, 3 capitalised (each word when eachword).
    Public Function docase(ByVal s As String, ByVal index As Integer, Optional ByVal eachword As Boolean = False) As String
        If s Is Nothing Then Return ""
        Select Case index
            Case 1 : Return LCase(s)
            Case 2 : Return UCase(s)
            Case 3
                If eachword Then Return StrConv(s, VbStrConv.ProperCase)
                Return UCase(Left(s, 1)) & LCase(Mid(s, 2))
        End Select
        Return s
    End Function

    Public Sub init_array(ByRef a() As String)
        If a Is Nothing Then Exit Sub
        For i As Integer = 0 To UBound(a)
            a(i) = ""
        Next
    End Sub

    Public Sub init_array_int(ByRef a As Array)
        If a Is Nothing Then Exit Sub
        System.Array.Clear(a, 0, a.Length)
    End Sub

    Public Sub init_array_bool(ByRef a() As Boolean)
        If a Is Nothing Then Exit Sub
        System.Array.Clear(a, 0, a.Length)
    End Sub

    '--The items of a collection joined by delim; with quoteit, each in double quotes; with
    '--skipblank, empty items left out; with sortit, in order.
    Public Function collection_tostring(ByVal c As Collection, ByVal delim As String, Optional ByVal quoteit As Boolean = False,
                                        Optional ByVal skipblank As Boolean = False, Optional ByVal sortit As Boolean = False) As String
        Dim res As String = ""
        Dim first As Boolean = True
        If c Is Nothing Then Return ""
        If sortit Then c = collection_sort(c, True)
        For Each o As Object In c
            Dim s As String = CStr(o)
            If skipblank And s = "" Then Continue For
            If quoteit Then s = """" & s & """"
            If Not first Then res &= delim
            res &= s
            first = False
        Next
        Return res
    End Function

    Public Function collection_contains_value(ByVal c As Collection, ByVal v As String, Optional ByVal casesensitive As Boolean = False) As Boolean
        If c Is Nothing Then Return False
        For Each o As Object In c
            If StrComp(CStr(o), v, IIf(casesensitive, CompareMethod.Binary, CompareMethod.Text)) = 0 Then Return True
        Next
        Return False
    End Function

    '--A sorted copy of a collection of strings (any case when ignorecase).
    Public Function collection_sort(ByVal c As Collection, Optional ByVal ignorecase As Boolean = True) As Collection
        Dim l As New List(Of String)
        For Each o As Object In c
            l.Add(CStr(o))
        Next
        l.Sort(IIf(ignorecase, StringComparer.OrdinalIgnoreCase, StringComparer.Ordinal))
        Dim res As New Collection
        For Each s As String In l
            res.Add(s)
        Next
        Return res
    End Function

    '--A copy of a collection of objects sorted by their text (ToString), keys kept where the
    '--items are their own keys.
    Public Function collection_sort2(ByVal c As Collection, Optional ByVal ignorecase As Boolean = True) As Collection
        Dim l As New List(Of Object)
        For Each o As Object In c
            l.Add(o)
        Next
        Dim cmp As StringComparer = IIf(ignorecase, StringComparer.OrdinalIgnoreCase, StringComparer.Ordinal)
        l.Sort(Function(a, b) cmp.Compare(a.ToString, b.ToString))
        Dim res As New Collection
        For Each o As Object In l
            res.Add(o)
        Next
        Return res
    End Function

    '--The items of a collection whose text (a row's first value) holds filter (any case); "*" and "?" match as
    '--in Like. The schema filter box's prompt, "Filter schemas", filters nothing.
    Public Function collection_filter2(ByVal c As Collection, ByVal filter As String) As Collection
        If Len(filter) = 0 Or filter = "Filter schemas" Then Return c
        Dim res As New Collection
        Dim patt As String = IIf(InStr(filter, "*") > 0 Or InStr(filter, "?") > 0, LCase(filter), "*" & LCase(filter) & "*")
        For Each o As Object In c
            If LCase(If(TypeOf o Is Collection, CStr(CType(o, Collection)(1)), o.ToString)) Like patt Then res.Add(o)
        Next
        Return res
    End Function

    '--Items 1..num of an array (all its filled items when num is 0) joined by delim; with
    '--quoteit, each in double quotes.
    Public Function delimited_list(ByVal a As Object, ByVal delim As String, ByVal num As Integer, ByVal quoteit As Boolean) As String
        Dim res As String = ""
        If a Is Nothing Then Return ""
        Dim first As Boolean = True
        Dim items As New List(Of String)
        If TypeOf a Is Collection Or num = 0 Then
            For Each o As Object In CType(a, IEnumerable)
                If o IsNot Nothing AndAlso CStr(o) <> "" Then items.Add(CStr(o))
            Next
        Else
            For i As Integer = 1 To Math.Min(num, UBound(a))
                items.Add(CStr(a(i)))
            Next
        End If
        For Each s As String In items
            If quoteit Then s = """" & s & """"
            If Not first Then res &= delim
            res &= s
            first = False
        Next
        Return res
    End Function

    Public Function delimited_list_obj(ByVal c As Object, ByVal delim As String, Optional ByVal quoteit As Boolean = False) As String
        Return delimited_list(c, delim, 0, quoteit)
    End Function

    Public Function delimited_list_int(ByVal a As Object, ByVal delim As String) As String
        Dim res As String = ""
        If a Is Nothing Then Return ""
        For Each o As Object In CType(a, IEnumerable)
            res = concat(res, CStr(o), delim)
        Next
        Return res
    End Function

    Public Function array_tostring(ByVal a As Object, ByVal num As Integer, ByVal delim As String) As String
        Dim res As String = ""
        For i As Integer = 1 To num
            If i > 1 Then res &= delim
            res &= CStr(a(i))
        Next
        Return res
    End Function

    '--Sorts items 1..num of a string array; numeric compares them as numbers.
    Public Sub do_sort_array(ByVal num As Integer, ByRef a() As String, ByVal numeric As Boolean)
        If num < 2 Then Exit Sub
        Dim part(num - 1) As String
        System.Array.Copy(a, 1, part, 0, num)
        If numeric Then
            System.Array.Sort(part, Function(x, y) Val(x).CompareTo(Val(y)))
        Else
            System.Array.Sort(part, StringComparer.OrdinalIgnoreCase)
        End If
        System.Array.Copy(part, 0, a, 1, num)
    End Sub

    '--Orders items 1..num of seq as their texts in txt sort (seq(j) is then where the j-th text stands); txt is left as it is.
    Public Sub do_sort(ByVal num As Integer, ByRef txt() As String, ByRef seq As Array, ByVal numeric As Boolean, Optional ByVal ignorecase As Boolean = True)
        If num < 2 Then Exit Sub
        Dim keys(num - 1) As String
        Dim idx(num - 1) As Object
        For i As Integer = 1 To num
            keys(i - 1) = txt(i)
            idx(i - 1) = seq.GetValue(i)
        Next
        Dim cmp As StringComparer = IIf(ignorecase, StringComparer.OrdinalIgnoreCase, StringComparer.Ordinal)
        Dim sorted As New List(Of Integer)(Enumerable.Range(0, num))
        sorted.Sort(Function(x, y)
                        Dim r As Integer = IIf(numeric, Val(keys(x)).CompareTo(Val(keys(y))), cmp.Compare(keys(x), keys(y)))
                        If r = 0 Then r = x.CompareTo(y)
                        Return r
                    End Function)
        For i As Integer = 0 To num - 1
            seq.SetValue(idx(sorted(i)), i + 1)
        Next
    End Sub

    '--Removes -- and /* */ comments outside quotes, line by line. keep_aqt keeps the "--aqt"
    '--directive lines.
    Public Function remove_comments(ByVal s As String, Optional ByVal keep_aqt As Boolean = False) As String
        If s Is Nothing Then Return ""
        Dim inblock, ended As Boolean
        Dim lines() As String = Split(Replace(s, vbCrLf, vbLf), vbLf)
        For i As Integer = 0 To UBound(lines)
            If Not (keep_aqt AndAlso Not inblock AndAlso StrComp(Left(Trim(lines(i)), 5), "--aqt", CompareMethod.Text) = 0) Then
                lines(i) = sql_remove_comment(Nothing, lines(i), inblock, ended)
            End If
        Next
        Return Join(lines, vbCrLf)
    End Function

    Public Function remove_block_comments(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Dim i As Integer = findstring(s, 1, outlen, "/*")
        While i > 0
            Dim e As Integer = InStr(i + 2, s, "*/")
            If e = 0 Then Return Left(s, i - 1)
            s = Left(s, i - 1) & Mid(s, e + 2)
            i = findstring(s, i, outlen, "/*")
        End While
        Return s
    End Function

    '--The "--aqt" directive lines at the start of a statement, before its first other line.
    Public Function get_start_commands(ByVal sql As String) As String
        Dim res As String = ""
        For Each ln As String In Split(Replace(sql, vbCr, ""), vbLf)
            Dim t As String = Trim(ln)
            If t = "" Then Continue For
            If StrComp(Left(t, 5), "--aqt", CompareMethod.Text) <> 0 Then Exit For
            res = concat(res, t, vbCrLf)
        Next
        Return res
    End Function

    '--The delimiter written after each statement of a script: ";" at the end of the line, others
    '--(such as "/" or GO) on a line of their own.
    Public Function put_semidelim(ByRef db As AQTDatabase) As String
        Dim d As String = opt.semidelim(db)
        If d = "" Or d = ";" Then Return d
        Return vbCrLf & d
    End Function

    '--Characters below 32 (hex 00 and the other non-printable ones) become blanks, line breaks and tabs aside.
    Public Function replace_hex00(ByVal s As String) As String
        If s Is Nothing Then Return ""
        Dim sb As New System.Text.StringBuilder(s)
        For i As Integer = 0 To sb.Length - 1
            Dim c As Char = sb(i)
            If AscW(c) < 32 And c <> vbCr And c <> vbLf And c <> vbTab Then sb(i) = " "c
        Next
        Return sb.ToString
    End Function

    '--VB6's Format: "n" stood for minutes and "m" after "h" too; the rest as Format has it.
    Public Function VB6Format(ByVal v As Object, ByVal fmt As String) As String
        If TypeOf v Is Date Then
            Return Format(CDate(v), vb6_date_format(fmt))
        End If
        Return Format(v, fmt)
    End Function

    Private Function vb6_date_format(ByVal fmt As String) As String
        Dim res As New System.Text.StringBuilder
        Dim lastwash As Boolean = False
        Dim i As Integer = 1
        While i <= Len(fmt)
            Dim c As String = Mid(fmt, i, 1)
            Dim n As Integer = 1
            While i + n <= Len(fmt) AndAlso StrComp(Mid(fmt, i + n, 1), c, CompareMethod.Text) = 0
                n += 1
            End While
            Dim run As String = Mid(fmt, i, n)
            Select Case LCase(c)
                Case "y" : res.Append(LCase(run))
                Case "d" : res.Append(LCase(run))
                Case "h" : res.Append(StrDup(n, "H")) : lastwash = True
                Case "n" : res.Append(StrDup(n, "m"))
                Case "s" : res.Append(LCase(run)) : lastwash = False
                Case "m"
                    res.Append(IIf(lastwash, StrDup(n, "m"), StrDup(n, "M")))
                    lastwash = False
                Case Else : res.Append(run)
            End Select
            i += n
        End While
        Return res.ToString
    End Function

    '--The text of item i of a list or combo box.
    Public Function VB6GetItemString(ByVal ctl As Object, ByVal i As Integer) As String
        If i < 0 OrElse i >= ctl.Items.Count Then Return ""
        Return ctl.GetItemText(ctl.Items(i))
    End Function

    Public Function string_to_long(ByVal s As String) As Long
        If Not IsNumeric(s) Then Return 0
        Return CLng(Val(s))
    End Function

    Public Function StringToHex(ByVal s As String, Optional ByVal maxlen As Integer = 0, Optional ByVal spaced As Boolean = False, Optional ByVal prefix As Boolean = False) As String
        Dim sb As New System.Text.StringBuilder
        If prefix Then sb.Append("0x")
        If maxlen > 0 And Len(s) > maxlen Then s = Left(s, maxlen)
        For Each c As Char In s
            If spaced And sb.Length > 0 Then sb.Append(" ")
            sb.Append(Right("0" & Hex(AscW(c) And &HFF), 2))
        Next
        Return sb.ToString
    End Function

    Public Function HexToStr(ByVal h As String) As String
        Dim sb As New System.Text.StringBuilder
        h = Replace(Replace(h, " ", ""), "0x", "")
        For i As Integer = 1 To Len(h) - 1 Step 2
            sb.Append(ChrW(CInt("&H" & Mid(h, i, 2))))
        Next
        Return sb.ToString
    End Function

    Public Function Base64Encode(ByVal s As String) As String
        Return Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(s))
    End Function

    Public Function Base64Decode(ByVal s As String) As String
        Return System.Text.Encoding.UTF8.GetString(Convert.FromBase64String(s))
    End Function

    '--EBCDIC (code page 37) to ASCII text when to_ascii, else the other way.
    Public Function Translate_EBCDIC_Ascii(ByVal s As String, ByVal to_ascii As Boolean) As String
        Dim ebc As System.Text.Encoding = System.Text.Encoding.GetEncoding(37)
        Dim lat As System.Text.Encoding = System.Text.Encoding.GetEncoding(28591)
        If to_ascii Then Return ebc.GetString(lat.GetBytes(s))
        Return lat.GetString(ebc.GetBytes(s))
    End Function

    '--True when most of the first lngth bytes are EBCDIC letters and digits rather than ASCII text.
    Public Function is_ebcdic(ByVal b() As Byte, ByVal lngth As Integer) As Boolean
        Dim ebc, asc As Integer
        If b Is Nothing Then Return False
        For i As Integer = 0 To Math.Min(lngth, b.Length) - 1
            If (b(i) >= &HC1 And b(i) <= &HE9) Or (b(i) >= &HF0 And b(i) <= &HF9) Or b(i) = &H40 Then ebc += 1
            If b(i) >= 32 And b(i) < 127 Then asc += 1
        Next
        Return ebc > asc
    End Function

End Module
