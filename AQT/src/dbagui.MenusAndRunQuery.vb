Imports Xceed.Grid

Partial Friend Class dbagui
	Inherits System.Windows.Forms.Form

	'current new tab
	'index of querytab in querytabs which is on top - needed for create new tab

	'current selected join

	'dbasql form attached on the right
	' dbadata form attached on the right
	' currently active database
	' if attached database connection active

	'current grid for column details etc

	'toolbar and toolbar buttons

	'current database to run query against - for "run against" function - not kept in sync with attached database selected
	'it is used to track changes to the run against database but is NOT re-set when the database is changed

	Public Sub mencache_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencache.Click
		On Error GoTo ErrorHandler

		Dim acol As QCol
		Dim sqb As QTab
		Dim ftab As dbaguitab

		' get newest copies of the table and column definitions
		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

		For Each sqb In QB.QTabs
			' re-generate widths of columns
			sqb.RedoCols()
			' Clearing these flags makes foreign keys, primary keys and user joins get read again
			' for each table.
			sqb.gotfks = False
			sqb.gotpks = False
			sqb.gotudrjoins = False
			ftab = sqb.guitab
			' A QTab may have no window, and then only its cached data is reset.
			If ftab IsNot Nothing Then
				ftab.set_info(Me, sqb)

				ftab.loadform()
			End If
		Next sqb

		System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
		statmsg.Text = "Table info has been refreshed"

		Exit Sub
ErrorHandler:
		Call err_msg_simple("cache", Err.Description, "")
	End Sub


	Public Sub mencopyc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencopyc.Click
		On Error GoTo err_

		' The clipboard is cleared first, so when txtsql is empty the clipboard ends up empty.
		My.Computer.Clipboard.Clear()

		If Len(txtsql.SelectedText) = 0 Then
			If txtsql.Text = "" Then Exit Sub
			My.Computer.Clipboard.SetText(txtsql.Text)
		Else
			My.Computer.Clipboard.SetText(txtsql.SelectedText)
		End If

		Exit Sub
err_:
		MsgBox("Error copying text" & vbCrLf & Err.Description)
	End Sub


	' Help, help topics or about
	Public Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
		' The help topic is 201 plus the selected tab index. For example, the third tab (index 2)
		' opens topic 203.
		show_help(201 + sstab.SelectedIndex)
	End Sub


	' routine used to toggle the join types between simple, outer and full
	Public Sub menjt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menjt_0.Click, _menjt_1.Click, _menjt_2.Click, _menjt_3.Click
		Const cSimple = 0
		Const cLeft = 1
		Const cRight = 2
		Const cFull = 3

		Dim join As Short
		Dim jtype As Short
		Dim k As Short

		' Each join type menu item carries its index 0 to 3 in its tag.
		join = Val(eventSender.tag)
		On Error GoTo ErrorHandler
		' The items act like radio buttons: checking one unchecks the others. Unchecking the
		' current one falls back to a simple join (item 0).
		menjt(join).Checked = Not menjt(join).Checked
		If menjt(join).Checked Then
			jtype = join
			For k = 0 To 3
				If k <> join Then menjt(k).Checked = False
			Next k
		Else
			menjt(0).Checked = True
			jtype = cSimple
		End If


		' The join type is only applied, and the SQL regenerated, when a join is selected.
		If Not selectedjoin Is Nothing Then
			selectedjoin.jointype = jtype_tochar(jtype)
			gensql(db)
		End If

		Exit Sub
ErrorHandler:
		Call err_msg_simple("menjt", Err.Description, "")
	End Sub


	'  Option ?
	Public Sub menopt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopt.Click
		' show the database options
		On Error Resume Next
		opt_flag = "N"
		dbaoptions.start_tab = "gen"
		'
		' prevent the old db being re-used if they press cancel
		dbaoptions.db = db
		' The current db is assigned on every open so the dialog works on this window's database.
		dbaoptions.ShowDialog()
	End Sub

	Public Sub menreopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menreopen.Click
		On Error GoTo err_
		Dim ok As Boolean
		Dim sqlline As String

		sqlline = ""

		If queryname = "" Then Exit Sub

		' Reading the file again discards any edits. query_sql and querytime become the new
		' baseline for modification and SameTime checks.
		Call query_read(queryname, False, sqlline, ok, False, Nothing)
		If ok Then
			Call setgui(db, sqlline, 0)
			sql_modified = False
			query_sql = txtsql.Text
			querytime = FileDateTimeS(queryname)
			set_caption()
		End If
		Exit Sub
err_:
		Call err_msg_simple("gui_reopen", Err.Description, "")
	End Sub

	Public Sub menresults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menresults.Click
		On Error Resume Next
		If Not dbadata_form Is Nothing Then dbadata_form.Activate()
	End Sub

	' run current sql against current (rundb) database using either Global or Local search methods (or error)
	' Assumes that db and rundb are global, string Sql is passed
	Public Sub menrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrun.Click
		RunQuery(txtsql.Text, rundb, "S", Me.queryname, Me.querytime)
	End Sub

	Private Sub RunQuery(ByVal sqlline As String, ByVal rundb As AQTDatabase, ByVal runmode As String, ByVal pass_queryname As String, ByVal pass_querytime As String, Optional ByVal DisplayGrid As Xceed.Grid.GridControl = Nothing)
		Dim rowcount As Integer
8:
		Dim ok, fetchend As Boolean
		Dim lsecs As String
		Dim stat_msg As String
		Dim nrows As Integer
		Dim export_options_init As export_options_type = Nothing
		On Error GoTo ErrorHandler
		' be sure to store a default db if this is being called from another form
		ok = False
		lsecs = ""
		stat_msg = ""
		' This changes only the ByVal parameter. The form's rundb field stays Nothing, and each
		' call falls back to db again.
		If rundb Is Nothing Then rundb = db
		If rundb.dbobj Is Nothing Then
			MsgBox("Cannot run the query as the database connection has been closed")
			Exit Sub
		End If

		' Only "S" and "W" statement types run without asking. Anything else needs the user to
		' answer Yes before it is sent to the database.
		If QB.StmtType <> "S" And QB.StmtType <> "W" Then
			If MsgBox("You are about to run a non-Select statement. Do you want this to go ahead?" &
			  vbCrLf & "Note: you can change your statement type in Options->Statement Type.",
			  vbCritical + vbYesNo + vbQuestion) = vbNo Then
				Exit Sub
			End If
		End If
		' Start from the per-database row limit. A positive number in the "mrows" toolbar box
		' overrides it, and "No limit" means 0. For example, "200" gives 200 rows when regtype is
		' R or X.
		nrows = opt.maxrows(rundb)
		If Not ts.Items("mrows") Is Nothing Then
			Dim mrows As String = ts.Items("mrows").Text
			If mrows = "No limit" Then
				nrows = 0
			Else
				If IsNumeric(mrows) Then
					If CInt(mrows) > 0 Then nrows = CInt(mrows)
				End If
			End If
			' For any regtype other than R or X, the limit is capped at 50 and 0 also becomes 50.
			' For example, "200" or "No limit" both run with 50 rows.
			If regtype <> "R" And regtype <> "X" Then
				If nrows = 0 Or nrows > 50 Then nrows = 50
			End If
			' Write the limit that was actually used back to the toolbar, so a typed value that
			' was too large or not a number shows what really applied.
			If nrows = 0 Then
				ts.Items("mrows").Text = "No limit"
			Else
				ts.Items("mrows").Text = CStr(nrows)
			End If
		End If

		' Leading comment lines that isaqtcomm accepts are run one by one, before the main
		' statement. This is skipped when sql_syntax is set.
		If Not sql_syntax Then
			Dim li As String
			li = get_start_comments(db, sqlline)
			Dim linecoll As Microsoft.VisualBasic.Collection
			Dim delim As String = vbCrLf
			linecoll = splitup_line_coll(li, delim, True, False, False, "", False, False, False, False, False)

			For Each li In linecoll
				If isaqtcomm(li) Then
					do_sql_new(rundb, li, nrows, opt.maxcol(rundb), Nothing,
					  runmode, ok, stat_msg, rowcount, False, statmsg, comabort, Nothing,
					  False, False, False, False, True, Nothing, Nothing, False, False,
					  1, False, 1, False, False, False, False, True, False, False, False,
					  Nothing, False, False, Nothing, "", Nothing, Nothing, Nothing, Nothing,
					  Nothing, "", Nothing)
				End If
			Next li
		End If

		' generate the final sql, then manipulate it if necesssary (i.e. if limit rows or mins)
		new_smode = ""
		outseq = 0
		' sql_syntax is true only for a run in mode "X", and it is cleared again after do_sql_new
		' returns.
		sql_syntax = (runmode = "X")

		SQLHistory.runfrom = "Query Builder"
		' store query information, so it can be used for logging rows returned.
		Dim qinfo As AQTQueryReq
		qinfo = New AQTQueryReq
		qinfo.qb_window = Me
		qinfo.queryname = pass_queryname
		qinfo.querytime = pass_querytime
		qinfo.DisplayGrid = DisplayGrid
		' FullSQL keeps the text as typed, comments included. Only the stripped copy below is
		' executed.
		qinfo.FullSQL = sqlline
		sqlline = remove_comments(sqlline, False)

		'don't set grid - this allows do_sql_new to handle show_grid automatically (eg if displaygrid not ok, replace with tab)
		do_sql_new(rundb, sqlline, nrows, opt.maxcol(rundb), Nothing,
		  runmode, ok, stat_msg, rowcount, False, statmsg, comabort, Nothing,
		  False, sql_syntax, True, False, True, Nothing, Nothing, False, False,
		  1, False, 1, opt.hist_inc_gui(rundb),
		  False, False, False, True, False, False, False, Me, False, False,
		  Nothing, "", Nothing, Nothing, abortbutton,
		  Nothing, qinfo, "", export_options_init)

		If Not current_xg Is Nothing Then
			' The column manager row of current_xg gets its cell mouse handlers added here, after
			' do_sql_new has built the grid.
			For Each c As Xceed.Grid.Cell In CType(grid_get_column_manager_row(current_xg), Xceed.Grid.CellRow).Cells
				' wire-up the default-menu event handlers (i.e. added during do_sql_new)
				AddHandler c.MouseDown, AddressOf ColumnManagerRow1_MouseDown
				AddHandler c.MouseUp, AddressOf ColumnManagerRow1_MouseUp
			Next c
		End If
		' the stat message is already set by do_sql_new to msg
		' lsecs is set to seconds.frac of seconds (e.g. 1.23)
		lsecs = qinfo.elap.ToString("F2")
		If runmode = "FP" Then
			get_data_file_msg(export_options_init)
		End If
		If lsecs = "" Then
			statmsg.Text = stat_msg
		Else
			statmsg.Text = stat_msg & " (" & lsecs & " secs)"
		End If
		sql_syntax = False
		' Autosave happens only after a successful run of a query that already has a file name.
		If opt.autosave(rundb) And ok And pass_queryname <> "" Then
			sql_query_save(pass_queryname, txtsql.Text, False)
		End If

		Exit Sub
ErrorHandler:
		Call err_msg_simple("menrun", Err.Description, "")
	End Sub

	' replace the saved version with this one, assuming it has a name (else prompt for saveas)
	Public Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
		On Error GoTo err_
		'UPGRADE_NOTE: sqlline was upgraded to sqlline_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		Dim sqlline_Renamed As String

		' A query with no name, or one opened from a read-only file, can only be saved under a new
		' name.
		If Len(queryname) = 0 Or query_read_only Then 'if not previously saved then treat as saveas
			Call mensaveas_Click(mensaveas, New System.EventArgs())
		Else
			'if queryname has been modified since it was last saved then give the user a chance to save under a new name
			If Not SameTime(queryname, querytime) Then
				Call query_save_warning()
			Else
				' The saved text is regenerated from QBall rather than taken from txtsql.
				Call sql_query_save(queryname, QBall.GenSQL(db, Qopt, 0, 0, 0), True)
				Exit Sub
			End If
			Call mensaveas_Click(mensaveas, New System.EventArgs())
		End If

		Exit Sub
err_:
	End Sub


	' Exit form (really File Close)
	Public Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
		On Error Resume Next
		Me.Close()
	End Sub


	Public Sub menconn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menconn.Click
		' open database dialog
		dbamdi.database_connect(Nothing, False, False)

	End Sub

	Public Sub menjoindel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menjoindel.Click

		On Error GoTo ErrorHandler
		If selectedjoin Is Nothing Then Exit Sub

		Dim delJoin As QJoin
		' Keep a reference to the join, because the selection is reset before the join is deleted.
		delJoin = selectedjoin
		' Get the selected join and delete it
		' Redraw the lines (take off the bit that has been deleted)
		reset_selected_join()
		QB.DeleteJoin(delJoin)
		build_joinlist()

		gensql(db)

		do_repaint()

		Exit Sub
ErrorHandler:
		Call err_msg_simple("joindel", Err.Description, "")
	End Sub

	Public Sub menjoindet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menjoindet.Click
		On Error GoTo ErrorHandler
		' Called as a subroutine, by clicking on the Details button, or by clicking in the line
		If selectedjoin Is Nothing Then
			emsg("menjoindet")
			Exit Sub
		End If
		dbajoin.joinmode = "m"
		dbajoin.QB = QB
		dbajoin.passjoin = selectedjoin
		dbajoin.fgui = Me
		dbajoin.db = db
		dbajoin.ShowDialog()
		' When dbajoin_return is false, the join list and SQL are left unchanged.
		If Not dbajoin_return Then Exit Sub
		build_joinlist()
		reset_selected_join()
		gensql(db)

		Exit Sub
ErrorHandler:
		Call err_msg_simple("joindet", Err.Description, "")
	End Sub

	Public Sub mennew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mennew.Click
		Dim max_num As Short
		'fix for Mantis issue 1761: anything but an X or a R fails to run
		On Error GoTo ErrorHandler
		If regtype <> "R" And regtype <> "X" Then
			MsgBox(unreg)
			Exit Sub
		End If
		Dim grid As dbagui
		Dim i As Short
		window_savepos_simple(Me, 2, 7, False, 0, 0)
		grid = New dbagui
		grid.db = db
		grid.dbname = dbname
		' max_num starts at 0, so the new number is one more than the highest dbagui_num among
		' open query builder windows. For example, windows 1 and 3 open give 4.
		For i = 0 To My.Application.OpenForms.Count - 1
			If My.Application.OpenForms.Item(i).Name = "dbagui" Then
				Dim form_grid As dbagui
				form_grid = My.Application.OpenForms.Item(i)
				Dim form_grid_num As Short = form_grid.dbagui_num
				If form_grid_num > max_num Then
					max_num = form_grid_num
				End If
			End If
		Next i
		grid.dbagui_num = max_num + 1
		grid.viewowner = ""
		' The new window starts with this window's table positions followed by its SQL text.
		grid.setgui(db, get_tabpos(False) & txtsql.Text, 0)
		grid.Show()
		grid.Activate()

		Exit Sub
ErrorHandler:
		Call err_msg_simple("mennew", Err.Description, "")
	End Sub

	Public Sub mennewtab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mennewtab.Click
		' Record the querytab on top so the table added next is placed relative to it.
		newtab_querytabnum = querytabnum
		Call add_table("I", True)
	End Sub

	Public Sub menopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopen.Click
		On Error GoTo err_
		'UPGRADE_NOTE: sqlline was upgraded to sqlline_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		Dim sqlline_Renamed As String ' saved the sqlline extracted from read
		Dim ok As Boolean 'ok if this is non-empty sql
		Dim update_query As Boolean

		sqlline_Renamed = ""

		' check_file_save returning true stops the open.
		If check_file_save Then Exit Sub


		dbasave_fname = queryname
		Dim filter As String = "SQL Files (*.sql)|*.sql|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

		' support alternate file open dialog for Uploader
		If opt.DLEnableInterface.value Then
			dbasave_fname = DLShowOpenDialog(filter, 1, False, errmsg)
			If errmsg <> "" Then MsgBox(errmsg)
			If dbasave_fname = "" Then Exit Sub
		Else

			If opt.dialog(db) = True Then
				dlgOpen.Filter = filter
				dlgOpen.FileName = dbasave_fname
				dlgOpen.FilterIndex = 1
				If dlgOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
				' Copy the chosen name to dlgSave so that a later Save As defaults to the file
				' just opened.
				dlgSave.FileName = dlgOpen.FileName
				dbasave_fname = dlgOpen.FileName
			Else
				dbasave.smode = "R"
				dbasave.db = db
				dbasave.ShowDialog()
				If Not dbasave_ok Then Exit Sub
				query_read_only = False
			End If
		End If


		Call query_read(dbasave_fname, True, sqlline_Renamed, ok, False, Nothing)
		If ok Then
			queryname = dbasave_fname
			menreopen.Enabled = True

			txtsql.Text = sqlline_Renamed
			setgui(db, sqlline_Renamed, 0)
			sql_modified = False
			query_sql = txtsql.Text
			querytime = FileDateTimeS(queryname)
			' A read-only file sets query_read_only, which sends the next Save to Save As.
			If FileReadOnly(queryname) Then query_read_only = True
			set_caption()
		End If


		Exit Sub
err_:
	End Sub


	' joins are removed at the dbauim level as query specific joins are not relevant to the global join list
	Public Sub menremem_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menremem.Click
		' remember a join for the future, to be used by all queries
		sql_save_join(db, selectedjoin)
		reset_selected_join()
	End Sub

	Public Sub mensaveas_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensaveas.Click
		On Error GoTo err_

		dbasave_fname = queryname
		' The saved text is the table positions followed by the SQL.
		savesql = get_tabpos(False) & txtsql.Text

		' as a result of editpane.change in txteditor, the textbox will be the full one line
		' break it into lines
		If InStr(savesql, vbCrLf) = 0 Then savesql = Replace(savesql, vbLf, vbCrLf)
		Dim save_file_filter As String
		save_file_filter = "SQL Files (*.sql)|*.sql|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

		If opt.DLEnableInterface.value Then
			' support the uploader - open the save dialog using DL
			dbasave_fname = DLShowSaveDialog(save_file_filter, 1, False, errmsg)
			If errmsg <> "" Then MsgBox(errmsg)
			If dbasave_fname = "" Then Exit Sub
		Else

			If opt.dialog(db) Then
				'UPGRADE_WARNING: Couldn't resolve default property of object dlgSave.Filter. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				dlgSave.Filter = save_file_filter
				'UPGRADE_WARNING: Couldn't resolve default property of object dlgSave.FileName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				dlgSave.FileName = dbasave_fname
				'UPGRADE_WARNING: Couldn't resolve default property of object dlgSave.FilterIndex. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				dlgSave.FilterIndex = 1
				'UPGRADE_WARNING: Couldn't resolve default property of object dlgSave.ShowDialog(). Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
				If dlgSave.ShowDialog() = DialogResult.OK Then
					'UPGRADE_WARNING: Couldn't resolve default property of object dlgSave.FileName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					'UPGRADE_WARNING: Couldn't resolve default property of object dlgOpen.FileName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					dlgOpen.FileName = dlgSave.FileName
					'UPGRADE_WARNING: Couldn't resolve default property of object dlgOpen.FileName. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="6A50421D-15FE-4896-8A1B-2EC21E9037B2"'
					dbasave_fname = dlgOpen.FileName
				Else
					Exit Sub
				End If
			Else
				dbasave.smode = "S"
				dbasave.db = db
				dbasave.ShowDialog()
				If Not dbasave_ok Then Exit Sub ' save
			End If
		End If

		'track if the table position had changed from when the query originally saved
		Dim changed As Boolean

		If query_save(dbasave_fname, querytime, savesql, False, True, False, changed) Then

			' The caption and reopen menu only change when the query is saved under a different
			' name.
			If queryname <> dbasave_fname Then
				queryname = dbasave_fname
				menreopen.Enabled = True
				set_caption()
				save_msg(dbasave_fname, changed)
			End If
		End If
		' The file's timestamp becomes the new querytime that mensave compares against with
		' SameTime.
		querytime = FileDateTimeS(dbasave_fname)
		query_read_only = False

		Exit Sub
err_:
	End Sub

	' open dbasql with the current sql, or if sql already being edited then add the current
	' sql after the existing stuff
	' Also, pass the sql tab name
	Public Sub mensql_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensql.Click
		'UPGRADE_NOTE: sqlline was upgraded to sqlline_Renamed. Click for more: 'ms-help://MS.VSCC.v90/dv_commoner/local/redirect.htm?keyword="A9E4979A-37FA-4718-9994-97DD76ED70A7"'
		Dim sqlline_Renamed As String
		'
		Dim tab As QTab
		Dim tabname As String
		Dim mysql As String

		On Error GoTo ErrorHandler

		' The SQL is regenerated from QBall, so edits typed into txtsql are not sent.
		mysql = QBall.GenSQL(db, Qopt, 0, 0, 0)
		sqlline_Renamed = get_tabpos(False) & mysql

		tabname = ""
		' Only the first table's quoted name is passed. With no tables, tabname stays "".
		For Each tab In QB.QTabs
			tabname = tab.tabname_quoted
			Exit For
		Next tab

		If dbasql_form Is Nothing Then
			dbasql_form = dbamdi.getsqlform(False, True)
		ElseIf dbasql_form.IsDisposed Then
			dbasql_form = dbamdi.getsqlform(False, True)
		End If
		If dbasql_form.check_file_save Then Exit Sub

		' When the attached connection is no longer active, the editor gets Nothing instead of db
		' and the user is told.
		If Not dbsactive Then
			dbasql_form.setvars(sqlline_Renamed, Nothing, tabname, "", "", queryname, querytime, False, True, True, 0, False, True)
			MsgBox("Note: cannot switch to database " & dbname & " as this is no longer active")
		Else
			dbasql_form.setvars(sqlline_Renamed, db, tabname, "", "", queryname, querytime, False, True, True, 0, False, True)
		End If
		' set the read only to be the same as the query qb
		dbasql_form.query_read_only = query_read_only
		dbasql_form.ed_goto_endline()
		dbasql_form.Show()
		dbasql_form.Activate()

		Exit Sub
ErrorHandler:
		Call err_msg_simple("mensql", Err.Description, "")
	End Sub


	' send the current qbuilder sql (redo it as it could have been edited) to an existing
	' dbasql (text above the selection) - this limits the txteditor to 256 characters in the text box
	' if you need to add a whole query - select the whole thing and replace that way
	Public Sub mensqlp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensqlp.Click


		Dim existing_buffer As String

		On Error GoTo ErrorHandler

		If dbasql_form Is Nothing Then dbasql_form = dbamdi.getsqlform(False, True)
		' Whatever text was on the clipboard is saved here and put back after the paste, so the
		' user's clipboard is restored.
		existing_buffer = My.Computer.Clipboard.GetText()
		My.Computer.Clipboard.Clear()
		My.Computer.Clipboard.SetText(txtsql.Text)
		dbasql_form.ec.Paste()
		My.Computer.Clipboard.Clear()
		If existing_buffer <> "" Then My.Computer.Clipboard.SetText(existing_buffer)

		dbasql_form.Show()
		dbasql_form.Activate()

		Exit Sub
ErrorHandler:
		Call err_msg_simple("gui_replace", Err.Description, "")
	End Sub


	Public Sub mentabadd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentabadd.Click
		On Error Resume Next
		Call add_table("I", False)
	End Sub


	Public Sub mentabrel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentabrel.Click
		Call add_related_tables()
	End Sub


	' Enter a table name in a string controller and add it to the query
	Public Sub mentabtype_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentabtype.Click
		Dim tabname As String
		Dim z, i As Short
		Dim tabsel As String
		Dim owner_part As String
		Dim table_part As String
		Dim msg As String
		Dim tabref As String

		On Error GoTo ErrorHandler
		tabname = ""
		z = 0
		tabsel = ""
		owner_part = ""
		table_part = ""
		msg = ""
		tabref = ""

		tabname = InputBox("Name of the table to be added to the query")
		tabname = Trim(tabname)
		If tabname = "" Then Exit Sub

		Call split_tabname(db, tabname, owner_part, table_part, False, msg, tabref)
		tabsel = get_tabname(db, owner_part, table_part, True, msg, False, False, tabref)
		z = get_colinfo(db, tabsel, owner_part, table_part, msg, "", "", statmsg, comabort, False, False, False, "", Nothing, False, "T", True, tabref, False)
		' z is an index into tabinfo, and 0 means the lookup failed. A table found with no columns
		' is treated as not found as well.
		If z = 0 Or tabinfo(z).cols.Count = 0 Then
			MsgBox("Cannot find table " & tabname & vbCrLf & colinfo_err)
			Exit Sub
		End If
		sql_newtab = QB.AddTable(db, tabref, msg, owner_part, table_part, "", False, True)

		Call newtab(sql_newtab, db, 0, False)

		Exit Sub
ErrorHandler:
		Call err_msg_simple("entertab", Err.Description, "")
	End Sub


	Private Sub mentbcap_Click()
		' showcaption is a Short, so Not flips it between 0 and -1 (True).
		showcaption = Not showcaption
		Call show_toolbar()
	End Sub

	Public Sub mentbcust_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentbcust.Click
		If show_toolbar_customise(toollist, showcaption, default_toollist, toolbar_id, 1) Then
			Call show_toolbar()
		End If
	End Sub

	Public Sub mentiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		dbawin.f = Me
		dbawin.Mode = "tile"
		dbawin.ShowDialog()
	End Sub

End Class
