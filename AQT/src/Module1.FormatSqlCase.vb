Imports System.IO
Imports System.Runtime.InteropServices
Imports aqtdbinterface
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Management

Partial Module Module1

    '----- Types of columns
    '-------------

    '-------info from the registration key used at start up
    '- registeration hash code


    Public Sub set_options_fixed_new()

        Try
            Dim nolines As Short
            Dim lne, key, sval As String, coll As Collection
            nolines = 0
            key = ""
            sval = ""

            ' The setting holds "key=value" pairs separated by ";". An empty setting leaves every
            ' option unlocked.
            opt.fixed_options = Get_Setting(SETTINGS, "FixedOptions", "", True, True)
            If opt.fixed_options = "" Then Exit Sub

            coll = splitup_line_coll(opt.fixed_options, ";", True, False, False, "", False, False, False, False, False)
            For Each lne In coll
                split_two(lne, "=", key, sval, True)
                ' Keys match in any letter case.
                Select Case LCase(key)
                    Case "maxrows"
                        opt.maxrows.value = Val(sval)
                        Select Case opt.maxrows.value
                            ' Only these exact values are replaced, each by a different value just
                            ' below 10000. Example: maxrows=100000 becomes 9998. Other values pass
                            ' through unchanged.
                            Case 10000
                                opt.maxrows.value = 9999
                            Case 100000
                                opt.maxrows.value = 9998
                            Case 10000000
                                opt.maxrows.value = 9997
                        End Select
                        ' When regtype is neither R nor X, 0 or anything above 50 becomes 50. This
                        ' runs after the remap, so 10000 ends as 50, while 20 stays 20.
                        If regtype <> "R" And regtype <> "X" Then If opt.maxrows.value = 0 Or opt.maxrows.value > 50 Then opt.maxrows.value = 50
                        opt.maxrows.locked = True
                    ' ur and autocommit set a value but never set locked.
                    Case "ur"
                        opt.uncommitted_read.value = is_yes(sval)
                    Case "safe"
                        opt.safemode.value = is_yes(sval)
                        opt.safemode.locked = True
                    Case "getmore"
                        opt.allow_more_rows.value = is_yes(sval)
                        If regtype <> "R" And regtype <> "X" Then opt.allow_more_rows.value = False
                        opt.allow_more_rows.locked = True
                    Case "lobs"
                        opt.blob_showblob.value = IIf(is_yes(sval), 1, 0)
                        opt.blob_showblob.locked = True
                    Case "edcheck"
                        opt.edit_check_number.value = IIf(is_yes(sval), 1, 0)
                        opt.edit_check_number.locked = True
                    Case "discint"
                        opt.discint.value = Val(sval)
                        opt.discint.locked = True
                    '-------- audit --------
                    Case "audit_on"
                        opt.audit_on.value = is_yes(sval)
                        opt.audit_on.locked = True
                    Case "audit_dir"
                        opt.audit_dir.value = sval
                        opt.audit_dir.locked = True
                    Case "audit_filename"
                        opt.audit_file.value = sval
                        opt.audit_file.locked = True
                    Case "audit_sepfiles"
                        opt.audit_date.value = is_yes(sval)
                        opt.audit_date.locked = True
                    Case "audit_select"
                        opt.audit_sels.value = is_yes(sval)
                        opt.audit_sels.locked = True
                    Case "audit_results"
                        opt.audit_results.value = is_yes(sval)
                        opt.audit_results.locked = True
                    Case "audit_maxrows"
                        ' CLng throws on non-numeric text, unlike Val. The catch then ends the
                        ' loop, so options after this one are not applied.
                        opt.audit_rows.value = CLng(sval)
                        opt.audit_rows.locked = True
                    Case "audit_maxrowlen"
                        opt.audit_Width.value = CLng(sval)
                        opt.audit_Width.locked = True
                    Case "autocommit"
                        opt.autocommit.value = is_yes(sval)
                    Case Else
                        ' Unknown keys are ignored and are only traced when dbug is set.
                        If dbug = True Then Call mod_trace("FixedOptions", "invalid option", key, "", "", "", "", "", "")
                End Select
            Next lne
        Catch ex As Exception
            err_msg_simple("Code > set_options_fixed_new: ", ex.Message, "")
        End Try

    End Sub


    Public Sub set_backcolor(ByVal f As Form, ByVal db As AQTDatabase)

        Try
            f.BackColor = opt.backcolor(db)
            ' System colours override the per-database colour. On an exception the form keeps its
            ' current colours.
            If opt.UseSystemColors.value Then
                f.BackColor = System.Drawing.SystemColors.Window
                f.ForeColor = System.Drawing.SystemColors.WindowText
            End If

        Catch ex As Exception

        End Try
    End Sub

    Public Sub set_trial_days(ByRef daydiff As Short, ByRef keyval As String)
        Dim tfile As String

        If keyval = "" Then 'no key entered yet so create it
            ' With no key yet, one is built from the date daydiff days before today, as an OLE
            ' date serial padded to six digits. Example: serial 45000 gives "045000".
            Dim rdate As Date = DateAdd(DateInterval.Day, (daydiff * -1), Today)
            keyval = gen_key_date(VB6Format(rdate.ToOADate, "000000"), 0)
        End If

        ' wintempdir is joined without a separator, so it must already end with one.
        tfile = wintempdir & "crq7172.tmp"
        regtdays = daydiff
        Save_Registration_Key("Name4", EVALUATION)
        Save_Registration_Key("Key4", keyval)
        ' An evaluation key clears both stored hash values and reghash.
        Save_Registration_Key("Keyh", "")
        Save_Registration_Key("KeyA", "")

        regname = EVALUATION
        regkey = keyval
        reghash = ""
        'create new tfile on disk 
        save_file(tfile, keyval, False, True, False, False, False, False)

        'make sure file exists on disk
        SetFileSystem(tfile)
    End Sub

    Function convert_coltype(ByRef from_grp As AQTDBGroup, ByRef to_grp As AQTDBGroup, ByRef from_type As String) As String

        ' The type is returned unchanged when either group is Nothing, both are the same group, or
        ' from_type is unknown in the source group.
        convert_coltype = from_type
        If from_grp Is Nothing Then Exit Function
        If to_grp Is Nothing Then Exit Function
        If Object.Equals(from_grp, to_grp) Then Exit Function
        '---- Check that the type exists in the group.

        Dim fcode As Short = col_type_rev(from_grp, from_type, True)
        If fcode = 0 Then Exit Function
        Dim ret As String = col_type(to_grp, fcode, False)
        ' A numeric result means the target group has no name for this code.
        If IsNumeric(ret) = False Then
            '---- the datatype already exists in the target group.
            convert_coltype = ret
            Exit Function
        End If

        '----------------------
        Dim cnt As Short = 0

        While IsNumeric(ret)
            cnt = cnt + 1
            '----- find the datatype that has the closet match in
            'terms of usagae and scale.
            Select Case fcode
                Case -99 'clob -> long varchar
                    fcode = -1
                Case -98 'blob -> long varbinary
                    fcode = -4
                Case -10 'wlongvarchar -> long varchar
                    fcode = -1
                Case -9 'wvarchar -> varchar
                    fcode = 12
                Case -8 'wchar -> char
                    fcode = 1
                Case -7 'bit -> smallint
                    fcode = 5
                Case -6 'tinyint -> smallint
                    fcode = 5
                Case -5 'bigint -> decimal
                    fcode = 3
                Case -2 'binary -> varbinary
                    fcode = -3
                Case 2 'numeric -> decimal
                    fcode = 3
                Case 3 'decimal -> numeric
                    fcode = 2
                Case 4 'integer -> decimal
                    fcode = 3
                Case 5 'smallint -> integer
                    fcode = 4
                Case 7 'real -> double
                    fcode = 8
                Case 8 'double -> real
                    fcode = 7
                Case 9 'date -> timestamp
                    fcode = 11
                Case 10 'time -> timestamp
                    fcode = 11
                Case 91 'type date -> date
                    fcode = 9
                Case 92 'type time -> time
                    fcode = 10
                Case 93 'type timestamp -> timestamp
                    fcode = 11
                Case Else
                    fcode = 1

            End Select
            ret = col_type(to_grp, fcode, False)

            ' A code of 1 that the target group lacks ends the loop as "CHARACTER". Case Else maps
            ' every unlisted code to 1, so those codes end there on the next pass.
            If IsNumeric(ret) Then
                If fcode = 1 Then
                    ret = "CHARACTER"
                Else
                    ' Pairs such as 2/3 and 7/8 swap back and forth, so only this count ends the
                    ' loop for them.
                    If cnt > 5 Then
                        '--- We have tried and just guessing now.
                        ret = "/*Unknown datatype*/" & from_type
                    End If
                End If
            End If
        End While
        convert_coltype = ret
    End Function

    Public Function unused_format_col_type_colinfo(ByRef slotno As Short, ByRef colno As Short) As String
        unused_format_col_type_colinfo = ""
        If slotno > 0 And colno > 0 Then
            Dim [ctype] As column_type
            [ctype] = tabinfo(slotno).cols(colno)
            unused_format_col_type_colinfo = [ctype].typefull
        End If
    End Function

    Function format_sql_case(ByRef casesql As String, ByRef indent As Short) As String

        '---
        ' the indent value is the indent for the first line
        ' The first indent should always be zero for the first call.
        ' As all indentation really pushes the cases out  further  to the
        ' right except for the first case which should be .
        '  If this function  works the first time you should
        ' be  able to use the output as the input and maybe get a slightly
        ' different value the first time.
        '  Without the intent the outpu is very messy.

        Dim i As Integer
        Dim c, c2, ret, stxt As String
        Dim quota, quotb As Boolean
        Dim ilen As Integer = 0
        Dim comco, comlb As Boolean
        Dim spaces(5) As Short
        Dim iscolno As Integer = 0
        c2 = ""
        Dim lcount As Short = 0
        Dim cstart = False
        '---- quotation are complicated as they can be embeded in comments
        quotb = False
        quota = False
        comco = False
        comlb = False
        spaces(1) = indent 'starting indent
        ret = ""

        ' Without the trailing space, a final "end" would not match the four-character "end "
        ' test.
        stxt = clean_text3(casesql, 0, True) & " " 'make sure there is a space at the end incase the data ends with case

        ilen = Len(stxt)
        i = 1
        Do While i <= ilen
            '--- Scan each char in the string
            c = Mid(stxt, i, 1)
            cstart = True
            If quotb = True Then
                If c = "'" Then quotb = False
            ElseIf quota = True Then
                If c = Chr(34) Then quota = False
            Else
                '----- only want to look for open and closings of comments and lines
                ' if we are not in any type of qoutes.
                If (quotb = False And quota = False) Then 'look  for comments
                    If Mid(stxt, i, 2) = "/*" Then comco = True
                    If i > 2 Then If Mid(stxt, i - 2, 2) = "*/" Then comco = False
                End If
                If (quotb = False And quota = False) Then 'look for lines
                    If Mid(stxt, i, 2) = "--" Then comlb = True
                    If i > 2 Then If Mid(stxt, i - 2, 2) = vbCrLf Then comlb = False
                End If
                '---quotes cannot be comments.
                If comco = True Or comlb = True Then ret = ret & c : GoTo endss

                If c = "'" Then
                    If comco = False Then quotb = True
                ElseIf c = Chr(34) Then
                    '------- the word quote -"
                    If comco = False Then quota = True
                ElseIf c = vbTab OrElse c = vbCr OrElse c = vbLf Then
                    ' Tabs and line breaks outside quotes become spaces, so the only line breaks
                    ' in the result are the ones inserted here.
                    c = " "
                End If

                ' The match ignores case but needs the trailing space, so words like "cases" are
                ' not treated as keywords.
                If i > 1 AndAlso (Char.IsLetterOrDigit(CChar(Mid(stxt, i - 1, 1))) OrElse Mid(stxt, i - 1, 1) = "_") Then
                    ' Inside a word, so not a keyword.
                ElseIf StrComp(Mid(stxt, i, 5), "case ", CompareMethod.Text) = 0 Then
                    lcount = lcount + 1
                    If lcount > UBound(spaces) Then ReDim Preserve spaces(lcount)
                    ' Depths 2 and deeper record a column; spaces() grows as needed.
                    If lcount > 1 Then
                        ' A nested CASE is indented to the column where it starts on the current
                        ' output line. Example: with the last CRLF at position 10 and ret 25 long,
                        ' 14 spaces are used.
                        iscolno = InStrRev(ret, vbCrLf)
                        '------issue #2845
                        spaces(lcount) = Len(ret) - iscolno - 1
                    End If
                    '------ always call be lined up down the left hand side
                    c2 = vbCrLf & Space(spaces(lcount))
                ElseIf StrComp(Mid(stxt, i, 5), "when ", CompareMethod.Text) = 0 Then
                    ' WHEN and ELSE start a new line five spaces right of their CASE.
                    ret = ret & c2 & "     "
                ElseIf StrComp(Mid(stxt, i, 5), "else ", CompareMethod.Text) = 0 Then
                    ret = ret & c2 & "     "
                ElseIf StrComp(Mid(stxt, i, 4), "end ", CompareMethod.Text) = 0 Then
                    ret = ret & c2
                    ' END returns to the enclosing CASE's indent, or to the caller's indent once
                    ' outside all CASEs.
                    lcount = lcount - 1
                    If lcount > 0 Then
                        c2 = vbCrLf & Space(spaces(lcount))
                    Else
                        c2 = vbCrLf & Space(indent)
                    End If
                End If

            End If
            If cstart = True Then ret = ret & c
endss:
            '-- continue to to next character  in the command.
            i = i + 1 'increment search pointer
        Loop
        ' Removes the padding space added above.
        format_sql_case = RTrim(ret)

    End Function

    Public Function format_sql_col(ByRef colsql As String, ByRef indent As Short, ByVal db As AQTDatabase, ByVal sindent As Short) As String

        Dim ts, tx As String
        ts = Trim(colsql)
        format_sql_col = colsql
        Dim hh As String
        Dim iscase As Boolean

        '------- We are getting some cases where the cases are bracketed.
        ' not sure of the reason yet.

        If ts.StartsWith("(") And ts.EndsWith(")") Then
            hh = Mid(ts, 2, Len(ts) - 2).Trim
            If hh.ToLower.StartsWith("case") Then iscase = True
        End If

        If StrComp(Left(ts, 5), "case ", CompareMethod.Text) = 0 Or iscase Then
            format_sql_col = format_sql_case(colsql, indent)
        ElseIf Left(ts, 1) = "(" Then
            If IsSelect(ts, 2) Then
                Dim wg As String
                wg = findstring(ts, 2, outlen, ")", True, "", False, "", False, False, False)
                ' wg is used as a character position. The text between the brackets goes to
                ' format_sql_select, and the text from wg on is appended unchanged. If wg is 2 or
                ' less, the column is returned as given.
                If wg > 2 Then
                    tx = Trim(Mid(ts, 2, wg - 2))
                    format_sql_col = "(" & format_sql_select(db, tx, sindent + 10, False, False) & Mid(ts, CInt(wg))
                End If
            End If
        End If


    End Function

End Module
