' Loads the application's options from stored settings into the shared opt object, then saves
' them. Most flags come from one packed string, List1, where each option is a single character or
' a short run at a fixed position. A few more come from separate settings such as SafeMode, the
' audit values and the date formats. set_options_from_v8 calls set_options_from_v8_date before
' opt.SaveOptions. The rest of the module maps column data types between numeric codes, type
' names, display names and one-letter categories, using the ODBC_ColTypes list of an AQTDBGroup.
Option Strict Off
Option Explicit On

Imports System
Imports Xceed.Grid
Imports Xceed.Editors
Imports System.Reflection
Imports System.IO
Imports System.Web
Imports Syncfusion.XlsIO
Imports Xceed.Chart.Server
Imports Xceed.Grid.Reporting

Partial Module Module1
	
    ''' <summary>
    ''' Mid returns an empty string past the end of List1, so a short or missing string leaves every
    ''' "= Y" flag False and every "&lt;&gt; N" flag True. Positions are either literal numbers or
    ''' named constants used only as offsets. Any runtime error jumps to err_, so later options keep
    ''' their old values and nothing is saved.
    ''' </summary>
    Public Sub set_options_from_v8()
        On Error GoTo err_
        Dim char1, char4, sql As String
        Dim num_i As Integer
        Dim str As String
        char4 = Get_Setting(OPTIONS, "List1", "", False, False)
        opt.uncommitted_read.value = (Val(Mid(char4, 2, 1)) = "1")
        opt.use_odbc_functions.value = (Mid(char4, 3, 1) = "Y")
        opt.useparms.value = (Mid(char4, 4, 1) = "Y")
        ' Characters 5 to 8 hold the row limit, e.g. "0500" gives Val 500 and so maxrows 500; when
        ' the string is too short for them, maxrows defaults to 50.
        char1 = Mid(char4, 5, 4)
        If char1 = "" Then
            num_i = 50
        Else
            ' For any regtype other than R, X or ?, the stored limit is replaced by 50 before the
            ' sentinel checks, so those installs get 50 rows whatever was saved.
            If regtype <> "R" And regtype <> "X" And regtype <> "?" Then
                char1 = 50
            End If
            ' Three sentinel values stand for larger limits: 9999 gives 50 * 200 = 10000, while
            ' 9998 and 9997 give the two named limits.
            If char1 = "9999" Then
                num_i = 50 * 200
            ElseIf char1 = "9998" Then
                num_i = MAXCOLSLIMIT
            ElseIf char1 = "9997" Then
                num_i = MAXROWSLIMIT
            Else
                num_i = Val(char1)
            End If
        End If
        opt.maxrows.value = num_i
        char1 = Mid(char4, 9, 1)
        ' A missing stop-on-error character counts as Y, so stopping on error is the default.
        opt.stoponerror.value = (char1 = "" Or char1 = "Y")
        char1 = Mid(char4, SQL_ODBC_VER, 3)
        If char1 = "" Then
            opt.timeout.value = SQL_MAX_COLUMN_NAME_LEN
        Else
            opt.timeout.value = Val(char1)
        End If
        ' asyncmode is 1 when this List1 flag is Y, otherwise 2 if the separate ShowCancel setting
        ' is Y, otherwise 0.
        If Mid(char4, SQL_SERVER_NAME, 1) = "Y" Then
            opt.asyncmode.value = 1
        Else
            If Get_Setting(OPTIONS, "ShowCancel", "", False, False) = "Y" Then
                opt.asyncmode.value = 2
            Else
                opt.asyncmode.value = 0
            End If
        End If
        ' The column limit uses different sentinels from the row limit: blank gives 200, "0000"
        ' gives MAXCOLSLIMIT and "9999" gives 10000.
        char1 = Mid(char4, SQL_SEARCH_PATTERN_ESCAPE, 4)
        If char1 = "" Then
            opt.maxcol.value = 200
        ElseIf char1 = "0000" Then
            opt.maxcol.value = MAXCOLSLIMIT
        ElseIf char1 = "9999" Then
            opt.maxcol.value = 50 * 200
        Else
            opt.maxcol.value = Val(char1)
        End If
        char1 = Mid(char4, SQL_DBMS_VER, 1)
        ' Only "1" and "2" choose something else, so a blank or unknown character falls back to
        ' AQTNULLB, the same as "0".
        Select Case char1
            Case "0"
                str = AQTNULLB
            Case "1"
                str = ""
            Case "2"
                str = AQTNULL
            Case Else
                str = AQTNULLB
        End Select
        opt.null_display.value = str
        char1 = Mid(char4, SQL_ACCESSIBLE_TABLES, 1)
        ' A blank or space means False; any other character is True when Val reads it as nonzero,
        ' so a letter (Val 0) is False.
        If Trim(char1) = "" Then
            opt.quotenames.value = False
        Else
            opt.quotenames.value = Not (Val(char1) = 0)
        End If
        opt.runsql.value = Mid(char4, SQL_ACCESSIBLE_PROCEDURES, 1) = "Y"
        opt.chartstamps.value = Mid(char4, SQL_PROCEDURES, 1) = "Y"
        opt.newdatawindow.value = Mid(char4, SQL_CONCAT_NULL_BEHAVIOR, 1) <> "N"
        opt.numjust.value = Not (Val(Mid(char4, SQL_CURSOR_COMMIT_BEHAVIOR, 1)) = 0)
        opt.newsqlwindow.value = Mid(char4, SQL_CURSOR_ROLLBACK_BEHAVIOR, 1) = "Y"
        opt.newguiwindow.value = Mid(char4, SQL_DATA_SOURCE_READ_ONLY, 1) = "Y"
        opt.showrownum.value = Mid(char4, SQL_DEFAULT_TXN_ISOLATION, 1) = "Y"
        ' The delimiter starts from SQLDelim or ";" and two List1 flags can override it; AQTGO is
        ' checked last, so it wins when both flags are Y.
        sql = Get_Setting(OPTIONS, "SQLDelim", "", False, False)
        If sql <> "" Then
            opt.semidelim.value = sql
        Else
            opt.semidelim.value = ";"
        End If
        If Mid(char4, SQL_EXPRESSIONS_IN_ORDERBY, 1) = "Y" Then
            opt.semidelim.value = "/"
        End If
        If Mid(char4, SQL_IDENTIFIER_CASE, 1) = "Y" Then
            opt.semidelim.value = AQTGO
        End If
        opt.close_when_all_windows_closed.value = Mid(char4, SQL_IDENTIFIER_QUOTE_CHAR, 1) = "Y"
        opt.prompt_to_close.value = Mid(char4, SQL_MAX_COLUMN_NAME_LEN, 1) = "Y"
        opt.showgby.value = Mid(char4, SQL_MAX_CURSOR_NAME_LEN, 1) <> "N"
        opt.dialog.value = Mid(char4, SQL_MAX_QUALIFIER_NAME_LEN, 1) = "Y"
        opt.readonlymode.value = Mid(char4, SQL_MAX_TABLE_NAME_LEN, 1) = "Y"
        ' oem_mode forces read-only mode whatever the stored flag says.
        If oem_mode Then
            opt.readonlymode.value = True
        End If
        opt.prompt_query.value = Mid(char4, SQL_MULT_RESULT_SETS, 1) <> "N"
        opt.enforce_safemode.value = Mid(char4, SQL_OUTER_JOINS, 1) = "Y"
        opt.autocommit.value = Mid(char4, 40, 1) <> "N"
        opt.grid_sel.value = Mid(char4, SQL_QUALIFIER_TERM, 1) = "Y"
        opt.adm_hide_adm.value = Mid(char4, SQL_SCROLL_CONCURRENCY, 1) <> "Y"
        opt.mult_same_window.value = Mid(char4, SQL_SCROLL_OPTIONS, 1) = "Y"
        opt.mult_same_window2.value = Mid(char4, SQL_TABLE_TERM, 1) = "Y"
        opt.mult_blank.value = Mid(char4, SQL_TXN_CAPABLE, 1) <> "N"
        opt.allow_more_rows.value = Mid(char4, SQL_USER_NAME, 1) = "Y"
        opt.cont_on_fetch_err.value = Mid(char4, 48, 1) = "Y"
        ' safenum defaults to 1 only when the character is absent; a present non-digit gives Val
        ' 0.
        If Mid(char4, 49, 1) = "" Then
            opt.safenum.value = 1
        Else
            opt.safenum.value = Val(Mid(char4, 49, 1))
        End If
        opt.do_unicode.value = Mid(char4, 50, 1) <> "N"
        opt.add_fetch_rows_for_db2.value = Mid(char4, 51, 1) = "Y"
        opt.sqlclear.value = Mid(char4, 52, 1) = "Y"
        opt.bind_as_char.value = Mid(char4, 53, 1) = "Y"
        opt.use_getdata_all.value = Mid(char4, 54, 1) = "Y"
        opt.unicode_oracle.value = Mid(char4, 56, 1) = "Y"
        opt.unicode_sqlserver.value = Mid(char4, 57, 1) <> "N"
        opt.rowcount.value = Mid(char4, 58, 1) = "Y"
        opt.execdirect.value = Mid(char4, 59, 1) = "Y"
        opt.unicode_sybase.value = Mid(char4, 61, 1) <> "N"
        opt.linkdatawindow.value = Mid(char4, 62, 1) = "Y"
        opt.unicode_sybaseASA.value = Mid(char4, 63, 1) <> "N"
        opt.replace_hex00.value = Mid(char4, 64, 1) = "Y"
        opt.prompt_tran.value = Mid(char4, 65, 1) <> "N"
        opt.grid_format.value = Mid(char4, 66, 1) <> "N"
        opt.deferred_prepare.value = Mid(char4, 67, 1) <> "N"
        opt.unicode_cols.value = Mid(char4, 68, 1) = "Y"
        opt.disable_save_pwd.value = Mid(char4, 69, 1) = "Y"
        opt.right_trim.value = Mid(char4, 71, 1) <> "N"
        opt.showfav.value = Mid(char4, 73, 1) = "Y"
        opt.autosave.value = Mid(char4, 74, 1) = "Y"
        opt.showsaved.value = Mid(char4, 75, 1) <> "N"
        opt.ebcdic.value = Mid(char4, 76, 1) = "Y"
        opt.show_user_in_dbname.value = Mid(char4, 77, 1) = "Y"
        opt.apply_layout_to_query.value = Mid(char4, 78, 1) = "Y"
        opt.apply_layout_to_table.value = Mid(char4, 79, 1) = "Y"
        opt.as400_show_headers.value = Mid(char4, 80, 1) = "Y"
        opt.oracle_tochar_tstamp.value = Mid(char4, 81, 1) <> "N"
        opt.more_rows_append.value = Mid(char4, 82, 1) = "Y"
        opt.postgres_setlimit.value = Mid(char4, 83, 1) = "Y"
        opt.remove_comments.value = Mid(char4, 84, 1) <> "N"
        opt.disable_odbc_admin.value = Mid(char4, 85, 1) = "Y"
        opt.use_server_name.value = Mid(char4, 86, 1) = "Y"
        opt.oracle_replace_crlf.value = Mid(char4, 87, 1) <> "N"
        opt.disable_sysmon.value = Mid(char4, 88, 1) = "Y"
        ' binary_display keeps the digit as a number, so a missing character gives 0.
        opt.binary_display.value = Val(Mid(char4, 89, 1))
        opt.as400_sys_naming_convention.value = Mid(char4, 90, 1) = "Y"
        opt.exclude_blob.value = Mid(char4, 91, 1) = "Y"
        opt.qualify_unqual_tabname.value = Mid(char4, 92, 1) <> "N"

        ' The lobs setting is a separate four-character string; its default "0YNN" turns blob
        ' display off, sets blob_blob True and leaves clob and char False.
        char1 = Get_Setting(SETTINGS, "lobs", "0YNN", False, False)
        opt.blob_showblob.value = Not (Val(Mid(char1, 1, 1)) = 0)
        opt.blob_blob.value = Mid(char1, 2, 1) = "Y"
        opt.blob_clob.value = Mid(char1, 3, 1) = "Y"
        opt.blob_char.value = Mid(char1, 4, 1) = "Y"
        opt.audit_dir.value = Get_Setting("Audit", "dir", opt.defdir.value & "\audit", False, False)
        opt.audit_file.value = Get_Setting("Audit", "file", "aqt_audit_yyyymmdd.txt", False, False)
        opt.audit_rows.value = Get_Setting("Audit", "rows", "50", False, False)
        ' CShort raises an error on a non-numeric width, which skips the remaining options and the
        ' save.
        opt.audit_Width.value = CShort(Get_Setting("Audit", "width", "1000", False, False))
        ' Each audit switch is on only for the character "1", e.g. "1001" turns on auditing and
        ' select logging but not the date.
        char1 = Get_Setting("Audit", "opts", "00000", False, False)
        opt.audit_on.value = (Mid(char1, 1, 1) = "1")
        opt.audit_date.value = (Mid(char1, 2, 1) = "1")
        opt.audit_results.value = (Mid(char1, 3, 1) = "1")
        opt.audit_sels.value = (Mid(char1, 4, 1) = "1")
        ' Result logging depends on select logging, so "0110" still ends with audit_results False.
        If opt.audit_sels.value = False Then
            opt.audit_results.value = False
        End If
        opt.db2explain_schema.value = Get_Setting("DBOptions", "exp390schema", "", False, False)
        opt.db2explain_queryno.value = Get_Setting("DBOptions", "exp390qno", "678", False, False)

        '... SafeMode
        sql = Get_Setting(OPTIONS, "SafeMode", "", False, False)
        ' With no stored SafeMode, safe mode is on and marked as not remembered; any stored value
        ' other than Y turns it off and marks it remembered.
        If (sql = "") Then
            opt.safemode.value = True
            opt.safemode_remembered.value = False
        Else
            opt.safemode.value = (sql = "Y")
            opt.safemode_remembered.value = True
        End If
        opt.driverlist.value = Get_Setting(SETTINGS, "DriverList", "", True, True)

        ' The date and time formats are loaded before SaveOptions so the saved set includes them.
        set_options_from_v8_date()
        opt.SaveOptions()

        Exit Sub
err_:
        err_msg_simple("set_options", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Reads the general and Informix date and time formats, trims them and converts each through
    ''' convert_dateformat or convert_timeformat; defaults are AQT_YMD and HH:mm:ss.
    ''' </summary>
    Public Sub set_options_from_v8_date()
        Dim sql As String
        sql = Trim(Get_Setting(OPTIONS, "DateFormat", AQT_YMD, False, False))
        opt.date_format.value = convert_dateformat(sql)
        sql = Trim(Get_Setting(OPTIONS, "TimeFormat", "HH:mm:ss", False, False))
        opt.time_format.value = convert_timeformat(sql)
        sql = Trim(Get_Setting(OPTIONS, "DateFormatInformix", AQT_YMD, False, False))
        opt.date_format_informix.value = convert_dateformat(sql)
        sql = Trim(Get_Setting(OPTIONS, "TimeFormatInformix", "HH:mm:ss", False, False))
        opt.time_format_informix.value = convert_timeformat(sql)
    End Sub

    'Verbose data type for XML
    Function col_type2(ByRef c As Short) As String
        ' Groups numeric type codes into single-letter categories; any code not listed, including
        ' 0, falls to "C".
        Select Case c
            Case -99, -10, -9, -8, -1, 1, 12, 13
                col_type2 = "C" 'C>"CHARACTER STRING"
            Case -360, -6, -5, 2 To 8
                col_type2 = "N" 'N>"NUMBER"
            Case 9
                col_type2 = "D" 'D>"DATE"
            Case 10
                col_type2 = "T" 'T>"TIME"
            Case 11
                col_type2 = "S" 'S>"TIMESTAMP"
            Case -98, -4, -3, -2
                col_type2 = "B" 'B>"BINARY"
            Case -7
                col_type2 = "Y" 'Y>"BIT"
            Case Else
                col_type2 = "C"
        End Select
    End Function

    ''' <summary>
    ''' Resolves a type name to its code through col_type_rev with return_zero_if_not_found True, so
    ''' a listed type whose dtype is 0 stays 0 and ends as "C" through Case Else.
    ''' </summary>
    Function col_type2(ByRef dbg As AQTDBGroup, ByRef coltype As String) As String
        Dim type As Short
        type = col_type_rev(dbg, coltype, True)
        col_type2 = col_type2(type)
    End Function

    ''' <summary>
    ''' Classifies from the name text alone, without a type list; unlike the code-based version it
    ''' can return "I" and never returns T, S, B or Y.
    ''' </summary>
    Function col_type2_string(ByRef coltype As String) As String
        Dim s As String
        s = LCase(Left$(coltype, 3))
        ' The checks run in order, and any name containing int (other than interval types), numeric
        ' or decimal is a number, e.g. "smallint" gives N.
        If s = "dec" Or s = "num" Or s = "cur" Or s = "big" _
                Or InStr(1, coltype, "numeric", CompareMethod.Text) > 0 _
                Or InStr(1, coltype, "decimal", CompareMethod.Text) > 0 _
                Or (InStr(1, coltype, "int", CompareMethod.Text) > 0 And LCase(Left$(coltype, 6)) <> "interv") Then
            col_type2_string = "N"
        ElseIf s = "dat" Or LCase(Left$(coltype, 6)) = "timest" Then
            col_type2_string = "D"  'D>DATE
        ElseIf LCase(Left$(coltype, 6)) = "interv" Then
            col_type2_string = "I"  'I>"INTERVAL"
        Else
            col_type2_string = "C"  'C>"CHARACTER STRING"
        End If
    End Function

    ''' <summary>
    ''' Looks up a type name case-insensitively in the group's ODBC_ColTypes and returns the first
    ''' match's code; names not in the list fall back on their prefix.
    ''' </summary>
    Function col_type_rev(ByRef dbg As AQTDBGroup, ByVal s As String, Optional ByRef return_zero_if_not_found As Boolean = False) As Short
        Dim t As ODBC_ColType
        For Each t In dbg.ODBC_ColTypes
            If StrComp(t.Name, s, CompareMethod.Text) = 0 Then
                col_type_rev = t.dtype
                ' A listed type with code 0 becomes 1 unless the caller asked to keep zero, as the
                ' col_type2 name overload does.
                If t.dtype = 0 Then
                    If Not return_zero_if_not_found Then col_type_rev = 1  ' sql-char better than unknown
                End If
                Exit Function
            End If
        Next
        ' For unlisted names, a "char" prefix gives 1 and a "timest" prefix gives SQL_ROW_UPDATES;
        ' anything else is traced when dbug is set and also gives 1.
        If StrComp("char", Left$(s, 4), CompareMethod.Text) = 0 Then
            col_type_rev = 1    'SQL_CHAR
        ElseIf StrComp("timest", Left$(s, 6), CompareMethod.Text) = 0 Then
            col_type_rev = SQL_ROW_UPDATES
        Else
            If dbug Then Call mod_trace("col_type_rev", "unrecognised data type", s, "", "", "", "", "", "")
            col_type_rev = 1    ' sql-char better than unknown
        End If
    End Function

    ''' <summary>
    ''' Reverse of col_type_rev: returns the display name of the first listed type with this code,
    ''' and sets enquote through ByRef when that type has a literal prefix.
    ''' </summary>
    Function col_type(ByRef dbg As AQTDBGroup, ByRef int_type As Short, Optional ByRef enquote As Boolean = False) As String
        Dim t As ODBC_ColType
        Dim i As Integer
        col_type = ""
        ' A code of 0 or a dbg of Nothing returns an empty string and leaves enquote unchanged.
        If int_type = 0 Then
            '** no type specified
        Else
            If Not (dbg Is Nothing) Then
                '... first use the dbg c_t coll
                i = 0
                For Each t In dbg.ODBC_ColTypes
                    i = i + 1
                    If t.dtype = int_type Then
                        col_type = t.disp_name
                        enquote = Len(t.literal_prefix) > 0
                        Exit Function
                    End If
                Next
                ' When no listed type matches, the code itself is returned, and Str gives a
                ' positive number a leading space, e.g. 12 becomes " 12"; enquote stays unchanged.
                col_type = Str(int_type)
            End If
        End If
    End Function

End Module
