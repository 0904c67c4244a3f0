Imports System.Runtime.InteropServices
Imports System.IO
Imports Xceed.Chart.Data
Imports System.Xml.Serialization
Imports System.Drawing.Printing
Imports Xceed.Grid.Printing
Imports System.ComponentModel
Imports System.xml
Imports Xceed.Ui

Partial Module Module1

    'Global Options variable

    'Windows information 

    'Table information - held before SQL is generated

    Public Sub DoEvents()
        ' The short sleep before pumping messages keeps polling loops from using as much CPU.
        Sleep(10)
        System.Windows.Forms.Application.DoEvents()

    End Sub

    'Constants for SQLGetInfo


    'Global error variables

    'The registration details are stored in HKCU/AQT/RegistrationInfo

    Sub get_controls(ByVal controls As Collection, ByVal ctl As Control, ByVal ctltype As Type)

    End Sub

    Sub set_menu_image(ByRef men As ToolStripMenuItem, ByRef image As String)
        'Set an image into a menuitem, checking if it exists
        Dim imgindex As Integer

        ' Errors are ignored, so a missing image list or menu item does not stop the caller.
        On Error Resume Next
        If opt_plain_menus Then Exit Sub
        With dbamdi.imglAQT
            ' IndexOfKey returns -1 for a missing key, so the image is left unchanged, but the
            ' display style is still set.
            imgindex = .Images.IndexOfKey(image)
            If men Is Nothing Then Exit Sub
            If imgindex >= 0 Then men.Image = .Images.Item(imgindex)
            men.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
        End With
    End Sub
    Sub set_button_image(ByRef butt As Button, ByRef image As String)
        'Set an image into a button, checking if it exists
        Dim imgindex As Integer

        On Error Resume Next
        If opt_plain_menus Then Exit Sub
        With dbamdi.imglAQT
            imgindex = .Images.IndexOfKey(image)
            If imgindex >= 0 Then butt.Image = .Images.Item(imgindex)
            butt.ImageAlign = ContentAlignment.MiddleLeft
        End With
    End Sub
    Sub set_rowcount(ByRef db As AQTDatabase, ByRef rowcount As Integer)
        'Set the number of rows that will be fetched by a query

        If db IsNot Nothing Then
            If dbug Then mod_trace("SetRowCount", db.Name, rowcount.ToString)
        End If
        SQLExecD(db, "set rowcount " & rowcount, False)
        If db IsNot Nothing Then db.last_rowcount = rowcount
    End Sub

    Sub col_type_full_rev(ByRef dbg As AQTDBGroup, ByVal s As String, ByRef coltype As Short, ByRef collen As Integer, ByRef colscale As Short)
        'Split type into name, length and scale
        Dim spos As Short
        Dim tname As String = ""
        Dim texval As String = ""
        Dim plen As String = ""
        Dim pscale As String = ""

        spos = InStr(s, "(")
        If spos > 0 Then
            tname = Left(s, spos - 1)
            texval = remove_last_char(Mid(s, spos + 1), ")")

            split_two(texval, ",", plen, pscale, True)
        Else
            tname = s
        End If

        coltype = col_type_rev(dbg, tname, False)
        ' For "decimal(10,2)" this gives a length of 10 and a scale of 2. With no bracket, plen
        ' and pscale stay "" and Val returns 0 for both.
        collen = Val(plen)
        colscale = Val(pscale)

    End Sub

    Sub do_sql_reexecute(ByRef q As aqtquery, ByRef procok As Boolean, ByRef result As String, ByRef severe_error As Boolean, ByVal parms_vals() As String, ByRef sqlstate As String)
        'Re-execute the query in the aqtquery q, setting the parameter values to parms_vals, returning the error if any
        'Does not require any information from within AQT itself, but the information is not usable until HandleStatementSuccess is called

        On Error GoTo errexit
        Dim rc As Short
        Dim nrows As Integer = 0
        ' All output values are reset before any work, so the caller never sees values left over
        ' from an earlier run, even on failure.
        procok = True
        result = ""
        diagrec = ""
        severe_error = False
        sqlstate = ""
        q.ResetDiagInfo()
        rc = q.SetParms(parms_vals) 'setup parameters from array
        ' A nonzero rc from SetParms means the parameters failed, and the query is not executed.
        If rc Then
            result = q.GetError()
            procok = False
        Else
            rc = q.Execute(severe_error) 'execute the query
            nrows = q.GetNumRows
            ' sqlexec_numrows is set even when the execute fails.
            sqlexec_numrows = nrows 'Save this in a global for return to the scripting language
            diagrec = q.GetDiagInfo()
            sqlstate = q.GetSQLState()
            ' SQL_SUCCESS_WITH_INFO counts as success; any other nonzero rc reports the query
            ' error in result.
            If rc <> 0 And rc <> SQL_SUCCESS_WITH_INFO Then
                result = q.GetError
                procok = False
            End If
            If (procok = False Or severe_error) And dbug Then mod_trace("ReExecute rc=" & CStr(rc) & " Severe error=" & CStr(severe_error) & " result=" & result)
        End If
exit_function:
        Cursor.Current = Cursors.Default
        Exit Sub
errexit:
        procok = False
        err_msg_simple("do_sql_reex", Err.Description)

        ' err_msg_simple sets errmsg, so result carries the reported message.
        result = errmsg
        GoTo exit_function

    End Sub
    'Return the caption of the query, depending on the contents of the query 
    'optmdicap=1 returns just the table name, not the schema as well
    Function get_query_caption(ByRef db As AQTDatabase, ByRef q As query_info, ByRef procname As String, ByRef procnum As Short, ByRef button_caption As String) As String
        Dim capt As String
        Dim sch As String = ""
        Dim tname As String = ""
        Dim tableordproc As String = ""
        'Whether this is a procedure or not - don't display the schema for a procedure
        If q.procquery Then
            tableordproc = procname
        Else
            tableordproc = q.tab1_quoted  'quoted table name, as tab1 is split into schema (or db) and table when a space is detected 
        End If

        If optmdicap = 0 Then
            'Don't split the schema from the table name
            tname = tableordproc
        Else
            'Split the schema from the table name
            Call split_tabname(db, tableordproc, sch, tname, False)
        End If

        If q.procquery Then
            'Stored procedure query
            capt = "Run Procedure " & tname & IIf(procnum > 1, " (result set " & CStr(procnum) & ")", "")
            button_caption = tname
        Else
            'Table query
            If tname.StartsWith("(") Then tname = "subselect"
            If q.groupquery Then
                If q.numtabs > 1 Then
                    capt = "Summary of table join"
                Else
                    capt = "Summary of " & tname
                End If
                button_caption = "Summary"
            Else
                If q.numtabs = 1 And Len(q.collist) >= 8 Then
                    ' The first 8 characters are compared without regard to case and only for a
                    ' single table. The GoTo skips the fallback below, so button_caption keeps the
                    ' "#rows in" text.
                    If StrComp(Microsoft.VisualBasic.Left(q.collist, 8), "count(*)", CompareMethod.Text) = 0 Then
                        capt = "Number of rows in " & tname
                        button_caption = "#rows in " & tname
                        GoTo exit_function
                    End If
                End If
                If Left(q.tab1, 1) = "(" Then
                    capt = "Subselect"
                Else
                    If q.numtabs > 1 Then
                        capt = "Table join"
                        button_caption = "Join"
                    Else
                        capt = tname
                    End If
                End If
                ' button_caption is ByRef and is not cleared, so a value passed in by the caller
                ' is kept here.
                If button_caption = "" Then button_caption = capt
            End If
        End If
exit_function:
        Return capt
    End Function   'get_query_caption
    Public Function encrypt_key(ByRef kname As String) As String
        ' Keeps characters 1-14, then 20-24, then 15-19, so for a 24-character key the last two
        ' 5-character blocks change places. For shorter keys, Mid returns "" past the end, so the
        ' result is just shortened.
        Return Microsoft.VisualBasic.Left(kname, 14) & Mid(kname, 20, 5) & Mid(kname, 15, 5)
    End Function

    'Report a simple error without extra details
    Sub err_msg(ByRef m As String)
        If batchmode Then
            batch_message(m)
        Else
            MsgBox(m)
        End If
        If dbug Then mod_trace("Processing error", m)
    End Sub
    Sub err_msg(ByRef m As String, ByVal s As MsgBoxStyle)
        If batchmode Then
            batch_message(m)
        Else
            MsgBox(m, s)
        End If
        If dbug Then mod_trace("Processing error", m)
    End Sub
    Sub err_msg_simple(ByRef place As String, ByRef er As Integer, Optional ByRef errdata As String = "")
        'Report a short error with a place and code

        'Give a message with no hierarchy of messages
        Dim m As String
        ' Unlike the string overload, this one does not add the message to global_errors and does
        ' not write a trace.
        errmsg = ErrorToString(er) 'return error message in global variable
        m = "Processing error at " & place & vbCrLf & errmsg & IIf(Len(errdata) > 0, vbCrLf & errdata, "")
        Cursor.Current = Cursors.Default 'Reset the hour glass 
        If batchmode Then
            ' In batch mode, line breaks are flattened to spaces so each error stays on one line.
            batch_message(Replace(m, vbCrLf, " "))
        Else
            If InStr(m, ".ocx") > 0 Or InStr(m, ".dll") > 0 Then
                m = m & vbCrLf & vbCrLf & "This error is due to one of the components used by AQT being missing or not registered correctly." &
                    "After you click OK you will be shown a window where you can manually register the components."
                MsgBox(m, MsgBoxStyle.Critical)
            Else
                MsgBox(m)
            End If
        End If
    End Sub

    Sub err_msg_simple(ByRef place As String, ByRef ex As Exception, Optional ByRef errdata As String = "")
        Dim causestr As String
        ' When philc is set and the stack trace has line information, the stack trace replaces the
        ' inner exception message.
        If ex.InnerException Is Nothing Then causestr = "" Else causestr = vbCrLf & ex.InnerException.Message
        If philc Then
            If InStr(ex.StackTrace, ":line") > 0 Then
                causestr = vbCrLf & removeinbrak(ex.StackTrace)
            End If
        End If
        err_msg_simple(place, ex.Message & causestr, errdata)
    End Sub

    Sub err_msg_simple(ByRef place As String, ByRef erdesc As String, Optional ByRef errdata As String = "")
        'Report a short error with a place and code
        'Give a message with no hierarchy of messages
        Dim m As String

        errmsg = erdesc 'erdesc is a standard error description
        m = "Processing error at " & place & vbCrLf & errmsg & IIf(Len(errdata) > 0, vbCrLf & errdata, "")

        Cursor.Current = Cursors.Default 'Reset the hour glass 


        If dbug Then mod_trace(m)
        If batchmode Then
            batch_message(Replace(m, vbCrLf, " "))
        Else
            dbaerr.lbltext.Text = m
            dbaerr.ShowDialog()
        End If

        err_global(m)

    End Sub
    Sub err_msg_simple(ByRef place As String, Optional ByRef e As ErrObject = Nothing, Optional ByVal errdata As String = "")
        ' The e argument is not read; the description comes from the global Err object.
        err_msg_simple(place, Err.Description, errdata)
    End Sub

    'Debug error message
    Sub err_msg_debug(ByRef place As String, ByRef er As Integer, Optional ByRef errdata As String = "")
        'Report a short error with a place and code
        err_msg_debug(place, ErrorToString(er), errdata)
    End Sub
    Sub err_msg_debug(ByRef place As String, ByRef emsg As String, Optional ByRef errdata As String = "")
        'Give a message with no hierarchy of messages
        If dbug Then mod_trace("Processing error at " & place, emsg, errdata)
        err_global(emsg & " " & errdata)
    End Sub
    'Detailed error messages
    Sub emsg(ByVal errmsg As String)
        If dbug Then mod_trace(errmsg)
        If philc Then
            MsgBox(errmsg)
        End If
    End Sub
    Sub err_msg_ixsafen(ByRef place As String, ByRef errmsg As String, Optional ByVal errdata As String = "")
        emsg("Processing error at " & place & vbCrLf & errmsg & " " & errdata)
    End Sub

    'Add a message to the global error list
    Sub err_global(ByVal m As String)

        ' Over 10000 characters, the log is cut back to its first 10000, keeping the oldest
        ' entries, and the new message is still appended, so the length can pass the limit by one
        ' entry.
        If Len(global_errors) > 10000 Then global_errors = Microsoft.VisualBasic.Left(global_errors, 10000)
        If Len(global_errors) > 0 Then global_errors = global_errors & vbCrLf
        ' Each entry is "timestamp;message", with entries separated by CRLF.
        global_errors = global_errors & Now() & ";" & m
    End Sub

    'Return the query caption (used in mainmaint)
    Function query_caption(ByRef Tname As String) As String
        Return Tname
    End Function

    Sub resize_grid_xg(ByRef xg As Xceed.Grid.GridControl, Optional ByRef multfactor As Double = 1.4)
        GridSetColWidth(xg)
    End Sub

    Sub set_schema(ByRef db As AQTDatabase, ByRef Schema As String)
        'Set the default schema for queries by this user
        Dim nschema As String
        nschema = "set schema "
        If Schema = "" Then
            'default - set to user
            nschema = nschema & "user"
        Else
            ' For example, "dev" gives "set schema 'DEV'"; an empty name gives "set schema user".
            nschema = nschema & "'" & UCase(Schema) & "'"
        End If
        SQLExecD(db, nschema)
    End Sub

    'Sort the information in the table info for the table in slotno
    'not working as of now
    Sub sort_colinfo(ByRef slotno As Short)
        Dim tempseq() As Short
        Dim snum As Short
        Dim arraylen As Short
        Dim tempcol() As column_type
        Dim arraysec() As String
        Dim repseq As Short
        Dim acol As column_type

        If slotno = 0 Then Exit Sub
        'NOTE: Does the sort on a temp array of sequence numbers, not the real columns - this is to avoid copying the complex structures

        'Load columns into array
        arraylen = tabinfo(slotno).cols.Count
        If arraylen = 0 Then Exit Sub

        ReDim tempseq(arraylen), tempcol(arraylen), arraysec(arraylen)


        snum = 0
        For Each acol In tabinfo(slotno).cols
            snum = snum + 1
            tempseq(snum) = snum
            arraysec(snum) = acol.Name
        Next

        'Sort the names into the right order
        Call do_sort(arraylen, arraysec, tempseq, False, True)

        'Get the columns into the right order
        repseq = 0
        For Each acol In tabinfo(slotno).cols
            repseq = repseq + 1
            snum = tempseq(repseq)
            tempcol(repseq) = acol
        Next

        repseq = 0
        For Each acol In tabinfo(slotno).cols
            repseq = repseq + 1
            acol = tempcol(repseq)
        Next
    End Sub

    'Split text at and/or and return collection of separate entries (used in master/detail joins)
    Function splitup_andor(ByRef s As String) As Collection
        On Error GoTo errexit
        splitup_andor = New Collection

        Dim txt As String
        Dim posno As Short
        Dim repp As Integer
        Dim pos_and As Integer
        Dim pos_or As Integer
        Dim pos_before As Integer
        Dim u As String = LCase(s)
        Dim pa As Integer = 1

        ' The 10000 limit bounds the loop; a 0 from findstring is treated as not found.
        For posno = 1 To 10000
            pos_and = findstring(u, pa, outlen, " and ")
            pos_or = findstring(u, pa, outlen, " or ")
            If pos_and > 0 Then
                pos_before = findstring(u, pa, outlen, " between ") 'allow for 'x and y' within between clauses
                ' Only one " and " is skipped, and only when a " between " occurs before the first
                ' " and ", so the "x and y" of that between stays in one piece.
                If pos_before > 0 And pos_before < pos_and Then
                    'Skip this
                    pos_and = findstring(u, pos_and + 1, outlen, " and ")
                End If
            End If
            If pos_and = 0 And pos_or = 0 Then
                'Last section - get rest of string and return
                txt = Trim(Mid(s, pa))
                If txt <> "" Then splitup_andor.Add(txt)
                Exit Function
            End If

            If pos_and = 0 Then
                repp = pos_or
            ElseIf pos_or = 0 Then
                repp = pos_and
            Else
                repp = minL(pos_and, pos_or)
            End If
            ' The piece is cut from the original string s, while positions come from the
            ' lowercased copy u. This only works because LCase keeps the length the same.
            txt = Trim(Mid(s, pa, repp - pa))
            splitup_andor.Add(txt)
            ' The next piece starts one character past the match, so every piece after the first
            ' keeps its own leading connector word (for example "and b=2").
            pa = repp + 1
        Next posno
        Exit Function
errexit:
        err_msg_simple("splitup_andor", Err.Description)
    End Function

    'Return whether this regname and hashval combination is valid
    Function check_user_hash(ByRef regname As String, ByRef hashval As String) As Boolean
        Dim calc_hashval As String
        Dim defkey As String
        Dim numeric As Integer
        Dim ip As Short

        'Assume it is valid unless we find a problem
        check_user_hash = True

        'Not valid if no registration information
        If regname = "" Or hashval = "" Then Exit Function

        'Normally, registration is checked by re-calculating the hash value from the user name, and then comparing it to the value in hashval.
        'If no value is entered for the hash, it is assumed not to be needed, but a special marker 'nnn' is put into the last characters of
        'hashval, to show that the user has not given this and it need not be worried about

        'We re-calculate the expected hash value from the registration name supplied
        If Microsoft.VisualBasic.Right(hashval, 3) = "nnn" Then GoTo exit_function

        ' Spaces are removed and the name is lowercased before it is cut to 20 characters, so the
        ' check ignores case and spacing in the registered name.
        defkey = Microsoft.VisualBasic.Left(LCase(Replace(regname, " ", "")), 20)

        numeric = 0
        For ip = 1 To Len(defkey)
            numeric = numeric + Asc(Mid(defkey, ip, 1)) * ip
        Next ip
        ' Each character code is weighted by its position; for "ab" this gives 97*1 + 98*2 = 293,
        ' and 293 Mod 26 = 7, which selects the 8th character of REG_ALPHA.
        numeric = numeric Mod 26
        calc_hashval = Mid(REG_ALPHA, numeric + 1, 1)

        'We can now calculate the expected hash value for this user
        check_user_hash = LCase(calc_hashval) = LCase(Mid(hashval, 8, 1))
exit_function:
    End Function

    'Tell windows to close all relevant windows and save their positions
    Sub window_save_positions()
        'Save screen positions
        Dim winno As Short
        Dim win As AQTWindowInfo
        Try
            ' Index 0 of window_info is not saved; the loop starts at 1.
            For winno = 1 To window_info.GetUpperBound(0)
                'Maximised windows are saved as well; only save if changed
                win = window_info(winno)
                ' Only windows that are sized or maximised, have a key, and have changed are
                ' written. changed is then reset, so the next call skips them until they change
                ' again.
                If (win.Width > 0 Or win.Maximised = True) And win.tabkey <> "" And win.changed = True Then
                    Call Save_Setting(SCREENPOS, win.tabkey, win.ToString)
                    window_info(winno).changed = False
                    'only write the db explorer window to the debug screen
                    If dbug = True And win.tabkey = "DatabaseExplorer" Then
                        mod_trace("window_save_positions", win.ToString)
                    End If
                End If

            Next winno
            ' The maximised flag for child forms is written on every call, even when no window
            ' changed.
            Call Save_Setting(SCREENPOS, "ChildFormsMaximised", IIf(mdimax, "Y", "N"))
        Catch
        End Try
    End Sub

    'Setup the grid columns for a grid from a system query
    'If no query, leave Tag=""
    'If system, Tag=(stmtno)
    Sub setup_system_grid_xg(ByRef xg As Xceed.Grid.GridControl, ByRef stmtno As Short, ByRef db As AQTDatabase, Optional ByVal querycols As Collection = Nothing, Optional AlwaysCreateStringCols As Boolean = False)
        On Error GoTo errexit
        Dim colx As ExSysQueryCol
        Dim exq As ExSysQuery
        Dim t1 As Type = Nothing
        Dim newc As Xceed.Grid.Column
        Dim colname As String 'Column heading
        Dim allocname As String 's, n or d
        Dim colcount As Short

        If db Is Nothing Then Exit Sub


        If TypeOf xg.Tag Is String Then
            If Val(xg.Tag) = stmtno Then Exit Sub
        End If

        With xg
            .Tag = stmtno    ' basically storing the stmtno in the control unique. 
            .Columns.Clear()
            .WordWrap = False
            .Trimming = StringTrimming.Character
            ' The statement number is kept in Tag only when querycols is supplied; otherwise Tag
            ' is left as "".
            If querycols Is Nothing Then .Tag = ""
        End With

        Dim spec_query As Boolean = (db.db_group.col_query(1) = stmtno)

        Dim ncq As Integer = 0
        If querycols IsNot Nothing Then ncq = querycols.Count

        Call set_font_xg(xg, opt.db_fontname(db), opt.db_fontsize(db), False, True, opt.db_fontscript(db))

        'Load the information from the system query 
        exq = Get_System_Query(db, stmtno)
        'NOTE : Uses the odbc column number to find the column position
        colcount = exq.num_cols
        Dim colno As Short = 0

        For Each colx In exq.cols
            'Reprogram the grid, but with the types modified from the database structure
            colno = colno + 1
            colname = colx.title
            If colname <> "*" Then
                'Get the column name and type from the query
                allocname = "s"
                Dim colinfo As aqtdbinterface.aqtcolinfo
                ' Types come from querycols by position only for the first ncq columns; later
                ' columns default to string and get a Nothing Tag.
                If colno <= ncq Then
                    colinfo = querycols.Item(colno)
                    Select Case col_type2(colinfo.coltype)
                        Case "N"
                            allocname = "n"
                        Case "D"
                            allocname = "d"
                        Case Else
                            allocname = "s"
                    End Select
                Else
                    colinfo = Nothing
                End If

                If AlwaysCreateStringCols Then allocname = "s"
                If colname = "" Then colname = "." 'default column name to one char #
                If xg.Columns.Item(colname) IsNot Nothing Then
                    ' A duplicate heading gets its position appended, e.g. a second "Name" in
                    ' column 5 becomes "Name5", because Xceed columns are looked up by name.
                    colname &= colno.ToString 'Ensure that it is a unique name
                End If
                'Guard against problems with queries (not possible, but .Common DB does not give types in expression columns
                If spec_query Then
                    If colno = 3 Or colno = 4 Then
                        allocname = "n"
                    End If

                    If colno = 8 Then allocname = "b"

                End If

                'Alloc a column with the desired name and type
                If allocname = "s" Then
                    t1 = GetType(String)
                ElseIf allocname = "b" Then
                    t1 = GetType(Boolean)
                ElseIf allocname = "d" Then
                    t1 = GetType(DateTime)
                ElseIf allocname = "n" Then
                    t1 = GetType(Decimal)
                Else
                    t1 = GetType(String) 'string column
                End If

                newc = New Xceed.Grid.Column(colname, t1)
                xg.Columns.Add(newc)
                If allocname = "d" Then newc.FormatSpecifier = opt.date_format(db)
                newc.Visible = colx.visible

                'All query columns are read-only
                newc.ReadOnly = True
                newc.Tag = colinfo
            End If
        Next colx

        Exit Sub
errexit:
        xg.Visible = True
        err_msg_simple("setup_system_grid", Err.Description)
        Exit Sub
        Resume Next
    End Sub

    'Check whether a file exists
    Function fileexists(ByRef fname As String, Optional ByVal do_debug As Boolean = True) As Boolean
        Dim newfname As String
        'Return whether or not the file exists
        If fname = "" Then Return False

        Try
            newfname = format_filename(fname)
            fileexists = File.Exists(newfname)
            If dbug = True And do_debug = True Then mod_trace("fileexists", fname, newfname, CStr(fileexists))
        Catch e As Exception
            fileexists = False
        End Try
    End Function
End Module
