' Copies the loader form's controls into the shared load_options object before a load, and also
' sets up the form, its warning notes and the source table name. set_options first refreshes the
' source grid when needed, then gathers general and per-source-type settings, validates them with
' check_load_options, resolves repository files, and finally joins the selected rows of the target
' grid xgTab and the matching rows of the source grid xgSource into column and load-spec strings.
' setvars prepares the form for a database and table, holding setting_up and reloading_combo True
' while it works, and sets something_changed so the next set_options reloads the source grid.
' set_warning rebuilds the note label and mode check boxes from the current control values.
Option Strict Off
Option Explicit On


Partial Friend Class dbaload
	Inherits System.Windows.Forms.Form



	''' <summary>
	''' Returns True when every option was copied; check_load_options messages, repository download
	''' errors, an empty column selection or, when check_loadspec is True, a selected target row
	''' with no source row at the same index all make it return False early, leaving the later
	''' options uncopied.
	''' </summary>
	Private Function set_options(ByRef check_loadspec As Boolean) As Boolean
		Dim rowcount As Short
		On Error GoTo ErrorHandler
		Dim retval As Boolean
		Dim delimlist As String
		Dim nulllist As String
		Dim tcolnames As String = ""
		Dim delim_specified As Boolean = False
		Dim null_specified As Boolean = False
		Dim load_spec_names As String
		Dim load_spec As String
		Dim load_spec_types As String
		Dim lastcol As Short
		Dim lastrow As Short
		Dim colcount As Short
		Dim colname As String
		Dim formname As String
		Dim types_specified As Boolean = False

		delimlist = ""
		nulllist = ""
		retval = True

		' A full reload runs when anything changed or the source grid is empty; otherwise the grid
		' is reloaded, with the second argument False, only when redo_source_data is set.
		If something_changed = True Or xgSource.DataRows.Count = 0 Then
			load_xgsource(load_options.source_type, True, True)
		Else
			If redo_source_data Then
				load_xgsource(load_options.source_type, False, True)
			End If
		End If

		load_options.dbname = cmbdbs(0).Text
		load_options.db = db
		load_options.Tname = _cmbtable_0.Text
		load_options.startrow = string_to_long((txtsrow.Text))
		load_options.numrows = string_to_long((txtmaxrows.Text))
		load_options.nullifblank = chknull.Checked
		load_options.todate = chktodate.Checked
		load_options.dupfile = txtoutfile(0).Text
		load_options.errorfile = txtoutfile(1).Text
		load_options.reportfile = txtoutfile(2).Text
		load_options.ignoreblank = chkfblank.Checked
		load_options.create_table = chkcreate.Checked
		load_options.create_table_prompt = chkreview.Checked
		load_options.tablespace_name = txttspace.Text
		load_options.database_name = txtdbname.Text
		load_options.drop_table = chkdrop.Checked
		load_options.remove_commas = chkremcom.Checked
		load_options.drop_warning = chkdropwarn.Checked
		load_options.type_mapping = txtmapping.Text
		load_options.insert_mode = chkmode(0).Checked
		load_options.update_mode = chkmode(1).Checked
		load_options.gen_script = chkscript.Checked
		load_options.use_bulk_insert = chkbulk.Checked
		' CInt throws on non-numeric text, which sends control to ErrorHandler.
		load_options.bulk_statement_limit = CInt(txtbulk.Text)
		load_options.right_trim_strings = chkrtrim.Checked
		load_options.truncate_strings = chktrunc.Checked
		load_options.truncate_string_report = chktruncR.Checked
		load_options.colfunctions.Clear()
		' The column-function controls are read from index 1 upward, and a pair is kept only when
		' both its type and its function text are filled; a row with just one of them is dropped.
		For lastrow = 1 To colfuncs.Count
			If (CType(coltypes(lastrow), System.Windows.Forms.TextBox).Text <> "") And (CType(colfuncs(lastrow), System.Windows.Forms.TextBox).Text <> "") Then
				Dim r As New AQTLoadOptions.colfunction_type
				r.coltype = (CType(coltypes(lastrow), System.Windows.Forms.TextBox).Text)
				r.colfunction = (CType(colfuncs(lastrow), System.Windows.Forms.TextBox).Text)
				load_options.colfunctions.Add(r)
			End If
		Next

		' Each source type code fills only its own fields; any other code leaves them as they
		' were.
		Select Case load_options.source_type
			Case "F"
				load_options.filename = _cmbfile_0.Text
				load_options.fileheader = chkrowflag.Checked
				load_options.delim = get_delim()
				load_options.sdelim = txtsdelim.Text
				If load_options.fixed_format Then
					load_options.Fixed_Get_Positions()
				End If
			Case "X"
				load_options.filename = _cmbfile_1.Text
				load_options.fileheader = chkrowflag_xl.Checked
				load_options.sheetname = cmbsheet.Text
				load_options.xl_start_row = Val(txtscellr.Text)
				load_options.xl_start_col = Val(txtscellc.Text)
				load_options.xl_end_row = Val(txtecellr.Text)
				load_options.xl_end_col = Val(txtecellc.Text)
				load_options.xl_use_native = chkxlnative.Checked
				load_options.xl_readonly = chkro.Checked
				load_options.format_dates = chkxldates.Checked
			Case "T"
				load_options.source_dbname = cmbdbs(1).Text
				load_options.source_tname = _cmbtable_1.Text
			Case "Q"
				load_options.querytext = txtquery.Text
				load_options.source_dbname = cmbdbs(2).Text

		End Select

		' Check loadoptions for target table for General Errors
		colname = check_load_options()
		' A non-empty string from check_load_options is an error message, shown both in a message
		' box and in the status bar.
		If (Len(colname) > 0) Then
			MsgBox(colname)
			retval = False
			ToolStripStatusLabel1.Text = colname
			set_options = retval
			Exit Function
		End If

		load_options.dup_continue = _optdupstop_0.Checked
		load_options.dup_stopafter = Val(txtdup.Text)
		load_options.dup_commit = _optdup_0.Checked

		load_options.err_continue = _optotherstop_0.Checked
		load_options.err_stopafter = Val(txterr.Text)
		load_options.err_commit = optother(0).Checked
		' The first commit choice stores 1 and the second stores 0; otherwise the text box is read
		' with Val, so non-numeric text gives 0.
		If optcommit(0).Checked Then
			load_options.rows_before_commit = 1
		Else
			If optcommit(1).Checked Then
				load_options.rows_before_commit = 0
			Else
				load_options.rows_before_commit = Val(txtcomm.Text)
			End If
		End If
		' local_filename defaults to the entered name and is replaced only for file or Excel
		' sources that IsDLFile accepts, by the path DLGetFileFromRepository returns; a non-empty
		' errmsg aborts with False.
		load_options.local_filename = load_options.filename
		If load_options.source_type = "F" Or load_options.source_type = "X" Then
			If IsDLFile(load_options.filename) Then
				load_options.local_filename = DLGetFileFromRepository(load_options.filename, errmsg, False)
				If Not (errmsg = "") Then
					If dbug Then
						mod_trace(errmsg, "", "", "", "", "", "", "", "")
					End If
					retval = False
					ToolStripStatusLabel1.Text = errmsg
					set_options = retval
					Exit Function
				End If
			End If
		End If

		' Create the strings for the target tablespecs on the other tabs
		If xgTab.DataRows.Count > 0 Then
			' The arrays are filled from index 1 because colcount is incremented before each use,
			' so element 0 stays unused and the last element matches the number of rows.
			ReDim full_typelist(xgTab.DataRows.Count)
			ReDim null_list(xgTab.DataRows.Count)
			colcount = 0
			For lastcol = 0 To xgTab.DataRows.Count - 1
				Dim lc_mapping As Boolean
				lc_mapping = True
				' rowcount grows for every row, selected or not, so after this loop it equals the
				' number of rows in xgTab.
				rowcount = rowcount + 1
				' Cell 0 is the selection flag; cells 1, 2 and 3 hold the name, type and null
				' setting.
				If xgTab.DataRows(lastcol).Cells(0).Value <> False Then
					colname = CType(xgTab.DataRows(lastcol).Cells(1).Value, String)
					If colname = "" Then
						' An unnamed column takes its zero-based row index, so row 3 becomes Col3.
						colname = "Col" & CStr(lastcol)
					End If
					formname = format_col_name(db, colname, False, True)
					tcolnames = tcolnames & formname & ","
					colcount = colcount + 1
					full_typelist(colcount) = xgTab.DataRows(lastcol).Cells(2).Value
					null_list(colcount) = xgTab.DataRows(lastcol).Cells(3).Value
					' Types are joined with trailing commas, so selected columns typed INT and
					' blank give "INT,,"; the string is stored only when at least one type is
					' non-empty.
					delimlist = delimlist & full_typelist(colcount) & ","
					If full_typelist(colcount) <> "" Then
						types_specified = True
					End If
					nulllist = nulllist & null_list(colcount) & ","
					If null_list(colcount) <> "" Then
						null_specified = True
					End If
					' With check_loadspec set, target and source rows pair by index: five target
					' rows against three source rows fails at the first selected row with index 3
					' or more.
					If check_loadspec Then
						If lastcol >= xgSource.DataRows.Count Then
							MsgBox("Column " & formname & " does not have a Load Spec (see the Mapping tab)")
							Return False
						End If
					End If
				End If
			Next lastcol
			' An empty tcolnames means no row was selected; otherwise remove_last_char strips the
			' trailing comma, unlike the type and null lists.
			If Len(tcolnames) = 0 Then
				MsgBox("There are no selected columns in your Target Table (see the Mapping tab)")
				Return False
			End If
			tcolnames = remove_last_char(tcolnames, ",")
		Else
			tcolnames = ""
		End If
		load_options.column_spec = tcolnames
		If types_specified Then
			load_options.column_spec_types = delimlist
		Else
			load_options.column_spec_types = ""
		End If
		If null_specified Then
			load_options.column_null = nulllist
		Else
			load_options.column_null = ""
		End If

		load_spec = ""
		load_spec_names = ""
		load_spec_types = ""
		' Target row i is paired with source row i, up to the bound minL gives for the two grids'
		' last indexes, and only selected target rows add their source row.
		For lastrow = 0 To minL(xgSource.DataRows.Count - 1, xgTab.DataRows.Count - 1)
			If xgTab.DataRows(lastrow).Cells(0).Value <> False And lastrow <= rowcount Then
				' Specs are separated by "^" and names and types by commas, each with a trailing
				' separator; selected rows 0 and 2 with specs a and b give "a^b^".
				load_spec = load_spec & xgSource.DataRows(lastrow).Cells(2).Value & "^"
				load_spec_names = load_spec_names & xgSource.DataRows(lastrow).Cells(0).Value & ","
				load_spec_types = load_spec_types & xgSource.DataRows(lastrow).Cells(1).Value & ","
				' load_spec_types is stored only when at least one source row has a non-empty cell
				' 1.
				If xgSource.DataRows(lastrow).Cells(1).Value <> "" Then
					delim_specified = True
				End If
			End If
		Next lastrow

		load_options.load_spec = load_spec
		load_options.load_spec_names = load_spec_names
		If delim_specified Then
			load_options.load_spec_types = load_spec_types
		Else
			load_options.load_spec_types = ""
		End If

		load_options.delete_contents = chkdel.Checked
		load_options.del_warning = chkdelwarn.Checked
		' Mode becomes the index of the first cmbmode item equal to the combo text, and stays 0
		' when nothing matches.
		load_options.Mode = 0
		For lastrow = 0 To cmbmode.Items.Count - 1
			If cmbmode.Items(lastrow) = cmbmode.Text Then
				load_options.Mode = lastrow
				Exit For
			End If
		Next lastrow
		load_options.update_pk = txtkey.Text

		load_options.identity_insert = chkidentity.CheckState = System.Windows.Forms.CheckState.Checked
		load_options.convert_comma_to_dec = chkcommadec.Checked

		load_options.file_encoding = cmbencoding.Text
		' Like the bulk limit above, non-numeric text here ends in ErrorHandler.
		load_options.create_scan_rows = CInt(txtnumrows.Text)

		set_options = retval
		Exit Function

ErrorHandler:
		Dim errmsgout, errdesc, subname As String
		subname = "set_options"
		errdesc = Err.Description
		errmsgout = ""
		err_msg_simple(subname, errdesc, errmsgout)
		set_options = retval
	End Function

	''' <summary>
	''' Writes each source row's zero-based index into cell 4 of that row.
	''' </summary>
	Private Sub set_row_number()
		Dim i As Integer
		Try
			For i = 0 To xgSource.DataRows.Count - 1
				xgSource.DataRows(i).Cells(4).Value = i
			Next i
		Catch ex As Exception
			err_msg_simple("dbaload > set_row_number: ", ex.Message, "")
		End Try
	End Sub
	''' <summary>
	''' If the source table box yields no table name, the target name is copied as is; otherwise the
	''' source table name is kept and rebuilt with the target's schema through get_tabname.
	''' Afterwards change_table_name(1) runs and table_name_changed is cleared.
	''' </summary>
	Private Sub set_source_same_name()
		Dim t1 As String
		Dim t2 As String
		Dim sch1 As String
		Dim sch2 As String
		Try
			t2 = ""
			t1 = ""
			sch1 = ""
			sch2 = ""
			split_tabname(db, _cmbtable_1.Text, t2, sch2, False, "", "")
			If t2 = "" Then
				_cmbtable_1.Text = _cmbtable_0.Text
			Else
				split_tabname(db, _cmbtable_0.Text, t1, sch1, False, "", "")
				_cmbtable_1.Text = get_tabname(db, t2, sch1, True, "", False, False, "")
			End If
			change_table_name(1)
			Me.table_name_changed = False
		Catch ex As Exception
			err_msg_simple("dbaload > set_source_same_name: ", ex.Message, "")
		End Try
	End Sub
	''' <summary>
	''' Copies the target table text into the source table box unchanged, then runs
	''' change_table_name(1) and clears table_name_changed.
	''' </summary>
	Private Sub set_source_same_schema_name()
		Try
			_cmbtable_1.Text = _cmbtable_0.Text
			change_table_name(1)
			table_name_changed = False
		Catch ex As Exception
			err_msg_simple("dbaload > set_source_same_schema_name: ", ex.Message, "")
		End Try
	End Sub
	''' <summary>
	''' Each note assignment overwrites the previous one, so only the last applying note among row
	''' limit, start row, drop and delete shows; the column-function note is appended with ". " and
	''' " (see Options tab)" is added when any note applies.
	''' </summary>
	Private Sub set_warning()
		Dim warnings As Boolean
		On Error GoTo ErrorHandler
		Dim numrows, startrow As Integer
		Dim sstr As String
		lblwarning.Text = ""
		numrows = Val(txtmaxrows.Text)
		If numrows <> 0 Then
			lblwarning.Text = "Note: load will stop after " & numrows & " rows"
			warnings = True
		End If
		startrow = Val(txtsrow.Text)
		If startrow > 1 Then
			lblwarning.Text = "Note: load will start from row " & startrow
			warnings = True
		End If
		' Mode index 2 suppresses the drop and delete notes, shows lblmode and enables only
		' chkmode(1); index 0 enables only chkmode(0), and index 1 enables both.
		If Not cmbmode.SelectedIndex = 2 Then
			If (chkcreate.CheckState = System.Windows.Forms.CheckState.Checked) And (chkdrop.CheckState = System.Windows.Forms.CheckState.Checked) Then
				lblwarning.Text = "Note: table will be dropped/recreated prior to load"
				warnings = True
			End If
			If (chkdel.CheckState = System.Windows.Forms.CheckState.Checked) And (chkcreate.CheckState = System.Windows.Forms.CheckState.Unchecked) Then
				lblwarning.Text = "Note: table contents will be deleted prior to load"
				warnings = True
			End If
		End If
		If txtcoltype1.Text <> "" Or txtcoltype2.Text <> "" Or txtcoltype3.Text <> "" Or txtcoltype4.Text <> "" Then
			lblwarning.Text = concat(lblwarning.Text, "Note: you have Column Functions defined", ". ")
			warnings = True
		End If
		If warnings Then
			lblwarning.Text = lblwarning.Text & " (see Options tab)"
		End If
		lblwarning.Visible = warnings
		lblmode.Visible = cmbmode.SelectedIndex = 2
		chkmode(0).Enabled = cmbmode.SelectedIndex < 2
		chkmode(1).Enabled = cmbmode.SelectedIndex > 0
		' With start row 1 and 500 rows, the status bar reads "Note: load will start from row 1
		' and will processes 500 rows".
		If startrow > 1 Or numrows <> 0 Then
			If numrows > 0 Then
				sstr = " and will processes " & numrows & " rows"
			Else
				sstr = ""
			End If
			ToolStripStatusLabel1.Text = "Note: load will start from row " & startrow & sstr
		Else
			' Only status text that begins with "Note:" is cleared, so other messages stay.
			If ToolStripStatusLabel1.Text.StartsWith("Note:") Then
				ToolStripStatusLabel1.Text = ""
			End If
		End If
		Exit Sub
ErrorHandler:
		Dim errmsgout, errmsg, subname As String
		subname = "set_warning"
		errmsg = Err.Description
		errmsgout = ""
		err_msg_simple(subname, errmsg, errmsgout)
	End Sub
	''' <summary>
	''' Entry point that binds the form to database D and the table built from c and t; flags set
	''' here stop change events from reacting while controls are filled.
	''' </summary>
	Public Sub setvars(ByRef D As AQTDatabase, ByRef c As String, ByRef t As String, Optional ByRef loadall As Boolean = False)
		On Error GoTo ErrorHandler
		db = D
		setting_up = True
		_cmbtable_0.SelectedIndex = _cmbtable_0.Items.Add(get_tabname(D, c, t, True, "", False, False, ""))
		change_table_name(0)
		setup_xgsource()
		Set_Delim(",")
		set_dbs_color(db)
		build_tv()
		Dim i As Integer
		For i = 0 To 2
			load_cmbdbs(cmbdbs(i), db)
		Next i
		' Both warnings are set True before get_options so they start on unless loaded options
		' change them; column_spec and load_spec are cleared afterwards so they are rebuilt by
		' set_options.
		load_options.drop_warning = True
		load_options.del_warning = True
		get_options(loadall)

		load_options.column_spec = ""
		load_options.load_spec = ""
		' The primary key lookup runs only for mode indexes above 0.
		If cmbmode.SelectedIndex > 0 Then
			get_pk_for_table()
		End If
		reloading_combo = True
		' IIf yields 1 or 0, which map to the Checked and Unchecked check states.
		chksametab1.CheckState = CInt(IIf(load_options.same_schema_name, 1, 0))
		chksametab2.CheckState = CInt(IIf(load_options.same_name, 1, 0))
		chknull.CheckState = CInt(IIf(load_options.nullifblank, 1, 0))
		chktodate.CheckState = CInt(IIf(load_options.todate, 1, 0))

		Dim temp As String
		' Each saved list is one setting string split on "+" into a collection that then fills its
		' combo box.
		temp = Get_Setting("Settings", "LoadTables", "", False, False)
		load_tables = splitup_line_coll(temp, "+", True, False, False, "", False, False, False, False, False)
		temp = Get_Setting("Settings", "LoadFiles", "", False, False)
		load_files = splitup_line_coll(temp, "+", True, False, False, "", False, False, False, False, False)
		temp = Get_Setting("Settings", "LoadExcelFiles", "", False, False)
		load_files_excel = splitup_line_coll(temp, "+", True, False, False, "", False, False, False, False, False)
		temp = Get_Setting("Settings", "LoadSourceTables", "", False, False)
		load_tables_source = splitup_line_coll(temp, "+", True, False, False, "", False, False, False, False, False)

		load_file_list(_cmbtable_0, load_tables, _cmbtable_0.Text)
		load_file_list(_cmbfile_0, load_files, _cmbfile_0.Text)
		load_file_list(_cmbfile_1, load_files_excel, _cmbfile_1.Text)
		load_file_list(_cmbtable_1, load_tables_source, _cmbtable_1.Text)

		reloading_combo = False
		filetype = 1
		chkxlnative.Checked = load_options.xl_use_native
		chkxldates.Checked = load_options.format_dates
		set_tv_selected(load_options.source_type)
		' When regtype is not "X", the row limit is fixed at 100 and the box is disabled.
		If regtype <> "X" Then
			txtmaxrows.Text = "100"
			txtmaxrows.Enabled = False
		End If
		' Setting something_changed makes the next set_options call do a full reload of the source
		' grid.
		something_changed = True
		nodeclick(load_options.source_type)
		load_encoding()
		setting_up = False
		Exit Sub
ErrorHandler:
		Dim subname, errmsg As String
		subname = "setvars"
		errmsg = Err.Description
		Dim errmsgout As String
		errmsgout = ""
		err_msg_simple(subname, errmsg, errmsgout)
	End Sub
	''' <summary>
	''' Colors the form, its status strip and the button frame with the back color opt.backcolor
	''' holds for this database.
	''' </summary>
	Private Sub set_dbs_color(ByVal db As AQTDatabase)
		Dim cc As Color = opt.backcolor.Item(db)
		Me.BackColor = cc
		Me.ss.BackColor = cc
		Me.framebut.BackColor = cc
	End Sub
End Class
