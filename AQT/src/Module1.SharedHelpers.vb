Partial Module Module1

    '-- General helpers the windows share: the editor's selection, the clipboard, SQL comments
    '-- and names, and small formatting of values and times.

    Public Const vbChecked As CheckState = CheckState.Checked
    Public Const vbUnchecked As CheckState = CheckState.Unchecked

    '--Set when the statement being run is an OUTPUT statement, whose results go to a file.
    Public is_output_stmt As Boolean

    '--The direction of a procedure's parameter.
    Public Enum CoreParmType As Short
        Unknown = 0
        [In] = 1
        InOut = 2
        Result = 3
        Out = 4
        ReturnValue = 5
    End Enum

    '--When a load shows its report file (AQTLoadOptionsMult.show_report_file).
    Public Enum opt_report_file As Short
        never = 0
        prompt = 1
        always = 2
    End Enum

    '--How a BIT column is shown (the option BitDisplayOption): as a check box, 0 / 1 or True / False.
    Public Enum BitOptions As Short
        AsString = 0
        AsNumber = 1
        AsTrueFalse = 2
    End Enum

    Public Class clsDBG
        '--How a database cases unquoted names (AQTDatabase.casenames).
        Public Enum cDB_USERCASE As Short
            csMixed = 0
            csUP = 1
            csLOW = 2
        End Enum
    End Class

    Public Const FORMAT_MESSAGE_FROM_SYSTEM As Integer = &H1000

    '--The system's text for an error code, into buf (cut to size); managed, as Windows' call of
    '--that name is not there under Mono.
    Public Function FormatMessage(ByVal flags As Integer, ByVal source As Integer, ByVal errcode As Integer, ByVal langid As Integer,
                                  ByRef buf As String, ByVal size As Integer, ByVal args As Integer) As Integer
        buf = Left(New System.ComponentModel.Win32Exception(errcode).Message, size)
        Return Len(buf)
    End Function

    '--Maps each character of s found in fromchars to the character at the same place in tochars.
    Public Function Translate(ByVal s As String, ByVal fromchars As String, ByVal tochars As String) As String
        Dim sb As New System.Text.StringBuilder(s)
        For i As Integer = 0 To sb.Length - 1
            Dim p As Integer = fromchars.IndexOf(sb(i))
            If p >= 0 And p < Len(tochars) Then sb(i) = tochars(p)
        Next
        Return sb.ToString
    End Function

    '--A value as the grid shows it turned back into the value itself: the null text becomes NULL.
    Public Function do_disp_nondisp(ByVal v As String, ByVal coltype As Integer, ByVal collen As Integer, ByRef db As AQTDatabase) As String
        If db IsNot Nothing AndAlso v <> "" AndAlso v = opt.null_display(db) Then Return "NULL"
        Return v
    End Function

    '--The position of a keyword as a word from start, outside quotes and brackets; 0 when absent.
    Public Function FindKeyword(ByVal s As String, ByVal kw As String, ByVal start As Integer, Optional ByVal ignorecase As Boolean = True,
                                Optional ByVal ignore_in_square_brak As Boolean = False) As Integer
        Dim p As Integer = start
        Dim l As Integer
        Do
            p = findstring(s, p, l, kw, True, "", False, "", ignore_in_square_brak, ignorecase, False)
            If p = 0 Then Return 0
            Dim before As String = If(p > 1, Mid(s, p - 1, 1), " ")
            Dim after As String = Mid(s, p + Len(kw), 1)
            If Not (before Like "[A-Za-z0-9_#$@]") And Not (after Like "[A-Za-z0-9_#$@]") Then Return p
            p += 1
        Loop
    End Function

    '--The next word from pos (blanks, commas and brackets end it); word_start and word_end are
    '--set to where it lies.
    Public Function Find_Next_Word(ByVal s As String, ByVal pos As Integer, ByRef word_start As Integer, ByRef word_end As Integer) As String
        Dim i As Integer = pos
        If i < 1 Then i = 1
        While i <= Len(s) AndAlso InStr(" ,()" & vbTab & vbCr & vbLf, Mid(s, i, 1)) > 0
            i += 1
        End While
        word_start = i
        While i <= Len(s) AndAlso InStr(" ,()" & vbTab & vbCr & vbLf, Mid(s, i, 1)) = 0
            i += 1
        End While
        word_end = i - 1
        If word_end < word_start Then Return ""
        Return Mid(s, word_start, word_end - word_start + 1)
    End Function

    '--A name without the database's quoting characters; quoted is set when it had them.
    Public Function remove_delim(ByRef db As AQTDatabase, ByVal s As String, ByRef quoted As Boolean) As String
        Dim l As String = """", r As String = """"
        If db IsNot Nothing AndAlso db.dbms_char_left <> "" Then
            l = db.dbms_char_left
            r = db.dbms_char_right
        End If
        Dim t As String = Trim(s)
        quoted = False
        If Len(t) >= 2 AndAlso ((t.StartsWith(l) And t.EndsWith(r)) Or (t.StartsWith("""") And t.EndsWith(""""))) Then
            quoted = True
            Return Mid(t, 2, Len(t) - 2)
        End If
        Return s
    End Function

    Public Function remove_from_start_end(ByVal s As String, ByVal startchars As String, ByVal endchars As String) As String
        If s.StartsWith(startchars) Then s = Mid(s, Len(startchars) + 1)
        If s.EndsWith(endchars) Then s = Left(s, Len(s) - Len(endchars))
        Return s
    End Function

    '--The comment lines (-- and /* */) at the start of a statement, "--aqt" lines aside.
    Public Function get_start_comments(ByRef db As AQTDatabase, ByVal sql As String) As String
        Dim res As String = ""
        Dim inblock As Boolean = False
        For Each ln As String In Split(Replace(sql, vbCr, ""), vbLf)
            Dim t As String = Trim(ln)
            If inblock Then
                res = concat(res, ln, vbCrLf)
                If InStr(t, "*/") > 0 Then inblock = False
            ElseIf t.StartsWith("--") And StrComp(Left(t, 5), "--aqt", CompareMethod.Text) <> 0 Then
                res = concat(res, ln, vbCrLf)
            ElseIf t.StartsWith("/*") Then
                res = concat(res, ln, vbCrLf)
                inblock = (InStr(3, t, "*/") = 0)
            ElseIf t <> "" Then
                Exit For
            End If
        Next
        Return res
    End Function

    '--The statement without the comment and blank lines before it ("--aqt" lines stay).
    Public Function remove_comments_from_start_of_sql(ByVal sql As String) As String
        Dim lines() As String = Split(Replace(sql, vbCr, ""), vbLf)
        Dim inblock As Boolean = False
        For i As Integer = 0 To UBound(lines)
            Dim t As String = Trim(lines(i))
            If inblock Then
                inblock = (InStr(t, "*/") = 0)
            ElseIf t.StartsWith("/*") Then
                inblock = (InStr(3, t, "*/") = 0)
            ElseIf t <> "" And Not (t.StartsWith("--") And StrComp(Left(t, 5), "--aqt", CompareMethod.Text) <> 0) Then
                Return String.Join(vbCrLf, lines, i, lines.Length - i)
            End If
        Next
        Return ""
    End Function

    '--One line without its comment: "--" to the end and /* */ blocks, outside quotes. in_block
    '--carries an unclosed /* from line to line; block_ended is set when one closes on this line.
    Public Function sql_remove_comment(ByRef db As AQTDatabase, ByVal line As String, ByRef in_block As Boolean, ByRef block_ended As Boolean) As String
        Dim res As New System.Text.StringBuilder
        Dim inq As String = ""
        Dim i As Integer = 1
        block_ended = False
        While i <= Len(line)
            If in_block Then
                Dim e As Integer = InStr(i, line, "*/")
                If e = 0 Then Exit While
                in_block = False
                block_ended = True
                i = e + 2
                Continue While
            End If
            Dim c As String = Mid(line, i, 1)
            If inq <> "" Then
                If c = inq Then inq = ""
            ElseIf c = "'" Or c = """" Then
                inq = c
            ElseIf Mid(line, i, 2) = "--" Then
                Exit While
            ElseIf Mid(line, i, 2) = "/*" Then
                in_block = True
                i += 2
                Continue While
            End If
            res.Append(c)
            i += 1
        End While
        Return res.ToString
    End Function

    '--A connection string with its password shown as ****.
    Public Function replace_pwd_string(ByVal s As String, ByVal delim As String) As String
        Dim parts() As String = Split(s, delim)
        For i As Integer = 0 To UBound(parts)
            Dim p As Integer = InStr(parts(i), "=")
            If p > 0 Then
                Dim k As String = UCase(Trim(Left(parts(i), p - 1)))
                If k = "PWD" Or k = "PASSWORD" Then parts(i) = Left(parts(i), p) & "****"
            End If
        Next
        Return Join(parts, delim)
    End Function

    '--Puts back the characters that the history keeps in place of line breaks.
    Public Function unreplace_sql_chars(ByVal s As String) As String
        Return Replace(Replace(s, Chr(1), vbCr), Chr(2), vbLf)
    End Function

    '--An error message on one line.
    Public Function clean_errmsg(ByVal s As String) As String
        Return clean_text(s, 0)
    End Function

    Public Sub err_msg_phil(ByVal where As String, ByVal msg As String, ByVal addl As String)
        err_msg_simple(where, msg, addl)
    End Sub

    '--A column's length as a type shows it ("" for none).
    Public Function format_column_length(ByVal l As Object) As String
        If l Is Nothing OrElse Val(CStr(l)) <= 0 Then Return ""
        Return CStr(CLng(Val(CStr(l))))
    End Function

    '--The items joined by ", " and broken into lines of about len characters, each line after
    '--the first indented by indent blanks.
    Public Function split_into_chunks(ByVal items As Collection, ByVal len As Integer, ByVal indent As Integer) As String
        Dim res As String = ""
        Dim ln As String = ""
        For Each o As Object In items
            Dim s As String = Trim(CStr(o))
            If ln <> "" AndAlso Microsoft.VisualBasic.Len(ln) + Microsoft.VisualBasic.Len(s) + 2 > len Then
                res = concat(res, ln & ",", vbCrLf & Space(indent - 1))
                ln = s
            Else
                ln = concat(ln, s, ", ")
            End If
        Next
        Return concat(res, ln, vbCrLf & Space(indent - 1))
    End Function

    '--The length of a parameter's text, hex text (x'..') counting its characters.
    Public Function GetParmTextLength(ByVal txt As String) As Integer
        Dim t As String = Trim(txt)
        If t.ToLower.StartsWith("x'") And t.EndsWith("'") Then Return (Len(t) - 3) \ 2
        Return Len(txt)
    End Function

    '--Elapsed seconds as text: "1.25 secs", "2 mins 5 secs", "1 hrs 2 mins".
    Public Function format_elapsed(ByVal secs As Double) As String
        Dim t As TimeSpan = TimeSpan.FromSeconds(secs)
        If secs < 60 Then Return Format(secs, "0.00") & " secs"
        If secs < 3600 Then Return t.Minutes & " mins " & t.Seconds & " secs"
        Return CInt(Math.Floor(t.TotalHours)) & " hrs " & t.Minutes & " mins"
    End Function

    '--A file name with its date codes filled in from today: yyyy the year, mm the month, dd
    '--the day, ww the week of the year ("history_yyyymm.txt" gives one file a month).
    Public Function Replace_Datespec(ByVal f As String) As String
        Dim d As Date = Today
        Dim wk As Integer = Globalization.CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, Globalization.CalendarWeekRule.FirstDay, DayOfWeek.Monday)
        f = System.Text.RegularExpressions.Regex.Replace(f, "yyyy", d.ToString("yyyy"), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        f = System.Text.RegularExpressions.Regex.Replace(f, "mm", d.ToString("MM"), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        f = System.Text.RegularExpressions.Regex.Replace(f, "dd", d.ToString("dd"), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        f = System.Text.RegularExpressions.Regex.Replace(f, "ww", wk.ToString("00"), System.Text.RegularExpressions.RegexOptions.IgnoreCase)
        Return f
    End Function

    Public Sub clipboard_copy(ByVal s As String)
        Try
            If s Is Nothing OrElse s = "" Then
                Clipboard.Clear()
            Else
                Clipboard.SetText(s)
            End If
        Catch ex As Exception
            err_msg_simple("clipboard_copy", ex.Message, "")
        End Try
    End Sub

    Public Function clipboard_get() As String
        Try
            If Clipboard.ContainsText() Then Return Clipboard.GetText()
        Catch ex As Exception
        End Try
        Return ""
    End Function

    '--The selection of an editor (or the caret when nothing is selected): its first and last
    '--line and first and last column.
    Public Sub ec_get_selected_rowcol(ByVal ec As Syncfusion.Windows.Forms.Edit.EditControl, ByRef line1 As Integer, ByRef line2 As Integer, ByRef col1 As Integer, ByRef col2 As Integer)
        Dim sel = ec.Selection
        If sel Is Nothing Then
            line1 = ec.CurrentLine
            line2 = line1
            col1 = ec.CurrentColumn
            col2 = col1
        Else
            line1 = sel.Top.VirtualLine
            col1 = sel.Top.VirtualColumn
            line2 = sel.Bottom.VirtualLine
            col2 = sel.Bottom.VirtualColumn
        End If
    End Sub

    Public Sub ec_get_line_col_pos(ByVal ec As Syncfusion.Windows.Forms.Edit.EditControl, ByRef line1 As Integer, ByRef line2 As Integer, ByRef col1 As Integer, ByRef col2 As Integer)
        ec_get_selected_rowcol(ec, line1, line2, col1, col2)
    End Sub

    '--Saves the editor's text to a file the user names.
    Public Sub ec_copy_file(ByVal ec As Syncfusion.Windows.Forms.Edit.EditControl, ByVal dlg As SaveFileDialog)
        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        Dim msg As String = save_file(dlg.FileName, ec.Text)
        If msg <> "" Then MsgBox(msg, MsgBoxStyle.Exclamation)
    End Sub

    '--Makes a combo box's list wide enough for its longest item.
    Public Sub Set_CMB_Width(ByVal cmb As Object)
        Dim w As Integer = cmb.Width
        For Each it As Object In cmb.Items
            w = Math.Max(w, TextRenderer.MeasureText(it.ToString(), cmb.Font).Width + SystemInformation.VerticalScrollBarWidth)
        Next
        cmb.DropDownWidth = w
    End Sub

    '--Runs a query and keeps its result, rows and columns from 1, in query_results
    '--(query_results_rows, query_results_cols), at most maxrows rows when maxrows > 0; tohex
    '--keeps the values as hex. errmsg tells why nothing came back.
    Public Sub disp_colinfo_array_new(ByRef db As AQTDatabase, ByRef sql As String, Optional ByRef stat As ToolStripStatusLabel = Nothing,
                                      Optional ByRef ca As Button = Nothing, Optional ByVal trimdata As Boolean = True,
                                      Optional ByVal mode As String = "", Optional ByVal reserved1 As String = "",
                                      Optional ByVal reserved2 As String = "", Optional ByRef querycols As Collection = Nothing,
                                      Optional ByVal abortbutton As ToolStripButton = Nothing, Optional ByVal maxrows As Integer = -1,
                                      Optional ByRef errmsg As String = "", Optional ByVal tohex As Boolean = False)
        Dim numrows As Integer = 0
        Dim numcols As Short = 0
        Dim procok As Boolean = False
        Dim rows As Collection = disp_colinfo_collection(db, sql, stat, ca, numrows, numcols, procok, trimdata And mode <> "text", querycols, errmsg, False, abortbutton)
        Module1.errmsg = errmsg
        If maxrows > 0 And numrows > maxrows Then numrows = maxrows
        If rows Is Nothing Then numrows = 0
        ReDim query_results(numrows, numcols)
        Dim r As Integer = 0
        If numrows > 0 Then
            For Each row As Collection In rows
                r += 1
                If r > numrows Then Exit For
                For c As Integer = 1 To Math.Min(numcols, row.Count)
                    Dim v As String = IIf(row(c) Is Nothing, "", CStr(row(c)))
                    query_results(r, c) = IIf(tohex, StringToHex(v), v)
                Next
            Next
        End If
        query_results_rows = numrows
        query_results_cols = numcols
    End Sub

    '--The primary key of a table into slot j of the key arrays (indnum, indname, indunique):
    '--the key the user gave in the connection's key file when there is one, else the
    '--database's own. fullname, when given, names the table in place of creator and Tname.
    Public Sub get_primary_key(ByRef db As AQTDatabase, ByVal j As Short, ByVal creator As String, ByVal Tname As String, ByVal dbname As String,
                               Optional ByVal stat As ToolStripItem = Nothing, Optional ByVal ca As Object = Nothing,
                               Optional ByVal checkcache As Boolean = False, Optional ByVal fullname As String = "",
                               Optional ByVal abortbutton As ToolStripButton = Nothing)
        If db Is Nothing Then Exit Sub
        If fullname <> "" Then split_tabname(db, fullname, creator, Tname, False, dbname, "")
        Dim t As String = get_tabname(db, creator, Tname, True, dbname, True, False, "")
        Dim cols As String = ""
        If db.has_pkfile AndAlso pk_get(db, t, dbname, cols) Then
            pk_splitcols(cols, j, db, t)
            indunique(j) = True
            Exit Sub
        End If
        If stat IsNot Nothing Then stat.Text = "Getting the primary key of " & t
        getODBCprimaryindex(db, j, creator, Tname, dbname, checkcache)
    End Sub

    '--Fills the toolbar's "mrows" box with the row limits a query can be run with.
    Public Sub LoadMaxrowsItems(ByVal ts As ToolStrip)
        Dim found() As ToolStripItem = ts.Items.Find("mrows", True)
        If found.Length > 0 AndAlso TypeOf found(0) Is ToolStripComboBox Then
            Dim cmb As ToolStripComboBox = CType(found(0), ToolStripComboBox)
            cmb.Items.Clear()
            cmb.Items.AddRange(New Object() {"No limit", "10", "100", "500", "1000", "5000", "10000", "50000", "100000"})
            cmb.Width = 70
        End If
        found = ts.Items.Find("mrowsl", True)
        If found.Length > 0 Then found(0).Text = "Max Rows:"
    End Sub

    '--The SQL editor's font, for its text and every kind of word it colours.
    Public Sub init_ec_FontColours(ByVal ec As Syncfusion.Windows.Forms.Edit.EditControl, ByVal fontname As String, ByVal fontsize As Single,
                                   ByVal fontbold As Boolean, ByRef db As AQTDatabase)
        If fontname = "" Or fontsize <= 0 Then Exit Sub
        Dim f As New Font(fontname, fontsize, If(fontbold, FontStyle.Bold, FontStyle.Regular))
        ec.Font = f
        For i As Integer = 0 To ec.Language.Count - 1
            ec.Language(i).Font = f
        Next
    End Sub

    '--Shows the column guides the options set (SQL_ColumnGuides).
    Public Sub ec_apply_column_guides(ByVal ec As Syncfusion.Windows.Forms.Edit.EditControl)
        ec.ShowColumnGuides = True
    End Sub

    '--Selects nothing but finds the statement round the caret: the text between the delimiters
    '--before and after it. row and col are its first line and column, rowend and colend its last.
    Public Sub ec_select_current_stmt(ByVal ec As Syncfusion.Windows.Forms.Edit.EditControl, ByRef db As AQTDatabase, ByVal delim As String,
                                      ByVal stat As ToolStripItem, ByRef row As Integer, ByRef rowend As Integer, ByRef col As Integer, ByRef colend As Integer)
        Dim lines() As String = ec.Lines
        Dim cur As Integer = ec.CurrentLine
        Dim first As Integer = cur
        Dim last As Integer = cur
        While first > 1 AndAlso ScanForDelim(db, lines(first - 2), delim, 1) = 0
            first -= 1
        End While
        While first < cur AndAlso Trim(lines(first - 1)) = ""
            first += 1
        End While
        While last < lines.Length AndAlso ScanForDelim(db, lines(last - 1), delim, 1) = 0
            last += 1
        End While
        row = first
        col = 1
        rowend = last
        colend = Len(lines(last - 1)) + 1
        If stat IsNot Nothing Then stat.Text = "Statement on lines " & first & " to " & last
    End Sub

    '--Opens the editor's text in the editor program of the options, and takes back what it
    '--saved when it closes.
    Public Sub EditFileUsingEditor_Net(ByVal ec As Syncfusion.Windows.Forms.Edit.EditControl, ByVal stat As ToolStripItem, ByVal ca As Object,
                                       Optional ByVal abortbutton As ToolStripButton = Nothing)
        If Not fileexists(opt.EditorProgram.value, True) Then
            MsgBox("Editor program " & opt.EditorProgram.value & " not found. Set this in Options")
            Exit Sub
        End If
        Dim f As String = IO.Path.Combine(IO.Path.GetTempPath(), "aqtedit" & Process.GetCurrentProcess.Id & ".sql")
        Dim msg As String = save_file(f, ec.Text)
        If msg <> "" Then
            MsgBox(msg, MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If stat IsNot Nothing Then stat.Text = "Editing in " & opt.EditorProgram.value & ". Close the editor to carry on."
        abort = False
        Using p As Process = Process.Start(New ProcessStartInfo(opt.EditorProgram.value, """" & f & """"))
            While Not p.HasExited And Not abort
                Application.DoEvents()
                Threading.Thread.Sleep(100)
            End While
        End Using
        ec.Text = read_file(f, 0, False, True, False, True, True, "")
        DeleteFile(f)
        If stat IsNot Nothing Then stat.Text = ""
    End Sub

    '--ScanForDelim with the state the statement reader keeps: blank_line is set for an empty
    '--line and delim_len to the length of the delimiter found.
    Public Function scan_for_delim(ByRef db As AQTDatabase, ByRef inline As String, ByVal delim As String, ByVal spos As Integer, ByVal ignore_quoted As Boolean,
                                   ByRef quote_start As Boolean, ByRef inquote As Boolean, ByRef blank_line As Boolean, ByRef delim_len As Short) As Integer
        blank_line = (Trim(inline) = "")
        delim_len = Len(delim)
        Return ScanForDelim(db, inline, delim, spos)
    End Function

    '--The "--aqt parms" line that hands parameter j its value.
    Public Function parm_text(ByVal j As Integer, ByVal value As String, ByVal dtype As String, ByVal ptype As String) As String
        Dim s As String = "--aqt parms,parmno=" & j & ",value=""" & value & """"
        If dtype <> "" Then s &= ",dtype=" & dtype
        If ptype <> "" Then s &= ",ptype=" & ptype
        Return s
    End Function

    '--One function of a load's value spec (such as "<2:upper:trim>") applied to the value; an
    '--unknown one leaves it as it is.
    Public Function dofunc(ByVal v As String, ByVal func As String, ByVal outval As String) As String
        Select Case LCase(Trim(func))
            Case "upper", "ucase" : Return UCase(v)
            Case "lower", "lcase" : Return LCase(v)
            Case "trim" : Return Trim(v)
            Case "ltrim" : Return LTrim(v)
            Case "rtrim" : Return RTrim(v)
            Case "null" : Return IIf(Trim(v) = "", "NULL", v)
        End Select
        Return v
    End Function

    '--Sybase's showplan text made readable: no NULs, one line break per line.
    Public Function clean_sybase_explain(ByVal s As String) As String
        s = Replace(s, Chr(0), "")
        s = Replace(Replace(s, vbCrLf, vbLf), vbCr, vbLf)
        Return Replace(s, vbLf, vbCrLf)
    End Function

End Module
