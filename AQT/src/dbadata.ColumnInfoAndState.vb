' Looks up column metadata for the query-results grid and keeps the form's menus, toolbar buttons,
' caption and status labels in step with its state flags (upd_mode, more_rows, pivot_display,
' has_pending_changes, dbadata_locked, allow_update). Column lookups start from the aqtcolinfo
' held in a grid column's Tag and, for defaults and descriptions, go on to the table entry in
' tabinfo(slotno).cols. set_buttons is the central refresh and ends by calling set_checked and
' set_find_buttons. set_edit_mode_xg switches the grid between browsing and editing, then
' refreshes checks, key-column styling and the context menu. setcols and setcolsQ size the
' hidden-column and column-list arrays to a new result's column count before display.
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.Win32
Imports System.Drawing.Printing.PrintDocument
Imports Syncfusion.Windows.Forms.Edit
Imports System.Data.OleDb
Imports Xceed.Grid
Imports Xceed.Utils
Imports Xceed.Grid.Editors
Imports aqtdbinterface

Partial Class dbadata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maps the grid column to a name through its Tag, then to a table column number through
    ''' get_col_number_in_table. Only a number above zero is used as the index into
    ''' tabinfo(slotno).cols; any other result, including an untagged column whose name is empty,
    ''' yields an empty string.
    ''' </summary>
    Private Function getcoldef(ByRef gridcolnum As Short) As String
        'passed column number in grid; returns default for column in table
        Dim xcolnum As Short
        Dim collist As column_type
        Dim colname As String
        colname = getcolname_xg(gridcolnum)
        xcolnum = get_col_number_in_table(colname, gridcolnum, "")
        If xcolnum > 0 Then
            collist = CType(tabinfo(slotno).cols(xcolnum), column_type)
            Return collist.default_Renamed
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' col_type turns the stored type code into a type name for the connection in dbg, and
    ''' format_col_type adds precision and scale to it. Columns whose Tag is not an aqtcolinfo give
    ''' an empty string.
    ''' </summary>
    Private Function getcoltypef_xg(ByRef gridcolnum As Short) As String
        'returns column type - full format including precision, if applicable
        Dim col As aqtcolinfo
        If TypeOf xgData.Columns(gridcolnum).Tag Is aqtcolinfo Then
            col = CType(xgData.Columns(gridcolnum).Tag, aqtcolinfo)
            Return format_col_type(col_type(dbg, col.coltype, False), col.colprec, col.colscale)
        Else
            Return ""
        End If
    End Function

    Private Function unused_getcoltypec(ByRef gridcolnum As Short) As String
        'returns column type - partial format, not including precision
        Return ""
    End Function


    ''' <summary>
    ''' Same lookup as getcoltypef_xg but returns the bare type name from col_type, without
    ''' precision or scale.
    ''' </summary>
    Private Function getcoltypec_xg(ByRef gridcolnum As Short) As String
        Dim col As aqtcolinfo
        If TypeOf xgData.Columns(gridcolnum).Tag Is aqtcolinfo Then
            col = CType(xgData.Columns(gridcolnum).Tag, aqtcolinfo)
            Return col_type(dbg, col.coltype, False)
        Else
            Return ""
        End If
    End Function


    ''' <summary>
    ''' Follows the same grid-to-table path as getcoldef but returns the column's Desc field.
    ''' </summary>
    Private Function getcoldesc_xg(ByRef gridcolnum As Short) As String
        'passed column number in grid; returns description of field in table
        Dim xcolnum As Short
        Dim collist As column_type
        Dim colname As String
        colname = getcolname_xg(gridcolnum)
        xcolnum = get_col_number_in_table(colname, gridcolnum, "")
        If xcolnum > 0 Then
            collist = CType(tabinfo(slotno).cols(xcolnum), column_type)
            Return collist.Desc
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' auto_col_list is a semicolon-delimited list, so searching for ";name;" matches whole names
    ''' only: with a list of ";rowid;", column "id" searches for ";id;" and is not found because
    ''' "rowid" has no semicolon before "id". An untagged column searches for ";;".
    ''' </summary>
    Private Function getautoval_xg(ByRef gridcolnum As Short) As Boolean
        Dim colname As String = ""
        If TypeOf xgData.Columns(gridcolnum).Tag Is aqtcolinfo Then
            Dim currentCol As aqtcolinfo = CType(xgData.Columns(gridcolnum).Tag, aqtcolinfo)
            colname = currentCol.colname
        End If

        ' The auto-column list is built lazily, once, on the first call; got_auto_cols guards
        ' later calls.
        If got_auto_cols = False Then Call get_auto_cols_xg()

        Return InStr(auto_col_list, ";" & colname & ";") > 0

    End Function

    Private Function getcolname_xg(ByRef gridcolnum As Short) As String
        Dim currentCol As aqtcolinfo
        If TypeOf xgData.Columns(gridcolnum).Tag Is aqtcolinfo Then
            currentCol = CType(xgData.Columns(gridcolnum).Tag, aqtcolinfo)
            Return currentCol.colname
        Else
            Return ""
        End If

    End Function

    Private Function getlocked() As Boolean
        Return dbadata_locked
    End Function

    ''' <summary>
    ''' Filter and insertion rows are not data rows, so they count as unmodified. A data row counts
    ''' as modified when its Tag holds "*". Any runtime error jumps to the label and returns t as it
    ''' stood.
    ''' </summary>
    Private Function is_modified_row() As Boolean
        On Error GoTo err_renamed
        Dim t As Boolean = False
        If xgData.CurrentRow Is Nothing Then Return t
        If TypeOf (xgData.CurrentRow) Is FilterRow Then Return t
        If TypeOf xgData.CurrentRow Is InsertionRow Then Return t

        If xgData.CurrentRow Is Nothing Then
            Return False
        End If
        If get_obj_value(xgData.CurrentRow.Tag) = "*" Then
            t = True
        End If
err_renamed:
        Return t
    End Function

    ''' <summary>
    ''' Builds a suffix for a refusal message. The cases are checked in order and only the first
    ''' match is returned: a paused query, a query still active with more rows, and a status text
    ''' beginning with "First". Otherwise it returns an empty string.
    ''' </summary>
    Private Function open_cursor_msg() As String
        'generates "sorry --" message
        Dim s As String
        s = ". This may be locking database resources. Click on More (Ctrl+M) to get more rows or Close (Ctrl+Z) to close the query"
        If aqtq IsNot Nothing Then
            If aqtq.GetStatus = "Paused" Then
                Return ". Warning: query is Paused" & s
            End If
        End If
        If more_rows Then
            Return ". Warning: your query is still active" & s
        End If
        If Strings.Left(ToolStripStatusLabel1.Text, 5) = "First" Then
            Return ". Note: to display more rows, use Options > Display Limits."
        End If
        Return ""
    End Function

    ''' <summary>
    ''' Refused while data is still being fetched. Otherwise the query_info is taken from the grid's
    ''' Tag, which must be an aqtsqlgridinfo for the CType to succeed, and its quoted first-table
    ''' name goes to OpenDbarowWindow along with the mode and the form's shared dbarow_window.
    ''' </summary>
    Private Sub open_dbarow(ByRef upmoden As Short, ByVal xg As Xceed.Grid.GridControl)
        'index into querycols - not directly correspondign to aqtsqlgridinfo.grid_querycols
        If fetching_data Then
            MsgBox("Cannot do this while still fetching data")
            Exit Sub
        End If
        Dim info As aqtsqlgridinfo = CType(xg.Tag, aqtsqlgridinfo)
        Dim q_info As query_info = info.grid_queryinfo
        OpenDbarowWindow(upmoden, db, xg, dbarow_window, Me, q_info.tab1_quoted)

    End Sub

    Private Sub unused_open_dbarow_xg(ByRef upmoden As Short)
        On Error GoTo err_renamed
        Dim readonly_renamed As Boolean, upmode As String
        If upmoden > 0 And (Not dbadata_dbsactive) Then
            MsgBox("There is no connection to database " & dbadata_dbname & " - you can only display the row.")
            Exit Sub
        End If
        If fetching_data Then
            MsgBox("Cannot do this while still fetching data")
            Exit Sub
        End If
        upmode = Mid$("*UDIN", upmoden + 1, 1)
        If upd_mode Then
            readonly_renamed = True
        Else
            readonly_renamed = qinfo_Renamed.ReadOnly_Renamed
        End If
        If dbarow_window Is Nothing Then
            dbarow_window = New dbarownew
        Else
            If dbarow_window.has_made_changes Then
                If MsgBox("You have a Data Display window open with unsaved changes. Do you want to continue and lose the changes?", MsgBoxStyle.YesNo + MsgBoxStyle.Information) = MsgBoxResult.No Then Exit Sub
            End If
        End If

        dbarow_window.setvars(Me, xgData, db, qinfo_Renamed.tab1_quoted,
                              upmode, upmoden,
                              dbadata_dbsactive, dbadata_dbname, readonly_renamed,
                              dbadata_caption, allow_update,
                              qinfo_Renamed.procquery Or mult_result_sets, Nothing)

        dbarow_window.Show()
        setmode()
err_renamed: ' there can be an error if tno (access the table) is closed
        On Error Resume Next
        dbarow_window.BringToFront()
        If dbarow_window.WindowState = FormWindowState.Minimized Then dbarow_window.WindowState = FormWindowState.Normal
        Exit Sub
    End Sub


    ''' <summary>
    ''' For each column flagged as auto, writes the placeholder "(auto)" into the current row's cell
    ''' when it is empty, or always when alwaysset is True. The row is found with
    ''' IndexOf(CurrentRow), so the current row must be one of DataRows.
    ''' </summary>
    Private Sub set_auto_fields(Optional ByRef alwaysset As Boolean = False)
        'look for auto columns - null columns - and set so user knows
        Dim gridcolnum As Short
        For gridcolnum = 0 To xgData.Columns.Count - 1
            ' do this if the value is blank - i.e. user hasn't supplied anything
            ' or if alwaysset is true - i.e. user has blanked it out - then set it
            If getautoval_xg(gridcolnum) And ((xgData.DataRows.Item(xgData.DataRows.IndexOf(xgData.CurrentRow)). _
                    Cells(gridcolnum).Value = "" Or alwaysset)) Then
                xgData.DataRows.Item(xgData.DataRows.IndexOf(xgData.CurrentRow)).Cells(gridcolnum).Value = "(auto)"
            End If
        Next
    End Sub

    ''' <summary>
    ''' Despite its name, nullquery is True when the result is editable: the rows collection exists
    ''' and the query is not a procedure, read-only, one of several result sets, or still holding
    ''' more rows. in_select_mode adds "not editing", and in_selec adds "has rows". For example, an
    ''' editable query with zero rows enables New but disables Update, Delete and Duplicate.
    ''' </summary>
    Private Sub set_buttons()
        ' The toolbar has no items yet, so there is nothing to set.
        If ts.Items.Count = 0 Then Exit Sub ' space not allocated yet
        ' With Resume Next, a failing line is skipped and the remaining menus and buttons are
        ' still set.
        On Error Resume Next '' in case query already closed

        Dim hasrows As Boolean = xgData.DataRows.Count > 0
        Dim nullquery As Boolean
        ' When qinfo_Renamed is Nothing, nullquery stays False and every edit action is disabled.
        If qinfo_Renamed IsNot Nothing Then
            nullquery = Not (xgData.DataRows Is Nothing Or qinfo_Renamed.procquery Or qinfo_Renamed.ReadOnly_Renamed Or mult_result_sets Or more_rows)
        End If
        Dim in_select_mode As Boolean = (nullquery And (Not upd_mode))
        Dim in_selec As Boolean = (hasrows And (Not upd_mode)) And in_select_mode
        Call butt_setenabled(ts, "rowdisp", (xgData.DataRows.Count > 0 And (Not upd_mode)))
        Call butt_setenabled(ts, "rowupd", in_selec)
        Call butt_setenabled(ts, "rowdel", in_selec)
        Call butt_setenabled(ts, "rowdup", in_selec)
        Call butt_setenabled(ts, "rownew", in_select_mode)

        menedata.Visible = nullquery And allow_update
        Call butt_setenabled(ts, "edit", nullquery And allow_update)
        _menshowrow_0.Enabled = xgData.DataRows.Count > 0 And (Not upd_mode)
        Me._menrowu_0.Enabled = xgData.DataRows.Count > 0 And (Not upd_mode)

        Me._menrowu_1.Enabled = in_selec
        Me._menrowu_2.Enabled = in_selec
        Me._menrowu_3.Enabled = in_selec

        Me._menshowrow_1.Enabled = in_selec
        Me._menshowrow_2.Enabled = in_selec
        Me._menshowrow_3.Enabled = in_selec

        Me._menrowu_4.Enabled = in_select_mode
        _menshowrow_4.Enabled = in_select_mode

        Me.menpaste.Enabled = upd_mode
        Me.menpastea.Enabled = upd_mode
        Me.menapply.Enabled = has_pending_changes And upd_mode
        menrempend.Enabled = has_pending_changes And upd_mode
        menapply2.Enabled = has_pending_changes
        menrempend2.Enabled = has_pending_changes
        ' Visibility depends only on allow_update, while the enabled state above follows the mode,
        ' so items hidden here stay hidden whatever the mode.
        Call butt_setvis(ts, "rowupd", allow_update)
        Call butt_setvis(ts, "rowdel", allow_update)
        Call butt_setvis(ts, "rowdup", allow_update)
        Call butt_setvis(ts, "rownew", allow_update)
        _menshowrow_1.Visible = allow_update
        _menshowrow_2.Visible = allow_update
        _menshowrow_3.Visible = allow_update
        _menshowrow_4.Visible = allow_update
        Me._menrowu_1.Visible = allow_update
        Me._menrowu_2.Visible = allow_update
        Me._menrowu_3.Visible = allow_update
        Me._menrowu_4.Visible = allow_update

        ' hi first means hidden columns exist; it is then reused for "the query has SQL" and
        ' drives the refresh items.
        Dim hi As Boolean = hidden_cols.Count > 0
        Me.menundoh2.Enabled = hi
        Me.menundoha2.Enabled = hi
        Me.menunhideL.Enabled = hi
        Me.ConColHUndoAll.Enabled = hi
        Me.menunhideall.Enabled = hi

        ' procq stays False when qinfo_Renamed is Nothing, which disables the query, search and
        ' mengui items.
        Dim procq As Boolean
        If Not qinfo_Renamed Is Nothing Then
            procq = (Not qinfo_Renamed.procquery) And (Not pivot_display) And (Not mult_result_sets)
            hi = Len(qinfo_Renamed.sql) > 0
        End If
        Me.menref0.Enabled = hi
        Me.menref1.Enabled = hi
        Call butt_setenabled(ts, "refresh", hi)

        Me.menquery.Enabled = procq And (Not upd_mode)
        Call butt_setenabled(ts, "search", procq And (Not upd_mode))
        Me.mensql.Enabled = Not pivot_display
        Call butt_setenabled(ts, "sqla", Not pivot_display)
        Me.mengui.Enabled = procq
        Call butt_setenabled(ts, "query", procq)


        ' The transaction status item needs a connection object, and it is shown while a
        ' transaction is open or while editing.
        If db Is Nothing Then
            Me.mentranst.Visible = False
        Else
            If db.dbobj Is Nothing Then
                Me.mentranst.Visible = False
            Else
                Me.mentranst.Visible = db.dbobj.InTransaction Or upd_mode
            End If
        End If
        Me.menerdel.Enabled = upd_mode
        Me.menex.Enabled = upd_mode
        Me.mengby.Enabled = Not upd_mode
        Call butt_setenabled(ts, "groupbar", Not upd_mode)

        Call set_checked()
        Call set_find_buttons()

        ' The get-more and close-query items are both shown and enabled only while the query still
        ' has rows to fetch.
        Call butt_setvis(ts, "more", more_rows)
        Call butt_setvis(ts, "closequery", more_rows)
        mengetmore.Visible = more_rows
        menqclose.Visible = more_rows
        menqdiv.Visible = more_rows
        mengetmoreR.Visible = more_rows

        Call butt_setenabled(ts, "security", Not more_rows)

        mengetmore.Enabled = more_rows
        menqclose.Enabled = more_rows
        menqdiv.Enabled = more_rows
        mengetmoreR.Enabled = more_rows

        Me.menhidenull.Enabled = hasrows
        menhidew.Enabled = hasrows

        ' Linking needs a single result set and a connection.
        Dim canlink As Boolean = Not mult_result_sets And db IsNot Nothing
        menlinkb.Enabled = canlink
        Call butt_setenabled(ts, "link", canlink)
        set_layout_visible(show_layout)
        Dim p As Boolean
        ' The pause button's visibility comes from the options' allow_more_rows for this
        ' connection.
        p = opt.allow_more_rows(db)
        Call butt_setvis(ts, "pause", p)

        _mensel_0.Enabled = hasrows
        _mensel_1.Enabled = hasrows
        _mensel_2.Enabled = hasrows
        menc3.Enabled = hasrows
        _menshowval_0.Enabled = hasrows
        menshowanother.Enabled = hasrows
        _menshowval_1.Enabled = hasrows
        menval.Enabled = hasrows
        mensas.Enabled = hasrows

    End Sub

    ''' <summary>
    ''' Updates the MDI parent caption, then builds this window's title. For example, in edit mode
    ''' with table t and database db1 it becomes "Editing - t - db1". The same text is copied to the
    ''' sbutt tooltip when that button exists.
    ''' </summary>
    Private Sub set_caption()
        Dim dbsep As String = ""
        My.Forms.dbamdi.set_caption(db)
        If upd_mode Then
            Me.Text = "Editing - " & qinfo_Renamed.tab1_quoted
        Else
            Me.Text = "Results - " & dbadata_caption
        End If
        If dbadata_dbname <> "" Then dbsep = " - " & dbadata_dbname
        Me.Text = Me.Text & dbsep
        If Not sbutt Is Nothing Then
            sbutt.ToolTipText = Me.Text
        End If
    End Sub

    ''' <summary>
    ''' Syncs check marks with the grid's actual state rather than with stored flags. Errors are
    ''' reported and not rethrown.
    ''' </summary>
    Private Sub set_checked()
        Dim varhl As Boolean  ' this is set for long row and headers
        Try
            menrownumbers.Checked = xgData.RowSelectorPane.Visible
            mengby.Checked = Me.GroupByRow1.Visible
            If xgData.DataRows.Count > 0 Then
                ' Only checked when a row exists; with no rows varhl stays False and
                ' grid_varh keeps its earlier value.
                varhl = xgData.DataRows(0).AutoHeightMode = CType(2, AutoHeightMode)
                ' grid_varh is stored as the inverse of the detected auto-height state.
                grid_varh = Not varhl
            End If
            menrh.Checked = varhl
            Me.menlock.Checked = dbadata_locked
            Me.menemode.Checked = upd_mode
            Call butt_setchecked(ts, "rownum", xgData.RowSelectorPane.Visible)
            Call butt_setchecked(ts, "varwidth", varhl)
            Call butt_setchecked(ts, "security", dbadata_locked)
            Call butt_setchecked(ts, "groupbar", Me.GroupByRow1.Visible)
            Call butt_setchecked(ts, "edit", upd_mode)
            Call butt_setchecked(ts, "colsplit", xgData.FixedColumnSplitter.Visible)
        Catch ex As Exception
            err_msg_simple("set_checked", ex.Message, "")
        End Try
    End Sub


    Private Sub set_edit_mode()

    End Sub

    ''' <summary>
    ''' Entering edit mode shows the row selector and adds the insertion row at the top or bottom,
    ''' depending on edit_newline_top. It highlights that row, clears values and each insertion
    ''' cell's IdleValue, and unlocks the row template. Leaving edit mode turns off single-click
    ''' edit, locks the template and hides the insertion and spacer rows. Both paths then refresh
    ''' checks, key columns and the context menu, which read upd_mode.
    ''' </summary>
    Private Sub set_edit_mode_xg()
        Try
            If upd_mode Then
                xgData.RowSelectorPane.Visible = True
                If opt.edit_newline_top.value Then
                    InsertionrowAdd(xgData, True, InsertionRow1, m_spacerRow)
                Else
                    InsertionrowAdd(xgData, False, InsertionRow1, m_spacerRow)
                End If

                InsertionRow1.Visible = True
                m_spacerRow.Visible = True
                InsertionRow1.BackColor = Color.Yellow
                values.Clear()
                If Not InsertionRow1 Is Nothing Then

                    For Each c As Xceed.Grid.InsertionCell In InsertionRow1.Cells
                        c.IdleValue = Nothing
                    Next
                End If
                dataRowTemplate1.ReadOnly = False 'Needed for checkbox editors
                ' The handler is called directly with Nothing for sender and args to refresh state
                ' for the current cell.
                xgData_CurrentCellChanged(Nothing, Nothing)
            Else
                xgData.SingleClickEdit = False

                dataRowTemplate1.ReadOnly = True
                InsertionRow1.Visible = False
                m_spacerRow.Visible = False

            End If
            Call set_checked()
            Call set_pk_cols_xg()
            SetContextMenu(xgData, gridsel)
        Catch ex As Exception
            err_msg_simple("set_edit_mode", ex, "")
        End Try
    End Sub

    ''' <summary>
    ''' Exits when there is no query info. Otherwise it copies the SQL into the status bar, cut to
    ''' 200 characters by clean_text, and into dbadata_sql, then shows the row and column counts,
    ''' timings and database name and refreshes the caption.
    ''' </summary>
    Private Sub set_info()
        If qinfo_Renamed Is Nothing Then Exit Sub  ' may have had an explain populated into data grid
        statinfo1.Text = clean_text(qinfo_Renamed.sql, 200)  ' in case query was modified remotely
        dbadata_sql = qinfo_Renamed.sql
        statinfo3.Text = format_word("row", xgData.DataRows.Count, False)
        statinfo4.Text = format_word("col", xgData.Columns.Count, False)
        statinfo5.Text = dbadata_elap & " secs"
        statinfo6.Text = dbadata_rtime
        statinfo7.Text = dbadata_dbname
        Call set_caption()
    End Sub

    ''' <summary>
    ''' Replaces the query info with a fresh read-only object with empty SQL and sets pivot_display
    ''' before refreshing. set_buttons therefore treats the result as not editable and, because the
    ''' SQL is empty, disables refresh and the query items. Pivot, filter, link and the other items
    ''' are then disabled explicitly.
    ''' </summary>
    Private Sub set_pivot()
        On Error Resume Next
        qinfo_Renamed = New query_info  ' should have been created before but set null i think when a proc is called
        qinfo_Renamed.ReadOnly_Renamed = True
        qinfo_Renamed.sql = ""
        pivot_display = True
        Call set_info()
        Call set_buttons()
        Call set_checked()
        dbadata_elap = "0.00"
        Me.menpiv.Enabled = False
        Me.menfilt.Enabled = False
        menlinkb.Enabled = False
        menudr.Enabled = False
        mencalc.Enabled = False
        Call butt_setenabled(ts, "link", False)
        Call butt_setenabled(ts, "pivot", False)
    End Sub

    ''' <summary>
    ''' For each key name from 1 to ind_num, finds the grid column with the same title, ignoring
    ''' case, and stores it in key_column(i); the GoTo skips the error message. The first missing
    ''' key shows a message and returns False, so later keys are not checked, though earlier ones
    ''' stay assigned. With ind_num zero it returns True.
    ''' </summary>
    Private Function check_pk_cols() As Boolean
        Dim i As Short, myCol As Column
        For i = 1 To ind_num
            For Each myCol In xgData.Columns
                If StrComp(ind_name(i), myCol.Title, CompareMethod.Text) = 0 Then
                    key_column(i) = myCol
                    GoTo renamed1
                End If
            Next
            MsgBox("Could not find key column """ & ind_name(i) & """ in your table or query-results. Please specify the unique columns for your table.")
            Return False
renamed1:
        Next
        Return True
    End Function

    Private Sub set_pk_cols()
    End Sub

    ''' <summary>
    ''' In edit mode the key columns are fixed and shaded light blue; otherwise they are unfixed and
    ''' their colour is reset. Unassigned entries are skipped.
    ''' </summary>
    Private Sub set_pk_cols_xg()
        Dim i As Short

        For i = 1 To ind_num
            If key_column(i) IsNot Nothing Then
                key_column(i).Fixed = upd_mode
                If upd_mode Then
                    key_column(i).BackColor = Color.LightBlue
                Else
                    key_column(i).ResetBackColor()
                End If
            End If
        Next
        ' When leaving edit mode, any cell edit still in progress is ended.
        If upd_mode = False Then
            If xgData.CurrentCell Is Nothing Then Exit Sub
            If xgData.CurrentCell.IsBeingEdited Then xgData.CurrentCell.LeaveEdit(True)
        End If
    End Sub

    ''' <summary>
    ''' qinfo_Renamed follows the grid's Tag. Any other Tag clears it, which makes set_info exit
    ''' early and set_buttons treat the result as not editable.
    ''' </summary>
    Public Sub set_qinfo()
        If (TypeOf xgData.Tag Is aqtsqlgridinfo) Then
            Dim info As aqtsqlgridinfo = CType(xgData.Tag, aqtsqlgridinfo)
            qinfo_Renamed = info.grid_queryinfo
        Else
            qinfo_Renamed = Nothing
        End If
    End Sub

    Private Sub set_style()
        Dim style_name As String
        On Error Resume Next
        If is_modified_row() Then
            style_name = "upd"
        Else
            style_name = "Normal"
        End If
    End Sub

    ''' <summary>
    ''' A Nothing or empty collection leaves the current state unchanged. ReDim with cnt gives
    ''' indices 0 through cnt, so three columns give four initialized entries. querycols keeps the
    ''' passed collection, and the hidden-column collection is reset.
    ''' </summary>
    Sub setcols(ByVal qcols As Collection)
        On Error GoTo err_renamed
        Dim i As Short
        If qcols Is Nothing Then Exit Sub
        Dim cnt As Integer = qcols.Count
        If cnt = 0 Then Exit Sub
        ReDim hidden_col_nums(cnt)
        ReDim collist_array(cnt)
        init_array_int(hidden_col_nums)
        For i = 0 To UBound(collist_array)
            init_collist_array(collist_array(i))
        Next


        hidden_cols = New Collection
        dbadata_colnum = cnt
        querycols = qcols

        Exit Sub
err_renamed:
        err_msg_simple("dbadata.setcols", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Same setup as setcols, but the columns come from the query object and the count is held as a
    ''' Short.
    ''' </summary>
    Private Sub setcolsQ(ByVal q As aqtdbinterface.aqtquery)
        On Error GoTo err_renamed
        Dim i, cnt As Short
        cnt = q.Columns.Count
        If cnt = 0 Then Exit Sub
        ReDim hidden_col_nums(cnt)
        ReDim collist_array(cnt)
        init_array_int(hidden_col_nums)
        querycols = q.Columns
        For i = 0 To UBound(collist_array)
            init_collist_array(collist_array(i))
        Next


        hidden_cols = New Collection
        dbadata_colnum = cnt
        Exit Sub
err_renamed:
        err_msg_simple("dbadata.setcols", Err.Description, "")
    End Sub


    ''' <summary>
    ''' Needs a connection object. The start item is enabled only outside a transaction, and commit
    ''' and rollback only inside one.
    ''' </summary>
    Private Sub setmode()
        Dim ta As Boolean
        If db Is Nothing Then Exit Sub
        If db.dbobj Is Nothing Then Exit Sub
        ta = db.dbobj.InTransaction
        Me.mentrans.Enabled = Not ta
        Me.mentransc.Enabled = ta
        Me.mentransr.Enabled = ta
        ' With no transaction the status item follows edit mode; otherwise the status item is
        ' shown.
        If Not ta Then mentranst.Visible = upd_mode Else mentranst.Visible = True
        ' The status-bar transaction indicator is shown only while a transaction is open.
        stattran.Visible = ta
    End Sub

    ''' <summary>
    ''' Replaces the data row template with one whose row selector shows row numbers.
    ''' </summary>
    Private Sub GridNumbers()
        Dim myDataRowTemplate As New DataRow(New NumberedRowSelector())
        xgData.DataRowTemplate = myDataRowTemplate
    End Sub

End Class
