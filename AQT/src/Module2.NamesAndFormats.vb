Partial Module Module2
    Public Sub split_tabname(ByRef db As AQTDatabase, ByRef tabname As String, ByRef c As String, ByRef t As String, _
    Optional ByRef retaincase As Boolean = False, Optional ByRef D As String = "", Optional ByRef servername As String = "")
        'Split a table name (tabname) into its components set owner=c name=t
        'However, if tabname can have only one component then left parms into table name in t*
        'If retaincase is true then don't convert owner and table names to upper case.
        'now also set_name into the database name even if not specified in tabname!
        '*2012-01-05 changed this as was a potential bug when the name could be the set (eg database) name

        Dim n, i As Integer
        ' With no db, c, t and D keep whatever the caller passed.
        If db Is Nothing Then Exit Sub

        'In future split up change, should NOT believe passed c value since parsing not done
        If db.dbms_owner = "" Then
            c = ""
            t = tabname
            n = InStr(tabname, ".")
            If n > 0 And db.aqt_type <> "T" Then
                D = Microsoft.VisualBasic.Left(tabname, n - 1)
                t = Microsoft.VisualBasic.Mid(tabname, n + 1)
            End If
            If (Microsoft.VisualBasic.Left(t, 1) = Chr(34) And Microsoft.VisualBasic.Right(t, 1) = Chr(34)) Or _
               (Microsoft.VisualBasic.Left(t, 1) = db.dbms_char_left And Microsoft.VisualBasic.Right(t, 1) = db.dbms_char_right) Then
                t = Microsoft.VisualBasic.Mid(t, 2, Len(t) - 2)
            End If
            Exit Sub
        End If

        'Must allow for left(dbms_char_left) in tabname!
        i = 0
        ' When the name opens with the left delimiter, the separator search starts after the
        ' matching right delimiter, so a period inside a delimited owner is not taken as the split
        ' point. With no right delimiter, i stays 0 and the search starts at the first character.
        If Microsoft.VisualBasic.Left(tabname, 1) = db.dbms_char_left Then
            i = InStr(2, tabname, db.dbms_char_right)
        End If

        ' Under this naming convention, a slash separates the parts instead of a period.
        If db.aqt_type = "4" And opt.as400_sys_naming_convention(db) Then
            i = InStr(i + 1, tabname, "/")
        Else
            i = InStr(i + 1, tabname, ".")
        End If

        If i = 0 Then
            c = ""
            t = tabname
        Else
            c = Microsoft.VisualBasic.Left(tabname, i - 1)
            t = Microsoft.VisualBasic.Mid(tabname, i + 1)
        End If

        ' For aqt_type I, an owner of the form "x:y" yields D=x and c=y.
        If db.aqt_type = "I" Then
            i = InStr(c, ":")
            If i > 0 Then
                D = Microsoft.VisualBasic.Left(c, i - 1)
                c = Microsoft.VisualBasic.Mid(c, i + 1)
            End If
        Else
            'Look for set_name containing a period in t!
            i = instr_name(db, t)
            If i > 0 Then
                D = c
                c = Microsoft.VisualBasic.Left(t, i - 1)
                t = Microsoft.VisualBasic.Mid(t, i + 1)
                'Look for server_name containing a period in t!
                i = instr_name(db, t)
                If i > 0 Then
                    servername = D
                    D = c
                    c = Microsoft.VisualBasic.Left(t, i - 1)
                    t = Microsoft.VisualBasic.Mid(t, i + 1)
                End If
            End If
        End If

        If Not (retaincase Or db Is Nothing) Then
            If c = "" Then
                ' An empty owner becomes dbo when sqltype is set. retaincase skips this and all
                ' case folding below.
                If db.sqltype Then
                    c = "dbo"
                End If
            End If

            ' For aqt_type O or when db2type is set, unquoted names are upper-cased. A name
            ' starting with a double quote keeps its case and loses all its double quotes.
            If db.aqt_type = "O" Or db.db2type Then
                If Microsoft.VisualBasic.Left(c, 1) = Chr(34) Then
                    c = Trim(Replace(c, Chr(34), ""))
                Else
                    c = UCase(c)
                End If
                If Microsoft.VisualBasic.Left(t, 1) = Chr(34) Then
                    t = Trim(Replace(t, Chr(34), ""))
                Else
                    t = UCase(t)
                End If
            ElseIf db.aqt_type = "I" Then
                t = LCase(t)
                'There is still the possibility that a quote (") has got stuck in as the start or end char in c
                c = LCase(c)
                c = Trim(Replace(c, Chr(34), ""))
            End If
        End If
        ' Delimiters are removed on every path that reaches here, retaincase included.
        c = remove_delim(db, c, False)
        t = remove_delim(db, t, False)
    End Sub

    Function do_func(ByRef db As AQTDatabase, ByRef dataval As String, ByRef fmt As String) As String
        'This is the main entry point for, eventually, all formatting.
        'For now, implement the ifbit and fmt80 functions

        'ifbit(22,yes,no)

        'We also pass the db to here so we can do the general functions documented
        'in admgparm.applyfmt

        Dim userval, fmtlc, ss, qchar As String
        Dim holdval(20) As String
        Dim endcode, rc, curpos, hbitval, valbit As Short

        Dim changed, append, bracketed, filtered, addquotes As Boolean
        Dim each_item As Boolean

        fmtlc = LCase(fmt)

        userval = dataval

        If Microsoft.VisualBasic.Left(fmtlc, 6) = "ifbit(" Then
            'get parms given
            ss = Mid(fmt, 6)
            fmtlc = removebrak(ss)
            ss = ","
            endcode = 3
            changed = True
            append = False
            bracketed = False
            filtered = False
            qchar = ""
            addquotes = False
            each_item = False
            rc = splitup_line_simple(fmtlc, ss, endcode, holdval, changed, append, bracketed, filtered, qchar, addquotes, each_item, False)

            'Now perform the ifbit function
            hbitval = CShort(Microsoft.VisualBasic.Val(holdval(1)))
            ' dataval must be numeric: CDbl throws otherwise, Int rounds down, and the result must
            ' fit a Short. The yes text is chosen only when every bit of the mask is set: mask 6
            ' with value 7 gives 6 (yes), with value 5 gives 4 (no).
            valbit = CShort(Int(CDbl(dataval)))

            curpos = valbit And hbitval
            If curpos = hbitval Then
                userval = holdval(2)
            Else
                userval = holdval(3)
            End If
        ElseIf Microsoft.VisualBasic.Left(fmtlc, 5) = "fmt80" Then
            ' The text is cut into 80-character pieces joined with CRLF, so 200 characters give
            ' pieces of 80, 80 and 40. The Short counter limits dataval to 32767 characters.
            userval = ""
            For i As Short = 1 To Len(dataval) Step 80
                ss = Mid(dataval, i, 80)
                fmtlc = vbCrLf
                userval = concat(userval, ss, fmtlc)
            Next
        Else
            userval = sysadmin.adm_format_value_obj(db, dataval, fmt, Nothing)
        End If
        Return userval
    End Function

    Function format_date_change(ByVal s As String, ByRef from_type As String, _
                                ByRef nativedt_format As Boolean, ByRef e As Boolean, ByRef td As Database.date_type, ByRef db As AQTDatabase) As String
        ' return a date in the database format from spreadsheet
        ' s s is string containg spreadshet data., in the form of from_type
        'td is a date_type structure containing year, day, month
        'If error in converting will set return errflag (e)to true and return value
        'will be original string (s)
        'nativeDT_format means the target is a database and we want the native ODBC
        'format, eg '2001-11-20 23:34:19'

        Dim newdate As String
        Dim x As Date
        Dim n As Short
        Dim f As String
        Dim quoted As Boolean

        ' Any runtime error, including DateValue on an unknown month or a Short overflow, lands at
        ' cannot_convert. td may already hold some parsed fields by then.
        On Error GoTo cannot_convert

        'now check if first char is single quote mark, if so strip it off and subsequently add it back

        If s = "" Then Return ""

        quoted = (Microsoft.VisualBasic.Left(s, 1) = "'")
        If quoted Then
            ' This removes the first and last characters on the assumption that a closing quote is
            ' present. A lone quote gives a negative length and goes to cannot_convert.
            s = Mid(s, 2, Len(s) - 2)
        End If

        'Find out format of date in spreadsheet
        n = InStr(from_type, "yyyy")
        If n = 0 Then GoTo cannot_convert
        ' Val turns non-digits into 0 without raising an error, so misaligned text can yield zero
        ' fields while e is False.
        td.yy = CShort(Val(Mid(s, n, 4)))
        n = InStr(from_type, "dd")
        If n = 0 Then GoTo cannot_convert
        td.dd = CShort(Val(Mid(s, n, 2)))
        'have to look for mmm instead of mm as 1999-JULY-23 could contain MM (in July)
        n = InStr(from_type, "MMM")
        If n > 0 Then
            f = CStr(td.dd) & "-" & Mid(s, n, 3) & "-" & CStr(td.yy)
            x = DateValue(f)
            td.mm = Month(x)
        Else
            n = InStr(from_type, "MM")
            If n = 0 Then GoTo cannot_convert
            td.mm = CShort(Val(Mid(s, n, 2)))
        End If
        newdate = format_date(td, nativedt_format, db)

        If quoted Then
            newdate = "'" & newdate & "'"
        End If

        e = False
        Return newdate

cannot_convert:
        format_date_change = s
        e = True
    End Function
    Function format_time_change(ByVal s As String, ByRef from_type As String, _
                       ByRef nativedt_format As Boolean, ByRef e As Boolean, ByRef td As Database.time_type, ByRef db As AQTDatabase) As String
        ' return a time in the database format from spreadsheet
        ' s s is string containg spreadshet data., in the form of from_type
        'td is a time_type structure containing hours, minutes, seconds
        'nativeDT_format means the target is a database and we want the native ODBC
        'format, eg '21:34:56'
        'If error in converting will set return errflag (e)to true and return value
        'will be the original string (s)

        Dim newtime As String
        Dim slen, n As Short
        Dim quoted As Boolean

        On Error GoTo cannot_convert

        If s = "" Then Return ""

        'now check if first char is single quote mark, if so strip it off and subsequently add it back
        quoted = (Microsoft.VisualBasic.Left(s, 1) = "'")
        If quoted Then
            s = Mid(s, 2, Len(s) - 2)
        End If

        ' tabledit hh.mm
        '          1234
        slen = CShort(Len(s))

        n = InStr(from_type, "HH")
        If n = 0 Then GoTo cannot_convert
        ' Text shorter than 4 characters gets hour 0. Minutes and seconds become 0 when their
        ' second digit lies past the end, so with "HH.mm.ss", "10.30" gives 10, 30 and 0.
        If slen < 4 Then
            td.hh = 0
        Else
            td.hh = CShort(Val(Mid(s, n, 2)))
        End If
        n = InStr(from_type, "mm")
        If n = 0 Then GoTo cannot_convert
        If slen < n + 1 Then
            td.nn = 0
        Else
            td.nn = CShort(Val(Mid(s, n, 2)))
        End If
        n = InStr(from_type, "ss")
        If n = 0 Then GoTo cannot_convert
        If slen < n + 1 Then
            td.ss = 0
        Else
            td.ss = CShort(Val(Mid(s, n, 2)))
        End If
        newtime = format_time(td, nativedt_format, db)

        e = False

        If quoted Then
            Return "'" & newtime & "'"
        Else
            Return newtime
        End If
cannot_convert:
        e = True
        Return s

    End Function
    Function format_timestamp_change(ByRef s As String, ByRef fd As String, ByRef ft As String, _
                            ByRef td As String, ByRef tt As String, ByRef nativedt_format As Boolean, _
                            ByRef datalen As Integer, ByRef always_show_time As Boolean, ByRef db As AQTDatabase) As String
        'convert s (a time_stamp is assumed to be of format (fd td), fd=from_date, ft = from time
        'fd, ft, td and tt are the relevant from and to formats
        'result is formatted depending on the db type (nativedt_format is true if to db is native time_stamp
        'datalen is the length of the target field if to non-native (default 26)
        'firstly extract date part - assume could have extra spaces between them
        'If error in converting will set return errflag (e)to true and return value
        'will be original string (s)
        Dim dpart, tpart, ts As String
        Dim fpart As String = ""
        Dim d As Database.date_type
        Dim t As Database.time_type
        Dim tst As Database.timestamp_type
        Dim lng_ts, short_ts As Short
        Dim dpvalid, tpvalid As Boolean
        Dim tail_q As String = ""
        Dim df As Boolean

        On Error GoTo invalid_tstamp

        If s = "" Then Return ""

        'now check if first char is single quote mark, if so strip it off and subsequently add it back
        df = (Microsoft.VisualBasic.Left(s, 1) = "'") Or (Microsoft.VisualBasic.Left(s, 1) = "#")
        ' s is ByRef, so stripping the wrapper here also changes the caller's variable. On success
        ' the same character is put back at both ends.
        If df Then
            tail_q = Microsoft.VisualBasic.Left(s, 1)
            s = Mid(s, 2, Len(s) - 2)
        End If


        If isnullstring(s) Then Return s


        '******** Bug fix/optimisation 2010-10-23
        dpart = Microsoft.VisualBasic.Left(s, Len(fd))
        tpart = Microsoft.VisualBasic.Mid(s, Len(fd) + 2, Len(ft))
        fpart = Microsoft.VisualBasic.Mid(s, Len(fd) + Len(ft) + 3) 'used to be given passed parm!!!
        '**************
        d = New Database.date_type
        ts = format_date_change(dpart, fd, nativedt_format, dpvalid, d, db)
        ' The flag receives the error output of format_date_change, so True means the date failed.
        ' The formatted strings from both calls are discarded and only d and t are used.
        If dpvalid Then Return s

        t = New Database.time_type
        ts = format_time_change(tpart, ft, nativedt_format, tpvalid, t, db)
        If tpvalid Then GoTo invalid_tstamp

        tst = New Database.timestamp_type

        tst.yy = d.yy
        tst.mm = d.mm
        tst.dd = d.dd
        tst.hh = t.hh
        tst.nn = t.nn
        tst.ss = t.ss
        ' Val("250") * 1000 gives 250000. An empty or non-numeric fpart gives 0, and then the
        ' fraction is not restored below.
        tst.fraction = CInt(Val(fpart) * 1000)
        ' fraction string is always in millisecond format

        get_ts_lengths(datalen, lng_ts, short_ts)
        ts = format_timestamp(tst, nativedt_format, 1, lng_ts, short_ts, db, always_show_time)

        'now check if fraction is present, and if so put back the original fraction part
        If tst.fraction > 0 Then
            Dim dpart_pos As Short = InStrRev(ts, ".")
            If dpart_pos > 0 Then
                ts = Microsoft.VisualBasic.Left(ts, dpart_pos) & fpart
            End If
        End If
        Return tail_q & ts & tail_q

invalid_tstamp:
        Return s
    End Function

    Sub draw_panel_line(ByVal p As Panel, ByVal c As System.Drawing.Color, Optional ByVal linewidth As Integer = 2, Optional ByVal top As Boolean = False)
        Try
            Dim p1 As New System.Drawing.Pen(c, linewidth)
            Dim g As System.Drawing.Graphics

            Dim r As Rectangle = p.ClientRectangle
            Dim y As Integer
            If top Then y = r.Top Else y = r.Bottom

            ' Drawing through CreateGraphics is not retained; the next repaint erases the line, so
            ' it must be drawn again after each paint. Bottom is one past the last client row, so
            ' only the upper half of a 2 pixel pen shows.
            g = p.CreateGraphics()
            g.DrawLine(p1, r.Left, y, r.Right, y)
            p1.Dispose()
            g.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Sub draw_tv_line(ByVal tv As TreeView, ByVal c As System.Drawing.Color, Optional ByVal linewidth As Integer = 2, Optional ByVal top As Boolean = False)
        Try
            Dim p1 As New System.Drawing.Pen(c, linewidth)
            Dim g As System.Drawing.Graphics
            Dim r As Rectangle = tv.ClientRectangle
            ' As in draw_panel_line, the line lasts only until the next repaint.
            g = tv.CreateGraphics()
            If top Then
                g.DrawLine(p1, r.Left, r.Top, r.Right, r.Top)
            Else
                g.DrawLine(p1, r.Left, r.Bottom, r.Right, r.Bottom)
            End If
            p1.Dispose()
            g.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    Function font_bold(ByVal bold As Boolean) As System.Drawing.FontStyle
        Return IIf(bold, System.Drawing.FontStyle.Bold, System.Drawing.FontStyle.Regular)
    End Function

    Function font_italic(ByVal italic As Boolean) As System.Drawing.FontStyle
        Return IIf(italic, System.Drawing.FontStyle.Italic, System.Drawing.FontStyle.Regular)
    End Function

    Function GetCurrDir() As String
        'Admin version of CurDir, see in adm code for patch of FileIO code

        GetCurrDir = Environment.CurrentDirectory
    End Function

    Function get_connection_parm(ByVal db As AQTDatabase, ByVal parmname As String) As String
        'get parameters like username, password, etc out of the dbinfo string

        Dim parmstring, us As String
        Dim ls As Integer

        ' This returns "" when db is Nothing or the name is absent. The search ignores case, and
        ' double quotes are removed from the value.
        get_connection_parm = ""
        If db Is Nothing Then Exit Function
        parmstring = parmname & "="
        ls = InStr(1, db.dbinfo, parmstring, vbTextCompare)
        If ls <= 0 Then Exit Function
        us = text_between(db.dbinfo, parmstring, ";")
        us = removechar(us, Chr(34), False)
        get_connection_parm = us

    End Function


    Function convert_dateformat(ByVal df As String) As String
        ' force month_part of df to be MM
        Dim ss As String

        ' mmm must be replaced first, otherwise the "mm" replacement would turn "mmm" into "MMm".
        ' "dd-mmm-yyyy" becomes "dd-MMM-yyyy".
        ss = Replace(df, "mmm", "MMM")
        ss = Replace(ss, "mm", "MM")
        convert_dateformat = ss
    End Function

    Function convert_timeformat(ByVal tf As String) As String
        Dim ss As String

        ' This produces the case-sensitive HH and mm tokens that format_time_change searches for,
        ' with nn as minutes. ss passes through unchanged.
        ss = Replace(tf, "nn", "mm")
        ss = Replace(ss, "hh", "HH")
        convert_timeformat = ss

    End Function
    Sub ActivateWindow(ByVal f As Form)
        Try
            ' A minimized form is restored first so that focusing it brings it into view.
            If f.WindowState = FormWindowState.Minimized Then f.WindowState = FormWindowState.Normal
            f.Focus()
        Catch ex As Exception

        End Try

    End Sub
    Function is_date(ByVal inval As String) As Boolean
        'My own is_date which uses IsDate to do the main work
        'IsDate generally checks for dates like 1.3.2009 or 1-3-2009 or 3/1/2009
        'but doesnt realise things like 1.3.1 are not a date, where are = 12/3/2009
        'We now complicate the issue by insisting that the dates cannot be like 1.3 or 1-3
        If Not IsDate(inval) Then Return False
        ' A single period or dash marks a short form such as "1.3" or "1-3", which IsDate accepts
        ' but is rejected here; "1.3.2009" passes. Any comma rejects the value.
        If InStr(inval, ".") > 0 Then
            If count_char(inval, ".") = 1 Then
                Return False
            End If
        End If
        If InStr(inval, "-") > 0 Then
            If count_char(inval, "-") = 1 Then
                Return False
            End If
        End If
        If InStr(inval, ",") > 0 Then
            Return False
        End If
        Return True
    End Function

    Sub FilterEnter(ByVal txtfilter As TextBox, Optional ByVal msg As String = "Filter objects")
        ' Typed text equal to msg is treated as the placeholder. Enter and Reset must get the same
        ' msg, and the TextBox and ToolStripTextBox overloads default to different texts.
        If txtfilter.Text = msg Then txtfilter.Text = ""
        select_text(txtfilter)
    End Sub

    Sub FilterEnter(ByVal txtfilter As ToolStripTextBox, Optional ByVal msg As String = "Filter")
        If txtfilter.Text = msg Then txtfilter.Text = ""
    End Sub

    Sub FilterReset(ByVal txtfilter As TextBox, Optional ByVal msg As String = "Filter objects")
        If txtfilter.Text = "" Then txtfilter.Text = msg
    End Sub
    Sub FilterReset(ByVal txtfilter As ToolStripTextBox, Optional ByVal msg As String = "Filter")
        If txtfilter.Text = "" Then txtfilter.Text = msg
    End Sub

    Sub FilterDoubleClick(ByVal txtfilter As TextBox, ByVal caption As String, Optional ByVal msg As String = "Filter objects")
        If caption = "" Then caption = "Filter rows"

        ' The dialog exchanges the value through dbatabfilt_value. The placeholder is sent as
        ' empty, and an empty result brings the placeholder back.
        dbatabfilt_value = txtfilter.Text
        If dbatabfilt_value = msg Then dbatabfilt_value = ""
        dbatabfilt.dbatabfilt_title = caption
        dbatabfilt.ShowDialog()
        If dbatabfilt_value <> txtfilter.Text Then
            txtfilter.Text = dbatabfilt_value
            If txtfilter.Text = "" Then txtfilter.Text = msg
        End If
    End Sub

    Function get_image_for_driver(ByVal drivername As String) As String
        ' The first match wins, so the order of these checks decides the icon for names containing
        ' several keywords. A Nothing drivername throws.
        Dim d As String = drivername.ToLower
        If d.Contains("db2") Then Return "db2"
        If d.Contains("oracle") Then Return "oracle"
        If d.Contains(".mdb") Then Return "access"
        If d.Contains("sqlite") Then Return "sqllite"
        If d.Contains(".xls") Then Return "excel"
        If d.Contains("mysql") Then Return "mysql"
        If d.Contains("informix") Then Return "informix"
        If d.Contains("teradata") Then Return "teradata"
        If d.Contains("sql server") Then Return "sqlserver"
        If d.Contains("netezza") Then Return "netezza"
        If d.Contains("postgres") Then Return "postgres"
        If d.Contains("sybase") Then Return "sybase"
        Return "other"
    End Function
    Function sql_get_delim(ByVal sql As String, ByVal db As AQTDatabase, ByRef found_delim As Boolean) As String
        'Look for line in sql of form --aqt options,sdelim=; (or whatever)
        'return the delimiter given there, otherwise the default semi delim
        Dim curr_delim As String = opt.semidelim(db)
        found_delim = False

        Try
            ' The option line is recognized only as the very first text of sql, in any case. The
            ' delimiter is the text after the first "=" up to the first line feed, with a trailing
            ' CR and spaces removed. On any error the default is kept and found_delim stays False.
            If sql.ToLower.StartsWith("--aqt options,sdelim=") Then
                Dim s1 As String = text_between(sql, "=", Chr(10))
                s1 = remove_last_char(s1, Chr(13)).Trim
                curr_delim = batch_delim_decode(s1)
                found_delim = True
            End If
        Catch ex As Exception
        End Try
        Return curr_delim

    End Function

    Function GetAQTCommands(insql As String, ByRef outsql As String) As Collection
        outsql = insql
        Dim newpos As Integer = InStr(insql, vbLf)
        Dim ss As String
        Dim c As Collection = New Collection

        ' Leading command lines are moved into c until the first line that is not an inline
        ' command, and outsql keeps the rest. Lines are cut at LF only, so with CRLF text each
        ' entry still ends in CR. A last line with no LF after it is never taken.
        While newpos <> 0
            ss = Microsoft.VisualBasic.Left(outsql, newpos - 1)
            If isaqtcomm(ss) Then
                If ss.EndsWith(vbLf) Then ss = Microsoft.VisualBasic.Left(ss, Len(ss) - 1)
                If isaqtcomm_inline(ss) Then
                    c.Add(ss)
                    outsql = Microsoft.VisualBasic.Mid(outsql, newpos + 1)
                    newpos = InStr(outsql, vbLf)
                Else
                    Exit While
                End If
            Else
                Exit While
            End If
        End While
        Return c
    End Function

    Function SplitSQLIntoStmts_old(ByVal sqltext As String, ByVal db As AQTDatabase, ByRef delim As String) As Collection
        Return Nothing
    End Function
    Function SplitSQLIntoStmts(ByVal sqltext As String, ByVal db As AQTDatabase, ByRef delim As String) As Collection
        'Split the sql text into statements at each delimiter

        Dim s As Collection = New Collection

        Try
            Dim spos, newpos As Integer
            Dim s1 As String

            words_count = 0
            spos = 1

            While Not (spos = 0)

                newpos = ScanForDelim(db, sqltext, delim, spos)
                If newpos = 0 Then
                    'take remainder of string
                    s1 = Mid(sqltext, spos)
                Else
                    'take string from here up to delimiter
                    s1 = Mid(sqltext, spos, newpos - spos - Len(delim) + 1)
                End If
                s1 = Trim(s1)
                ' Empty and whitespace-only pieces are dropped, so repeated or trailing delimiters
                ' add no empty statements.
                If s1 <> "" Then
                    s.Add(s1)
                End If
                If newpos = 0 Then Exit While
                spos = newpos + Len(delim)
            End While
            Return s

        Catch ex As Exception

            ' On error the message is shown and the statements split so far are returned.
            err_msg_simple("SplitSQLIntoStmts", ex.Message, "")

        End Try
        Return s

    End Function

    Function GetOneSQLStmt(lines As Collection, ByRef db As AQTDatabase, delim As String, ByRef spos As Integer, ByRef remove_comments_from_sql As Boolean, ByRef nomore As Boolean, ByRef line_no As Integer, ByRef start_line As Integer) As String
        Return ""
    End Function

    Function RemoveCommentFromLine(inline As String) As String
        'A comment is anything that begins with double "--" and makes everything past to end of line not valid
        Dim pos As Integer = InStr(inline, "--")
        If pos = 0 Then Return inline
        If pos = 1 Then Return ""
        Return Microsoft.VisualBasic.Left(inline, pos - 1)
    End Function
End Module
