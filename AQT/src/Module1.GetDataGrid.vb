Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports Microsoft.VisualBasic.FileIO
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing
Imports Syncfusion.Edit
Imports System.Runtime.InteropServices
Imports Xceed

Partial Module Module1
	
#Region "Parms"
#End Region

#Region "GridSub"
    ''' <summary>
    ''' Fetches rows from q into xg and returns the status message shown to the user. It returns an
    ''' empty string without fetching when xg is Nothing or the query has zero columns. The success,
    ''' failure, error and abort paths all end at flaggedforexit.
    ''' </summary>
    Public Function get_data_xg(ByRef db As AQTDatabase, ByVal q As aqtdbinterface.aqtquery, ByRef xg As Xceed.Grid.GridControl, ByRef numrows As Integer, ByRef numcols As Short, ByRef sb As System.Windows.Forms.ToolStripStatusLabel, ByRef ca As System.Windows.Forms.Button, ByRef storedproc As Boolean, ByRef procok As Boolean, ByRef more_rows As Boolean, ByRef startrow As Integer, ByRef append_mode As Boolean, ByRef f As dbadata, ByRef abort_button As ToolStripButton, ByRef pause_button As ToolStripButton, ByVal qr As AQTQueryReq, ByVal queryinfo As query_info) As String

        On Error GoTo WaitLockErr5
        Dim j As Integer
        Dim counter As Short
        Dim retcode As Short
        Dim err_msg As String
        Dim prev_rows As Integer
        Dim audit_results_string As String
        Dim elap_secs As String
        Dim fetch_elap, disp_elap, grid_elap, grid_elap2, grid_elapd, grid_elapr, grid_elapf, elap_total As Single
        Dim querytime_pre, querytime_post As Single
        Dim timer1, timer2 As System.TimeSpan
        Dim appName As String
        Dim lblmsg As System.Windows.Forms.Label
        Dim startTime As System.TimeSpan
        Dim ColNames(1) As String
        Dim cc As aqtdbinterface.aqtcolinfo
        Dim lblstat As System.Windows.Forms.ToolStripStatusLabel
        Dim lblstat2 As ToolStripStatusLabel
        Dim show_progress As Boolean
        Dim show_time_elap As Boolean
        Dim rows_fetched As Integer
        Dim rows_fetched2 As Integer
        Dim rows_hidden As Integer
        Dim hasdata As Boolean
        Dim fetching_msg As Boolean
        Dim commandstring As String
        Dim display_data As Boolean
        Dim rows_read As Integer
        Dim coltypes(,) As String        'array of column names & types
        Dim gridcoltypes() As String       'array of column types that grid is using
        Dim rtrim As Boolean
        Dim numfetches As Integer
        Dim null_str As String = opt.null_display(db)
        Dim nonprintable_ok As Boolean
        lblmsg = New System.Windows.Forms.Label
        err_msg = ""
        lblstat2 = Nothing
        appName = "get_data_xg"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        get_data_xg = ""
        If xg Is Nothing Then
            Exit Function
        End If
        If dbug = True Then
            startTime = VB.Now.TimeOfDay
        End If
        ' When f is Nothing the grid is only being filled, so no form labels are updated.
        display_data = Not f Is Nothing      'if df is passed issues grid function, we are displaying the grid (not populating it for report or export function)
        If dbug = True Then mod_trace(appName & "Start", "", "", "", "", "", "", "", "")
        procok = False
        more_rows = False
        rtrim = opt.right_trim(db)
        numfetches = q.GetNumFetches()

        audit_results_string = ""
        elap_total = 0
        grid_elap = 0
        fetch_elap = 0
        disp_elap = 0
        grid_elap2 = 0
        grid_elapd = 0
        grid_elapr = 0
        grid_elapf = 0
        rows_hidden = 0
        hasdata = False
        ' The grid stays hidden while rows are added and is shown again near the end unless
        ' qr.KeepInvisible is set.
        xg.Visible = False
        Dim minheight, maxheight As Integer
        minheight = opt.minheight(db)
        ' Rows get a fixed height while loading. Variable heights are applied only once, after the
        ' loop, when showrowvar is on.
        maxheight = minheight
        xg.DataRowTemplate.MinHeight = minheight
        xg.DataRowTemplate.MaxHeight = maxheight
        nonprintable_ok = opt.replace_hex00(db) Or opt.replace_nonprintable.value

        If xg.Name = "XgRel" Then xgRelLoading = True

        If display_data Then
            On Error GoTo WaitLockErr5
            lblmsg = f.lblmsg
            lblmsg.Text = sb.Text
            lblstat = f.ToolStripStatusLabel1
            lblstat.Text = lblmsg.Text
            f.fetching_data = True
            ' When appending, f.rows_read later becomes the earlier count plus the rows read in
            ' this call. Otherwise the grid is cleared and the count starts again.
            If append_mode Then
                prev_rows = f.rows_read
            Else
                prev_rows = 0
                xg.DataRows.Clear()
            End If
            lblstat2 = f.ToolStripStatusLabel1
            System.Windows.Forms.Application.DoEvents()
        Else
            lblstat = sb
        End If

        abort = False
        show_progress = opt.allow_more_rows(db)
        If show_progress And Not pause_button Is Nothing Then
            pause_button.Enabled = True
            fetching_msg = True
            pause_button.Tag = q.GetKey
        Else
            fetching_msg = False
        End If
        If Not ca Is Nothing Then ca.Enabled = True
        If Not abort_button Is Nothing Then abort_button.Enabled = True
        numcols = q.Columns.Count
        j = numcols

        ' A column count of -1 skips fetching and goes straight to the cleanup at flaggedforexit.
        If j = -1 Then GoTo flaggedforexit

        rows_fetched = 0

        If numcols = 0 Then
            GoTo flaggedforexit
        End If
        ' ColNames is indexed from 1 to numcols, so index 0 is never filled by the loop below.
        ReDim ColNames(numcols)

        ' This is the number of rows already fetched. When it is above zero, the query time is
        ' captured so that only this fetch's time is reported. For example, 3.50 before and 5.25
        ' after reports 1.75 secs.
        startrow = q.GetNumFetches()
        If startrow > 0 Then
            querytime_pre = q.GetQueryTime()
        End If
        ReDim coltypes(numcols, 3)
        For col As Short = 1 To numcols
            cc = q.Columns(col)
            coltypes(col, 1) = cc.colname
            coltypes(col, 2) = cc.coltype
            coltypes(col, 3) = ""
        Next col

        If append_mode = True Then
            ' The counter continues from the rows already in the grid, so progress and audit
            ' limits count across appended queries.
            rows_fetched = xg.DataRows.Count
            If numcols > xg.Columns.Count Then
                grid_set_coltype_all_xg(db, xg, q.Columns, True, numcols, coltypes, True)
            End If
            If opt.mult_blank(db) Then      'user selected blank rows for multiple queries
                If xg.DataRows.Count > 0 Then
                    With xg.DataRows.AddNew()
                        .EndEdit()
                        For Each cell As Xceed.Grid.Cell In .Cells
                            cell.NullText = ""
                        Next
                    End With
                End If
                ' The counter is bumped even when no blank row was added because the grid was
                ' empty.
                rows_fetched = rows_fetched + 1
            End If
        Else
            If startrow > 1 And append_mode Then
                numcols = xg.Columns.Count
            Else
                grid_set_options_xg(db, xg, display_data)
                'coltype setting will be done column by column in grid_display routine below
                grid_set_coltype_all_xg(db, xg, q.Columns, True, numcols, coltypes, False)

            End If
        End If
        ReDim gridcoltypes(numcols)
        ModGrid.grid_coltype_info(xg, gridcoltypes)


        If opt.audit_results(db) Then
            For counter = 1 To numcols
                cc = q.Columns(counter)
                If counter = 1 Then
                    audit_results_string = cc.colname
                Else
                    audit_results_string = audit_results_string & "," & cc.colname
                End If

            Next

            do_audit_results(db, audit_results_string)
        End If

        ' This is the baseline for counting rows added by this call. For example, 50 existing rows
        ' plus a blank row give 51, and 20 fetched rows then report "20 rows displayed".
        rows_fetched2 = rows_fetched
        rows_read = 0

        If dbug Then
            timer1 = VB.Now.TimeOfDay
        End If

        Dim showlen As Boolean = opt.showlen(db)
        ' A return code of 0 means a row is in ColNames. Any other code ends the loop.
        retcode = q.FetchOne(ColNames, opt.maxcol(db), Nothing, False, showlen, True, False, False, rtrim, "", "", "", opt.ebcdic.value, False)

        Dim audit_results As Boolean = opt.audit_results(db)

        While (retcode = 0)
            If dbug Then
                fetch_elap = fetch_elap + (VB.Now.TimeOfDay.Subtract(timer1)).TotalSeconds
                timer1 = VB.Now.TimeOfDay
                timer2 = timer1
            End If

            rows_fetched = rows_fetched + 1        'grid display counter
            rows_read = rows_read + 1        'rows read in this fetch
            If audit_results = True Then        'clear the vb audit string for results
                audit_results_string = ""
            End If
            'copy each column from query fetch row to grid row
            Dim gridrow As Xceed.Grid.DataRow = xg.DataRows.AddNew()        'add a new row to the grid
            With gridrow
                For counter = 1 To numcols
                    commandstring = ColNames(counter)


                    'Extract data from next column
                    If commandstring Is Nothing Then
                        ' A Nothing value leaves the cell empty and skips replacement and
                        ' trimming, but it is still passed to the audit string.
                        GoTo NextColumn
                    ElseIf nonprintable_ok Then
                        commandstring = ModString.replace_hex00(commandstring)       'replace hex(00) values with blanks
                    End If

                    If rtrim Then
                        commandstring = VB.RTrim(commandstring)
                    End If

                    If gridcoltypes(counter) = "s" Then
                        ' Grid cells are indexed from 0 while ColNames and gridcoltypes start at
                        ' 1.
                        .Cells(counter - 1).Value = commandstring
                    Else
                        grid_set_cell_value(.Cells(counter - 1), commandstring, gridcoltypes(counter))
                    End If

NextColumn:

                    If audit_results = True Then
                        ' rows_fetched includes rows from earlier appended queries, so the audit
                        ' limit counts those too.
                        If rows_fetched < opt.audit_rows(db) Then      'only audit the first maximum number of rows for troubleshooting purposes
                            audit_results_string = audit_results_string & commandstring & IIf(counter < numcols, ",", "")
                        End If
                    End If
                Next counter

                .EndEdit()
            End With


            If dbug Then
                grid_elapd = grid_elapd + (VB.Now.TimeOfDay.Subtract(timer1)).TotalSeconds
            End If

            If Not qr Is Nothing Then
                If dbug Then
                    timer1 = VB.Now.TimeOfDay
                End If
                If qr.DoRowFilter Then
                    'decide if this row should be displayed based on local user filtering
                    If Not do_row_search(gridrow, qr.datasearch_style, qr.datasearch_string, qr.datasearch2_string) Then
                        gridrow.Visible = False
                        rows_hidden = rows_hidden + 1
                    End If
                End If
                If dbug Then
                    grid_elapr = grid_elapr + (VB.Now.TimeOfDay.Subtract(timer1)).TotalSeconds
                End If
            End If

            ' And binds tighter than Or, so progress shows every 100 rows below 1000 and every
            ' 1000 rows after that. For example, it shows at 100, 200 … 900, 1000, 2000.
            If rows_fetched < 1000 And rows_fetched Mod 100 = 0 Or rows_fetched Mod 1000 = 0 Then
                If dbug Then timer1 = VB.Now.TimeOfDay 'Get elapsed time
                fetch_message(sb, q.GetNumFetches(), False)          ' show message that more rows are available when a display limit is in effect or allow user to pause fetch for any query (not just storedproc)
                If Not lblstat2 Is Nothing Then fetch_message(lblstat2, rows_fetched, fetching_msg)
                ' This lets clicks on the abort and pause buttons run during the loop, which is
                ' how abort gets set.
                System.Windows.Forms.Application.DoEvents()                               'Process any events that may have occured 
                If dbug Then grid_elap2 = grid_elap2 + (VB.Now.TimeOfDay.Subtract(timer1)).TotalSeconds
            End If

            If abort Then
                GoTo aborted_query
            End If
            ' rows_read reaches 100 only once per call, so this early resize runs at most once.
            If rows_read = 100 Then     'this code is so that on queries with a large number of rows we display the first 100 fast and then slower
                hasdata = True        'initial batch of rows fetched
                If xg.DataRows.Count < 200 Then     'do auto resize only if less than 200 rows are displayed to avoid long delay in display of data for large number of rows
                    GridSetColWidth(xg, opt.maxwidth(db), True, -1, False)        'resize the columns after first 100 rows are available
                End If
            End If
            If display_data Then        'update text message at top of form with the number of rows fetched so far
                If (VB.Now.TimeOfDay.Subtract(startTime)).TotalSeconds > 1 Then        'only show display message every second (instead of 100 times a second)
                    lblmsg.Text = lblstat.Text
                End If

                If Not show_time_elap Then
                    If (VB.Now.TimeOfDay.Subtract(startTime)).TotalSeconds > 5 Then
                        show_time_elap = True
                    End If
                End If
            End If

            If audit_results = True AndAlso rows_fetched < opt.audit_rows(db) Then
                do_audit_results(db, audit_results_string)
            End If

            ' A numrows of 0 means no limit. Reaching the limit marks more rows as available
            ' without fetching another row.
            If rows_read >= numrows And numrows <> 0 Then
                more_rows = True
                Exit While
            End If

            If abort Then
                GoTo aborted_query
            End If
            If dbug Then
                disp_elap = disp_elap + (VB.Now.TimeOfDay.Subtract(timer2)).TotalSeconds
                timer1 = VB.Now.TimeOfDay
            End If

            retcode = q.FetchOne(ColNames, opt.maxcol(db), Nothing, False, showlen, True, False, False, rtrim, "", "", "", opt.ebcdic.value, False)

        End While
        If dbug Then mod_trace(appName & " end fetch ret=" & retcode.ToString() & " " & err_msg, "", "", "", "", "", "", "", "")
        ' Codes 1, 100 and 123 are treated as normal ends of data. 123 also marks that more rows
        ' exist.
        If retcode <> 0 And retcode <> 1 And retcode <> 100 And retcode <> 123 Then
            err_msg = q.GetError
            GoTo failed
        Else
            procok = True
            ' numfetches was read before this call fetched anything, so 0 means this is the
            ' query's first fetch.
            If numfetches = 0 Then        'First fetch
                get_data_xg = format_word("row", rows_fetched - rows_fetched2, False) & " displayed"
                If more_rows And (rows_fetched <> rows_fetched2) Then
                    get_data_xg = "First " & get_data_xg
                End If
                If rows_hidden > 0 Then        'row filter is turned on and rows were excluded by local searching
                    ' For example, 100 rows read with 30 hidden gives "70 of 100 rows displayed".
                    get_data_xg = rows_read - rows_hidden & " of " & rows_read & " rows displayed"
                End If
            Else
                If rows_read = 0 Then
                    get_data_xg = "No more rows retrieved"
                Else
                    ' For example, with 500 earlier rows and 1000 now, this gives "Rows 501 to
                    ' 1000 retrieved".
                    get_data_xg = "Rows " & numfetches + 1 & " to " & q.GetNumFetches() & " retrieved"
                End If
            End If
            If retcode = 123 Then
                more_rows = True
            End If
        End If


flaggedforexit:
        If Not lblstat2 Is Nothing Then
            lblstat2.Text = get_data_xg
        End If
        If dbug Then timer1 = VB.Now.TimeOfDay
        If Not f Is Nothing Then
            f.fetching_data = False
            f.rows_read = prev_rows + rows_read
        End If


        If Not ca Is Nothing Then
            ca.Enabled = False
        End If
        If Not pause_button Is Nothing Then
            pause_button.Enabled = False
        End If
        If Not abort_button Is Nothing Then
            abort_button.Enabled = False
        End If
        ' hasdata is set once 100 rows were read in this call. A full auto-resize runs only for
        ' smaller results with under 200 grid rows, and other cases use GridSetColWidthH.
        If Not hasdata And xg.DataRows.Count < 200 Then     'do auto resize only if less than 200 rows are displayed to avoid long delay in display of data for large number of rows
            GridSetColWidth(xg, opt.maxwidth(db), True, -1, False)        'resize the columns
        Else
            GridSetColWidthH(xg, opt.maxwidth(db))
        End If
        Dim timer3 As TimeSpan
        If opt.showrowvar(db) Then
            timer3 = VB.Now.TimeOfDay
            grid_set_rowheights_xg(xg, opt.showrowvar(db), opt.minheight(db), opt.maxheight(db))
            If dbug Then mod_trace("RowHeight elapsed=" & (VB.Now.TimeOfDay.Subtract(timer3)).TotalSeconds.ToString("F2"), "", "", "", "", "", "", "", "")
        End If
        ModGrid.SetRowSelectorWidth(xg)


        ModGrid.GridApplyStyle(xg, "", "AQT1")  'apply the same style for the entire grid to all of the rows - AQT1 has stripe alternate rows
        Dim setvis As Boolean = True
        If Not qr Is Nothing Then setvis = Not qr.KeepInvisible
        xg.Visible = setvis
        xgRelLoading = False
        ' ColNames holds the values of the last row fetched, including the unused index 0, and
        ' these are copied with the same length.
        If ColNames.Length > 0 Then
            ReDim last_query_results(ColNames.Length - 1)     'save the columns in the last row read column names to use for default display string queries in single row display
            Array.Copy(ColNames, last_query_results, ColNames.Length)
        End If

        If dbug Then
            grid_elap = VB.Now.TimeOfDay.Subtract(timer1).TotalSeconds
            elap_total = VB.Now.TimeOfDay.Subtract(startTime).TotalSeconds
            mod_trace(appName, "Rows=" & rows_read.ToString() & " Hidden=" & rows_hidden.ToString() & " Elapsed=" & elap_total.ToString("F2") & " Fetch=" & fetch_elap.ToString("F2") & " Total Display=" & disp_elap.ToString("F2") & " Grid Add Rows=" & grid_elapf.ToString("F2") & " Grid Set Data=" & grid_elapd.ToString("F2") & " DoEvents=" & grid_elap2.ToString("F2") & " Filter Rows=" & grid_elapr.ToString("F2") & " Grid Resize=" & grid_elap, "", "", "", "", "", "", "")

        End If
        If Not f Is Nothing Then
            f.AfterLoad()
        End If
        If startrow > 0 Then
            querytime_post = q.GetQueryTime() - querytime_pre
            elap_secs = querytime_post.ToString("F2")
        Else
            elap_secs = q.GetQueryTime().ToString("F2")
        End If
        If Not qr Is Nothing And Not q Is Nothing Then
            ' elap_secs is already rounded to two decimals here.
            qr.elap = Val(elap_secs)
            save_grid_info(xg, queryinfo, db, q, qr, elap_secs)
        End If
        If Not lblstat2 Is Nothing Then
            lblstat2.Text = get_data_xg & " (" & elap_secs & " secs)"
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Function

failed:
        If Len(err_msg) = 0 Then
            err_msg = Err.Description
        End If
        get_data_xg = err_msg
        GoTo flaggedforexit
' Any runtime error in this function lands here and then still runs the shared cleanup.
WaitLockErr5:
        err_msg = Err.Description
        err_msg_simple(appName, Err.Description, "")
        get_data_xg = "Error displaying data: " & err_msg
        GoTo flaggedforexit
aborted_query:
        ' abort is cleared so the next fetch does not stop at once.
        abort = False
        get_data_xg = "Query aborted after " & rows_fetched & " rows"

        GoTo flaggedforexit
    End Function
    ''' <summary>
    ''' Stores the query, its parameters and timings in xg.Tag, replacing whatever the tag held, so
    ''' later grid actions can find the query that filled it.
    ''' </summary>
    Private Sub save_grid_info(ByVal xg As Xceed.Grid.GridControl, ByVal queryinfo As query_info, ByVal db As AQTDatabase, ByVal q As aqtdbinterface.aqtquery, ByVal qr As AQTQueryReq, ByVal elap As String)
        Dim aqg As New aqtsqlgridinfo
        Dim sel As New GridSelection(False)

        'save the input parms of the query in the grid object
        xg.Tag = aqg
        aqg.q = q
        aqg.grid_sql = q.sql
        aqg.grid_numparms = q.Parms.Count
        aqg.grid_procparms = q.Parms
        aqg.grid_queryinfo = queryinfo
        aqg.grid_diagrec = diagrec
        aqg.grid_queryname = qr.queryname
        aqg.grid_querytime = qr.querytime        'elapsed time it look to run the query
        aqg.grid_lobfileseq = qr.lobfileseq
        aqg.grid_haslobfiles = qr.haslobfiles

        aqg.grid_history_key = SQLHistory.key       'save the key so the end user can go back to that location in history (after resorting grid)
        aqg.grid_elap = elap        'how long it took to query to run
        aqg.grdsel = sel
        ' The selection is bound to the grid after the info object is attached to the tag.
        sel.SetGrid(xg)
        aqg.grid_dbname = db.Name

        aqg.FullSQL = qr.FullSQL
    End Sub

#End Region

End Module
