' Gathers helpers for the query tree, shared-query permissions, WITH-clause parsing, UI colouring
' and connection checks, plus small record classes used elsewhere. ShowQueryTree builds the tree
' from the personal directory and an optional shared directory, recursing through ShowQueryTreeOne
' and storing each folder's full path as the node name. CanChangeQuery reads the same
' shared-directory option to decide whether a file under it may be changed.
' Interpret_WITH_statement splits a WITH statement into its main SELECT and a collection of QWith
' table expressions. The colour helpers read opt.UseSystemColors on each call, and
' Set_tv_node_colors remembers the previously highlighted node through its ByRef argument.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.IO
Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Security.Principal
Imports System.Text.RegularExpressions

Partial Module Module1

	''' <summary>
	''' Returns the text inside the brackets that follow the first "as" token after the second
	''' token, or the input unchanged if none is found or parsing throws.
	''' </summary>
	Private Function unused_parse_WITH_statement(ByRef sql As String) As String
		Dim ret As String = sql
		Try
			'Make sure we have "as(" between tablename and ( as also resuires a space
			sql = Replace(sql, "as(", "as (", , , vbTextCompare)
			sql = Replace(sql, ")as", ") as", , , vbTextCompare)
			Dim wcoll As Collection
			Dim w As Short
			wcoll = splitup_line_coll(sql, " ", True, True, True, "", True, False, False, False, False)
			' Starts at the third token, skipping the leading keyword and the first name.
			For w = 3 To wcoll.Count
				' Make sure what are here are table names - should follow with // as // (
				Dim phrase As String
				Dim next_phrase As String
				Dim er As Integer
				phrase = wcoll.Item(w)
				If phrase.ToLower = "as" Then
					If w > wcoll.Count Then Exit For
					next_phrase = wcoll.Item(w + 1)
					If next_phrase.StartsWith("(") Then
						er = findstring(next_phrase, 2, outlen, ")", True, "", False, "", True, False, False)
						If er > 0 Then
							' Takes the characters between the opening bracket and the closing one
							' found by findstring; if no close is found, it takes the rest of the
							' token.
							ret = Mid(next_phrase, 2, er - 2)
						Else
							ret = Mid(next_phrase, 2)
						End If
						Exit For
					End If
				End If
			Next w
		Catch ex As Exception
		End Try
exitline:
		Return ret
	End Function
	''' <summary>
	''' Decides whether fname may be changed, based on whether it lies under the shared query
	''' directory (prefix match, ignoring case) and on the AllowChangeSharedQueries setting; files
	''' outside that directory always return True.
	''' </summary>
	Public Function CanChangeQuery(ByVal fname As String, ByVal changetype As String, Optional ByVal showmsg As Boolean = True) As Boolean
		Dim asktouse As Boolean = True
		If fname.StartsWith(opt.SharedQueryDirectory.value, StringComparison.CurrentCultureIgnoreCase) Then
			Select Case opt.AllowChangeSharedQueries.value
				' 0=No, 1=Yes with Promp, 2=Yes
				Case 0
					If showmsg Then
						If changetype = "createdir" Then
							MsgBox("Cannot create a directory in the Shared Queries directory")
						Else
							MsgBox("Cannot " & changetype & " a shared query")
						End If
					End If
					asktouse = False
				' With the prompt setting, an empty changetype allows the change without asking,
				' and a suppressed message (showmsg False) refuses it, because no confirmation
				' could be given.
				Case 1
					If changetype = "" Then
						asktouse = True
						Exit Select
					End If
					If showmsg Then
						If changetype = "createdir" Then
							asktouse = MsgBox("You are about to create a directory in the Shared Queries directory. Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
						Else
							asktouse = MsgBox("You are about to " & changetype & " a Shared Query. Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes
							Exit Select
						End If
					Else
						asktouse = False
					End If

				Case 2
					asktouse = True
			End Select
		End If
		Return (asktouse)
	End Function
	''' <summary>
	''' Silent variant: setting 0 refuses, and settings 1 and 2 both leave the default True in
	''' place, so no prompt is ever shown.
	''' </summary>
	Public Function CanChangeQuery(ByVal fname As String) As Boolean
		Dim asktouse As Boolean = True
		If fname.StartsWith(opt.SharedQueryDirectory.value, StringComparison.CurrentCultureIgnoreCase) Then
			Select Case opt.AllowChangeSharedQueries.value
				' 0=No, 1=Yes with Promp, 2=Yes
				Case 0
					asktouse = False
				' Empty case on purpose: asktouse keeps its initial True.
				Case 1
				Case 2
					asktouse = True
			End Select
		End If
		Return (asktouse)
	End Function
	''' <summary>
	''' Rebuilds the tree from scratch; any error is reported once through err_msg_simple instead of
	''' being raised.
	''' </summary>
	Friend Sub ShowQueryTree(ByRef tv As TreeView, ByVal ShowSharedQueries As Boolean)
		On Error GoTo bye
		Dim nd As TreeNode, snd As TreeNode
		Dim sd As String
		tv.ImageList = dbamdi.imagetab
		tv.Nodes.Clear()
		Cursor.Current = Cursors.WaitCursor
		' The node key is the directory path, so callers can map a selected node back to its
		' folder.
		nd = tv.Nodes.Add(opt.querydir.value, "Queries", "run", "run")
		ShowQueryTreeOne(opt.querydir.value, nd)
		nd.SelectedImageKey = "open"
		If ShowSharedQueries Then
			sd = opt.SharedQueryDirectory.value
			' The shared branch is added only when its directory is set, exists and is not the
			' personal directory; the first root is then relabelled to tell the two apart.
			If sd <> "" And direxists(sd) And sd <> opt.querydir.value Then
				nd.Text = "Personal Queries"
				snd = tv.Nodes.Add(sd, "Shared Queries", "run", "open")
				ShowQueryTreeOne(sd, snd)
			End If
		End If
		tv.Nodes.Item(0).Expand()
		Exit Sub

bye:
		err_msg_simple("show_tree", Err.Description, "")
	End Sub
	''' <summary>
	''' Adds one child node per subdirectory of fdir and recurses into each one, so the whole folder
	''' hierarchy is loaded up front; files are not added here.
	''' </summary>
	Private Sub ShowQueryTreeOne(ByVal fdir As String, ByVal nd As TreeNode)
		Dim di As IO.DirectoryInfo
		Dim t As Double
		On Error GoTo bye
		t = VB.DateAndTime.Timer
		di = New IO.DirectoryInfo(fdir)
		' First Sort
		Dim dicoll, sortcoll As Collection
		Dim mcop As ModString.twovals
		Dim mc As ModString.twovals
		Dim d As IO.DirectoryInfo
		Dim snd As TreeNode
		dicoll = New Collection
		For Each d In di.GetDirectories
			mcop = New ModString.twovals(d.Name, d.FullName)
			dicoll.Add(mcop)
		Next
		' Sorting is done on twovals pairs (display name, full path), so each node keeps both its
		' label and its path.
		sortcoll = collection_sort2(dicoll, True)
		For Each mc In sortcoll
			snd = New TreeNode
			snd.Text = mc.s1
			snd.Name = mc.s2
			snd.ImageKey = "closed"
			snd.SelectedImageKey = "open"
			nd.Nodes.Add(snd)
			' Each recursive call has its own error handler, so an unreadable subfolder is
			' reported and skipped while its siblings are still loaded.
			ShowQueryTreeOne(mc.s2, snd)
		Next mc
		' Elapsed seconds for this directory and everything below it, traced only when dbug is on.
		t = VB.DateAndTime.Timer - t
		If dbug Then
			mod_trace("query_show_tree", fdir, t.ToString, "", "", "", "", "", "")
		End If
		Exit Sub
bye:
		err_msg_simple("query_show_tree_one", Err.Description, fdir)
	End Sub
	''' <summary>
	''' Returns the current Windows user's SID string, or Nothing if it cannot be read or is 10
	''' characters or shorter; exceptions are swallowed.
	''' </summary>
	Friend Function Get_User_SID() As String
		Dim id As WindowsIdentity
		Dim user As String
		'returns Nothing if unable to get permissions - means user
		'does not have access to their AppData directory.
		Try
			id = WindowsIdentity.GetCurrent
			If id IsNot Nothing Then
				user = id.User.Value
				If Len(user) > 10 Then Return user
			End If
		Catch ex As Exception
		End Try
		Return Nothing
	End Function
	''' <summary>
	''' Returns the main SELECT text of a WITH statement and fills tabexpressions with one QWith
	''' (alias, column list, expression) per table expression.
	''' </summary>
	Friend Function Interpret_WITH_statement(ByVal sql As String, ByRef tabexpressions As Collection) As String
		Dim pos As Int32
		Dim statement As String
		Dim select_part As String
		Dim allphrases As Collection
		Dim weight_rtn As Short
		Dim mod_name As String = "Interpret_WITH_statement"
		' Default result is the original, untrimmed sql, which is returned unchanged when the text
		' is not a WITH statement or parsing fails; tabexpressions is always reset to a new,
		' possibly empty, collection.
		Interpret_WITH_statement = sql
		tabexpressions = New Collection
		Try
			sql = Trim$(sql)
			If Not sql.StartsWith(AQT_WITH, StringComparison.CurrentCultureIgnoreCase) Then
				If dbug Then mod_trace(mod_name, "Not a WITH stmt", "", "", "", "", "", "", "")
				Exit Try
			End If
			' Drops the first four characters before searching for the main SELECT.
			sql = Mid$(sql, 5).Trim
			pos = findstring(sql, 1, outlen, AQT_SELECT, True, "", False, "", False, True, False)
			If pos = 0 Then
				If dbug Then mod_trace(mod_name, "Cannot find SELECT clause", "", "", "", "", "", "", "")
				Exit Try
			End If
			' Everything before the SELECT is the list of table expressions, split on commas into
			' separate clauses.
			statement = Microsoft.VisualBasic.Left$(sql, pos - 1)
			select_part = Mid$(sql, pos)
			allphrases = splitup_line_coll(statement, ",", True, True, True, "", True, False, False, False, False)
			Dim eachstmt As String
			For Each eachstmt In allphrases

				' at this point we have the actual statement with tab expression - WHere it diggers out the table expressions
				eachstmt = eachstmt.Trim
				' The alias ends at the first delimiter found. For "t (a,b) as (select 1)", a
				' delimiter at position 2 gives the alias "t" and leaves "(a,b) as (select 1)".
				pos = instr_any(eachstmt, " (", 1, weight_rtn)
				If pos = 0 Then
					If dbug Then mod_trace(mod_name, "No delimiter in clause", "", "", "", "", "", "", "")
					Exit For
				End If
				Dim terr_name As String
				terr_name = Microsoft.VisualBasic.Left$(eachstmt, pos - 1).Trim
				eachstmt = Mid$(eachstmt, pos)
				' A clause with no delimiter or no "as" stops the loop, but clauses already
				' collected are kept and select_part is still returned.
				pos = findstring(eachstmt, 1, outlen, "as", True, "", False, "", False, True, False)
				If pos = 0 Then
					If dbug Then mod_trace(mod_name, "No AS in clause", "", "", "", "", "", "", "")
					Exit For
				End If
				Dim terr_cols As String
				Dim terr_sql As String
				terr_cols = Microsoft.VisualBasic.Left$(eachstmt, pos - 1).Trim
				' Skips the two letters of "as". In the example, the column list is "(a,b)" and
				' the expression "(select 1)", each with its enclosing brackets removed.
				terr_sql = Mid$(eachstmt, pos + 2).Trim
				Dim qw As New QWith
				qw.AliasName = terr_name
				qw.Expression = remove_enclosing_brackets(terr_sql).Trim
				qw.collist = remove_enclosing_brackets(terr_cols)
				tabexpressions.Add(qw)
			Next eachstmt
			Interpret_WITH_statement = select_part
		Catch ex As Exception
		End Try
	End Function
	Friend Function GetDPI(g As System.Drawing.Graphics) As Single
		Dim dpiX As Single
		dpiX = g.DpiX
		Return (dpiX)
	End Function
	Friend Function GetBackgroundImage(g As System.Drawing.Graphics) As String
		Dim dpiX As Single
		dpiX = GetDPI(g)
		' Displays above the standard 96 DPI, for example 120 or 144, get the larger image; 96 or
		' lower gets back.jpg.
		If dpiX > 96 Then
			Return (My.Application.Info.DirectoryPath & "\back2.jpg")
		End If
		Return (My.Application.Info.DirectoryPath & "\back.jpg")
	End Function
	''' <summary>
	''' Colours the box as active when it holds a real filter. Text that is empty or that begins
	''' with the AQT_FILTER prompt uses the empty colours; with system colours on, both states look
	''' the same.
	''' </summary>
	Public Sub SetFilterColour(ByVal txt As TextBox)
		Dim emptyback, filterback, filterfore, emptyfore As Color
		If opt.UseSystemColors.value Then
			emptyback = SystemColors.Window
			filterback = SystemColors.Window
			filterfore = SystemColors.WindowText
			emptyfore = SystemColors.WindowText
		Else
			emptyback = Color.White
			filterback = Color.LightGreen
			filterfore = Color.Black
			emptyfore = Color.DarkGray
		End If
		If txt.Text = "" Or txt.Text.StartsWith(AQT_FILTER, StringComparison.CurrentCultureIgnoreCase) Then
			txt.BackColor = emptyback
			txt.ForeColor = emptyfore
		Else
			txt.BackColor = filterback
			txt.ForeColor = filterfore
		End If
	End Sub
	Public Sub SetFilterColour(ByVal txt As ToolStripTextBox)
		Dim emptyback, filterback, filterfore, emptyfore As Color
		If opt.UseSystemColors.value Then
			emptyback = SystemColors.Window
			filterback = SystemColors.Window
			filterfore = SystemColors.WindowText
			emptyfore = SystemColors.WindowText
		Else
			emptyback = Color.White
			filterback = Color.LightGreen
			filterfore = Color.Black
			emptyfore = Color.DarkGray
		End If
		If txt.Text = "" Or txt.Text.StartsWith(AQT_FILTER, StringComparison.CurrentCultureIgnoreCase) Then
			txt.BackColor = emptyback
			txt.ForeColor = emptyfore
		Else
			txt.BackColor = filterback
			txt.ForeColor = filterfore
		End If
	End Sub
	''' <summary>
	''' Highlights nd, restores the previous node's normal colours, then stores nd in prevnode so
	''' that the next call can restore it; the caller must keep the same variable between calls.
	''' </summary>
	Public Sub Set_tv_node_colors(ByVal nd As TreeNode, ByRef prevnode As TreeNode)
		Try
			If opt.UseSystemColors.value Then
				nd.BackColor = SystemColors.Highlight
				nd.ForeColor = SystemColors.HighlightText
				If prevnode IsNot Nothing Then
					prevnode.BackColor = SystemColors.Window
					prevnode.ForeColor = SystemColors.WindowText
				End If
			Else
				nd.BackColor = SystemColors.Highlight
				nd.ForeColor = Color.White
				If prevnode IsNot Nothing Then
					prevnode.BackColor = Color.White
					prevnode.ForeColor = Color.Black
				End If
			End If
			prevnode = nd
		Catch ex As Exception
		End Try
	End Sub
	''' <summary>
	''' True only when both the database object and its connection object exist and report
	''' Connected.
	''' </summary>
	Public Function dbopen(ByVal db As AQTDatabase) As Boolean
		If db Is Nothing Then
			Return False
		ElseIf db.dbobj Is Nothing Then
			Return False
		Else
			Return db.dbobj.Connected
		End If
	End Function

	Friend Class aqtlic_parm
		Public parmname As String
		Public parmval As String
	End Class
	Friend Class env_var ' either registry or env variables with a general type and name
		Public envname As String
		Public envvalue As String
		Public Overrides Function ToString() As String
			Return (envname)
		End Function
	End Class
	Friend Class DBErr
		Inherits Exception
		Public Sub New()
			' The parameterless form uses a fixed "no database connection" message.
			MyBase.New("no database connection")
		End Sub
		Public Sub New(ByVal message As String)
			MyBase.New(message)
		End Sub
		Public Sub New(ByVal message As String, ByVal innerException As Exception)
			MyBase.New(message, innerException)
		End Sub
	End Class
	Public Class Column_function_type
		Public func As String
		Public asname As String
		Public needs_tabid As Boolean
		Public Sub New(ByVal colfunc As String, ByVal col_asname As String, Optional ByVal needs_table_id As Boolean = False)
			func = colfunc
			asname = col_asname
			needs_tabid = needs_table_id
		End Sub
	End Class
	Public Class DB_list_type
		Public dbs As String
		Public uid As String = ""
		Public pwd As String = ""
		Public database As String = ""
		Public prompt_type As Integer
		Public oracle_priv As String = ""
		Public Desc As String
		Public connect_string As String
		Public connect_on_start As Boolean
		Public key As String ' for special feature in registry
		Public driver As String
		Public entrytype As String
		Public registry_key As String
		Public ReadOnly Property IsFileDSN() As Boolean
			Get
				' Case-sensitive prefix test on the stored connection string.
				Return (connect_string.StartsWith("FileDSN"))
			End Get
		End Property
		''' <summary>
		''' Display name is dbs, followed by " (uid)" when a user id is set, for example "PROD
		''' (scott)".
		''' </summary>
		Public ReadOnly Property DisplayDb As String
			Get
				DisplayDb = dbs
				If uid <> "" Then
					DisplayDb = DisplayDb & " (" & uid & ")"
				End If
			End Get
		End Property
		''' <summary>
		''' Serialises to a semicolon record read back by FromString. With a connection string,
		''' fields 4–6 stay empty and the quoted connection string is field 8; without one,
		''' database, prompt_type and oracle_priv fill 4–6 and field 8 is empty. Semicolons in Desc
		''' become spaces.
		''' </summary>
		Public Overrides Function ToString() As String
			If connect_string <> "" Then
				Return (dbs & ";" & uid & ";" & pwd & ";;;;" & """" & Replace(Desc, ";", " ") & """" & ";""" & connect_string & """;" & set_yn(connect_on_start, False) & ";" & entrytype & ";")
			Else
				Return (dbs & ";" & uid & ";" & pwd & ";" & database & ";" & prompt_type & ";" & oracle_priv & ";""" & Replace(Desc, ";", " ") & """;;" & set_yn(connect_on_start, False) & ";" & entrytype & ";")
			End If
		End Function
		''' <summary>
		''' Reads fields 1 to 10 of the record written by ToString, strips quotes from Desc and
		''' connect_string, and maps the yes/no field through is_yes.
		''' </summary>
		Public Sub FromString(ByVal recstring As String)
			Dim a(10) As String
			' Requests up to 10 fields, matching the positions ToString writes.
			splitup_line_simple(recstring, ";", 10, a, True, True, True, False, "", False, False, False)
			dbs = a(1)
			uid = a(2)
			pwd = a(3)
			database = a(4)
			prompt_type = Val(a(5))
			oracle_priv = a(6)
			Desc = removechar(a(7), """", False)
			connect_string = removechar(a(8), """", False)
			connect_on_start = is_yes(a(9))
			entrytype = a(10)
			' key is not stored in the record, so every load gets a new unique id and registry_key
			' is cleared.
			key = GetUniqueId()
			registry_key = ""
		End Sub
		Public Sub New()
		End Sub
	End Class
	Public Class sendto_type
		Public descr As String
		Public fType As String
		Public prog As String
		Public default_Renamed As Boolean
		Public Sub New()
		End Sub
	End Class
	Public Class pivot_options_type
		Public group_cols_num As Short
		<VBFixedArray(10)> Public group_cols() As String
		Public pivot_col As String
		Public analysis_col As String
		Public sort_cols As Boolean
		Public do_pivot As Boolean
		Public no_anal_col As Boolean
		Public pivot_col_type As String
		Public use_buckets As Boolean
		Public num_buckets As Short
		Public bucket_vals() As String
		Public buckets_inc_null As Boolean ' include record if null in pivot - to 'other'
		Public buckets_inc_last As Boolean ' include last record in bucket - top and bottom off
		Public tabulation As Boolean ' whether to have the Tabulate Columns option on
		''' <summary>
		''' Must be called before group_cols is used; ReDim(10) gives indexes 0 to 10.
		''' </summary>
		Public Sub Initialize()
			ReDim group_cols(10)
		End Sub
		Public Function Export() As String
			Return ("pivotcol=" & pivot_col & " anal=" & analysis_col & " group=" & delimited_list(group_cols, ", ", 0, False) & " sort=" & sort_cols & " do_pivot=" & do_pivot & " no_anal=" & no_anal_col & " pivot_coltype=" & pivot_col_type & " tab=" & tabulation & " use_buck=" & use_buckets & " num_buck=" & num_buckets)
		End Function
	End Class
	Public Class tablist_type
		Public dbname As String = ""
		Public db As AQTDatabase = Nothing
		Public correl As String = ""
		Public tabname As String = ""
		Public tabname_quoted As String = ""
		Public unqual_tabname As String = ""
		Public unqualified_tabname As String = ""
		Public qual_tabname As String = ""
		Public quoted As Boolean = False
		Public got_cols As Boolean = False
		Public got_pks As Boolean = False
		Public got_fks As Boolean = False
		Public cols As New Collection
		Public Left_Renamed As Integer = 0
		Public Width As Short = 0
		Public Top As Integer = 0
		Public Height As Short = 0
		Public f As dbaguitab = Nothing
		Public deleted_flag As Boolean = False
		Public subselect As String = ""
		Public genned As Boolean = False
	End Class
	Public Class seltab_type
		Public Name As String
		Public rownum As Integer
		Public tabnum As Short
		Public Schema As String
		Public tabname As String
		Public tabname_quoted As String
		Public schema_id As String
		Public tabname_id As String
		Public objtype As String
		Public joinwhere As String
		Public dbs As String
	End Class
	Public Class stmt_type_type
		Public intype As String
		Public outtype As String
		Public Sub New(ByVal in_type As String, ByVal out_type As String)
			intype = in_type
			outtype = out_type
		End Sub
	End Class
	Public Class xdb_join_type
		Public xdb_join As Boolean
		Public sql As Collection
		Public db As Collection
		Public joincols As Collection
		Public collist As String
		Public jointype As String
		''' <summary>
		''' The collections are Nothing until Initialize runs, so callers must call it before adding
		''' sql, db or join columns.
		''' </summary>
		Public Sub Initialize()
			sql = New Collection
			db = New Collection
			joincols = New Collection
			collist = ""
			jointype = ""
			xdb_join = False
		End Sub
	End Class
	''' <summary>
	''' Compares against every installed font family name, ignoring case, and returns on the first
	''' match.
	''' </summary>
	Private Function Font_Is_Installed(ByVal FontName As String) As Boolean
		Dim fonts As New Drawing.Text.InstalledFontCollection
		For Each fam As Drawing.FontFamily In fonts.Families
			If fam.Name.ToLower = FontName.ToLower Then
				Return True
			End If
		Next
		Return False
	End Function
End Module
