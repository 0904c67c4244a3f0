Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Data.OleDb
Imports aqtdbinterface
Imports System.IO
Imports Xceed.Grid
Imports Syncfusion.Windows.Forms.Edit
Imports System.Xml
Imports Syncfusion.Shared.Base
Imports Xceed.Chart.Designer
Imports Syncfusion.XlsIO
Imports Syncfusion.Windows.Forms.Tools
Imports System.Runtime.Remoting.Messaging
Imports Xceed.Drawing.Printing

Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form
#Region "Form Variables"


    Public WithEvents n As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menlinkb As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mentotals As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menlaya As System.Windows.Forms.ToolStripMenuItem

    'Short cut function to calc column totals
    Private Function calc_col_tot(ByRef colno As Short) As String
        'XceedGrid Version
        Dim total As Double = 0
        Dim DataRow As DataRow
        Dim s As String
        Dim v As String

        ' Column 1 carries the "(total)" label; other columns start from an empty string.
        If colno = 1 Then
            calc_col_tot = "(total)"
        Else
            calc_col_tot = ""
        End If

        Dim value_is_numeric As Boolean = False
        With xgData
            'For each visible row...
            For Each DataRow In .DataRows
                If DataRow.Visible Then
                    If Not DataRow.Cells(colno).Value Is Nothing Then
                        v = DataRow.Cells(colno).Value.ToString
                        If Not isnullstring(v) Then
                            If IsNumeric(v) Then
                                ' CDbl reads the value with the current culture's decimal point
                                ' and group separator, as IsNumeric does.
                                total = total + CDbl(v)
                                value_is_numeric = True
                            Else
                                ' One non-numeric value in a visible row abandons the sum and
                                ' returns the label or empty string set above.
                                Exit Function
                            End If
                        End If
                    End If
                End If
            Next
        End With

        ' With Option Strict Off the Double total becomes a string here; with no numeric values
        ' the result stays as set above.
        If value_is_numeric Then calc_col_tot = total

    End Function

    Private Function get_layout_filename(ByVal fname As String, ByRef default_layout As Boolean, ByRef v8layoutfile As String) As String
        'Figure the file name based on the most appropriate keys.

        Dim dir_path As String
        Dim layout_fname As String
        Dim default_fname As String
        Dim i As Short
        Dim table_name As String
        Dim s As String

        get_layout_filename = ""
        v8layoutfile = ""
        Try
            dir_path = ""
            'default datasearch file name
            layout_fname = ""
            default_fname = ""
            i = 0
            'Base file name on either layout or the query file (the latter is the preference)
            default_fname = "layout"
            default_layout = False

            If Not qinfo_Renamed Is Nothing Then table_name = qinfo_Renamed.tab1 Else table_name = ""

            'figure out the dir name
            'myvb.querydir should always be the default directory for layout and query files
            'if a query file is currently being used, then layout file goes in that dir
            'if a layout file has been imported, then it goes in that dir (and changes myvb.layoutdir)

            dir_path = opt.LayoutDirectory.value
            ' A layout directory equal to the query directory is treated as not set, so the query
            ' file's own directory is used instead.
            If dir_path = opt.querydir.value Then dir_path = ""
            'If dir path is already known, then we must assign a default file name, based on the table
            If queryname <> "" Then ' There is a query file in use
                If dir_path = "" Then dir_path = file_dir(queryname)
                ' i is 0, so Mid takes the whole file name; a query file "sales" gives
                ' "layout_sales".
                layout_fname = default_fname & "_" & Mid(file_name(file_fname(queryname)), i + 1) ' Use the query-based file
            ElseIf table_name <> "" Then
                If dir_path = "" Then dir_path = opt.querydir.value
                'Base file on table.
                layout_fname = LCase(Replace(qinfo_Renamed.tab1, " ", "_"))
                layout_fname = default_fname & "_" & Replace(layout_fname, ".", "_")
            Else ' Use the default default file!
                If dir_path = "" Then dir_path = opt.querydir.value
                layout_fname = default_fname
                ' With no query file and no table, this returns an empty name and an empty v8
                ' name; default_layout being True is the only signal given to the caller.
                default_layout = True
                Exit Function
            End If

            ' Now override the default file name if a specific one has been passed.
            If fname <> "" Then
                ' A name holding a backslash is taken as a full path and returned unchanged;
                ' v8layoutfile then stays empty.
                If InStr(fname, "\") > 0 Then
                    get_layout_filename = fname
                    Exit Function
                Else
                    layout_fname = fname ' Use the file name that was passed in.
                End If
            End If
            dir_path = remove_last_char(dir_path, "\")
            ' A trailing backslash is removed first, so "C:\q\" with "layout_sales" gives
            ' "C:\q\layout_sales_v9.txt" and "C:\q\layout_sales.txt" for the v8 name.
            get_layout_filename = dir_path & "\" & layout_fname & "_v9.txt"
            v8layoutfile = dir_path & "\" & layout_fname & ".txt"
        Catch ex As Exception
            ' On any error the result is the empty string set at the start.
            s = "get_layout_filename"
            err_msg_debug(s, ex.Message, "")
        End Try

    End Function

    Public Function GetTableNamexx() As String
        If queryname <> "" Then
            ' With a query file in use, this returns the query's directory rather than a table
            ' name.
            GetTableNamexx = file_dir(queryname)
        ElseIf qinfo_Renamed.tab1 <> "" Then
            GetTableNamexx = qinfo_Renamed.tab1
        Else
            GetTableNamexx = ""
        End If
    End Function

    Private Sub load_cmbrel(ByRef Tname As String)
        Dim row As QTabJoin
        Dim i As Short
        i = 0
        cmbrel.Items.Clear()

        For Each row In tab.TabJoins
            ' Only joins with at least one join column are listed.
            If row.JoinCols.Count > 0 Then
                cmbrel.Items.Add(row)
                ' i indexes the combo list, not TabJoins, so it picks the previously chosen
                ' related table; if none matches, the first item is selected.
                If Tname = row.rel_tabname Then i = CShort(cmbrel.Items.Count - 1)
            End If
        Next row
        If (cmbrel.Items.Count > 0) Then
            cmbrel.SelectedIndex = i
        End If
    End Sub
    Private Sub redo_udrs()
        Dim Tname As String
        'If udrs haven't been created yet...
        If Not tab Is Nothing Then
            ' The current text is read before the joins are rebuilt, so load_cmbrel can select the
            ' same table again.
            Tname = cmbrel.Text
            tab.gotudrjoins = False
            tab.GetAllJoinsForTable()
            load_cmbrel(Tname)
        End If
    End Sub

    Private Sub unused_save_grid_info(ByRef numcols As Short, ByVal haslobfiles As Boolean)
    End Sub

    Private Sub do_selection_msg()
        Dim rowcolmsg As String
        Dim rows_after_search As Boolean
        rowcolmsg = "Selection: " ' Always start with this... (dont want to display user defined anymore)
        If rows_after_search Then
            ToolStripStatusLabel1.Text = rowcolmsg
        End If
    End Sub

    Private Sub refresh_data(ByRef index As Short, ByRef save_in_history As Boolean, Optional ByVal apply_filter As Boolean = True)
        On Error GoTo err_handler
        Dim incl_row_ids As String = ""
        Dim err_msg As String = ""
        Dim query_ok As Boolean = False
        Dim i As Integer
        Dim kludge_num As Short
        Dim kludge_bool As Boolean
        Dim oldupd_mode As Boolean
        Dim oldindnum As Short
        Dim oldlocked As Boolean
        Dim mergecols As String
        Dim layout_file As String
        Dim disp_layout_next As Boolean
        Dim totoff_msg As String
        Dim newstatus As String
        Dim gridstate As String
        Dim num_cells As Integer
        Dim ctlno As Short
        Dim qworks_layoutfile As Boolean
        Dim parmtvr As aqtdbinterface.aqtparminfo
        Dim refreshing_grid As Boolean
        Dim showTotalRow As Boolean
        Dim showTotal As Boolean

        'check if db is active - may need to be reopened OK
        If Not check_dbs_active() Then
            Exit Sub
        End If

        'dont allow refresh if there are pending rows
        If has_pending_changes Then
            MsgBox("Cannot Refresh data while you have new rows pending. Apply or Remove these (see Edit Data)")
            Exit Sub
        End If

        layout_file = ""

        ' First, clear the row id and data search (because the layout applies to a column name, not id.
        xgData.SelectedRows.Clear()
        gridsel.ClearSelection()

        ' Set fetching data flag to block any grid operations, such as selection.
        fetching_data = True
        refreshing_grid = True
        Dim dd_idx As Integer
        dbadata_refresh = True
        Dim rowsel_vis As Boolean
        Dim show_gbr As Boolean
        Dim holdgridfont As Font
        rowsel_vis = xgData.RowSelectorPane.Visible
        show_gbr = GroupByRow1.Visible
        holdgridfont = xgData.Font
        Dim gridstylesheet As String = ""
        Dim xgsstylesheet As String

        'Get the stylesheet - start by determining what we will be applying to this grid.
        If stylesheet = "" Then
            xgsstylesheet = opt.stylesheet_name(db)
            If xgsstylesheet <> "" Then gridstylesheet = xgsstylesheet
        Else 'Get the current stylesheet name
            gridstylesheet = stylesheet
        End If

        'grid_save_state has been changed and move in mod_grid
        gridstate = grid_save_state_net(xgData, groupcals, groupcalsTxtRow, groupcalsText, gridstylesheet, show_gbr, rowsel_vis, Not grid_varh, groupcalsShowWhenCollapsed, cellhighlights, cellhighlight_onlyshow)
        gridsel.SetCellHigh(cellhighlights)

        ' The earlier filter is reapplied only when the window already had one and the caller
        ' asked for it; the row filter goes to the query only for index 0.
        qworks_layoutfile = hasfilter And apply_filter

        ' Good practice to save the mode while refreshing.
        oldupd_mode = upd_mode
        oldindnum = ind_num
        oldlocked = dbadata_locked

        disp_layout_next = show_related

        totoff_msg = sbutt.Text

        'Reapply the parms. Note that sql_parms always numbers from '1', not zero.
        If num_parms > 0 Then
            For i = 1 To num_parms
                parmtvr = queryparms(i)
                sql_parms_value(i) = parmtvr.parmvalue
            Next
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        datacolno = 0

        ToolStripStatusLabel1.Text = "Fetching data - please wait"

        If dbug Then
            mod_trace("dbadata>refresh_data", "---------->", "", "", "", "", "", "", "")
        End If

        'update/force the last runfrom field
        SQLHistory.runfrom = "Search Table"

        Dim AQTQueryReqInfo As New AQTQueryReq
        AQTQueryReqInfo.KeepInvisible = True
        AQTQueryReqInfo.button_id = button_id

        If index = 0 And qworks_layoutfile Then
            ' This is a really critical varible setting that occurs here. No idea why.
            AQTQueryReqInfo.DoRowFilter = True
            AQTQueryReqInfo.datasearch_style = datasearch_style
            AQTQueryReqInfo.datasearch_string = datasearch_string
            AQTQueryReqInfo.datasearch2_string = datasearch2_string
        End If

        'set query name and time (to capture for later use)
        AQTQueryReqInfo.queryname = queryname
        AQTQueryReqInfo.querytime = querytime
        do_sql_new(db, qinfo_Renamed.sql, opt.maxrows(db), opt.maxcol(db), , "S", query_ok, err_msg, num_cells, False, ToolStripStatusLabel1, , , True, False, False, False, True, dbadata_dbasql, Me, False, False, 1, False, 1, save_in_history, False, False, False, True, False, True, False, , False, False, , incl_row_ids, , queryparms, abortbutton, pausebutton, AQTQueryReqInfo, "")

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        If Not query_ok Then ToolStripStatusLabel1.Text = err_msg
        ' The query's status text is kept here because the steps below overwrite the status label;
        ' it is shown again at the end.
        newstatus = ToolStripStatusLabel1.Text

        sbutt.Text = totoff_msg
        show_related = disp_layout_next
        set_rel_buttons()
        set_buttons()
        ' Update message box with row/col counts.
        basemsg = ToolStripStatusLabel1.Text

        GroupByRow1.Visible = show_gbr
        xgData.RowSelectorPane.Visible = rowsel_vis
        upd_mode = oldupd_mode
        ind_num = oldindnum
        dbadata_locked = oldlocked

        If upd_mode Then
            ' Editing is turned off when there are no rows or columns, or when check_pk_cols
            ' fails; the current cell is set to the first cell before that check.
            If xgData.DataRows.Count = 0 Or xgData.Columns.Count = 0 Then
                upd_mode = False
            Else
                xgData.CurrentCell = xgData.DataRows(0).Cells(0)
                If check_pk_cols() = False Then upd_mode = False
                set_edit_mode_xg()
                set_buttons()
                set_pk_cols_xg()
            End If
        End If

        'Exit point for colcount only query.
        If index = 1 Then
            gridsel.StartSel()
            xgData.Visible = True
            fetching_data = False
            dbadata_refresh = False
            Exit Sub
        End If

        If have_applied_layout = False Then
            If Len(mergecols) > 10 Then show_expand_buttons()
        End If

        If qworks_layoutfile Then
            set_find_buttons()
            hasfilter = True
        End If

        'Reapply the previous style to the new grid.
        ToolStripStatusLabel1.Text = "Reapplying grid formatting..."

        'NET version
        grid_set_state_net(xgData, gridstate, GroupByRow1, groupcals, groupcalsText, groupcalsTxtRow, kludge_bool, m_showGridFilter, gridstylesheet, refreshing_grid, grid_varh, db, False, reapply_colwidths_on_refresh, groupcalsShowWhenCollapsed, cellhighlights, cellhighlight_onlyshow)

        If xgData.DataRows.Count > 0 Then
            set_font_xg(xgData, holdgridfont)
        End If

        For Each dc As Column In xgData.Columns
            If dc.Fixed Then dc.BackColor = opt.grid_fixedcols_back.value
        Next
        ' After the first refresh, column widths are always reapplied on later refreshes.
        reapply_colwidths_on_refresh = True
        If gridstylesheet <> "" Then stylesheet = gridstylesheet Else stylesheet = ""

        ToolStripStatusLabel1.Text = "Setting Filter Row..."
        Call FilterRow()

        If kludge_bool Then
            ToolStripStatusLabel1.Text = "Calculating Totals..."
            'Xceed conversion
            grid_set_totals_row_style(xgData)

            showTotalRow = True
            showTotal = True

            show_totals(showTotalRow, showTotal)
        End If

        ' Xceed Grouping
        ApplyGroupCalc()
        ' These visibility values were captured before the query and are set again after state
        ' restore and grouping, so the captured values are what remains.
        xgData.RowSelectorPane.Visible = rowsel_vis
        GroupByRow1.Visible = show_gbr

        If xgData.DataRows.Count > 0 Then
            If xgData.DataRows(0).Visible Then
                xgData.CurrentRow = xgData.DataRows(0)
            End If
        End If

        If upd_mode Then set_pk_cols_xg()
        gridsel.StartSel()
        doresize()
        If cellhighlights IsNot Nothing Then
            GridHighlightCells(xgData, cellhighlights, cellhighlight_onlyshow)
        End If
        ' Row height grows by three per step of font change, e.g. a change of 2 adds 6.
        If font_change_amount <> 0 Then Call grid_increase_rowheights(xgData, font_change_amount * 3)


        xgData.Visible = True
        set_checked()
        fetching_data = False ' Don't stop fetching until end of rubbish.
        refreshing_grid = False
        dbadata_refresh = False

        ToolStripStatusLabel1.Text = newstatus
        ' The handler is called with Nothing for both arguments, so it must not use sender or e.
        If xgData.DataRows.Count > 0 Then Me.xgData_CurrentRowChanged(Nothing, Nothing)

        Exit Sub
err_handler:
        xgData.Visible = True ' Display grid.
        fetching_data = False
        dbadata_refresh = False
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        err_msg_simple("refresh_data", Err.Description, "")

    End Sub

    Public Sub save_layout(ByRef fname As String)
        Dim data_buff As String
        Dim newstatus As String
        Dim gridstate As String

        gridstate = grid_save_state_net(xgData, groupcals, groupcalsTxtRow, groupcalsText, stylesheet,
                                        GroupByRow1.Visible, xgData.RowSelectorPane.Visible, Not grid_varh, groupcalsShowWhenCollapsed,
                                        cellhighlights, cellhighlight_onlyshow)


        'Write the file to disk
        newstatus = save_file(fname, gridstate, False, True, False, False, False, False)

        If newstatus = "" Then 'Successful save
            ' After a successful save the saved file becomes the current layout, and the v8 name
            ' is cleared so it is not used for this window.
            layout_file = fname
            layout_fileV8 = ""
            butt_setvis(ts, "layout", False)
        Else 'Problem!
            MsgBox("Error while writing to file " & fname & vbCrLf & newstatus)
        End If

    End Sub

    Private Sub set_layout_visible(ByRef show_layout As Boolean)
        menlaya.Enabled = show_layout
        butt_setvis(ts, "layout", show_layout)
    End Sub

    Private Sub set_rel_buttons()
        sc.Panel2Collapsed = Not show_related

        menlinkb.Checked = show_related
        butt_setchecked(ts, "link", show_related)

        ' The button is enabled only when related rows exist; while the panel is hidden its state
        ' is left as it was.
        If show_related Then comrel.Enabled = xgRel.DataRows.Count > 0

    End Sub

    Private Sub show_totals(ByRef showtot As Boolean, ByRef showtotrow As Boolean)
        ' This routine turns the totals row(s) on or off, based on the  show_totals variable.
        On Error GoTo err_handler

        ' Maintain the menu selection to show totals
        mentot.Checked = showtot
        mentotals.Checked = showtot

        butt_setchecked(ts, "totals", showtot)

        'If showing, calculate the totals and show it.
        grid_show_totals(xgData, showtot)

        Exit Sub

err_handler:
        err_msg_simple("show_totals", Err.Description, "")
    End Sub

    Private Sub unused_CalcColumnTotals()
        'Calculate totals, if applicable.
        Dim row As ValueRow = Nothing
        ' Only the first footer row is used, and only when it is visible and a ValueRow; only
        ' Decimal columns are summed.
        If xgData.FixedFooterRows.Count = 0 Then Exit Sub
        If Not xgData.FixedFooterRows(0).Visible Then Exit Sub
        If TypeOf xgData.FixedFooterRows(0) Is ValueRow Then
            'Find the gridtotal row
            row = CType(xgData.FixedFooterRows(0), ValueRow)
            For Each col As Column In xgData.Columns
                If col.DataType.ToString = "System.Decimal" Then
                    Dim i As Short = col.Index
                    Dim cell As ValueCell = CType(row.Cells(i), ValueCell)
                    cell.Value = ColumnSum(i)
                    cell.NullText = xgData.Columns(i).NullText
                End If
            Next
        End If

        If Not row Is Nothing Then
            ' The "Totals" label is written only when the first cell is empty.
            If row.Cells(0).Value Is Nothing Then row.Cells(0).Value = "Totals"
        End If

    End Sub

    Private Function ColumnSum(ByVal colno As Short) As Double

        Dim total As Double = 0
        Dim dataRow As DataRow
        Dim Str As String

        ' Unlike calc_col_tot, non-numeric values are skipped rather than abandoning the sum; with
        ' no visible rows the result is 0.
        For Each dataRow In xgData.DataRows
            If dataRow.Visible Then
                Str = dataRow.Cells(colno).Value
                If IsNumeric(Str) Then
                    total += Val(Str)
                End If
            End If
        Next

        Return total

    End Function
#End Region

End Class
