' Runs SQL through do_sql_new and turns the fetched rows into VB Collections, copies grid cells or
' plain text to the clipboard, and builds and runs stored-procedure call statements. Each query
' routine follows the same path: do_sql_new opens a query object, FetchOne is called until it
' returns nonzero, and exit_sub always closes the query and restores the cursor. Results and
' errors are passed through ByRef parameters and module-level state such as errmsg, abort,
' query_results_basic and the proc* fields. Errors caught by On Error jump to a handler that logs
' them and then reaches the same exit_sub cleanup.
Imports System
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports System.Text
Imports Syncfusion.Windows.Forms.Edit

Imports Microsoft.VisualBasic
Imports Syncfusion.Drawing
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Tools
Imports System.Windows.Forms

Imports Xceed.Grid
Imports Xceed.Editors
Imports Xceed.Grid.LabelPresenters
Imports Xceed.Chart.Core
Imports Xceed.Grid.Reporting
Imports Xceed.Chart.Standard
Imports System.ComponentModel

Partial Module Module1


#Region "SQL Procedure Functions"

    ''' <summary>
    ''' Returns one string per fetched row, or one tab-joined string per row when ConcatVals is set.
    ''' The Collection is returned even on failure, holding any rows read so far; procok and the
    ''' module-level errmsg tell the caller whether the query succeeded.
    ''' </summary>
    Function get_data_into_collection(ByRef db As AQTDatabase, ByRef sql As String, ByRef maxrows As Integer, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByRef procok As Boolean, Optional ByVal ConcatVals As Boolean = False) As Collection
        On Error GoTo err_exit

        Dim coll As New Collection
        Dim procerr As String = ""
        errmsg = ""
        procok = False
        Dim rows As Integer = 0

        Dim readerror As Short
        Dim q As aqtdbinterface.aqtquery = Nothing
        Dim procname As String = "get_data_into_collection"

        If dbug Then
            mod_trace(procname, "db=" & get_dbname(db), sql, sql_parms_value(1) & "+" & sql_parms_value(2) & "+" & sql_parms_value(3) & "+" & sql_parms_value(4), "", "", "", "", "")
        End If


        If db Is Nothing Then
            errmsg = "db is zero"
            GoTo exit_sub
        End If

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' do_sql_new fills q, procok and procerr, and writes into readerror the value used below
        ' as the column count: zero means no data, and it sizes cellvals and bounds the join loop.
        do_sql_new(db, sql, maxrows, MAXCOLSLIMIT, Nothing, "P", procok, procerr, readerror, False, stat, ca, q, True, False, False, True, False, Nothing, Nothing, True, False, 1, False, 1, False, False, True, True, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, "", Nothing)

        If procok = False Then
            errmsg = "Query failed with: " & procerr
            GoTo exit_sub
        End If

        If readerror = 0 Then
            errmsg = "Query returned no data"
            GoTo exit_sub
        End If

        ' Column values are read from index 1, so the array is sized to readerror and slot 0 is
        ' not used.
        Dim cellvals(readerror) As String
        Dim rowval As String
        Dim tmpval As String
        Dim row As Short


        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' FetchOne returns 0 for each row it reads, so any nonzero result ends the loop.
        Do While q.FetchOne(cellvals, 10000, Nothing, False, False, False, False, False, True, "", "", True, False, False) = 0
            rows += 1
            ' If column 1 is Nothing, rowval stays Nothing and is added that way when ConcatVals
            ' is False; when joining, & treats it as an empty string. For example, the values "a
            ' ", " b" and Nothing give "a" & vbTab & "b" & vbTab & "".
            rowval = cellvals(1)?.Trim
            If ConcatVals Then
                For row = 2 To readerror
                    tmpval = If(cellvals(row)?.Trim, "")
                    rowval = rowval & vbTab & tmpval
                Next
            End If
            coll.Add(rowval)
        Loop

        ' An error reported while fetching sets errmsg but leaves procok True, so the rows read
        ' before the error are still returned as a success.
        If Len(procerr) > 0 Then
            errmsg = "Query failed with: " & procerr
        End If


exit_sub:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        If Not q Is Nothing Then
            q.CloseQuery(procname, True)
            q = Nothing
            If dbug Then
                mod_trace_spacer()
            End If
        End If
        If dbug Then
            mod_trace(procname, "Rows=" & rows.ToString, errmsg, "", "", "", "", "", "")
        End If
        Return coll

err_exit:
        err_msg_simple(procname, Err.Description, "")
        procok = False
        GoTo exit_sub
    End Function

    ''' <summary>
    ''' Returns a Collection of rows, where each row is a Collection of numcols strings in column
    ''' order. The result is read with 1-based indexes such as rows(r)(c). numrows receives the
    ''' count actually loaded, which can be smaller than the server's row count if the abort flag
    ''' stops the fetch early.
    ''' </summary>
    Function disp_colinfo_collection(ByRef db As AQTDatabase, _
        ByRef sql As String, _
        ByRef stat As ToolStripStatusLabel, _
                    ByRef ca As Button, _
        ByRef numrows As Integer, _
        ByRef numcols As Short, _
        ByRef procok As Boolean, _
        Optional ByRef trimdata As Boolean = True, _
        Optional ByRef querycols As Collection = Nothing, _
        Optional ByRef errmsg As String = "", _
        Optional ByVal do_sqlserver_explain As Boolean = False, _
        Optional ByVal abortbutton As ToolStripButton = Nothing _
                                ) As Collection
        ' Event slot 1 of the timer measures only the time spent in collrows.Add; that total is
        ' traced at exit.
        Dim at As New aqttimer(1)

        On Error GoTo err_exit
        Dim msg As String = ""
        Dim q As aqtdbinterface.aqtquery = Nothing
        Dim col As Short
        Dim numrows2 As Integer = 0
        Dim coltmp As String = ""
        Dim c As String = ""
        errmsg = ""
        Dim procname As String = "disp_colinfo_collection"

        Dim collrows As New Collection
        Dim fetchflag As Boolean = False
        If dbug Then
            mod_trace(procname, sql, sql_parms_value(1), sql_parms_value(2), sql_parms_value(3), sql_parms_value(4), CStr(fetchflag), "", "")
        End If

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'test for null db (due to being called at startup) and return empty object in this case
        If db Is Nothing Then
            ' This return comes before exit_sub, so numrows and numcols are left as the caller
            ' passed them.
            Return collrows
        End If

        numrows = 0
        numcols = 0
        errmsg = ""
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        do_sql_new(db, sql, MAXROWSLIMIT, 10000, Nothing, "P", procok, msg, numcols, False, stat, ca, q, True, False, False, False, False, Nothing, Nothing, True, False, 1, False, 1, False, do_sqlserver_explain, True, True, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, abortbutton, Nothing, Nothing, "", Nothing)

        ' querycols is set before procok is checked, so the caller gets the column metadata even
        ' when the query fails.
        If Not q Is Nothing Then
            querycols = q.Columns
        End If
        If procok = False Then
            errmsg = "Query failed with: " & msg
            GoTo exit_sub
        End If

        If numcols = 0 Then
            errmsg = "Query returned no data"
            procok = False
            GoTo exit_sub
        End If

        Dim cellvals(numcols) As String
        numrows2 = 0

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' trimdata is passed both to FetchOne and to the RTrim below, so trailing blanks are
        ' removed whichever of the two applies trimming.
        Do While q.FetchOne(cellvals, 10000, "", False, False, False, fetchflag, False, trimdata, "", "", "", False, False) = 0 'trim data for display purposes
            ' abort is module-level state, read on each row, so another handler can stop a long
            ' fetch while DoEvents below lets the UI run.
            If abort Then
                Exit Do
            End If
            numrows2 += 1
            Dim collrowtmp As New Collection
            For col = 1 To numcols
                If trimdata Then
                    coltmp = RTrim(cellvals(col))
                Else
                    coltmp = cellvals(col)
                End If
                collrowtmp.Add(coltmp)
            Next
            at.BeforeEvent(1)
            collrows.Add(collrowtmp)
            at.AfterEvent(1)


            ' Yielding to the UI and updating the status only every 100 rows keeps large fetches
            ' from being slowed by repainting.
            If (numrows2 Mod 100) = 0 Then 'update status every 100 rows
                Application.DoEvents()
                Database.fetch_message(stat, numrows2, False)
            End If
        Loop
exit_sub:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        If Not q Is Nothing Then
            q.CloseQuery(procname, True)
            q = Nothing
            If dbug Then
                mod_trace_spacer()
            End If
        End If
        Dim colval1 As String = at.GetElapsed() & " coll=" & at.EventTime(1).ToString("####0.00")
        If dbug Then
            mod_trace(procname, colval1, "", "", "", "", "", "", "")
        End If
        If Not abortbutton Is Nothing Then
            abortbutton.Enabled = False
        End If
        ' This runs on every path through exit_sub, including the error path, so numrows always
        ' reflects the rows loaded before the stop.
        numrows = numrows2 'set this to the value after loading
        Return collrows

err_exit:
        err_msg_simple(procname, Err.Description, "")
        errmsg = Err.Description
        GoTo exit_sub
    End Function

    ''' <summary>
    ''' Returns a single column from disp_colinfo_collection as a flat Collection of strings. For
    ''' example, colno=2 on a three-column result gives the second value of each row. colno must be
    ''' between 1 and the returned column count, otherwise the Collection comes back empty with
    ''' errmsg set.
    ''' </summary>
    Function disp_colinfo_onecol(ByRef db As AQTDatabase, _
        ByRef sql As String, _
        ByRef stat As ToolStripStatusLabel, _
                    ByRef ca As Button, _
        ByRef numrows As Integer, _
        ByRef colno As Short, _
        ByRef procok As Boolean, _
        Optional ByRef trimdata As Boolean = True, _
        Optional ByRef querycols As Collection = Nothing, _
        Optional ByRef errmsg As String = "" _
                                ) As Collection

        Dim numcols As Short
        Dim coll As New Collection
        Try
            Dim allrows As Collection = disp_colinfo_collection(db, sql, stat, ca, numrows, numcols, procok, trimdata, querycols, errmsg)
            If Not procok Then GoTo exit_sub
            If colno < 1 Or colno > numcols Then
                errmsg = "Invalid column number=" & colno
                GoTo exit_sub
            End If
            'logic to populate collection
            For Each row As Collection In allrows
                ' Row collections are 1-based, so colno maps directly to the column position, and
                ' a Nothing value is stored as "".
                Dim coltmp As String = row(colno)
                If coltmp Is Nothing Then coltmp = ""
                coll.Add(coltmp)
            Next
        Catch ex As Exception
        End Try
exit_sub:
        Return coll
    End Function

    ''' <summary>
    ''' Loads a small query result into the module arrays query_results_basic(row, col), with the
    ''' sizes in query_results_rows_basic and query_results_cols_basic. The rows are capped at 200,
    ''' the maxrows value passed to do_sql_new, and rows and columns are also bounded by
    ''' SQL_ODBC_VER.
    ''' </summary>
    Sub disp_colinfo_array_basic(ByRef db As AQTDatabase, ByRef sql As String, ByRef stat As ToolStripStatusLabel, ByRef ca As Button, Optional ByRef trimdata As Boolean = True)
        On Error GoTo err_exit
        Dim msg As String = ""
        Dim procok As Boolean = False
        Dim readerror, col As Short
        Dim numrows As Integer = 0

        Dim coltmp As String = ""
        Dim q As aqtdbinterface.aqtquery = Nothing
        Dim procname = "disp_colinfo_array_basic"

        If dbug Then
            mod_trace(procname, sql, "", "", "", "", "", "", "")
        End If

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        'test for null db (due to being called at startup)
        If db Is Nothing Then
            Return
        End If

        errmsg = ""
        do_sql_new(db, sql, 200, 10000, Nothing, "P", procok, msg, readerror, False, stat, ca, q, True, False, False, True, False, Nothing, Nothing, True, True, 2, False, 1, False, False, False, True, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, "", Nothing)
        If procok = False Then
            errmsg = "Query failed with: " & msg
        Else
            If readerror = 0 Then
                errmsg = "Query returned no data"
            Else
                Dim cellvals(readerror) As String
                ' The stored column count is the smaller of the query's column count and
                ' SQL_ODBC_VER, so extra columns are not written to the array.
                query_results_cols_basic = minI(readerror, SQL_ODBC_VER)
                ' VB's And does not short-circuit, so FetchOne runs before numrows < 200 is
                ' tested; the Exit Do at 200 below stops the loop before one more row is fetched
                ' and then dropped.
                Do While q.FetchOne(cellvals, 10000, "", False, False, False, False, False, True, "", "", "", False, False) = 0 And numrows < 200
                    If numrows >= SQL_ODBC_VER Then Exit Do
                    numrows += 1
                    For col = 1 To query_results_cols_basic
                        If trimdata Then
                            coltmp = RTrim(cellvals(col))
                        Else
                            coltmp = cellvals(col)
                        End If
                        query_results_basic(numrows, col) = coltmp
                    Next
                    If numrows = 200 Then Exit Do
                Loop
                If Len(msg) > 0 Then
                    errmsg = "Query failed with: " & msg
                End If
            End If
        End If
exit_sub:
        Cursor.Current = System.Windows.Forms.Cursors.Default
        If Not q Is Nothing Then
            q.CloseQuery(procname, True)
            q = Nothing
            If dbug Then
                mod_trace_spacer()
            End If
        End If
        ' This is set at exit_sub, so after an error the count still matches the rows already
        ' written into query_results_basic.
        query_results_rows_basic = numrows 'set this to the value after loading
        Exit Sub

err_exit:
        err_msg_simple(procname, Err.Description, "")
        GoTo exit_sub
    End Sub
#End Region

#Region "Copy/Export"
    ''' <summary>
    ''' The status reports Len(t), the character count of the string, formatted by format_word;
    ''' empty text sets "Nothing copied" and leaves the clipboard unchanged.
    ''' </summary>
    Sub do_copy(ByRef t As String, ByRef stat As ToolStripStatusLabel)
        'dumps text to clipboard
        On Error GoTo err_exit

        If Len(t) = 0 Then
            stat.Text = "Nothing copied"
            Exit Sub
        End If

        Dim hwnd As IntPtr
        Dim trycount As Short
        ' Waits up to five times, 100 ms each, for GetOpenClipboardWindow to report that no window
        ' holds the clipboard open.
        For trycount = 1 To 5
            hwnd = Module1.GetOpenClipboardWindow()
            If (hwnd = IntPtr.Zero) Then
                Exit For
            End If
            Sleep(100)
        Next
        If hwnd <> IntPtr.Zero Then 'clipboard is locked
            ' GetWindowText fills this buffer with the title of the window holding the clipboard,
            ' which is then shown to the user.
            Dim strClassName As New System.Text.StringBuilder(256)
            Module1.GetWindowText(hwnd, strClassName, strClassName.Capacity)
            MsgBox("Unable to copy text - Clipboard is locked by " & strClassName.ToString)
            Exit Sub
        End If
        Clipboard.Clear()
        clipboard_copy(t)
        stat.Text = format_word("byte", Len(t), False) & " copied to clipboard"

        Exit Sub

err_exit:
        MsgBox("Error copying text: " & Err.Description)

    End Sub

    Sub do_copy_msg(ByRef stat As ToolStripStatusLabel)
        ' If the clipboard cannot be read, Resume Next skips the update and the status text is
        ' left unchanged.
        On Error Resume Next

        stat.Text = format_word("byte", Len(My.Computer.Clipboard.GetText), False) & " copied"

    End Sub

    ''' <summary>
    ''' A multi-cell selection is handed to the dbacopy dialog, configured through its fields with
    ''' the copy options. No selection, or a single selected cell, copies only xg.CurrentCell. In
    ''' both cases the status bar shows the module-level copy_msg.
    ''' </summary>
    Sub do_copy_new_xg(ByRef xg As Xceed.Grid.GridControl, ByRef stat As ToolStripStatusLabel, ByRef f As Form, _
                        Optional ByRef trimvals As Boolean = False, _
                        Optional ByRef xgsel As GridSelection = Nothing, _
                        Optional ByVal cut As Boolean = False, _
                        Optional ByVal trimleftval As Boolean = False, _
                        Optional ByVal copy_graphics As Boolean = False, _
                        Optional remove_crlf As Boolean = False)
        On Error GoTo err_exit


        Dim xgselvalue As String
        If xgsel Is Nothing Then
            GoTo copy_one_cell
        End If
        If xgsel.SingleCellSelected Then GoTo copy_one_cell

        If xgsel.GetNumberOfCellsSelected = 0 Then
            MsgBox("No cells selected")
            Exit Sub
        End If
        ' This condition is always True, so any multi-cell selection goes to dbacopy and the code
        ' below is reached only through copy_one_cell.
        If True Then 'use dbacopy form to copy large query results
            dbacopy.copy_graphics = copy_graphics
            dbacopy.xg = xg
            dbacopy.gridsel = xgsel
            dbacopy.trimvals = trimvals
            dbacopy.trimleftval = trimleftval
            dbacopy.remove_crlf = remove_crlf
            dbacopy.ShowDialog()
            ' copy_msg is module-level, so this shows whatever value it holds after the dialog
            ' closes.
            stat.Text = copy_msg
            Exit Sub
        End If

copy_one_cell:
        If xg.CurrentCell Is Nothing Then
            MsgBox("No cell selected")
            Exit Sub
        End If
        xgselvalue = ""
        ' A null cell copies the grid's NullText, so what is copied matches what the cell
        ' displays.
        If xg.CurrentCell.Value Is Nothing Then
            xgselvalue = ""
            xgselvalue = xg.CurrentCell.NullText
        Else
            ' With cut set and a value that is not an image copied as graphics, xgselvalue stays
            ' "".
            If copy_graphics And TypeOf xg.CurrentCell.Value Is Bitmap Then
                xgselvalue = CType(xg.CurrentCell.Value, Bitmap).Tag 'this will contain the formatted string
            ElseIf Not cut Then
                xgselvalue = xg.CurrentCell.GetDisplayText
            End If
        End If

        If trimleftval Then xgselvalue = xgselvalue.TrimStart()
        ' SetText runs before the trimvals RTrim, and clipboard_copy is then called with the
        ' trimmed value; an empty string is never passed to SetText.
        If xgselvalue <> "" Then
            Clipboard.SetText(xgselvalue)
        End If
        If trimvals Then
            xgselvalue = RTrim(xgselvalue)
        End If

        clipboard_copy(xgselvalue)
        copy_msg = "One cell copied to the clipboard"
        stat.Text = copy_msg

        Exit Sub

err_exit:
        MsgBox("Error copying text: " & Err.Description)
    End Sub
#End Region


#Region "database specific functions"
    ''' <summary>
    ''' Builds a call statement from the module-level procnamefull, procretval and procparmnum_disp,
    ''' not from pcreator or pname, and runs it through do_sql_new with parminfo bound to the ?
    ''' markers. Returns procerr, which is empty unless do_sql_new or the error handler set it.
    ''' </summary>
    Function do_proc(ByRef db As AQTDatabase, ByRef pcreator As String, _
                     ByRef pname As String, _
                     ByVal parminfo As Collection, _
                     Optional ByRef pcreator_id As String = "", _
                     Optional ByRef ptname_id As String = "", _
                    Optional ByRef s As ToolStripStatusLabel = Nothing, _
                    Optional ByRef ca As Button = Nothing, _
                    Optional ByVal qr As AQTQueryReq = Nothing _
                     ) As String
        'execute a sql stored procedure
        On Error GoTo err_exit

        Dim procok As Boolean = False
        Dim procerr As String = ""
        Dim comresult As String = ""
        Dim ptrows As Integer
        Dim q As aqtdbinterface.aqtquery = Nothing
        Dim parmnum As Short = 0
        Dim pp As aqtdbinterface.aqtparminfo
        ' Reading db.aqt_type here means a Nothing db raises an error that goes to err_exit.
        Dim brack_needed As Boolean = Not db.aqt_type = "P"

        ' Module1 qualifies the module field that the local comresult hides; it is cleared while
        ' the local holds the new statement.
        Module1.comresult = ""
        If dbug Then
            mod_trace("do_proc", AQT_MSG_HIGHLIGHT, procnamefull, "", "", "", "", "", "")
        End If
        ' For types other than "P" the statement is wrapped in the ODBC escape. For example, with
        ' a return value and two parameters it becomes "{ ?=call name (?,?) }", and with no return
        ' value and none it is "{ call name }", plus "()" if use_brak_for_noparm_proc is set.
        If brack_needed Then
            comresult = "{ " 'add delimiters for ODBC driver
        Else
            comresult = ""
        End If
        If procretval Then
            comresult = comresult & "?=call " & procnamefull
        Else
            comresult = comresult & "call " & procnamefull
        End If

        If procparmnum_disp > 0 Then
            comresult = comresult & " ("
            For parmnum = 1 To procparmnum_disp
                comresult = comresult & IIf(parmnum < procparmnum_disp, "?,", "?)")
            Next
        End If
        If procparmnum_disp = 0 Then
            If opt.use_brak_for_noparm_proc(db) = True Then
                comresult = comresult & "()"
            End If
        End If
        If brack_needed Then
            comresult = comresult & " }" 'add delimiters for ODBC driver
        End If
        do_sql_new(db, comresult, opt.maxrows(db), opt.maxcol(db), Nothing, "S", procok, procerr, ptrows, True, s, ca, q, False, False, False, True, True, Nothing, Nothing, False, False, 1, False, 1, False, False, False, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, parminfo, Nothing, Nothing, qr, "", Nothing)


        ' errmsg is module-level, so a message left by do_sql_new also counts as failure even when
        ' procok is True.
        If procok = False Or errmsg <> "" Then
            If s IsNot Nothing Then s.Text = procerr
            Return procerr
        End If

exit_sub:
        If dbug Then
            Dim p As String = ""
            For parmnum = 1 To procparmnum_disp
                ' The trace assumes parminfo has at least procparmnum_disp items, each an
                ' aqtparminfo; it shows the type and the first 50 characters of each value.
                pp = parminfo.Item(parmnum)
                p = p & "ptype=" & pp.parmptype & " val=" & Left(pp.parmvalue, 50) & ";"
            Next
            mod_trace("do_proc", p, "", "", "", "", "", "", "")
        End If

        Cursor.Current = System.Windows.Forms.Cursors.Default
        Return procerr

err_exit:
        err_msg_simple("do_proc", Err.Description, "")
        ' On an unexpected error the returned text is taken from the module-level errmsg, not from
        ' Err.Description.
        procerr = errmsg
        GoTo exit_sub
    End Function


#End Region

End Module
