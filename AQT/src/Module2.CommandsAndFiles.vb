' Carries out several script commands (rename a button or tab, switch database, set a layout file,
' disconnect, compare objects, activate or deactivate a licence) and provides file, registry and
' error helpers. Each interpret_aqtcomm_ routine reads its arguments from parmvalue, in some cases
' keyed by parmnum. It returns an empty string on success or a message on failure. Most of them
' turn an unexpected runtime error into "Processing error: " plus the description. They rely on
' shared module state such as last_window_created, last_tab_created, Databases, sql_layoutfile,
' errmsg and the words/words_count array that split_sql_delim rewrites in place.
Partial Module Module2
	''' <summary>
	''' Sets the button text on the most recently created window to parmvalue(1); with no such
	''' window it returns an empty response and changes nothing.
	''' </summary>
	Public Function interpret_aqtcomm_renamebutt(ByRef parmvalue() As String) As String

		Dim response As String

		On Error GoTo cerror

		response = ""

		If last_window_created Is Nothing Then Return response

		With last_window_created.sbutt
			.Text = parmvalue(1)
		End With

		Return response
cerror:
		Return "Processing error: " & Err.Description

	End Function

	Public Function interpret_aqtcomm_renametab(ByRef parmvalue() As String) As String

		Dim response As String

		On Error GoTo cerror

		response = ""

		' The new text gets six spaces and an "x" appended. last_tab_created is then cleared, so a
		' second rename does nothing until another tab is recorded.
		If IsNothing(last_tab_created) = False Then
			last_tab_created.Text = parmvalue(1) & "      x"
			last_tab_created = Nothing
		End If

		Return response

cerror:
		Return "Processing error: " & Err.Description

	End Function
	''' <summary>
	''' db is passed ByRef and is overwritten by the lookup. When the name is not found the caller's
	''' db becomes whatever GetDBWithName returned, and the "not found" message is sent back.
	''' </summary>
	Public Function interpret_aqtcomm_use(ByRef numentries As Object, ByRef parmnum() As Short, ByRef parmvalue() As String, ByRef db As AQTDatabase) As String

		Dim response As String
		On Error GoTo cerror

		response = ""

		parmvalue(1) = Trim(parmvalue(1))
		If parmvalue(1) = "" Then Return "Dbs name is missing"
		db = Databases.GetDBWithName(parmvalue(1))
		If db Is Nothing Then Return "Dbs " & parmvalue(1) & " not found"

		Return response

cerror:
		Return "Processing error: " & Err.Description

	End Function

	Public Function interpret_aqtcomm_layout(ByRef numentries As Object, ByRef parmnum() As Short, ByRef parmvalue() As String) As String

		Dim fname As String

		fname = Trim(parmvalue(1))
		' A name without a backslash is taken as relative to the query directory, e.g. "x.lay"
		' becomes opt.querydir & "\x.lay". A missing file also clears sql_layoutfile.
		If InStr(fname, "\") = 0 Then
			fname = opt.querydir.value & "\" & fname
		End If
		If fileexists(fname, True) Then
			sql_layoutfile = fname
			Return ""
		Else
			sql_layoutfile = ""
			Return ("Layout file " & fname & " does not exist")
		End If

	End Function

	Public Function interpret_aqtcomm_disconnect(ByRef numentries As Object, ByRef parmnum() As Short, ByRef parmvalue() As String, ByRef batchonly As Boolean) As String

		Dim response As String
		Dim i As Short
		Dim D As AQTDatabase
		Dim c As String
		Dim Z As aqtdbinterface.aqtdb
		Dim ret As Short

		response = ""

		batchonly = False
		c = ""

		On Error GoTo cerror

		response = ""

		' The loop runs from 0 to numentries inclusive. Parameter 1 is the database name and 2 is
		' the batch-only flag; if a parameter is repeated, the later value wins.
		For i = 0 To numentries
			Select Case parmnum(i)
				Case 1
					c = Trim(parmvalue(i))
				Case 2
					batchonly = is_yes(parmvalue(i))
			End Select
		Next

		If c = "" Then Return "DBS name is missing"

		' With batch-only set outside batch mode, the command succeeds without disconnecting
		' anything.
		If batchonly Then
			If Not batchmode Then Return response
		End If

		Dim db2 As AQTDatabase
		For Each db2 In Databases.Databases
			' The name match ignores case and only the first match is handled. Each path out of
			' this branch returns, so the loop never continues over the collection after the
			' Remove.
			If StrComp(db2.dsn_name, c, CompareMethod.Text) = 0 Then
				D = db2

				If dbug Then mod_trace("Disconnect command being processed...." _
			, get_dbname(D), "", "", "", "", "", "", "")

				' An open transaction is passed to db_commit and then db_trans before the
				' connection is dropped.
				If D.dbobj.InTransaction() Then
					db_commit(D, True, False)

					db_trans(D, False, True)
				End If

				Z = D.dbobj
				ret = Z.Disconnect()
				' Return codes 0 and 1 both count as success; any other code returns the driver's
				' error text and leaves the entry in Databases.
				If ret = 0 Or ret = 1 Then
					D.Name = ""
					D.basename = ""
					Databases.Databases.Remove(D.key)

				Else
					Return (Z.GetError())
				End If
				Return response

			End If
		Next

		Return ("Database " & c & " not currently connected")

cerror:
		Return "Processing error: " & Err.Description

	End Function
	Public Function interpret_aqtcomm_objcomp(ByVal db As AQTDatabase, ByRef comp_string As String, ByRef stat As ToolStripStatusLabel, ByRef ca As System.Windows.Forms.Button, ByRef res As String, ByVal abortbutton As ToolStripButton) As String
		Dim err_msg As String

		On Error GoTo cerror


		' Admin settings are loaded once per group: the shared ini file first, then the user ini
		' file (last argument True).
		If db.db_group.actions.loaded_cfg = False Then

			load_admin_info(db.db_group, db.adm_inifile, db, False)
			load_admin_info(db.db_group, db.adm_inifile_usr, db, True)
		End If

		Dim aqtoc As New aqtobjcomp
		aqtoc.LoadOptions(comp_string)
		' The compare options come from comp_string; any non-empty text from the batch compare is
		' passed back as the error.
		err_msg = adm_compare_objects_batch(aqtoc, stat, ca, abortbutton)

		If err_msg <> "" Then Return err_msg

		Return ""

cerror:
		Return "Processing error: " & Err.Description

	End Function

	Public Function interpret_aqtcomm_activate(ByVal do_activation As Boolean, ByRef numentries As Short, ByRef parmnum() As Short, ByRef parmvalue() As String) As String

		Dim response As String
		Dim i As Short
		Dim aqt_license_activate As String
		Dim aqt_license_authcode As String
		Dim aqt_product_code As String = ""

		response = ""

		On Error GoTo cerror

		aqt_license_activate = ""
		aqt_license_authcode = ""

		' Parameter 1 is the activation value, 2 the authorisation code and 3 the product code;
		' do_activation selects between activating and deactivating.
		For i = 0 To numentries
			Select Case parmnum(i)
				Case 1
					aqt_license_activate = parmvalue(i)
				Case 2
					aqt_license_authcode = parmvalue(i)
				Case 3
					aqt_product_code = parmvalue(i)
			End Select
		Next
		If do_activation Then
			reg_show_activation_if_required(aqt_license_activate, aqt_license_authcode, True, Not batchmode, True, Nothing)
		Else
			reg_deactivate_all(aqt_license_activate, aqt_license_authcode, Not batchmode, aqt_product_code)
		End If
		Return response

cerror:
		Return ("Processing error: " & Err.Description)

	End Function

	''' <summary>
	''' Splits script s into statements on lines that start with delim, writing them back into
	''' words(1..j) and setting words_count to j. Lines starting with "--aqt" become separate
	''' entries and are counted in numaqt. The returned string is always empty.
	''' </summary>
	Public Function split_sql_delim(ByRef s As String, ByRef delim As String, ByRef db As AQTDatabase, ByRef numaqt As Short) As String


		Dim response As String
		Dim j As Short
		Dim delim_len As Short
		Dim i As Short
		Dim snext As String
		Dim p As Integer
		Dim t As String
		Dim r As Short
		Dim szkip_one As String

		response = ""

		delim_len = Len(delim)

		'get number of lines - count end of line chars
		words_count = count_char(s, vbLf) + 1
		' The line count is the number of line feeds plus one. The array is re-dimensioned only
		' when more than 1000 lines are expected; smaller inputs reuse the existing array.
		If words_count > 1000 Then ReDim words(words_count)
		init_array(words)

		words_count = splitup_line_simple(s, vbLf, words_count, words, False, False, False, False, "", False, False, False)

		j = 0
		numaqt = 0
		snext = ""

		' j never passes i, so statements overwrite lines that have already been read.
		For i = 1 To words_count
			words(i) = remove_last_char(words(i), vbCr)
			t = Trim(words(i))
			r = StrComp(Left(t, delim_len), delim, CompareMethod.Text)
			If r = 0 Then
				' A delimiter match only counts when it is followed by end of line, a space, a tab
				' or "-". With delim "go", "go" and "go -- end" match, but "goto" is set to r = 1
				' and treated as text.
				szkip_one = Mid(t, delim_len + 1, 1)
				If szkip_one <> "" And szkip_one <> " " And szkip_one <> vbTab And szkip_one <> "-" Then r = 1
			End If

			If r <> 0 Then

				' For aqt_type "O", lines starting with "rem " or "@" are dropped entirely.
				If StrComp(Left(t, 4), "rem ", CompareMethod.Text) = 0 And db.aqt_type = "O" Then
					'comment line - Oracle does not like comment lines
					GoTo ignore2
				End If

				'cursor statement line (ignore for Oracle)
				If StrComp(Left(t, 1), "@", CompareMethod.Text) = 0 And db.aqt_type = "O" Then
					GoTo ignore2
				End If

				' An "--aqt" line becomes its own entry at once. It therefore lands ahead of any
				' statement still being collected in snext.
				If StrComp(Left(t, 5), "--aqt", CompareMethod.Text) = 0 Then   'special aqt line to encode results
					j = j + 1
					words(j) = words(i)
					numaqt = numaqt + 1
				Else
					p = InStr(words(i), "--")
					If p <> 1 Then
						If p > 1 Then
							'remove any comments
							p = findstring(words(i), 1, outlen, "--", False, "", False, "", False, False, False)
							If p > 0 Then
								If InStrRev(words(i), "/*", p) = 0 And InStr(p, words(i), "*/") = 0 Then
									words(i) = Left(words(i), p - 1)
								End If
							End If
						End If
						If Len(Trim(words(i))) > 0 Then snext = concat(snext, words(i), vbNewLine)
					End If


				End If
			Else
				'delimiter line - the statement collected so far is complete
				If Len(snext) > 0 Then
					j = j + 1
					words(j) = snext
					snext = ""
				End If
			End If
ignore2:
		Next
		' A final statement with no closing delimiter line is still kept.
		If Len(snext) > 0 Then
			j = j + 1
			words(j) = snext
		End If
		words_count = j
		Return response

	End Function

	''' <summary>
	''' Qualifies catalog references in sql with database D according to aqt_type. For "M"/"E" with
	''' D "sales" and server "srv", "dbo." becomes the formatted srv name, a dot, the formatted
	''' sales name and ".dbo."; "sys." is handled the same way. Other types have their own rules,
	''' and unknown types return sql unchanged.
	''' </summary>
	Public Function change_sql_database(ByRef db As AQTDatabase, ByRef sql As String, ByRef D As String, ByVal servername As String) As String
		Dim response, messagetext, column As String


		Select Case db.aqt_type

			Case "M", "E"
				column = format_col_name(db, D, False, False)
				If servername <> "" Then column = format_col_name(db, servername, False, False) & "." & column
				response = sql
				response = Replace(response, "dbo.", column & ".dbo.")
				response = Replace(response, "sys.", column & ".sys.")
			Case "I"
				' Informix text that already contains ":informix." is left alone, so names are not
				' prefixed twice.
				If InStr(1, sql, ":informix.", CompareMethod.Text) = 0 Then
					response = Replace(sql, "informix.", D & ":informix.", , , CompareMethod.Text)
				Else
					response = sql
				End If
			Case "H"
				column = format_col_name(db, D, False, False)
				response = sql
				messagetext = "DEFINITION_SCHEMA"
				response = Replace(response, messagetext, column & "." & messagetext)
			Case "Y"
				response = Replace(sql, "database()", "'" & D & "'")
			Case Else
				response = sql
		End Select

		Return response
	End Function

	Public Sub copy_gridtext_tofile(ByRef dlg As Object, ByRef t As String, ByRef sdir As String)

		Dim result As String
		Dim idx As Short
		Dim curr_dir As String

		On Error GoTo cerror

		' Text starting with the nine-character "<aqtfile>" tag carries a file path after the tag.
		' That path is the starting directory for the dialog and, when isaqtfile holds, the source
		' of a file copy instead of a text save.
		If Left(t, 9) = "<aqtfile>" Then
			curr_dir = Mid(t, 10)
		Else
			curr_dir = sdir
		End If
		result = get_save_file_name(curr_dir, "All Files (*.*)|*.*", 1, "", "", True)
		If result = "" Then Return

		idx = InStrRev(result, "\")
		' The chosen folder is stored in copylobdir, keeping the trailing backslash.
		If idx > 0 Then copylobdir = Left(result, idx)

		If fileexists(result, True) Then
			If MsgBox("Overwrite contents of " & result & "?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return
			Call DeleteFile(result)
		End If

		If isaqtfile(t) Then
			curr_dir = Mid(t, 10)
			CopyFile(curr_dir, result, False)
			MsgBox("File copied to " & result)
		Else
			If save_to_file(result, t) <> 0 Then
				MsgBox("Saved failed")
				Return
			Else
				MsgBox("Value copied to " & result)
			End If
		End If

		Return

' Any error ends the copy with a message.
cerror:
		MsgBox("Copy failed: " & Err.Description)
	End Sub


	''' <summary>
	''' Returns 0 on success, 1 when the user declines to overwrite, and 2 on failure; a failure
	''' from save_file also stores its message in errmsg. The overwrite prompt is skipped for names
	''' that IsDLFile accepts.
	''' </summary>
	Public Function save_to_file(ByRef fname As String, ByRef t As String, Optional ByRef promptoverride As Boolean = False, Optional ByRef savemsg As Boolean = False, Optional ByRef appendmode As Boolean = False) As Short
		Dim response As String

		On Error GoTo cerror

		If promptoverride And Not IsDLFile(fname) Then
			If fileexists(fname, True) Then
				If MsgBox("Overwrite contents of " & fname & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return 1
			End If
		End If


		response = save_file(fname, t, appendmode, True, False, False, False, False)
		If response = "" Then
			If savemsg Then MsgBox("Saved to " & fname)
			Return 0
		Else
			If savemsg Then MsgBox("Saved to " & fname & " failed" & vbCrLf & response, vbExclamation)
			errmsg = response
			Return 2
		End If


cerror:
		Return 2

	End Function
	''' <summary>
	''' Same results as save_to_file, but the overwrite prompt applies to every name.
	''' </summary>
	Public Function save_to_file_net(ByRef fname As String, ByRef t As String, Optional ByRef promptoverride As Boolean = False, Optional ByRef savemsg As Boolean = False, Optional ByRef appendmode As Boolean = False) As Short
		Dim response As String

		On Error GoTo cerror

		If promptoverride Then
			If fileexists(fname, True) Then
				If MsgBox("Overwrite contents of " & fname & "?", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.No Then Return 1
			End If
		End If


		response = save_file(fname, t, appendmode, True, False, False, False, False)
		If response = "" Then
			If savemsg Then MsgBox("Saved to " & fname)
			Return 0
		Else
			If savemsg Then MsgBox("Saved to " & fname & " failed" & vbCrLf & response, vbExclamation)
			errmsg = response
			Return 2
		End If


cerror:
		Return 2

	End Function
	''' <summary>
	''' Strips the folder and a trailing ".sql", e.g. "C:\q\orders.sql" gives "orders". The suffix
	''' check is case-sensitive, so ".SQL" stays.
	''' </summary>
	Public Function get_short_queryname(ByRef s As String) As String

		Dim response As String
		Dim i As Short

		response = ""

		If Len(s) = 0 Then Return ""
		'remove directory name
		i = InStrRev(s, "\")
		If i = 0 Then
			response = s
		Else
			response = Mid(s, i + 1)
		End If

		'remove .sql if there
		If Right(response, 4) = ".sql" Then
			response = Left(response, Len(response) - 4)
		End If

		Return response

	End Function

	Public Function geterror() As String

		Dim err_number As Integer

		' Uses the last Win32 error from a DLL call; 0 yields an empty string.
		err_number = Err.LastDllError
		If err_number <> 0 Then
			Return FormatError(err_number)
		Else
			Return ""
		End If

	End Function

	''' <summary>
	''' Reuses a running Excel and sets xl_already_open; otherwise it starts a new one. If both
	''' attempts fail, result holds the message and no application is returned.
	''' </summary>
	Public Function get_excel_application(ByRef result As String, Optional ByRef xl_already_open As Boolean = False) As Microsoft.Office.Interop.Excel.Application

		Dim excel_app As Microsoft.Office.Interop.Excel.Application
		result = ""
		xl_already_open = False
		Try
			' Get running instance of Excel.  
			excel_app = GetObject(, "Excel.Application")
			' This errors if no instance of Excel.
			If Not excel_app Is Nothing Then xl_already_open = True
		Catch ex As Exception

			' Get new instance of excel. 
			Try
				excel_app = New Microsoft.Office.Interop.Excel.Application
			Catch ex2 As Exception
				result = "Unable to start Excel:" & ex2.Message
			End Try
		End Try

		Return excel_app
	End Function
	Public Function FormatError(ByRef errcode As Integer) As String

		Dim RetStr As String
		Dim erp As String

		' FormatMessage writes into a 200-character buffer, and the text is cut at the first
		' Chr(0) and trimmed. Two specific codes are then replaced with fixed messages.
		RetStr = Space(200)
		FormatMessage(FORMAT_MESSAGE_FROM_SYSTEM, 0&, errcode, 0&, RetStr, 200, 0)
		erp = Chr(0)
		FormatError = Trim(text_before(RetStr, erp))

		If errcode = -2147467259 Then FormatError = "Insufficient authority"
		If errcode = -2147220992 Then FormatError = "Undefined error - may be insufficient authority"

	End Function
	Public Function Get_Setting(ByRef sys2 As String, ByRef key As String, ByRef default_value As String, Optional ByRef machine_key As Boolean = False, Optional ByRef machine_key_only As Boolean = False) As String

		Dim response As String
		Dim pathname As String

		On Error GoTo use_default

		response = ""

		' A non-empty machine-level value wins; with machine_key_only it is returned even if
		' empty. Otherwise the per-user value under sys2 is used, falling back to default_value
		' when absent or on any error.
		If machine_key Then
			response = Get_Setting_reg(sys2, key)
			If machine_key_only Then
				If response Is Nothing Then response = ""
				Return response
			End If

			If Not response Is Nothing And response <> "" Then Return response
		End If

		pathname = "HKEY_CURRENT_USER\Software\VB and VBA Program Settings\Zalvitra\" & sys2
		response = My.Computer.Registry.GetValue(pathname, key, default_value)

		If response Is Nothing Then response = default_value
		Return response

use_default:
		response = default_value
		If dbug Then mod_trace("Get_Setting" _
		, sys2 _
		, key, Err.Description, "", "", "", "", "")
		Return response

	End Function

End Module
