' Startup code for the program's global state. check_stuff reads three stored registration name
' and hash pairs, passes each to check_user_type and reduces each to a numeric start key. init
' then fills module-level defaults from stored settings and fixed tables: copy options, fonts,
' save history, SQL keyword and operator lists, statement-type prefixes and spec file paths.
' Several of those paths are built from opt values, so init expects opt to be loaded already.
' do_reconnect drops and reopens one database connection and reports the outcome on a status
' label.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports System.Management
Partial Module Module1

	Public Sub check_stuff()
		regname = Module2.Get_Registration_Key("Name4", False)
		regnameU = Module2.Get_Registration_Key("NameU", False)
		regnameV = Module2.Get_Registration_Key("NameV", False)
		reghash = Module2.Get_Registration_Key("Keyh", False)
		reghashU = Module2.Get_Registration_Key("KeyhU", False)
		reghashV = Module2.Get_Registration_Key("KeyhV", False)
		' The user type is the fourth character of the main hash in lower case. A hash shorter
		' than four characters makes Mid return an empty string, and the type then defaults to
		' "k".
		Dim usertype As String = LCase(Mid(reghash, 4, 1))
		If usertype = "" Then usertype = "k"
		Dim keystr As String
		Dim keypos As Short
		' Only the main pair is checked against reg_trial_expiry_date. The U and V pairs are
		' checked against a fixed date, with fixed types "u" and "v".
		check_user_type(regname, usertype, reghash, reg_trial_expiry_date, True, False)
		check_user_type(regnameU, "u", reghashU, #1/1/2007#, True, False)
		check_user_type(regnameV, "v", reghashV, #1/1/2007#, True, False)
		' The key source is the name in upper case with spaces removed, followed by the
		' upper-cased hash.
		keystr = Trim(UCase(Replace(regname, " ", "")))
		keystr = keystr & UCase(reghash)
		' A source under five characters is replaced by a fixed word, so the padding below always
		' has some text to repeat.
		If Len(keystr) < 5 Then keystr = "GetData"
		' A longer source keeps only its rightmost SQL_ACCESSIBLE_PROCEDURES characters. A shorter
		' or equal one is repeated four times, which may still leave it short.
		If Len(keystr) > SQL_ACCESSIBLE_PROCEDURES Then
			keystr = Right(keystr, SQL_ACCESSIBLE_PROCEDURES)
		Else
			keystr = keystr & keystr & keystr & keystr
		End If
		regstartkey = 0
		' If the padded source is still short, regstartkey stays 0. Exit Sub here also skips the U
		' and V keys below.
		If Len(keystr) < SQL_ACCESSIBLE_PROCEDURES Then Exit Sub
		For keypos = 1 To SQL_ACCESSIBLE_PROCEDURES
			' The key is a position-weighted sum of character codes. For example, a source
			' starting "AB" contributes 65*1 + 66*2 = 197 from its first two characters.
			regstartkey = regstartkey + Asc(Mid(keystr, keypos, 1)) * keypos
		Next keypos
		keystr = Trim(UCase(Replace(regnameU, " ", "")))
		keystr = keystr & UCase(reghashU)
		If Len(keystr) < 5 Then keystr = "Fred"
		If Len(keystr) > SQL_ACCESSIBLE_PROCEDURES Then
			keystr = Right(keystr, SQL_ACCESSIBLE_PROCEDURES)
		Else
			keystr = keystr & keystr & keystr & keystr
		End If
		regstartkeyU = 0
		' Unlike the main key, a short U source only leaves regstartkeyU at 0, and the V key is
		' still computed.
		If Len(keystr) >= SQL_ACCESSIBLE_PROCEDURES Then
			For keypos = 1 To SQL_ACCESSIBLE_PROCEDURES
				regstartkeyU = regstartkeyU + Asc(Mid(keystr, keypos, 1)) * keypos
			Next keypos
		End If
		keystr = Trim(UCase(Replace(regnameV, " ", "")))
		keystr = keystr & UCase(reghashV)
		If Len(keystr) < 5 Then keystr = "Fred"
		If Len(keystr) > SQL_ACCESSIBLE_PROCEDURES Then
			keystr = Right(keystr, SQL_ACCESSIBLE_PROCEDURES)
		Else
			keystr = keystr & keystr & keystr & keystr
		End If
		regstartkeyV = 0
		' The same length rule as the main key applies. Since this is the last step, exiting only
		' leaves regstartkeyV at 0.
		If Len(keystr) < SQL_ACCESSIBLE_PROCEDURES Then Exit Sub
		For keypos = 1 To SQL_ACCESSIBLE_PROCEDURES
			regstartkeyV = regstartkeyV + Asc(Mid(keystr, keypos, 1)) * keypos
		Next keypos
	End Sub

	Public Sub init()
		' On any error the step's message is shown and execution resumes at the next statement, so
		' one bad setting does not stop the remaining initialisation.
		On Error GoTo init_error
		startupmode = 0
		oem_mode = False
		tablesonly = False
		dodiag = True
		xlfirsttime = True
		' The version parts are concatenated without separators: version 11.2.5 gives "1125".
		aqtver = CStr(My.Application.Info.Version.Major) & CStr(My.Application.Info.Version.Minor) & CStr(My.Application.Info.Version.Revision)
		Dim optstr, setting As String
		Dim idx As Integer
		Dim testnum As Single = 1.2
		' This detects a comma decimal separator by formatting 1.2 with the current culture.
		dec_delimiter_is_comma = (testnum.ToString() = "1,2")
		changeconfig = False
		dbasource_text = "$1.$2"
		nonreg_msg = "This " & LCase(FUNC_NOT_AVAIL) & " as your trial period has expired"
		unreg = "This option is not available in the Evaluation version. Sorry."
		unreg2 = "This function is disabled in the Evaluation version. Sorry."
		copymsg = "-- Thank you for evaluating Advanced Query Tool." & vbCrLf & "-- Please support the developer by purchasing the product." & vbCrLf & "-- AQT is very cheap for the features provided." & vbCrLf & "-- See http://www.vendor-tools.example for further information." & vbCrLf
		Dim sqlfont As String
		' The install directory is written only when it differs from the stored one.
		If My.Application.Info.DirectoryPath <> Module2.Get_Setting("Signon", "Install Dir", "", False, False) Then
			Module2.Save_Setting("Signon", "Install Dir", My.Application.Info.DirectoryPath, False, False, False)
		End If
		sortmsg = "Note: this has only sorted the rows displayed in the grid. To sort the entire table use an ORDER BY clause in your SQL."
		opt.mult_result_sets.value = False
		regcarry = 123132
		regcarryU = regcarry
		regcarryV = regcarry
		set_debug_file()
		copy_msg = "Data copied to clipboard"
		' CopyOptions holds one digit per flag in this order: header, type, quote. For example,
		' "102" gives copyhead 1, copytype 0 and copyquote 2.
		setting = Module2.Get_Setting(OPTIONS, "CopyOptions", "000", False, False)
		' An empty stored value resets the flags and delimiters. The replace-x00 and transpose
		' options are only read in the other branch.
		If setting = "" Then
			copyhead = 0
			copytype = 0
			copyquote = 0
			copycoldelim = ","
			copyrowdelim = vbCrLf
		Else
			copyhead = CShort(Val(Mid(setting, 1, 1)))
			copytype = CShort(Val(Mid(setting, 2, 1)))
			copyquote = CShort(Val(Mid(setting, 3, 1)))
			copycoldelim = Module2.Get_Setting(OPTIONS, "CopyCol", ",", False, False)
			copyrowdelim = Module2.Get_Setting(OPTIONS, "CopyRow", vbCrLf, False, False)
			copyoptions_replacex00 = ModString.is_yes(Module2.Get_Setting(OPTIONS, "CopyReplacex00", "n", False, False))
			copyoptions_transpose = ModString.is_yes(Module2.Get_Setting(OPTIONS, "CopyTranspose", "n", False, False))
		End If
		copyoptions_changed = False
		showhelper = False
		Module2.save_settingerrmsg = False
		ODBCCode.resize_parms(SQL_MAX_COLUMN_NAME_LEN)
		resize_procparms(SQL_ACCESSIBLE_PROCEDURES)
		Module2.sendto_build(Module2.Get_Setting(OPTIONS, "FileTypes", "Text,txt;Html,html;Image,jpg", False, False))
		msgbox_fontname = Module2.Get_Setting(FONTS, "msgname", DEFAULT_FONT, False, False)
		msgbox_fontsize = CShort(Val(Module2.Get_Setting(FONTS, "msgsize", "8", False, False)))
		sqlfont = "Consolas"
		' Falls back to Courier New when Consolas is not installed; a stored sqlname still
		' overrides either.
		If Not Font_Is_Installed(sqlfont) Then
			sqlfont = "Courier New"
		End If
		sql_fontname = Module2.Get_Setting(FONTS, "sqlname", sqlfont, False, False)
		sql_fontsize = CShort(Val(Module2.Get_Setting(FONTS, "sqlsize", "9", False, False)))
		sql_fontbold = CBool(IIf(Module2.Get_Setting(FONTS, "sqlbold", "0", False, False) = "1", True, False))
		' Saved directories are fed to set_save_history from dir9 down to dir0, then the current
		' query directory last.
		For idx = 9 To 0 Step -1
			Module2.set_save_history(Module2.Get_Setting("Save", "dir" & idx, "", False, False), "")
		Next idx
		Module2.set_save_history(opt.querydir.value, "")
		savequerys.Clear()
		' Saved queries are read until the first empty slot, so a gap ends the list even if later
		' slots are filled.
		For idx = 1 To 100
			setting = Module2.Get_Setting("Save", AQT_QUERY & idx, "", False, False)
			If setting <> "" Then
				savequerys.Add(setting)
			Else
				Exit For
			End If
		Next idx
		' Unlike the query list, empty tab slots are skipped and reading continues.
		For idx = 0 To 9
			setting = Module2.Get_Setting("Save", "tab" & idx, "", False, False)
			If setting <> "" Then
				savetabs.Add(setting)
			End If
		Next idx
		' A size below 6, including 0 from Val on a non-numeric setting, resets font name, size
		' and bold together.
		If sql_fontsize < 6 Then
			sql_fontname = "MS Sans Serif"
			sql_fontsize = 8
			sql_fontbold = False
		End If
		For idx = 0 To 9
			msgflag(idx) = True
		Next idx
		For idx = 1 To 4
			tabinfo(idx) = New table_info()
		Next idx
		lstsql_array(0) = ""
		lstsql_array(1) = "WHERE"
		lstsql_array(2) = "AND"
		lstsql_array(3) = "OR"
		lstsql_array(4) = "SELECT"
		' In read-only mode the UPDATE, DELETE, INSERT, SET and TRUNCATE entries are never
		' assigned here.
		If Not opt.readonlymode.value Then
			lstsql_array(5) = "UPDATE"
			lstsql_array(6) = "DELETE"
			lstsql_array(7) = "INSERT"
		End If
		lstsql_array(8) = "ORDER BY"
		lstsql_array(9) = "GROUP BY"
		' From index 10 on, the slots are addressed through named constants shared with the other
		' lists below.
		lstsql_array(SQL_ODBC_VER) = "COUNT(*)"
		lstsql_array(SQL_ROW_UPDATES) = "SUM("
		lstsql_array(SQL_ODBC_SAG_CLI_CONFORMANCE) = "MAX("
		lstsql_array(SQL_SERVER_NAME) = "FROM"
		If Not opt.readonlymode.value Then
			lstsql_array(SQL_SEARCH_PATTERN_ESCAPE) = "SET"
		End If
		lstsql_array(SQL_ODBC_SQL_CONFORMANCE) = AQT_DISTINCT
		If Not opt.readonlymode.value Then
			lstsql_array(16) = "TRUNCATE"
		End If
		lstop_array(0) = ""
		lstop_array(1) = "="
		lstop_array(2) = AQT_LIKE
		lstop_array(3) = AQT_BETWEEN
		lstop_array(4) = AQT_IN
		lstop_array(5) = "NOT"
		lstop_array(6) = "<"
		lstop_array(7) = "<="
		lstop_array(8) = ">"
		lstop_array(9) = ">="
		lstop_array(SQL_ODBC_VER) = "<>"
		lstop_array(SQL_ROW_UPDATES) = ","
		lstop_array(SQL_ODBC_SAG_CLI_CONFORMANCE) = "%"
		lstop_array(SQL_SERVER_NAME) = "("
		lstop_array(SQL_SEARCH_PATTERN_ESCAPE) = ")"
		lstop_array(SQL_ODBC_SQL_CONFORMANCE) = Chr(172) & "="
		lstop_array(16) = "||"
		lstop_array(SQL_DBMS_NAME) = "IS NULL"
		lstop_array(SQL_DBMS_VER) = "IS NOT NULL"
		lstop_array(SQL_ACCESSIBLE_TABLES) = "<newline>"
		lstop_array(SQL_ACCESSIBLE_PROCEDURES) = "<tab>"
		' The count equals the index of the last operator assigned below.
		sql_where_ops_count = SQL_ODBC_SQL_CONFORMANCE
		' Multi-character operators are listed before the single "=", "<" and ">".
		sql_where_ops(1) = ">="
		sql_where_ops(2) = "<="
		sql_where_ops(3) = "<>"
		sql_where_ops(4) = "!="
		sql_where_ops(5) = "*="
		sql_where_ops(6) = "=*"
		sql_where_ops(7) = "="
		sql_where_ops(8) = "<"
		sql_where_ops(9) = ">"
		sql_where_ops(SQL_ODBC_VER) = " LIKE "
		sql_where_ops(SQL_ROW_UPDATES) = " BETWEEN "
		sql_where_ops(SQL_ODBC_SAG_CLI_CONFORMANCE) = " IS "
		sql_where_ops(SQL_SERVER_NAME) = " IN "
		sql_where_ops(SQL_SEARCH_PATTERN_ESCAPE) = "(+)"
		sql_where_ops(SQL_ODBC_SQL_CONFORMANCE) = " IN("
		philc = regname = "DevUserA" Or regname.ToLower() = "devuserb"
		' Test mode is on when the stored setting is exactly "Y", or when philc is set.
		testuser = Module2.Get_Setting(OPTIONS, "testuser", "", False, False) = "Y" Or philc
		aqtv11user = opt.aqtv11user.value
		syntax_words(0) = ""
		syntax_words(1) = AQT_SELECT
		syntax_words(2) = "update"
		syntax_words(3) = "delete"
		syntax_words(4) = "insert"
		syntax_words(5) = "and"
		syntax_words(6) = "or"
		syntax_words(7) = "where"
		syntax_words(8) = "like"
		syntax_words(9) = "("
		syntax_words(SQL_ODBC_VER) = ")"
		optcompdbs = ""
		optcomp_compareby = 0
		idx = 0
		stmt_types = New Collection()
		' Each entry pairs a statement prefix of up to five characters with a three-letter type.
		' WITH and VALUE are classed as SEL, and MERGE as UPD.
		stmt_types.Add(New stmt_type_type("SELEC", "SEL"))
		stmt_types.Add(New stmt_type_type("INSER", "INS"))
		stmt_types.Add(New stmt_type_type("UPDAT", "UPD"))
		stmt_types.Add(New stmt_type_type("DELET", "DEL"))
		stmt_types.Add(New stmt_type_type("COMMI", "COM"))
		stmt_types.Add(New stmt_type_type("ROLLB", "ROL"))
		stmt_types.Add(New stmt_type_type("WITH", "SEL"))
		stmt_types.Add(New stmt_type_type("VALUE", "SEL"))
		stmt_types.Add(New stmt_type_type("TRUNC", "TRU"))
		stmt_types.Add(New stmt_type_type("CREAT", "CRE"))
		stmt_types.Add(New stmt_type_type("DROP", "DRO"))
		stmt_types.Add(New stmt_type_type("ALTER", "ALT"))
		stmt_types.Add(New stmt_type_type("EXPLA", "EXP"))
		stmt_types.Add(New stmt_type_type("MERGE", "UPD"))
		lobfiledir = opt.defdir.value & "\lobs"
		copylobdir = lobfiledir
		sql_gotsomeparms = False
		optexpldet = True
		optexpldetpos = 7500
		search_fwd = 1
		' The layout is tabs flag (char 1), tab count (chars 2-3) and autoindent (char 4). The
		' default "00410" gives 0, 4 and 1.
		optstr = Module2.Get_Setting(HIST_SQL, "tabs", "00410", False, False)
		syntax_tabs = CShort(Val(Left(optstr, 1)))
		syntax_numtabs = CShort(Val(Mid(optstr, 2, 2)))
		syntax_autoindent = CShort(Val(Mid(optstr, 4, 1)))
		optstr = Module2.Get_Setting("Save", "find", "", False, False)
		splitup_line_simple(optstr, vbTab, SQL_ODBC_VER, fwords, True, False, False, False, "", False, False, False)
		optstr = Module2.Get_Setting("Save", "repl", "", False, False)
		splitup_line_simple(optstr, vbTab, SQL_ODBC_VER, rwords, True, False, False, False, "", False, False, False)
		' With the default "N0", characters 3 to 5 are empty. That gives line numbers off, wrap
		' mode on (empty is not "N") and optsql_tab 0.
		optstr = Module2.Get_Setting(OPTIONS, "sqlopt", "N0", False, False)
		optsql_showdata = Mid(optstr, 1, 1) = "Y"
		optsql_listboxpos = CShort(Val(Mid(optstr, 2, 1)))
		' List box positions outside 0 to 2 fall back to 0.
		If optsql_listboxpos < 0 Or optsql_listboxpos > 2 Then
			optsql_listboxpos = 0
		End If
		optsql_linenumbers = Mid(optstr, 3, 1) = "Y"
		optsql_wrapmode = Mid(optstr, 4, 1) <> "N"
		optsql_tab = CShort(Val(Mid(optstr, 5, 1)))
		If optsql_tab > 3 Then
			optsql_tab = 0
		End If
		sysadmin.adm_sql_size = SQL_ODBC_VER
		ReDim sysadmin.adm_sql(sysadmin.adm_sql_size)
		' Only entries 1 to adm_sql_size are initialised; entry 0 is left as ReDim created it.
		For idx = 1 To sysadmin.adm_sql_size
			ModString.init_adm_sql_type(sysadmin.adm_sql(idx))
		Next idx
		ReDim query_colnames(200)
		ModString.init_array(query_colnames)
		ModLoad.load_filename = opt.querydir.value & "\loadspec.txt"
		ModComp.datacomp_filename = opt.querydir.value & "\datacomp_spec.txt"
		ModExport.export_filename = opt.querydir.value & "\export_spec.txt"
		pivot_file = opt.querydir.value & "\pivot_spec.txt"
		ModComp.objcomp_filename = opt.querydir.value & "\objcomp_spec.txt"
		datasearch_style = -1
		get_vals_numitems = 500
		sql_keywords_file = My.Application.Info.DirectoryPath & "\sqlkeywords.txt"
		sql_keywords_Intell_file = My.Application.Info.DirectoryPath & "\keywords.txt"
		ModComp.datacomp_set_defaults()
		' CShort on a non-numeric setting raises an error, which the handler reports before
		' resuming.
		opt_always_prompt = CShort(Module2.Get_Setting(SETTINGS, "AlwaysPrompt", "1", False, False))
		opt_use_xp_toolbar = Module2.Get_Setting("Toolbars", "XPStyle", "x", False, False)
		' The count is read from its string form, then clamped to the range 0 to 100.
		setting = opt.num_hist_entries.valueS ' as the Options window saves it
		opt.num_hist_entries.value = CInt(Val(setting))
		If opt.num_hist_entries.value < 0 Then
			opt.num_hist_entries.value = 0
		End If
		If opt.num_hist_entries.value > 100 Then
			opt.num_hist_entries.value = 100
		End If
		opt_plain_menus = False
		opt_script_blank = False
		got_errcodes = False
		opt_always_use_period_delim = False
		batch_parms_filename = opt.defdir.value & "\parms.txt"
		' Saved parameters are read only when RememberParms is set; the parms file path is
		' assigned just before.
		If opt.RememberParms.value Then
			Module2.parms_read()
		End If
		opt_enable_parms = Module2.Get_Setting(OPTIONS, "parms", "", False, False) = "Y"
		opt_parms_char = Module2.Get_Setting(OPTIONS, "parmchar", "$", False, False)
		opt_log_show_state = False
		opt_log_show_num = False
		Module2.do_pivot_set_defaults()
		fname_export = opt.querydir.value & "\export.xls"
		' Safe mode is forced on at every start unless the user chose to remember the setting.
		If Not opt.safemode_remembered.value Then
			opt.safemode.value = True
		End If
		optexp_simple_menus = Module2.Get_Setting(OPTIONS, "DBExSimpleMenus", "N", False, False) = "Y"
		optexp_admin_toolbar_location = Module2.Get_Setting(OPTIONS, "DBExAdminToolBarLocation", "t", False, False)
		f_keys = New Collection()
		invalid_chars = opt.invalid_chars.value
		Exit Sub
init_error:
		err_msg_simple("init", Err.Description, "")
		Resume Next
	End Sub

	Public Sub do_reconnect(ByRef db As AQTDatabase, ByRef stat As Windows.Forms.ToolStripStatusLabel)
		' A Nothing database only shows a message; the label is not updated.
		If db Is Nothing Then
			MsgBox(DB_NOTHING)
		Else
			Dim dbname As String
			Dim dbo As aqtdbinterface.aqtdb = db.dbobj
			dbname = db.Name
			Dim rc As Integer
			Dim errstr, newdb As String
			' A database already marked disconnected skips this block. For an open one inside a
			' transaction, answering No abandons the whole reconnect.
			If Not db.have_disconnected Then
				If db.dbobj.InTransaction() Then
					If MsgBox(Module2.do_msg(5, db) & vbCrLf & "Do you still want to disconnect?", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
				End If
				rc = dbo.Disconnect()
				' Return codes 0 and 1 both count as success. Other codes are shown, but the
				' reconnect still goes ahead.
				If rc <> 0 And Not (rc = 1) Then
					errstr = dbo.GetError()
					MsgBox("Note: error disconnecting from database " & dbname & vbCrLf & errstr)
				End If
			End If
			Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
			' A logon database beginning with "(def" passes an empty name to ReConnect instead of
			' the stored text.
			If db.logon_database.StartsWith("(def") Then
				rc = dbo.ReConnect(My.Forms.dbamdi, "")
			Else
				rc = dbo.ReConnect(My.Forms.dbamdi, db.logon_database)
			End If
			Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
			' The same 0-or-1 success range decides which status text is shown.
			If rc < 0 Or rc > 1 Then
				errstr = dbo.GetError()
				MsgBox("Signon failed" & vbCrLf & errstr, MsgBoxStyle.MsgBoxHelp, "Signon Error")
				stat.Text = "Signon to " & dbname & " failed"
			Else
				stat.Text = "Signon to " & dbname & " successful"
			End If
			' For type "O" the date format is applied after the attempt, whether or not it
			' succeeded.
			If db.aqt_type = "O" Then
				set_oracle_nls(opt.date_format(db), db)
			End If
			' The database name is fetched again, and a non-empty result replaces switchdbs.
			newdb = Database.get_db_name(db, stat, Nothing)
			If newdb <> "" Then db.switchdbs = newdb
		End If
	End Sub

End Module
