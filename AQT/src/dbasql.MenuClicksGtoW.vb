' Menu handlers for a SQL editing form: opening and saving query files, switching tables, toggling
' editor display options, and running, checking or rolling back SQL. The editor is ec, and the
' current query is identified by the shared fields queryname and querytime. Opening always goes
' through check_file_save first, which can prompt to save and returns True to cancel the open. A
' file is then picked by one of three routes, which leave their results in shared dbasave_* fields
' for query_read or open_query to use. Save writes in place only for a named, writable query whose
' time still matches, and otherwise falls through to Save As.
Option Strict Off
Option Explicit On

Imports Syncfusion.Windows.Forms.Edit
Imports Xceed.Grid

Partial Friend Class dbasql
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Picker precedence is fixed: the document-location interface if enabled, else the standard
	''' file dialog if opt.dialog(db) is on, else the dbasave form in read mode with multi-select
	''' allowed.
	''' </summary>
	Private Sub menget_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menget.Click
		Dim origmessage As String
		Dim use_pref_dir As Boolean
		Dim filter As String
		Dim return_file As String = ""
		On Error GoTo ErrorHandler
		
		use_pref_dir = False
		
		' A True result means the user cancelled or a pending save did not complete, so the
		' current text must not be replaced.
		If check_file_save() Then Exit Sub
		
		'get file name
		filter = "SQL Files (*.sql)|*.sql|Text Files (*.txt)|*.txt|DDL Files (*.ddl)|*.ddl|Query Files (*.qry)|*.qry|All Files (*.*)|*.*"
		If opt.DLEnableInterface.value Then
			' If return_file is non-empty after the call, it is shown to the user, and an empty
			' file name ends the open.
			dbasave_fname = ModDocLoc.DLShowOpenDialog(filter, 1, False, return_file)
			If return_file <> "" Then
				MsgBox(return_file)
			End If
			If dbasave_fname = "" Then Exit Sub
		Else
			If opt.dialog(db) Then
				dlgOpen.Filter = filter
				dlgOpen.FileName = queryname
				dlgOpen.FilterIndex = 1
				If dlgOpen.ShowDialog <> DialogResult.OK Then Exit Sub
				' Keeps the save dialog on the same file, so a later Save As starts from it.
				dlgSave.FileName = dlgOpen.FileName
				dbasave_fname = dlgOpen.FileName
				' A file picked through the dialog is always read by name below, never taken from
				' dbasave.retrieved_text.
				dbasave_runfromfile = False
			Else
				dbasave_fname = queryname
				dbasave.smode = "R"
				dbasave.allow_multiselect = True
				dbasave.db = db
				dbasave.ShowDialog()
				' Only the dbasave path is checked through dbasave_ok; the code below also reads
				' dbasave_numfiles, dbasave_multfiles and dbasave_runfromfile.
				If Not dbasave_ok Then Exit Sub
			End If
		End If
		
		' With several files picked, the names arrive in dbasave_multfiles separated by null
		' characters and are split into words. They are then read together, and the combined text
		' opens under an empty query name, so a later Save goes to Save As.
		If dbasave_numfiles > 1 Then
			Call splitup_line_simple(dbasave_multfiles, vbNullChar, 1000, words, True, False, False, False, "", False, False, False)
			'get all multiple files
			Call query_read_mult(dbasave_numfiles, dbasave_runfromfile, db, retrieved_text, retrieve_status)
			If retrieve_status Then
				set_query("", "")
				Call open_query("", retrieved_text, True)
			End If
			' The handler returns here whether or not the read succeeded, so the single-file path
			' below never runs after a multi-select.
			Exit Sub
		End If
		
		query_read_only = False ' now, ALL queries can be modified
		
		' The text comes straight from dbasave.retrieved_text and the query stays unnamed; no file
		' is read.
		If dbasave_runfromfile Then
			set_item_text(dbasave.retrieved_text)
			set_query("", "")
			
		Else
			
			'get the retrieved text
			origmessage = statsql.Text
			' The error handler compares the status text against this exact literal to decide
			' whether to restore it, so the two strings must stay identical.
			statsql.Text = "Retrieving query...."
			Call query_read(dbasave_fname, False, retrieved_text, retrieve_status, True, Nothing)
			statsql.Text = origmessage
			
			If retrieve_status Then
				Call open_query(dbasave_fname, retrieved_text, True)
				' Parsing on open is optional. When it yields tables, the first one is selected
				' and focus goes back to the editor.
				If opt.sql_parse_on_open_query(db) Then
					Call build_table_list(True, False, False, False, False)
				End If
				
				If lsttab.Items.Count > 0 Then
					lsttab.SelectedIndex = 0
					ec.Focus()
				End If
				
			End If
			
		End If
		
		Exit Sub
		
ErrorHandler: 
		' The original status text is put back only while the placeholder is still shown.
		If statsql.Text = "Retrieving query...." Then statsql.Text = origmessage
		Call err_msg_simple("menget", Err.Description, "")
	End Sub
	
	''' <summary>
	''' Returns True to tell the caller to abort (Cancel, or a save that did not complete) and False
	''' to proceed. Any error also leaves the result False, and the message is shown only when dbug
	''' is set.
	''' </summary>
	Public Function check_file_save() As Boolean
		Dim confirm As Integer
		Dim old_query As String
		Dim savemsg As String
		On Error GoTo ErrorHandler
		check_file_save = False
		
		' An unnamed query is prompted for only when SQLAlwaysPromptForSave is on and the editor
		' reports changes. Saving it goes through Save As, and the name check after that is the
		' only sign of success.
		If queryname = "" Then
			If opt.SQLAlwaysPromptForSave.value And ec.IsModified Then
				savemsg = clean_text(ec.Text, 100)
				' Caps the preview at 80 characters. For example, a 100-character cleaned text
				' becomes its first 77 characters plus "...", while text of 80 characters or fewer
				' is shown whole.
				If Len(savemsg) > 80 Then
					savemsg = Strings.Left(savemsg, 77) & "..."
				End If
				confirm = MsgBox("Save changes to your SQL?" & vbCrLf & vbCrLf & savemsg, MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
				If confirm = MsgBoxResult.Cancel Then
					Return True
				ElseIf confirm = MsgBoxResult.Yes Then
					mensaveas_Click(Nothing, Nothing)
					' A query still unnamed after Save As means nothing was saved.
					If queryname = "" Then
						Return True
					End If
				End If
			End If
			Exit Function
		End If
		
		' When CanChangeQuery refuses and AllowChangeSharedQueries is not 1, the function returns
		' False at once, so the caller proceeds with no save prompt.
		If Not CanChangeQuery(queryname, "change", False) Then
			'See if shared query warning is disabled
			If opt.AllowChangeSharedQueries.value <> 1 Then Exit Function
		End If
		
		old_query = ec.Text
		If old_query Is Nothing Then old_query = ""
		' A bare-LF text gets CRLF only if it contains no CRLF at all. For example, "a" & vbLf &
		' "b" becomes "a" & vbCrLf & "b", so it compares equal to the CRLF form of the same text.
		If InStr(retrieved_text, vbCrLf) = 0 Then retrieved_text = Replace(retrieved_text, vbLf, vbCrLf)
		If InStr(old_query, vbCrLf) = 0 And old_query <> "" Then old_query = Replace(old_query, vbLf, vbCrLf)
		If retrieved_text Is Nothing Then retrieved_text = ""
		' Both sides are trimmed, so differences only in leading or trailing whitespace do not
		' count as a change.
		If retrieved_text.Trim = old_query.Trim Then
			ecIsModified = False
		Else
			ecIsModified = True
		End If
		
		' .qry files are never prompted for here; Save As also refuses to write them.
		If (opt.prompt_query.value And (ecIsModified = True)) And (queryname <> "") And (Not IsQryFile(queryname)) Then
			
			'get local name of query
			confirm = MsgBox("Save changes to query '" & get_short_queryname(queryname) & "'?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Question)
			If confirm = MsgBoxResult.Cancel Then
				Return True
				
			ElseIf confirm = MsgBoxResult.Yes Then 
				' Only a failed or cancelled save makes the caller abort; a successful save
				' returns False.
				If sql_query_save(queryname, (ec.Text), True, True, True) = True Then
				Else
					check_file_save = True ' save was cancelled
				End If
			End If
		End If
		
		' Reached after Yes, No or no prompt, so the modified flag never carries over to the next
		' query.
		ecIsModified = False
		
		Exit Function
ErrorHandler: 
		If dbug Then
			Call err_msg_simple("check_file_save", Err.Description, "")
		End If
	End Function
	
	Private Sub mengprint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		Grid_Print(current_xg)
	End Sub
	
	Private Sub mengselall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub
	
	''' <summary>
	''' Hands the current query's identity and SQL to a GUI form from dbamdi and links it back to
	''' this form. get_sql_text_partial is tested after GetSQLText_Net, to mark the source as
	''' partial "P" or whole "S".
	''' </summary>
	Private Sub mengui_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mengui.Click
		Try
			If Not check_database Then Exit Sub
			
			Dim new_gui As dbagui
			new_gui = dbamdi.getguiform(False, True)
			new_gui.db = db
			new_gui.queryname = queryname
			new_gui.querytime = querytime
			new_gui.query_read_only = query_read_only
			new_gui.dbname = db.Name
			new_gui.dbasql_form = Me
			Dim sqltext As String = GetSQLText_Net(ec, get_sql_text_partial, 5, 0)
			If get_sql_text_partial Then
				new_gui.query_source = "P"
			Else
				new_gui.query_source = "S"
			End If
			new_gui.viewowner = ""
			new_gui.setgui(db, sqltext, 0)
			new_gui.Show()
			new_gui.Activate()
		Catch ex As Exception
			Call err_msg_simple("mengui", ex.Message, "")
		End Try
	End Sub
	
	Private Sub mengview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		If current_xg Is Nothing Then
			Call err_msg("Cannot find grid")
		Else
			msg_box(current_xg.Text, Me, "", True, True, False, True, current_xg, False, Nothing, False, 0, False, False, "", False)
		End If
	End Sub
	
	Private Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
		Call show_help(6)
	End Sub
	
	Private Sub menhist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhist.Click
		Dim newform As New dbahist
		
		' Works on the default dbahist instance. Afterwards dbahist_return and getsavedquery
		' decide between showing saved results and refocusing the editor.
		dbahist.setform(Me)
		
		dbahist.Show(dbamdi)
		
		If dbahist_return Then
			dbasql_Activated(Me, New System.EventArgs())
			If Len(getsavedquery) > 0 Then
				Call show_saved_results(getsavedquery, False, False)
			Else
				ec.Focus()
			End If
		End If
		
	End Sub
	
	Private Sub menline_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menline.Click
		' optsql_changed is set only when the new value differs from the stored option; the same
		' pattern is used for list position and word wrap.
		linenumbers = Not linenumbers
		If optsql_linenumbers <> linenumbers Then optsql_changed = True
		optsql_linenumbers = linenumbers
		ec.ShowLineNumbers = linenumbers
		menline.Checked = linenumbers
		If ts.Items.Item("rownum") IsNot Nothing Then
			ts.Items.Item("rownum").Select()
		End If
	End Sub
	
	Private Sub menlistbn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menlistbn.Click
		Try
			' Cycles the position 0, 1, 2, then back to 0.
			listboxpos = listboxpos + 1
			If listboxpos > 2 Then listboxpos = 0
			Call menlistbox_Click(listboxpos)
		Catch ex As Exception
		End Try
	End Sub
	
	Private Sub menlistbox_Click(ByVal index As Short)
		Dim qtab1 As QTab
		
		On Error GoTo ErrorHandler
		
		listboxpos = index
		' Exactly one of the three position items is checked, matching listboxpos.
		_menlistbox_0.Checked = (listboxpos = 0)
		_menlistbox_1.Checked = (listboxpos = 1)
		_menlistbox_2.Checked = (listboxpos = 2)
		
		If optsql_listboxpos <> listboxpos Then optsql_changed = True
		optsql_listboxpos = listboxpos
		
		setup_window()
		
		' On returning to position 0 after the table list changed, the first table of QB (item
		' index 1) and its columns are reloaded. The column list is cleared if the columns can't
		' be loaded, and resetting changed_tablist makes this run once per change.
		If index = 0 And changed_tablist And Not (QB Is Nothing) AndAlso QB.QTabs.Count > 0 Then
			qtab1 = QB.QTabs.Item(1)
			With qtab1
				change_table(qtab1, .Correl)
			End With
			If Not get_cols_for_table(qtab1, False) Then lstcol.Items.Clear()
			changed_tablist = False
		End If
		
		Exit Sub
		
ErrorHandler: 
		Call err_msg_simple("menlistbox_click", Err.Description, "")
	End Sub
	
	Private Sub menload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menload.Click
		Dim querytext As String
		
		querytext = GetSQLText_Net(ec, get_sql_text_partial, 5, 0)
		
		' Runs the editor SQL in mode "FT" under the current query name and time, then rebuilds
		' the query history.
		Call do_sql(querytext, "FT", queryname, querytime, False, True, "", Nothing, Nothing, False)
		build_query_hist()
		
	End Sub
	
	Private Sub menloadkey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menloadkey.Click
		load_keywords()
	End Sub
	
	Private Sub mennewtab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mennewtab.Click
		If Not check_database Then Exit Sub
		' Sets up dbanewtab as a single-table picker that may choose from another database. The
		' choice comes back in the shared dbanewtab_* fields, and an empty dbanewtab_tabname means
		' nothing was picked.
		dbanewtab_tabonly = True
		dbanewtab_schemaonly = False
		dbanewtab_comfrom = "S" ' s=single table
		dbanewtab.db = db
		dbanewtab.dbg = db.db_group
		dbanewtab.title = "Switch to another Table"
		dbanewtab.set_table_list("")
		dbanewtab.showdblist = True
		dbanewtab.allow_diffdb = True
		dbanewtab.showcopy = True
		dbanewtab_type = ""
		
		dbanewtab.ShowDialog()
		
		' see if a table was selected
		If Len(dbanewtab_tabname) = 0 Then Exit Sub
		
		' A table from another database switches this form's db and updates the toolbar's database
		' label.
		If Not Object.Equals(db, dbanewtab_db) Then
			db = dbanewtab_db
			If ts.Items.Item("dbslist") IsNot Nothing Then
				ts.Items.Item("dbslist").Text = db.Name
			End If
		End If
		
		' The query becomes unnamed, and QB is cleared so the picked table is its only table
		' before the lists and SQL are rebuilt.
		Call set_query("", "")
		QB.QTabs.Clear()
		dbasql_tab = QB.AddTable(db, "", "", dbanewtab_schema, dbanewtab_tname, "", False, True)
		
		Call set_table_list_one(dbasql_tab)
		Call new_table(dbasql_tab, "")
		Call reset_sql()
		
		If Not dbasql_tab Is Nothing Then
			statsql.Text = "SQL switched to table " & dbasql_tab.tabname_quoted
		End If
	End Sub
	
	Private Sub unused_change_tabname(ByRef slotno As Short, Optional ByRef correl As String = "")
	End Sub
	
	Private Sub menopts_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopts.Click
		opt_flag = "N"
		dbaoptions.start_tab = "sql"
		dbaoptions.db = db
		dbaoptions.ShowDialog()
	End Sub
	
	Private Sub menora_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menoraout.Click
		dbamdi.show_oracle_dbms(db)
	End Sub
	
	Private Sub menparmr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menparmr.Click
		Dim sqltext As String
		If Not opt_enable_parms Then
			MsgBox("Parameters have not been enabled. Click on Tools > Parameters (in the Run SQL window) to do this", MsgBoxStyle.Information)
			Exit Sub
		End If
		
		sqltext = GetSQLText_Net(ec, get_sql_text_partial, 5, 0)
		' Parameter values are substituted only for display in a message box; nothing is run.
		sqltext = parms_replace(sqltext)
		msg_box(sqltext, Me, "SQL Text", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
	End Sub
	
	Private Sub menparms_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menparms.Click
		Dim new_form As New dbaparameters
		new_form.ShowDialog((Me))
	End Sub
	
	Private Sub menpasteall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		'get the text from the clipboard
		If Len(My.Computer.Clipboard.GetText) > 0 Then
			' The editor is replaced by the clipboard text with the cursor moved to the start.
			' set_query runs after the If, so the query becomes unnamed even when nothing was
			' pasted.
			ec.Text = ""
			ec.Paste()
			ec.MoveToBeginning()
			ec.ShowLineNumbers = linenumbers
		Else
			MsgBox("Nothing to paste")
		End If
		
		Call set_query("", "")
		
	End Sub
	
	Private Sub menproc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menproc2.Click
		msg_box(dbasql_return_parms, Me, "Procedure Parameters", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
	End Sub
	
	Private Sub menrcols_Click(ByVal index As Short)
		
		Dim add_all_cols As Boolean
		
		If index = 1 Then
			add_all_cols = True
		Else
			add_all_cols = False
		End If
		' Index 1 asks build_table_list to add all columns; the other flags are fixed.
		Call build_table_list(False, index = 1, add_all_cols, True, False)
		' Index 0 while the list is at position 1 selects the second tab of ss.
		If index = 0 And listboxpos = 1 Then ss.SelectedIndex = 1
	End Sub
	
	Private Sub menreconnect_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menreconnect.Click
		do_reconnect(db, statsql)
	End Sub
	
	Private Sub menpastepos_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
		ec.Paste()
		
	End Sub
	
	Private Sub mencut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		ec.Cut()
	End Sub
	
	Private Sub menreopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menreopen.Click
		' Rereads the named query from its source and reopens it, replacing whatever is in the
		' editor.
		Call query_read(queryname, False, retrieved_text, retrieve_status, True, Nothing)
		If retrieve_status Then open_query(queryname, retrieved_text, False)
	End Sub
	
	Private Sub menresults_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menresult.Click
		On Error Resume Next
		If Not (dbasql_dbadata Is Nothing) Then dbasql_dbadata.Activate()
	End Sub
	
	Private Sub menroll_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menroll.Click
		On Error GoTo ErrorHandler
		If Not check_database Then Exit Sub
		
		' Rollback then start another transaction if autocommit is on
		
		If Len(db_rollback(db, True, True)) > 0 Then MsgBox(errmsg)
		
		If opt.autocommit(db) Then
			If Len(db_trans(db, False, True)) > 0 Then
				MsgBox(errmsg)
				Exit Sub
			End If
		End If
		
		'reset msg and set buttons
		
		Call setmode()
		
		Exit Sub
		
ErrorHandler: 
		Call err_msg_simple("Rollback", Err.Description, "")
	End Sub
	
	Private Sub menrows_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrows.Click
		Dim my_sql As String
		
		Try
			
			If Not check_database Then Exit Sub
			
			' if not selected table, select from first table
			If dbasql_tab Is Nothing Then
				' Without a selected table, build_table_list is asked to pick one, and the count
				' stops if it still finds none.
				Call build_table_list(True, False, False, True, False)
				If dbasql_tab Is Nothing Then Exit Sub
			End If
			
			my_sql = "Select count(*) as Number_of_rows from " & dbasql_tab.tabname_quoted
			
			' On DB2 with uncommitted read enabled, the query becomes, for example, "Select
			' count(*) as Number_of_rows from T with UR". Any error in this handler is swallowed.
			If db.db2type And opt.uncommitted_read(db) Then my_sql = my_sql & " with UR"
			
			Call do_sql(my_sql, "S", "", "", True, True, "", Nothing, Nothing, False)
			
		Catch ex As Exception
		End Try
	End Sub
	
	Private Sub menrunc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrunc.Click
		Dim err_msg As String
		Dim tempstr, errval As String
		Dim ipos As Integer
		Dim irow As Integer
		Dim icol As Integer
		Dim icolsize As Integer
		
		tempstr = ""
		errval = ""
		err_msg = ""
		' Finds the statement around the cursor using the database's statement delimiter, and
		' returns its row, column, position and size. The statement is only selected, not run.
		Call ec_select_current_stmt(ec, db, opt.semidelim(db), statsql, irow, icol, ipos, icolsize)
		ec.SetSelection(ipos, irow, icolsize, icol)
		
	End Sub
	
	Private Sub menrunquery_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrunquery.Click
		Call comrunnew_Click(comrunnew, New System.EventArgs())
	End Sub
	
	Private Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
		On Error GoTo ErrorHandler
		' An unnamed or read-only query skips to Save As below.
		If Len(queryname) = 0 Or query_read_only = True Then
			'Do Nothing
		Else
			' If the stored time no longer matches querytime, a warning is shown and the save
			' continues through Save As instead of overwriting.
			If Not (SameTime(queryname, querytime)) Then
				query_save_warning()
			Else
				If sql_query_save(queryname, (ec.Text), True, True, False) Then
					ResetChanges()
				End If
				' Focus failures are ignored once the save has been attempted.
				On Error Resume Next
				ec.Focus()
				Exit Sub
			End If
			
		End If
		mensaveas_Click(mensaveas, New System.EventArgs())
		
		Exit Sub
		
ErrorHandler: 
	End Sub
	
	Private Sub mensaveas_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensaveas.Click
		Dim filter As String
		Dim short_fname As String
		Dim dir_part As String

		On Error GoTo ErrorHandler
		
		savesql = ec.Text
		' The text is captured before any dialog opens, with bare LFs turned into CRLF when it has
		' no CRLF at all.
		If InStr(savesql, vbCrLf) = 0 Then savesql = Replace(savesql, vbLf, vbCrLf)
		
		dbasave_fname = queryname
		filter = "SQL Files (*.sql)|*.sql|Text Files (*.txt)|*.txt|DDL Files (*.ddl)|*.ddl|All Files (*.*)|*.*"
		
		If opt.DLEnableInterface.value Then
			
			dbasave_fname = ModDocLoc.DLShowSaveDialog(filter, 1, False, "")
			If errmsg <> "" Then
				MsgBox(errmsg)
			End If
			
			If dbasave_fname = "" Then Exit Sub
		Else
			If opt.dialog(db) Then
				dlgSave.Filter = filter
				dlgSave.FileName = dbasave_fname
				dlgSave.FilterIndex = 1
				' The dialog's own prompt is off because overwriting is confirmed below for files
				' that are not DL files.
				dlgSave.OverwritePrompt = False
				If dlgSave.ShowDialog = Windows.Forms.DialogResult.OK Then
					dlgOpen.FileName = dlgSave.FileName
					dbasave_fname = dlgOpen.FileName
				Else
					Exit Sub
				End If
			Else
				dbasave.smode = "S"
				dbasave.db = db
				dbasave.ShowDialog()
				If Not dbasave_ok Then
					statsql.Text = ""
					Exit Sub
				End If
			End If
		End If
		
		' .qry files are refused whichever picker produced the name.
		If IsQryFile(dbasave_fname) Then
			MsgBox("Cannot save a *.qry file")
			Exit Sub
		End If
		
		If Not IsDLFile(dbasave_fname) Then
			If fileexists(dbasave_fname, True) = True Then
				short_fname = file_fname(dbasave_fname)
				If MsgBox("Overwrite contents of " & short_fname & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
					Exit Sub
				End If
			End If
		End If
		
		dir_part = file_dir(dbasave_fname)
		' The save history is recorded before the save, so it is updated even if the save then
		' fails.
		Call set_save_history(dir_part, dbasave_fname)
		
		If sql_query_save(dbasave_fname, savesql, True, True, False) Then
			' Only a successful save renames the query, so later plain Saves write to the new
			' file.
			Call set_query(dbasave_fname, querytime)
			build_query_hist()
		End If
		
		On Error Resume Next
		ec.Focus()
		
		Exit Sub
		
ErrorHandler: 
		Call err_msg_simple("mensaveas", Err.Description, "")
	End Sub
	
	Private Sub mensynt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensynt.Click
		Dim querytext As String
		
		' sql_syntax is set before do_sql runs the text in mode "S", and setmode refreshes the
		' buttons afterwards.
		sql_syntax = True
		querytext = GetSQLText_Net(ec, get_sql_text_partial, 5, 0)
		Call do_sql(querytext, "S", "", "", False, True, "", Nothing, Nothing, False)
		Call setmode()
	End Sub
	
	Private Sub ment_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ment_1.Click, _ment_2.Click, _ment_3.Click, _ment_4.Click, _ment_5.Click, _ment_6.Click, _ment_7.Click, _ment_8.Click, _ment_9.Click, _ment_10.Click
		Dim tname As String
		
		If TypeOf eventSender Is System.Windows.Forms.ToolStripMenuItem Then
			' Each numbered table item keeps its table name in Tag; senders of any other type are
			' ignored.
			tname = CStr(DirectCast(eventSender, System.Windows.Forms.ToolStripMenuItem).Tag)
			Call change_table(tname)
		End If
	End Sub
	
	Private Sub change_table(ByVal tname As String)
		If Not check_database Then Exit Sub
		QB.QTabs.Clear()
		
		' QB is emptied first, so the named table becomes its only table.
		dbasql_tab = QB.AddTable(db, tname, True)
		
		Call set_table_list_one(dbasql_tab)
		Call new_table(dbasql_tab, "")
		Call reset_sql()
		
		' The status message is taken from Tabinfo(slotno), not from dbasql_tab, and is set only
		' when slotno is above zero.
		If slotno > 0 Then
			statsql.Text = "SQL switched to table " & Tabinfo(slotno).tname_quoted
		End If
	End Sub

	Private Sub mentiles_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		dbawin.f = Me
		dbawin.Mode = "tile"
		dbawin.ShowDialog()
	End Sub

	Private Sub unused_menunformat_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub
	
	Private Sub menwin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menwin.Click
		Dim querytext As String
		
		'Only allow execute when reg
		If regtype = "E" Then
			MsgBox(nonreg_msg)
			Exit Sub
		End If
		
		querytext = GetSQLText_Net(ec, get_sql_text_partial, 5, 0)
		Call do_sql(querytext, "W", "", "", False, True, "", Nothing, Nothing, False)
	End Sub
	
	Private Sub menwind_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub
	
	Private Sub menwrap_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menwrap.Click
		' Toggles word wrap, flags the options as changed only on a real difference, and keeps the
		' menu check and the editor in step.
		wrapmode = Not wrapmode
		
		If optsql_wrapmode <> wrapmode Then optsql_changed = True
		optsql_wrapmode = wrapmode
		
		menwrap.Checked = wrapmode
		ec.WordWrap = wrapmode
	End Sub
	
	Private Sub Picture1_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Picture1.Resize
		resize_picture1()
	End Sub
End Class
