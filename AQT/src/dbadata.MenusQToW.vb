' Menu and context-menu handlers for the data grid window. They open the filter dialog seeded with
' the current cell, refresh and search, remove unsaved new rows, save and reload grid results, and
' select on the main grid (xgData) or the related grid (xgRel). They also open the SQL editor, run
' begin, commit and rollback, send a cell value to an external viewer, react to grouping, and
' delete rows. A DataRow whose Tag reads "*" is a new row not yet written to the database, and
' several handlers test for that. build_sendto must run before the send-to items are clicked,
' because s_Click reads back the slot index that build_sendto stores in each item's Tag.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Xceed.Grid
Imports Xceed.Grid.Reporting


Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
	Public WithEvents mensql As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mencopy As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' Besides its own menu item, this handler is called directly by menrempend2_Click, which
	''' passes this item as the sender.
	''' </summary>
	Public WithEvents menrempend As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Opens the filter/query window for the current table. If a data cell is current, its value is
    ''' converted and formatted as a literal for this connection and set as a condition on that
    ''' column. Any error ends the method with a "data_filt" message.
    ''' </summary>
    Private Sub menquery_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menquery.Click
        Dim fv As String
        Dim t As Short
        Dim prec As Integer
        Dim coli As aqtdbinterface.aqtcolinfo
        Dim pos As Short
        Dim col As Xceed.Grid.Column = Nothing
        Dim dr As Xceed.Grid.DataRow
        On Error GoTo dofilt_err
        If Not check_dbs_active Then
            Exit Sub
        End If
        ' sql_where is only filled by splitup_sql, so the split must happen before it is read
        ' below.
        If Not sql_done_split Then
            splitup_sql()
        End If
        ' osqlfilter keeps sql_where from the position findnb returns; with no WHERE text it is
        ' the empty string.
        If Len(sql_where) > 0 Then
            pos = findnb(sql_where, 6, 1, False)
            osqlfilter = Mid(sql_where, pos)
        Else
            osqlfilter = ""
        End If
        ' col and dr are only set when the current row is a DataRow, so the later col.Tag access
        ' is reached only through the dr check. TypeOf on Nothing is False, so the
        ' non-short-circuit And does not fail on an empty grid.
        If Not xgData.CurrentRow Is Nothing And TypeOf xgData.CurrentRow Is Xceed.Grid.DataRow Then
            rowno = xgData.DataRows.IndexOf(xgData.CurrentRow)
            col = xgData.CurrentColumn
            dr = xgData.CurrentRow
        Else
            rowno = 0
            dr = Nothing
        End If
        ' The column's displayable index, not its position in Columns, is what is handed to the
        ' query window as its rowno.
        If Not xgData.CurrentColumn Is Nothing Then
            datacolno = xgData.CurrentColumn.DisplayableIndex
        Else
            datacolno = 0
        End If
        ' All of the query window's fields are assigned before setvars is called, so setvars works
        ' with this window's connection, table and column.
        frmquery.ckbCloseWindow.Enabled = True
        showing_filter_window = True
        frmquery.db = db
        frmquery.detach_window()
        frmquery.Tname = qinfo_Renamed.tab1_quoted
        frmquery.rowno = datacolno
        frmquery.comefrom = ""
        frmquery.f = Me
        frmquery.setvars()
        fv = ""
        If Not dr Is Nothing Then
            If TypeOf col.Tag Is aqtdbinterface.aqtcolinfo Then
                coli = CType(col.Tag, aqtdbinterface.aqtcolinfo)
                t = coli.coltype
                prec = coli.colprec
                If TypeOf xgData.CurrentRow Is Xceed.Grid.DataRow Then
                    ' The cell text is right-trimmed and then passed through do_disp_nondisp and
                    ' format_literal, using the column's type and precision, before it becomes the
                    ' condition value.
                    fv = RTrim(CType(xgData.CurrentCell.Value, String))
                    fv = do_disp_nondisp(fv, t, prec, db)
                    fv = format_literal(db, fv, t, 0, False, False, False, "", False)
                    frmquery.set_condition(coli.colname, fv)
                End If
            End If
        End If
        frmquery.Show()
        ' Focus goes to cell index 3 of the first row of the query grid; if that grid has no rows,
        ' the error is reported through dofilt_err.
        frmquery.xg.CurrentCell = frmquery.xg.DataRows(0).Cells(3)
        Exit Sub 'otherwise fall through to the label
dofilt_err:
        err_msg_simple("data_filt", Err.Description, "")
    End Sub
    Private Sub menref0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menref0.Click
        ' Both refresh items call refresh_data with the same flags and differ only in the first
        ' argument, 0 here and 1 in menref1.
        refresh_data(0, False, True)
    End Sub
    Private Sub menref1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menref1.Click
        refresh_data(1, False, True)
    End Sub
    ''' <summary>
    ''' Repeats the last text search from the cell after the current one. It does nothing when the
    ''' grid is empty, the current row is not a data row, or no search string has been entered yet.
    ''' </summary>
    Private Sub menrefindtext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrefindtext.Click
        Dim row As Integer
        Dim col As Short
        If xgData.Columns.Count = 0 Or xgData.DataRows.Count = 0 Then
            Exit Sub
        End If
        If Not TypeOf xgData.CurrentRow Is Xceed.Grid.DataRow Then
            Exit Sub
        End If
        If Len(datasearch_string) = 0 Then
            Exit Sub
        End If
        ' The row index is taken from the sorted row list, so the search follows the order the
        ' user sees rather than the load order.
        row = xgData.GetSortedDataRows(True).IndexOf(xgData.CurrentRow)
        col = xgData.CurrentColumn.DisplayableIndex
        ' When the current row or column is not found, for example row = -1, both are reset to 0,
        ' so findit starts at row 0, column 1.
        If row < 0 Or col < 0 Then
            row = 0
            col = 0
        End If
        'don't need datacol as not filtering
        xgData.CurrentCell.ResetBackColor()
        findit(row, col + 1, False, False)
        xgData.CurrentRow.BringIntoView()
    End Sub
    ''' <summary>
    ''' Drops every new row that was never written to the database, recognised by its "*" tag.
    ''' </summary>
    Private Sub menrempend_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrempend.Click
        Dim I As Integer
        ' The loop runs from the last index down, so removing a row does not shift the indices
        ' still to be visited.
        For I = xgData.DataRows.Count - 1 To 0 Step -1
            If get_obj_value(xgData.DataRows(I).Tag) = "*" Then
                xgData.DataRows.Remove(xgData.DataRows(I))
            End If
        Next
        ' The pending-changes flag is cleared unconditionally, and set_buttons then updates the
        ' toolbar to match.
        has_pending_changes = False
        set_buttons()
    End Sub
    Private Sub menrempend2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrempend2.Click
        menrempend_Click(menrempend, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Loads a saved .grd result into this window. The grid's font is captured before grid_read and
    ''' re-applied afterwards, so the window keeps its current font. The query information is
    ''' re-derived from the loaded SQL only when a connection exists.
    ''' </summary>
    Private Sub menretrieve_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menretrieve.Click
        Dim fn As String
        Dim ofont As Font
        On Error GoTo retr_err
        fn = get_open_file_name(opt.querydir.value & "\aqt.grd", "AQT Results (*.grd)|*.grd|All Files (*.*)|*.*", 1, "Open Saved Result", Nothing, "")
        If fn = "" Then
            Exit Sub
        End If
        ofont = xgData.Font 'save to keep it
        grid_read(Me, fn, False)
        set_font_xg(xgData, ofont)
        set_info()
        If db Is Nothing Then
        Else
            splitsql_queryinfo(db, qinfo_Renamed.sql, qinfo_Renamed, False, False)
        End If
        Exit Sub
' Any error while loading ends the method with a message.
retr_err:
        err_msg_simple("retrieve", Err.Description, "")
    End Sub
    Private Sub menrh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrh.Click
        Cursor.Current = Cursors.WaitCursor
        ' The current grid_varh value is applied first and only then inverted, so the flag records
        ' the mode the next click will switch to; set_checked then updates the menu tick.
        grid_set_rowheights_xg(xgData, grid_varh, opt.minheight(db), opt.maxheight(db))
        Cursor.Current = Cursors.Default
        grid_varh = Not grid_varh
        set_checked()
    End Sub
    Private Sub menrownumbers_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrownumbers.Click
        xgData.RowSelectorPane.Visible = Not xgData.RowSelectorPane.Visible
        set_checked()
    End Sub
	''' <summary>
	''' Saves the grid to a file chosen by the user. The suggested name is "aqt" followed by
	''' "-yymmdd" and "-hhnnss" from the current date and time, with a .grd extension, in the query
	''' directory. The layout is written first to a "_layout.txt" file derived from the chosen name,
	''' and that layout file is then passed to grid_write.
	''' </summary>
	Private Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
        Dim fn As String
        Dim lyf As String
        On Error GoTo save_err
        fn = get_save_file_name(AQT.opt.querydir.value & "\aqt" & VB6Format(Today, "-yymmdd") & VB6Format(TimeOfDay, "-hhnnss") & ".grd", "All Files (*.*)|*.*|AQT Results (*.grd)|*.grd", 2, "", "", True)
        If fn <> "" Then
            lyf = file_name(fn) & "_layout.txt"
            save_layout(lyf)
            ' The save-as entry is added to the history only when this result came from a saved
            ' SQL entry.
            If sqlsave_entry <> "" Then
                history_write_savedas(sqlsave_entry, fn)
            End If
            grid_write(db, qinfo_Renamed.tab1_quoted, xgData, fn, lyf)
        End If
        Exit Sub
' Save errors are reported with a message.
save_err:
        err_msg_simple("save", Err.Description, "")
    End Sub
    Private Sub menselall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menselall.Click
        ' The shared select commands act on the related grid and its selection object when that
        ' grid has focus, and otherwise on the main grid.
        If xgRel.Focused Then
            SelectAll(xgRel, gridselRel)
            Exit Sub
        End If
        SelectAll(xgData, gridsel)
        Exit Sub
    End Sub
    Private Sub menselc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menselc.Click
        If xgRel.Focused Then
            SelectCol(xgRel, gridselRel)
            Exit Sub
        End If
        SelectCol(xgData, gridsel)
        Exit Sub
    End Sub
    Private Sub menselcol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menselcol.Click
        ' This item, the _mensel_ items and menselrow always act on the main grid, whatever has
        ' focus.
        SelectCol(xgData, gridsel)
        Exit Sub
    End Sub
    Private Sub menselr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menselr.Click
        If xgRel.Focused Then
            SelectRow(xgRel, gridselRel)
            Exit Sub
        End If
        SelectRow(xgData, gridsel)
        Exit Sub
    End Sub
    Private Sub _mensel_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mensel_0.Click
        SelectAll(xgData, gridsel)
        Exit Sub
    End Sub
    Private Sub _mensel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mensel_1.Click
        SelectCol(xgData, gridsel)
    End Sub
    Private Sub _mensel_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _mensel_2.Click
        SelectRow(xgData, gridsel)
	End Sub

	''' <summary>
	''' The conXgRel items form the related grid's own context menu and always act on xgRel and
	''' gridselRel.
	''' </summary>
	Private Sub conXgRelAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conXgRelAll.Click
		SelectAll(xgRel, gridselRel)
	End Sub

	Private Sub conXgRelCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conXgRelCol.Click
		SelectCol(xgRel, gridselRel)
	End Sub

	Private Sub conXgRelRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conXgRelRow.Click
		SelectRow(xgRel, gridselRel)
	End Sub

	Private Sub conXgRelCell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conXgRelCell.Click
		' Copies from the related grid through the shared copy routine, using gridselRel as the
		' selection.
		do_copy_new_xg(xgRel, ToolStripStatusLabel1, My.Forms.dbamdi, False, gridselRel, False, False, False, False)
	End Sub

	Private Sub menselrow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menselrow.Click
		SelectRow(xgData, gridsel)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Undoes a find filter: every cell's highlight colour is reset and every row is made visible
    ''' again. Errors from set_find_buttons are ignored because of the Resume Next just before it.
    ''' </summary>
    Private Sub menshowall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim ocell As Xceed.Grid.Cell
        Dim orow As Xceed.Grid.DataRow
        'show all rows that are hidden
        For Each orow In xgData.DataRows
            For Each ocell In orow.Cells
                ocell.ResetBackColor()
            Next
            orow.Visible = True
        Next
        hasfilter = False
        ToolStripStatusLabel1.Text = ""
        On Error Resume Next
        set_find_buttons()
    End Sub
	''' <summary>
	''' Shows this result's SQL in an editor window. One editor form is cached per data window and
	''' replaced only after it has been disposed.
	''' </summary>
	Private Sub mensql_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensql.Click
		Dim s As dbasql
		On Error GoTo dsql_err
		If dbadata_dbasql Is Nothing Then
			s = My.Forms.dbamdi.getsqlform(False, True)
			dbadata_dbasql = s
		Else
			If dbadata_dbasql.IsDisposed Then
				dbadata_dbasql = My.Forms.dbamdi.getsqlform(False, True)
			End If
			s = dbadata_dbasql
		End If
		' The back-link to this window is set before check_file_save; when that check returns
		' True, the editor is left unshown and setvars is not called.
		s.dbasql_dbadata = Me
		'CheckFileSave is used to save the file if the view window status has
		'changed (and wanted) - standard check file save fn
		If s.check_file_save Then
			'not showing datasql
			Exit Sub
		End If
		s.setvars(qinfo_Renamed.sql, db, qinfo_Renamed.tab1_quoted, "", "", queryname, querytime, False, True, True, 0, False, True)
		s.ed_goto_end()
		s.Show()
		s.Activate()
		Exit Sub
dsql_err:
		err_msg_simple("mensql", Err.Description, "")
	End Sub
    Private Sub mentbcust_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentbcust.Click
        ' The toolbar is rebuilt only when the customise dialog reports a change.
        If show_toolbar_customise(toollist, showcaption, default_toollist, toolbar_id, 1) Then
            show_toolbar()
        End If
    End Sub
    Private Sub mentiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        My.Forms.dbawin.f = Me
        My.Forms.dbawin.Mode = "tile"
        ' Opens the window-arrangement dialog modally in "tile" mode, with this form as its
        ' target.
        My.Forms.dbawin.ShowDialog()
    End Sub
    Private Sub mentot_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentot.Click
        MsgBox("show totals")
    End Sub
	Private Sub mentotals_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentotals.Click
		' The new state passed to show_totals is the opposite of the menu's current tick.
		show_totals(Not mentotals.Checked, True)
	End Sub
	''' <summary>
	''' Starts a transaction on this connection. The db_* calls return an empty string on success;
	''' any other result shows errmsg and leaves the mode unchanged.
	''' </summary>
	Private Sub mentrans_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentrans.Click
		On Error GoTo mtc_err
		If Len(db_trans(db, True, True)) > 0 Then
			MsgBox(errmsg)
			Exit Sub
		End If
		setmode()
		MsgBox("System put into Transaction mode." & Chr(13) & "Changes will not be committed until Commit or Rollback is selected.")
		Exit Sub
mtc_err:
		err_msg_simple("BeginTran", Err.Description, "")
	End Sub
	Private Sub mentransc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentransc.Click
		If Not check_dbs_active Then
			Exit Sub
        End If
        ' Each step stops at the first non-empty result, so setmode runs only when every step has
        ' succeeded.
        If Len(db_commit(db, True, True)) > 0 Then
            MsgBox(errmsg)
            Exit Sub
		End If
		' A second db_trans call, with False, follows the commit only when the autocommit option
		' is set for this connection.
		If opt.autocommit(db) Then
			If Len(db_trans(db, False, True)) > 0 Then
				MsgBox(errmsg)
				Exit Sub
			End If
		End If
		setmode()
	End Sub
	''' <summary>
	''' Rolls back with the same step order as commit. It also warns when rows were updated in
	''' update mode, because the grid still shows the rolled-back values until the data is
	''' refreshed.
	''' </summary>
	Private Sub mentransr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentransr.Click
		If Not check_dbs_active Then
			Exit Sub
		End If
		If Len(db_rollback(db, True, True)) > 0 Then
			MsgBox(errmsg)
			Exit Sub
		End If
		If opt.autocommit(db) Then
			If Len(db_trans(db, False, True)) > 0 Then
				MsgBox(errmsg)
				Exit Sub
			End If
		End If
        If upd_mode And db.dbobj.NumRowsUpdated > 0 Then
            MsgBox("Note: you will need to Refresh the data (F5) to restore the data in the grid")
        End If
        setmode()
    End Sub
    Private Sub menudr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menudr.Click
        show_udr(qinfo_Renamed.tab1)
    End Sub
    Private Sub menufc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menufc.Click
        Dim col As Xceed.Grid.Column
        For Each col In xgData.Columns
            ' Unfreezes every column, so none stays pinned on horizontal scroll.
            col.Fixed = False
        Next
    End Sub
    Private Sub menvaddat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menvaddat.Click
        dbasendto.ShowDialog()
        ' The send-to menu is rebuilt after the dialog closes, so any edited entries appear
        ' straight away.
        build_sendto()
    End Sub
    Private Sub menval_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menval.Click
        ' Shows the full value of the current cell in a detail box tied to the grid.
        msg_box(CType(xgData.CurrentCell.Value, String), Me, "Detail of Data Value", True, True, False, True, xgData, False, Nothing, False, 0, False, False, "", False)
    End Sub
    Private Sub menwin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub picdiv_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs)
        Exit Sub
    End Sub
	''' <summary>
	''' Shared by the ten send-to items. Each item's Tag holds its slot number as text, set by
	''' build_sendto. A failed conversion, or any other exception here, is swallowed silently.
	''' </summary>
	Private Sub s_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _s_1.Click, _s_2.Click, _s_3.Click, _s_4.Click, _s_5.Click, _s_6.Click, _s_7.Click, _s_8.Click, _s_9.Click, _s_10.Click
		Try
			sclick(CType(CType(eventSender, ToolStripMenuItem).Tag, Short))
		Catch ex As Exception
		End Try
	End Sub
    ''' <summary>
    ''' Writes the current cell's value, or the file it refers to, to a file with the slot's
    ''' extension and opens it. Slot 0 and a missing current cell are ignored. An empty type is
    ''' defaulted to "txt" and stored back into the sendto entry.
    ''' </summary>
    Private Sub sclick(ByVal ind As Integer)
        Dim val As String
        Dim buf As Xceed.Grid.Cell
        Dim achar As Short
        Dim newfile As String
        Dim curfile As String
        Dim ret As Short
        Dim prog As String
        Try

            If ind = 0 Then Exit Sub
            buf = xgData.CurrentCell
            If buf Is Nothing Then Exit Sub

            If sendto(ind).fType = "" Then sendto(ind).fType = "txt"
            'write value to file
            If IsNothing(buf.Value) Then
                val = buf.NullText
            Else
                val = buf.Value.ToString()
            End If
            ' When get_aqtfile returns a path, that file is copied instead of writing the value
            ' itself.
            curfile = get_aqtfile(val)
            If curfile <> "" Then
                achar = InStrRev(curfile, ".")
                ' The extension is replaced only when the last dot follows the last backslash. For
                ' "C:\d.v\x" the dot is at 5 and the backslash at 7, so ".txt" is appended
                ' instead; a name with no dot gives 0 and is also appended to.
                If achar > InStrRev(curfile, "\") Then
                    newfile = strLeft(curfile, achar) & sendto(ind).fType
                Else
                    newfile = curfile & "." & sendto(ind).fType
                End If
                ' Any earlier copy with the target name is removed before copying; a file that
                ' already has the type's extension is opened as it is.
                If StrComp(newfile, curfile, CompareMethod.Text) = 0 Then
                    newfile = curfile
                Else
                    DeleteFile(newfile)
                    CopyFile(curfile, newfile, False)
                End If
            Else
                ' Plain values are written to a fixed name in the temporary folder, so each send
                ' overwrites the previous one; a save_to_file result of 2 is treated as failure.
                newfile = wintempdir & "aqt." & sendto(ind).fType
                ret = save_to_file(newfile, val, False, False, False)
                If ret = 2 Then
                    MsgBox("Saved failed")
                    Exit Sub
                End If
            End If
            prog = sendto(ind).prog
            ' With no program configured, the file opens through the shell's default handler for
            ' its extension. Otherwise the program is started with the quoted path, but only after
            ' fileexists confirms it is there.
            If prog = "" Then
                'open with default progam (based on file name)
                ShellExecute(Me.Handle.ToInt32, "open", newfile, "1", Nothing, 1)
            Else
                If fileexists(prog, True) Then
                    Shell(prog & " """ & newfile & """", AppWinStyle.NormalFocus)
                Else
                    MsgBox("File viewer program """ & prog & """ does not exist")
                End If
            End If
        Catch ex As Exception
            err_msg_simple("dbadata.s_click", ex.Message, "")
        End Try
    End Sub
	''' <summary>
	''' Maps sendto slots 1 to 10 onto the menu items s(1) to s(10). A slot with a description
	''' becomes a visible item whose Tag is its index as text, for example "3", which s_Click reads
	''' back. A slot without one is hidden.
	''' </summary>
	Public Sub build_sendto()
		Dim I As Short
		For I = 1 To 10
			If Len(sendto(I).descr) > 0 Then
				'make menu item visible
				s(I).Text = sendto(I).descr
				s(I).Tag = CStr(Val(CStr(I)))
				s(I).Visible = True
				s(I).Checked = sendto(I).default_Renamed
			Else
				s(I).Visible = False
			End If
		Next
    End Sub
    Private Sub sgrel_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub
	''' <summary>
	''' In update mode, after an edit to a row that already exists in the database, clears the
	''' status text and enables the copy item. New "*" rows are skipped, and a missing current row
	''' goes to the error label.
	''' </summary>
	Private Sub unused_AfterCellEdit()
		On Error GoTo aftercell_err
		If Not upd_mode Then
			Exit Sub
		End If
		If get_obj_value(xgData.CurrentRow.Tag) = "*" Then
			'not yet committed to db
			Exit Sub
		End If
		If is_modified_row() Then
		Else
		End If
		ToolStripStatusLabel1.Text = ""
		mencopy.Enabled = True
		Exit Sub
aftercell_err:
		err_msg_simple("after_edit", Err.Description, "")
	End Sub
    Private Sub dataRowTemplate1_EditCanceled(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataRowTemplate1.EditCanceled
        ' Display the Update was cancelled
        ToolStripStatusLabel1.Text = "Row update cancelled"

        If TypeOf sender Is Xceed.Grid.DataRow Then
            ' The cast row is not used further; only the status text changes on cancel.
            Dim dr As Xceed.Grid.DataRow = sender
        End If
    End Sub
    Private Sub dataRowTemplate1_EditEnded(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataRowTemplate1.EditEnded
        Try
            ' Disabled inside a Try so that any failure here cannot interrupt the end of an edit.
            meneby.Enabled = False
        Catch ex As Exception
        End Try
    End Sub
    Private Sub xgData_GroupAdded(sender As Object, e As Xceed.Grid.GroupAddedEventArgs) Handles xgData.GroupAdded
        Try
            ' A custom group title is applied by treating the group's first header row as a
            ' GroupManagerRow; if that cast fails, the exception is swallowed and the default
            ' title stays.
            If group_header_text <> "" Then
                Dim gmr As GroupManagerRow = CType(e.Group.HeaderRows(0), GroupManagerRow)
                gmr.TitleFormat = group_header_text
            End If
        Catch ex As Exception
        End Try


    End Sub
    ''' <summary>
    ''' Ignored while the form is loading. Otherwise the cell selection is cleared, because grouping
    ''' rearranges the rows it refers to, the expand buttons are refreshed, and group calculations
    ''' are applied only when at least one group exists.
    ''' </summary>
    Private Sub xgData_GroupingUpdated(sender As Object, e As EventArgs) Handles xgData.GroupingUpdated
        If loading_form Then
            Exit Sub
        End If
        Try
            If Not gridsel Is Nothing Then
                gridsel.ResetSelection()
            End If
            show_expand_buttons()
            If xgData.Groups.Count > 0 Then
                ApplyGroupCalc()
            Else
            End If
        Catch ex As Exception
        End Try
    End Sub
	''' <summary>
	''' For a row already in the database, clears the row Tag and copies each cell's current value
	''' into its Tag, only where a Tag already exists, so that value becomes the baseline for later
	''' change checks.
	''' </summary>
	Private Sub unused_xgdata_AfterUpdate(ByVal dr As Xceed.Grid.DataRow)
		On Error GoTo la_err
		Dim bcell As Xceed.Grid.Cell
		If get_obj_value(dr.Tag) = "*" Then
			'this is new record, so keep on spreadsheet and do not update db
			Exit Sub
		End If
		dr.Tag = ""
		For Each bcell In dr.Cells
			If Not bcell.Tag Is Nothing Then
				bcell.Tag = bcell.Value
			End If
		Next
		Exit Sub
la_err:
		err_msg_simple("after_update", Err.Description, "")
	End Sub
    ''' <summary>
    ''' Returns True when the row has been removed from the grid. Rows from an external file and new
    ''' "*" rows are removed locally without SQL. A do_not_delete setting, a null row or a non-data
    ''' row returns False.
    ''' </summary>
    Private Function xgdata_BeforeDelete(ByVal r As Xceed.Grid.Row) As Boolean
        Dim oexps As String
        Dim act As String
        Dim dr As Xceed.Grid.DataRow
        On Error GoTo bd_err
        xgdata_BeforeDelete = False
        If r Is Nothing Then
            Exit Function
        End If
        If Not TypeOf r Is Xceed.Grid.DataRow Then
            Exit Function
        End If
        dr = CType(r, Xceed.Grid.DataRow)
        If is_external_file Then
            xgData.DataRows.Remove(dr)
            Return True
        End If
        oexps = ""
        If do_not_delete Then
            Exit Function
        End If
        If get_obj_value(dr.Tag) = "*" Then
            xgData.DataRows.Remove(dr)
            Return True
        End If
        ' The row Tag is replaced with the WHERE text from gen_where before the delete statement
        ' is built from the row.
        dr.Tag = gen_where(dr)
        update_sql = gen_changes_xg(dr, "delete", oexps)
        act = "delete"
        ' A result of 0 from apply_changes, which may prompt depending on the edit_prompt_delete
        ' option, means success, and only then is the row removed from the grid.
        If apply_changes(update_sql, act, opt.edit_prompt_delete.value, True, oexps, False) = 0 Then
            xgData.DataRows.Remove(dr)
            Return True
        End If
        Return False
bd_err:
        err_msg_simple("before_delete", Err.Description, "")
        ' Returns the value already held in the function name, which is False after the assignment
        ' at the start unless it was changed afterwards.
        Return xgdata_BeforeDelete
    End Function
End Class
