' Fills the form's Xceed data grid from the open query `aqtq`, one fetched row at a time, and
' handles the related-table tools. `get_data` adds any grid columns the result needs and fetches
' up to `maxrows` rows. It converts each value by the column's type code and reports progress
' every 1000 rows, then sets the status text, styling and column widths. It finishes by calling
' `grid_after_load`, which re-wires column events and can apply a saved layout. `setup_grid_cols`
' rebuilds the column definitions for a new result. The relation handlers use a dialog or combo
' box to pick a join and open its rows in a linked data window.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports aqtdbinterface
Imports System.Windows.Forms
Imports Xceed.Grid
Partial Friend Class dbadata
	Inherits System.Windows.Forms.Form
	
	Public WithEvents q As System.Windows.Forms.ToolStripSeparator
	
	
	''' <summary>
	''' Returns the status text it also writes to the status bar. `row` counts grid rows, including
	''' rows already present in append mode and any blank separator row. `numrows` counts only the
	''' rows fetched by this call, so the `maxrows` limit applies per call.
	''' </summary>
	Private Function get_data(ByVal append_mode As Boolean, ByVal maxrows As Integer, ByVal sb2 As ToolStripStatusLabel) As String
		Dim ts As System.TimeSpan
		Dim t As System.TimeSpan
		Dim tm1 As System.TimeSpan
		Dim col As Short
		Dim row, rownbr, rownbr2, numrows As Integer
		Dim status As Short
		Dim msg As String
		Dim fetchrtn As String
		Dim ci As aqtcolinfo
		Dim sqlerrmsg, errsource As String
		Dim numcols As Integer
		Dim grid_write_time, fetch_time, write_time, display_time, total_time, doevents_time As Single
		Dim auditrow As String
		Dim firstfetch As Boolean
		Dim abort_check As Boolean
		Dim trim_spaces As Boolean
		Dim num_rows, first_row As Integer
		Dim nulltext As String
		Dim qtime As String
		Dim cols() As String
		Dim gridColumnTypeInfo() As String 'if string do not convert to countries user options for language and formatting
		Dim sqlcanceled As Boolean
		Dim col2 As Xceed.Grid.Column
		Dim row2 As Xceed.Grid.DataRow

		' Every error path jumps to `NormalExit`, so the grid is shown again, `fetching_data` is
		' cleared and the cursor is restored even after a failure.
		On Error GoTo err_renamed
		
		nulltext = opt.null_display(db)
		sqlerrmsg = ""
		errsource = "dbadata.get_data"
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
		
		get_data = ""
		If dbug Then tm1 = Now.TimeOfDay
		If dbug Then mod_trace(errsource & "Start")

		more_rows = False
		' Fetch count before this call; zero means this is the first batch, which selects the
		' wording of the result title.
		first_row = aqtq.GetNumFetches()
		auditrow = ""
		total_time = 0
		grid_write_time = 0
		fetch_time = 0
		display_time = 0
		doevents_time = 0
		write_time = 0
		firstfetch = False
		' `Activate` can fail while the form is not ready, and that failure must not abort the
		' fetch.
		On Error Resume Next
		Me.Activate()
		On Error GoTo err_renamed
		doresize()
		
		If sb2 IsNot Nothing Then lblmsg.Text = sb2.Text
		Me.ToolStripStatusLabel1.Text = lblmsg.Text
		Me.xgData.Visible = False
		xgData.BorderStyle = System.Windows.Forms.BorderStyle.None
		fetching_data = True

		If append_mode Then
			'If we are trying appending, then start on the next row.
			rownbr2 = 0
		Else
			xgData.DataRows.Clear()
		End If
		
		' Lets pending UI work run before the loop; `abort` is cleared afterwards, so an earlier
		' abort request does not stop this fetch.
		System.Windows.Forms.Application.DoEvents()
		abort = False
		
		numcols = aqtq.Columns.Count()
		num_rows = numcols
		' A column count of -1 skips all fetching and goes straight to the finishing steps with an
		' empty title.
		If num_rows = -1 Then
		Else
			
			row = 0

			If numcols = 0 Then
				'If no columns, we can't read any data
				GoTo NormalExit
			End If
			
			
			' Sized `numcols` + 1 so the fetch buffer can be indexed from 1 to `numcols`, matching
			' the query's column numbering.
			ReDim cols(numcols)
			'If more columns are returned than in grid,
			'add columns to the grid
			If numcols > xgData.Columns.Count Then

				' Only the missing columns are added. For example, a grid with 3 columns and a
				' 5-column result gets Column4 and Column5, tagged 4 and 5.
				For col = xgData.Columns.Count + 1 To numcols
					col2 = New Xceed.Grid.Column("Column" & col, GetType(String))
					xgData.Columns.Add(col2)
					With col2
						.Tag = col
						.WordWrap = True
					End With
					AddHandler col2.SortDirectionChanged, AddressOf ResetSelection
					AddHandler col2.VisibleIndexChanged, AddressOf ColVisibleIndexChanged
				Next col
			End If

			If append_mode Then
				row = xgData.DataRows.Count
				If opt.mult_blank.value Then
					'Insert a blank row (if there are rows)
					If xgData.DataRows.Count > 0 Then
						row2 = xgData.DataRows.AddNew
						For col = 1 To numcols
							row2.Cells(col - 1).Value = ""
						Next col
						row2.EndEdit()
						row2 = Nothing
					End If
					' `row` is incremented even when no blank row was inserted because the grid
					' was empty, so the first appended row then starts at 2.
					row = row + 1 'Increment for the blank row inserted above (or for the only row inserted in grid)
				End If
			End If

			ReDim gridColumnTypeInfo(numcols)
			' Fills `gridColumnTypeInfo` (also 1-based) with each grid column's type code; "s"
			' columns keep the raw text.
			grid_coltype_info(xgData, gridColumnTypeInfo)

			' The first audit entry holds the column names, joined with commas.
			If opt.audit_results(db) Then
				For col = 1 To numcols
					ci = aqtq.Columns.Item(col)
					If col = 1 Then
						auditrow = ci.colname
					Else
						auditrow = auditrow & "," & ci.colname
					End If
				Next col
				do_audit_results(db, auditrow)
			End If
			
			
			rownbr = row
			numrows = 0
			
			If dbug Then ts = Now.TimeOfDay
			
			Dim show_collen_warning As Boolean = opt.showlen(db)

			' A status of 0 means a row was read into `cols`; any other value ends the loop.
			status = aqtq.FetchOne(cols, opt.maxcol(db), False, show_collen_warning, False, True, False, trim_spaces, True, "", "", opt.ebcdic.value, False, False)
			
			
			
			Do While status = 0 And numrows < maxrows
				If dbug Then
					fetch_time = fetch_time + Now.TimeOfDay.Subtract(ts).TotalSeconds
					ts = Now.TimeOfDay
					t = ts
				End If
				
				row = row + 1
				numrows = numrows + 1
				
				If opt.audit_results(db) Then auditrow = ""

				Dim row2x As Xceed.Grid.DataRow = xgData.DataRows.AddNew()

				For col = 1 To numcols
					fetchrtn = cols(col)
					If opt.replace_hex00(db) Or opt.replace_nonprintable.value Then fetchrtn = replace_hex00(fetchrtn)
					If trim_spaces Then fetchrtn = RTrim(fetchrtn)
					' The null test uses the raw `cols(col)` rather than the trimmed or replaced
					' `fetchrtn`, so a null cell shows the `nulltext` option and not an empty
					' string.
					If cols(col) Is Nothing Then
						row2x.Cells(col - 1).NullText = nulltext
						row2x.Cells(col - 1).Value = Nothing
					Else
						If gridColumnTypeInfo(col) = "s" Then
							row2x.Cells(col - 1).Value = fetchrtn
						Else
							grid_set_cell_value(row2x.Cells(col - 1), fetchrtn, gridColumnTypeInfo(col))
						End If
					End If

					' Audit lines are written only while `row` is below the audit row limit. In
					' append mode, `row` includes the rows already in the grid.
					If opt.audit_results(db) And row < opt.audit_rows(db) Then
						auditrow = auditrow & fetchrtn & IIf(col < numcols, ",", "")
					End If
				Next col
				row2x.EndEdit()
				row2x = Nothing
				If dbug Then grid_write_time = grid_write_time + Now.TimeOfDay.Subtract(ts).TotalSeconds

				' Every 1000th grid row updates the status labels and calls `DoEvents`, which
				' keeps the window responsive and lets a UI action set `abort`.
				If row Mod 1000 = 0 Then
					If dbug Then ts = Now.TimeOfDay
					fetch_message(ToolStripStatusLabel1, row, False)
					If Not sb2 Is Nothing Then fetch_message(sb2, row, False)
					System.Windows.Forms.Application.DoEvents()
					If dbug Then doevents_time = doevents_time + Now.TimeOfDay.Subtract(ts).TotalSeconds
				End If

				'Only resize grid once if rows added < 100
				'This does the grid better than by columns page by page resizing
				If row = 100 Then
					firstfetch = True
					GridSetColWidth(xgData, opt.maxwidth(db), False, -1, False)
				End If
				
				If abort Then GoTo err2
				
				If abort_check Then
					If Now.TimeOfDay.Subtract(tm1).TotalSeconds > 1 Then
						lblmsg.Text = Me.ToolStripStatusLabel1.Text
					End If
					If Not sqlcanceled Then
						If Now.TimeOfDay.Subtract(tm1).TotalSeconds > 5 Then
							sqlcanceled = True
						End If
					End If
				End If
				
				If opt.audit_results(db) And row < opt.audit_rows(db) Then do_audit_results(db, auditrow)

				' Leaves before calling `FetchOne` again, so no row is taken from the result
				' beyond those shown. The next call can continue from there.
				If numrows = maxrows Then
					'target row limit reached for row mode
					Exit Do
				End If

				If abort Then GoTo err2

				If dbug Then
					display_time = display_time + Now.TimeOfDay.Subtract(t).TotalSeconds
					ts = Now.TimeOfDay
				End If
				status = aqtq.FetchOne(cols, opt.maxcol(db), False, show_collen_warning, False, True, False, trim_spaces, True, "", "", opt.ebcdic.value, False, False)
			Loop 
			
			
			xgData.Visible = True
			
			If dbug Then mod_trace(errsource & " end fetch " & sqlerrmsg)
			
			If Len(sqlerrmsg) > 0 Then
				GoTo err1
			Else
				' Reaching the limit marks `more_rows` true without checking whether another row
				' exists. A result of exactly `maxrows` rows is therefore still flagged.
				If numrows = maxrows Then
					more_rows = True
				End If

				'Set title
				If first_row = 0 Then
					get_data = format_word("row", row - rownbr, False) & " displayed"
					If more_rows And row <> rownbr Then
						get_data = "First " & get_data
					End If
				Else
					If numrows = 0 Then
						get_data = "No more rows retrieved"
					Else
						get_data = "Rows " & first_row + 1 & " to " & aqtq.GetNumFetches() & " retrieved"
					End If
				End If
			End If
			
		End If
		
NormalExit:
		
		xgData.Visible = True
		If Not sb2 Is Nothing Then
			sb2.Text = get_data

		End If
		
		If dbug Then ts = Now.TimeOfDay
		fetching_data = False

		' `rownbr2` adds up the rows fetched across calls; only the non-append branch resets it to
		' 0.
		rownbr2 = rownbr2 + numrows

		' Query info and the column list are refreshed only for a fresh load; an append keeps what
		' the first batch set.
		If Not append_mode Then
			set_qinfo()
			setcolsQ(aqtq)
		End If
		
		qtime = aqtq.GetQueryTime.ToString("F2")
		msg = get_data & " (" & qtime & " secs)"
		Me.ToolStripStatusLabel1.Text = msg
		If Not sb2 Is Nothing Then
			sb2.Text = msg
		End If
		
		diagrec = aqtq.GetDiagInfo()

		startrow = startrow
		
		'Apply default style.
		GridApplyStyle(xgData, "", "AQT1") 'This applies our style to the grid style, which will adhere to themes.
		' The style is applied before the widths are set, so widths are measured with the final
		' styling.
		If Not firstfetch Then
			GridSetColWidth(xgData, opt.maxwidth(db), False, -1, False)
		Else
			GridSetColWidthH(xgData, opt.maxwidth(db))
		End If

		If dbug Then
			write_time = Now.TimeOfDay.Subtract(ts).TotalSeconds
			total_time = Now.TimeOfDay.Subtract(tm1).TotalSeconds
			mod_trace(errsource, "Elapsed=" & total_time.ToString("F2") & " Fetch=" & fetch_time.ToString("F2") & " Display=" & display_time.ToString("F2") & " Grid write=" & grid_write_time.ToString("F2") & " DoEvents=" & doevents_time.ToString("F2") & " Grid Resize=" & write_time)
		End If

		qtime = aqtq.GetQueryTime.ToString("F2")

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		grid_after_load(False)
Exit Function

err1: 
		
		If Len(sqlerrmsg) = 0 Then sqlerrmsg = Err.Description
		get_data = sqlerrmsg
		
		GoTo NormalExit
err_renamed: 
		sqlerrmsg = Err.Description
		err_msg_simple(errsource, Err.Description, "")

		get_data = "Error displaying data: " & sqlerrmsg
		GoTo NormalExit
err2:
		' `abort` is cleared so the next fetch is not cancelled at once; the message counts grid
		' rows, including any rows from earlier batches.
		abort = False
		get_data = "Query aborted after " & row & " rows"
		GoTo NormalExit
	End Function


	''' <summary>
	''' Each handler is removed before it is added. VB ignores removing a handler that is not
	''' attached, so repeated calls, or columns already wired in `get_data`, end up with exactly one
	''' subscription per event.
	''' </summary>
	Private Sub grid_after_load(Optional ByVal apply_layout As Boolean = False)
		Dim col As Xceed.Grid.Column

		'Add handlers to columns which may be dynamically inserted in grid and not appear
		' until grid is used dynamically.
		For Each col In xgData.Columns
			RemoveHandler col.SortDirectionChanged, AddressOf ResetSelection
			RemoveHandler col.VisibleChanged, AddressOf ResetSelection
			RemoveHandler col.VisibleIndexChanged, AddressOf ColVisibleIndexChanged
			RemoveHandler col.FixedChanged, AddressOf FixedChanged
			AddHandler col.SortDirectionChanged, AddressOf ResetSelection
			AddHandler col.VisibleChanged, AddressOf ResetSelection
			AddHandler col.VisibleIndexChanged, AddressOf ColVisibleIndexChanged
			AddHandler col.FixedChanged, AddressOf FixedChanged
		Next

		xgData.RowSelectorPane.Visible = opt.showrownum(db)

		GroupByRow1.Visible = opt.showgby(db)

		'Set checkboxes that are checked in columns list
		set_checked()
		cellhighlights = Nothing
		If opt.numjust(db) Then
			For Each col In xgData.Columns
			Next col
		End If

		'If there is a saved layout, apply it to the grid
		If show_layout Then
			' VB's `And` binds tighter than `Or`, so a layout file is applied when the query
			' option is set with a named query, or the table option is set, or the caller passes
			' `apply_layout`. Neither operator short-circuits.
			If layout_file <> "" And (opt.apply_layout_to_query(db) And queryname <> "" Or opt.apply_layout_to_table(db) Or apply_layout) Then
				menlaya_Click(Nothing, Nothing)
			End If
		End If

	End Sub

	Private Sub grid_before_load(ByVal appendmode As Boolean)
		If Not appendmode Then
		End If
	End Sub

	Private Sub setup_window()
	End Sub

	''' <summary>
	''' Rebuilds the grid's column definitions from the query's current columns. It does nothing
	''' when the result has no columns.
	''' </summary>
	Sub setup_grid_cols()
		On Error GoTo err_renamed

		Dim errsource As String
		Dim ncols As Integer
		Dim col As Short
		Dim ci As aqtdbinterface.aqtcolinfo
		Dim i As Short
		Dim cols(,) As String

		errsource = "setup_grid_cols"
		If dbug Then mod_trace(errsource)
		System.Windows.Forms.Application.DoEvents()

		ncols = aqtq.Columns.Count
		If ncols = 0 Then
			Exit Sub
		End If

		'Set query columns.
		'This may not match the select cols (e.g. * works differently each driver for odbc)
		ReDim cols(ncols, 3)
		For col = 1 To ncols
			ci = aqtq.Columns.Item(col)
			cols(col, 1) = ci.colname
			cols(col, 2) = ci.coltype
			cols(col, 3) = ""
		Next col

		Me.xgData.Visible = False

		RemoveHandler Me.xgData.CurrentCellChanged, AddressOf xgData_CurrentCellChanged

		grid_set_options_xg(db, xgData, True)

		Dim row2 As Xceed.Grid.GroupByRow
		row2 = Nothing
		' Only the first visible group-by row is detached (`Exit For`). It is kept in `row2`, so
		' the column reset does not disturb it, and reinserted at the top afterwards.
		For i = 0 To Me.xgData.FixedHeaderRows.Count - 1
			If TypeOf (Me.xgData.FixedHeaderRows(i)) Is Xceed.Grid.GroupByRow Then
				row2 = CType(Me.xgData.FixedHeaderRows(i), Xceed.Grid.GroupByRow)
				If row2.Visible Then
					'remove group by row
					Me.xgData.FixedHeaderRows(i).Remove()
					Exit For
				End If
			End If
		Next i

		' The matrix built above is passed here together with `aqtq.Columns`, so the definitions
		' follow the result's actual columns rather than the select list.
		grid_set_coltype_all_xg(db, xgData, aqtq.Columns, True, ncols, cols, False)
		Dim col2 As Xceed.Grid.Column
		For Each col2 In Me.xgData.Columns
			AddHandler col2.VisibleChanged, AddressOf ResetSelection
			AddHandler col2.VisibleIndexChanged, AddressOf ColVisibleIndexChanged
			AddHandler col2.SortDirectionChanged, AddressOf ResetSelection
		Next col2

		If row2 IsNot Nothing Then
			If row2.Visible Then
				Me.xgData.FixedHeaderRows.Insert(0, row2)
			End If
		End If

		Exit Sub

err_renamed:
		err_msg_simple(errsource, Err.Description, "")
	End Sub
	'query functions
	Private Sub show_udr(ByRef Tname As String)
		' Needs a live connection, because the dialog receives `db`.
		If db Is Nothing Then
			MsgBox("Function not available.There is no connection to the database")
			Exit Sub
		End If
		dbaudr.Tname = Tname
		dbaudr.db = db
		dbaudr.called_from_dbagui = False
		' Opens the dialog modally in add mode; once it closes, the related-table list is rebuilt
		' if it is on screen.
		dbaudr.addmode = True
		dbaudr.ShowDialog()
		If show_related Then
			redo_udrs()
		End If
	End Sub


	Private Sub cmbrel_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbrel.SelectedIndexChanged
		Dim rel As QTabJoin

		' Ignores changes before the query builder exists, and any selection that is not a join,
		' for example when the selection is cleared.
		If Me.QB Is Nothing Then Exit Sub
		If Not TypeOf (Me.cmbrel.SelectedItem) Is QTabJoin Then Exit Sub
		rel = Me.cmbrel.SelectedItem
		show_related_table(rel)

	End Sub


	Private Sub comrel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrel.Click
		'Display related tables
		Dim qrtntxt, errsource, errmsg As String
		Dim qi As query_info
		Dim sd As aqtsqlgridinfo
		Dim tabrow As Short


		On Error GoTo err_renamed
		errsource = ""
		errmsg = ""
		tabrow = 0

		sd = xgRel.Tag
		qi = sd.grid_queryinfo
		qrtntxt = get_query_caption(db, qi, "", 1, errmsg)

		' A linked window that is no longer active in the MDI parent is dropped, so a new one is
		' created instead of reusing a stale reference.
		If linked_form IsNot Nothing Then
			If My.Forms.dbamdi.is_form_active(linked_form) = False Then
				linked_form = Nothing
			End If

		End If

		' A new window is also created when the "new window" box is checked, even if a linked
		' window still exists.
		If linked_form Is Nothing Or chknew.CheckState = CheckState.Checked Then
			Me.linked_form = My.Forms.dbamdi.getform(True, qrtntxt, qi.sql, errmsg, button_id)
		End If

		If linked_form Is Nothing Then
			Exit Sub
		End If

		' Rows are copied from `xgRel` first; the query state that follows describes those copied
		' rows.
		linked_form.grid_copy_xg(xgRel, sd.q)

		linked_form.dbadata_locked = opt.newdatawindow(db)
		linked_form.queryname = ""
		linked_form.querytime = ""
		linked_form.diagrec = sd.grid_diagrec
		linked_form.num_parms = odbc_numparms
		linked_form.dbadata_dbasql = Nothing
		linked_form.dbadata_dbagui = Nothing
		linked_form.more_rows = False
		linked_form.set_qinfo()
		linked_form.setcols(Me.querycols_rel)
		linked_form.startrow = 1
		linked_form.sqlsave_entry = "" 'No mod window has to be opened 
		linked_form.set_gridinfo(sd) 'save grid info before table change; that resets some of the grid info
		linked_form.setvars(sd.q, db, sd.grid_elap, qrtntxt, False, "", False, Nothing)
		' Errors while showing or activating the window are ignored, so a focus problem does not
		' raise an error box after the data is already in place.
		On Error Resume Next
		linked_form.Show()
		linked_form.Activate()

		Exit Sub
err_renamed:
		errsource = "comrel_click"
		err_msg_simple(errsource, Err.Description, "")

	End Sub


	Private Sub comsel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comsel.Click
		Dim rel As QTabJoin
		Dim errsource As String


		On Error GoTo err_renamed
		' Needs a current table, because its joins fill the selection dialog.
		If tab Is Nothing Then Exit Sub
		grid_setup_xg(dbaselrel.xgrel, True, True, "simple")
		grid_setcols_xg(dbaselrel.xgrel, "Related Table,Cols in Table,Cols in Related Table,FK?,Desc,Defined by,Alias,Where", "200,200,200,200,100", False, "s,s,s,b,s,s,s,s", "", "", True, "", False, "")
		dbaselrel.xgrel.RowSelectorPane.Visible = True
		Dim row1 As Xceed.Grid.DataRow
		' One dialog row per join, with the join object kept in `Tag`. This lets the dialog hand
		' back the chosen join itself rather than its text.
		For Each rel In tab.TabJoins
			row1 = dbaselrel.xgrel.DataRows.AddNew
			row1.Cells(0).Value = rel.rel_tabname
			row1.Cells(1).Value = rel.get_collist(True)
			row1.Cells(2).Value = rel.get_collist(False)
			row1.Cells(3).Value = rel.isfkjoin
			row1.Cells(4).Value = rel.Desc
			row1.Cells(5).Value = rel.join_source
			row1.Cells(6).Value = rel.udralias
			row1.Cells(7).Value = rel.joinwhere
			row1.Tag = rel
			row1.EndEdit()
			row1 = Nothing
		Next rel
		resize_grid_xg(dbaselrel.xgrel, 1.4)
		' Cleared before the dialog opens, so a choice from an earlier use is not applied again.
		dbaselrel_return = Nothing
		dbaselrel.ShowDialog()
		If dbaselrel_return IsNot Nothing Then
			' Setting the combo box selection raises `cmbrel_SelectedIndexChanged`, which opens
			' the chosen related table.
			Me.cmbrel.SelectedItem = dbaselrel_return
		End If
		Exit Sub
err_renamed:
		errsource = "comsel_Click"
		err_msg_simple(errsource, Err.Description, "")

	End Sub


End Class
