' Runs the database sign-on form. It fills and filters the ODBC data source list (lvdbs) from the
' shared 1-based arrays datasources/drivernames. It shows the recent-connection list (lvrecent)
' from recentdbs, with each row's Tag holding its DB_list_type entry so handlers can edit it in
' place. set_recent copies a chosen entry into the sign-on fields and opens the advanced panel
' when the entry needs it. Button handlers configure or remove ODBC data sources, edit
' descriptions, or drop recent entries and save. showform keeps the showing_advanced flag and the
' form height in step.
Imports System.Collections.Generic
Imports System.Windows.Forms.ListView
Imports System.Windows.Forms.ColumnHeader
Imports System.Data.Common
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Data
Imports System.Data.SqlClient

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic

Imports aqtdbinterface.aqtdbinterface

Partial Class dbasign
	Inherits System.Windows.Forms.Form

	Public WithEvents btnnew As System.Windows.Forms.Button
	
	''' <summary>
	''' A regtype of "X" or "R" shows the text from get_key_name; any other value shows the
	''' evaluation text. The bitness suffix comes from is_64bit_mode.
	''' </summary>
	Sub do_caption()
		Dim abtext As String
		Select Case regtype
			Case "X", "R"
				abtext = get_key_name(regtype, reghash)
			Case Else
				abtext = "Evaluation Version"
		End Select
		Me.Text = "Database Signon - " & AQT_Version() & IIf(is_64bit_mode(), " (64-bit)", " (32-bit)") & " - " & abtext
	End Sub

	''' <summary>
	''' Both arguments are ByRef, so the caller's variables change: filtername comes back trimmed
	''' and stripped of its markers, and an empty filterdriver comes back as "(all)". Matching
	''' ignores case. A leading "-" inverts the match, and a following "." requires a match at the
	''' start of the name. For example, "sales" keeps any name containing "sales", ".sales" keeps
	''' names starting with it, and "-.sales" hides those.
	''' </summary>
	Sub do_filter(ByRef filtername As String, ByRef filterdriver As String)

		On Error GoTo do_filter_err
		
		Dim flt As String
		Dim num As Short
		Dim li As ListViewItem
		Dim okay As Boolean
		Dim nodriver As Boolean
		Dim nofilter As Boolean
		Dim exclude As Boolean
		
		filtername = Trim(filtername)
		lvdbs.Items.Clear()
		Me.Refresh()
		
		' The "-" must come before the ".", so "-.x" is an excluded prefix, while in ".-x" the "-"
		' is part of the text. A bare "-" leaves an empty filter, which shows every source.
		exclude = (VB.Left(filtername, 1) = "-")
		If exclude Then filtername = Mid(filtername, 2)
		nofilter = (VB.Left(filtername, 1) = ".")
		If nofilter Then filtername = Mid(filtername, 2)
		
		nodriver = (filterdriver = "")
		If nodriver Then filterdriver = "(all)"
		
		For num = 1 To num_datasources
			okay = True
			If Len(filtername) > 0 Then
				flt = InStr(1, datasources(num), filtername, CompareMethod.Text)
				' Without the "." marker any position counts; with it, only position 1 does.
				okay = (flt = 1 And nofilter) Or (Not nofilter And flt > 0)
				If exclude Then okay = Not okay
			End If
			If okay Then
				If filterdriver <> "(all)" Then
					If drivernames(num) <> filterdriver Then okay = False
				End If
			End If
			If okay Then
				li = lvdbs.Items.Add(datasources(num))
				' The Tag holds the 1-based array index as text; Str adds a leading space for
				' positive numbers.
				li.Tag = Str(num)
				li.SubItems.Add(drivernames(num))
			End If
		Next 
		
		' The first row is selected and its name copied to txtsys, so a filter change also changes
		' the pending data source name.
		If lvdbs.Items.Count > 0 Then
			lvdbs.Items(0).Selected = True
			txtsys.Text = lvdbs.Items(0).Text
		End If
		Exit Sub
		
do_filter_err: 
		err_msg_simple("do_filter", Err.Description, "")
		
	End Sub
	
	''' <summary>
	''' Rebuilds the arrays from the rows now shown, keeping index 0 unused. After a filter, sources
	''' that were hidden drop out and num_datasources shrinks to the visible count. An empty list
	''' only sets the count to 0. Each row must carry a driver sub-item, as do_filter adds.
	''' </summary>
	Sub save_datasources()
		num_datasources = lvdbs.Items.Count
		If num_datasources = 0 Then Exit Sub
		ReDim datasources(num_datasources)
		ReDim drivernames(num_datasources)
		For i As Short = 1 To num_datasources
			datasources(i) = lvdbs.Items(i - 1).Text
			drivernames(i) = lvdbs.Items(i - 1).SubItems.Item(1).Text
		Next i
	End Sub
	
	''' <summary>
	''' Returns False only when the name is listed among the current user's ODBC data sources. A
	''' missing value yields the "" default, and a missing key yields Nothing; both count as True.
	''' </summary>
	Function is_sys_dsn(ByRef dsn As String) As Boolean
		
		Dim entryval As String
		
		Dim regdsn As String
		regdsn = "HKEY_CURRENT_USER\Software\ODBC\ODBC.INI\ODBC Data Sources"
		
		entryval = My.Computer.Registry.GetValue(regdsn, dsn, "")
		is_sys_dsn = entryval Is Nothing Or entryval = ""
		
	End Function
	
	''' <summary>
	''' Entries with an empty dbs are skipped, which is how comconfig marks a removed entry. Each
	''' no_* flag becomes True as soon as any entry has a value for its column. Columns 2, 3, 5 and
	''' 6 are then given a width or collapsed to 0; columns 0, 1 and 4 are always kept.
	''' </summary>
	Sub load_recent()
		On Error GoTo load_recent_err
		
		Dim no_connstr As Boolean
		Dim no_dbs As Boolean
		Dim no_uid As Boolean
		Dim no_startup As Boolean
		Dim li As ListViewItem
		Dim dbitem As DB_list_type
		
		no_dbs = False
		no_uid = False
		no_connstr = False
		no_startup = False
		
		lvrecent.Items.Clear()
		
		' Sub-item order must stay in step with the column indexes used below and in
		' chkconn/comdesc: 2 database, 3 oracle_priv, 4 Desc, 5 connect_string, 6 the
		' connect-on-start flag.
		For Each dbitem In recentdbs
			If dbitem.dbs <> "" Then
				li = lvrecent.Items.Add(dbitem.dbs)
				li.Tag = dbitem
				li.SubItems.Add(dbitem.uid)
				li.SubItems.Add(dbitem.database)
				li.SubItems.Add(dbitem.oracle_priv)
				li.SubItems.Add(dbitem.Desc)
				li.SubItems.Add(dbitem.connect_string)
				li.SubItems.Add(IIf(dbitem.connect_on_start, "Y", ""))
				If dbitem.oracle_priv <> "" Then no_uid = True
				If dbitem.database <> "" Then no_dbs = True
				If dbitem.connect_string <> "" Then no_connstr = True
				If dbitem.connect_on_start Then no_startup = True
			End If
		Next dbitem

		If lvrecent.Items.Count > 0 Then
			lvrecent.Items(0).Selected = True
		End If

		If Not no_dbs Then
			lvrecent.Columns(2).Width = 0
		Else
			lvrecent.Columns(2).Width = 170
		End If

		If Not no_uid Then
			lvrecent.Columns(3).Width = 0
		Else
			lvrecent.Columns(3).Width = 142
		End If

		If Not no_connstr Then
			lvrecent.Columns(5).Width = 0
		Else
			lvrecent.Columns(5).Width = 236
		End If

		If Not no_startup Then
			lvrecent.Columns(6).Width = 0
		Else
			lvrecent.Columns(6).Width = 95
		End If
		
		Exit Sub
		
load_recent_err: 
		err_msg_simple("load_recent", Err.Description, "")
		
	End Sub
	
	Sub send_ver_msg()
		' Check to see if the AQT version is different from the Ver value stored in the registry
		' If it is, then offer to display the "New Features" help in AQT.hlp
		
		On Error Resume Next
		
		Dim Ver_value As String
		Dim aqt_version As String
		Dim is_older As Boolean
		Dim old_ver As Version = Nothing
		
		Ver_value = Get_Setting("Signon", "Version", "", False, False)
		aqt_version = My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
		
		' A Version comparison orders "9.10" after "9.9", where a string comparison would not.
		' Plain string comparison is used only when the stored value does not parse.
		If Version.TryParse(Ver_value, old_ver) Then
			is_older = old_ver < New Version(aqt_version)
		Else
			is_older = Ver_value < aqt_version
		End If
		
		' On first run the stored value is "", which fails to parse and compares as older. No
		' message is shown, but the current version is still saved below, so the prompt appears
		' only after a later upgrade.
		If Ver_value <> "" And is_older Then
			If MsgBox("Thank you for upgrading to AQT Version " & aqt_version & vbCrLf & _
				"Do you want to see the new features for this release?", vbQuestion + vbYesNo) = vbYes Then
				show_help(1396)
			End If
		End If
		If is_older Then Save_Setting("Signon", "Version", aqt_version, False, False, False)
	End Sub
		
		
	''' <summary>
	''' fname is added only for file-based types. "A", "X", "A7", "D" and "T" use the DBQ key and
	''' "L" uses the Database key; any other type gets just the driver part. For example, driver
	''' "D1" with type "L" and file "f.db" gives "Driver={D1};Database=f.db;".
	''' </summary>
	Sub set_connection_string(ByRef driver As String, ByRef fname As String, ByRef filetype As String)
		
		Dim fmt As String
		
		fmt = ""
		If fname <> "" Then
			Select Case filetype
				Case "A", "X", "A7", "D", "T"
					fmt = "DBQ=" & fname & ";"
				Case "L"
					fmt = "Database=" & fname & ";"
			End Select
		End If
		txtconn.Text = "Driver={" & driver & "};" & fmt
	End Sub
		
	''' <summary>
	''' Hiding the three buttons moves the remaining ones up, so no gap is left where the hidden
	''' ones were.
	''' </summary>
	Sub set_fprec2_buttons(ByRef showall As Boolean)
		_comconfig_2.Visible = showall
		_comman_1.Visible = showall
		btnnew.Visible = showall
		If showall Then
			_comconfig_3.Top = 60
			comdesc.Top = 90
			compurge.Top = 150
		Else
			_comconfig_3.Top = 0
			comdesc.Top = 30
			compurge.Top = 60
		End If
	End Sub
		
	''' <summary>
	''' showall builds up whether the entry uses any advanced setting: a database, oracle_priv, a
	''' forced password prompt or a prompt type. A connect string overrides it to False. The panel
	''' is redrawn only when that differs from its current visibility.
	''' </summary>
	Sub set_recent(ByRef recdbs As DB_list_type)

		Dim showall As Boolean
		Dim chkval As Short
		Dim pwd As String
		Dim displaypwd As String

		If recdbs Is Nothing Then Exit Sub

		chkshowpw.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkshowpw.Enabled = False

		txtsys.Text = recdbs.dbs
		txtuid.Text = recdbs.uid
		txtdbs.Text = recdbs.database

		If recdbs.database <> "" Then
			showall = True
			chkdbs.Checked = False
		Else
			chkdbs.Checked = True
		End If
		
		chkconn.Checked = recdbs.connect_on_start
		cmboracleuser.Text = recdbs.oracle_priv
		If recdbs.oracle_priv <> "" Then showall = True

		' When a password is stored, the encoded value stays in txtpass.Tag and only a placeholder
		' is shown. do_dec is used just to test that the value decodes, and "Type mismatch" counts
		' as failure. A failed or empty decode clears the box and checks chkpass.
		If recdbs.uid <> "" Then
			pwd = recdbs.pwd
			If opt.disable_save_pwd.value Then pwd = ""
			txtpass.Tag = ""
			If pwd <> "" Then
				displaypwd = do_dec(pwd)
				If displaypwd = "Type mismatch" Then displaypwd = ""
				If displaypwd = "" Then
					txtpass.Text = ""
				Else
					txtpass.Text = DISPLAY_PWD ' A little obscurity
					txtpass.Tag = pwd
				End If
				If recdbs.uid <> "" And displaypwd = "" Then
					chkpass.CheckState = System.Windows.Forms.CheckState.Checked
					showall = True
				Else
					chkpass.CheckState = System.Windows.Forms.CheckState.Unchecked
				End If
			Else
				txtpass.Text = ""
			End If
		Else
			txtpass.Text = ""
		End If
		' Show-password is enabled only for an empty box, so the placeholder text cannot be
		' revealed.
		If txtpass.Text = "" Then chkshowpw.Enabled = True

		' prompt_type 2 checks chkprompt and 1 checks chkprompt2; 0 or any other value leaves both
		' unchecked.
		chkval = Val(recdbs.prompt_type)
		chkprompt.CheckState = System.Windows.Forms.CheckState.Unchecked
		chkprompt2.CheckState = System.Windows.Forms.CheckState.Unchecked
		Select Case chkval
			Case 2
				chkprompt.CheckState = System.Windows.Forms.CheckState.Checked
				showall = True
			Case 1
				chkprompt2.CheckState = System.Windows.Forms.CheckState.Checked
				showall = True
			Case 0
				'do nothing
		End Select
		
		' A Direct Connect entry moves its name to txtname and clears txtsys. It also disables the
		' _comconfig_2 button below, since there is no DSN to configure.
		If recdbs.connect_string <> "" Then
			txtname.Text = recdbs.dbs
			txtsys.Text = ""
			lbldirect.Text = "(connection using Direct Connect)"
			txtconn.Text = recdbs.connect_string
			showall = False
		Else
			txtconn.Text = ""
			txtname.Text = ""
			lbldirect.Text = ""
		End If

		_comconfig_2.Enabled = (Len(recdbs.connect_string) = 0)
		
		If showall <> fpmore.Visible Then showform(showall)
		
	End Sub
	
	''' <summary>
	''' The height change is guarded by the old showing_advanced value, so repeated calls with the
	''' same mode never grow or shrink the form twice. The flag must therefore be updated last.
	''' </summary>
	Sub showform(ByRef bigmode As Boolean)
		
		Dim habove As Integer
		
		habove = fpmore.Height + lblmore.Height + 20
		
		If bigmode Then
			comoptions.Text = "Advanced <<"
			fpmore.Visible = True
			lblmore.Visible = True
			If Not showing_advanced Then Me.Height = Me.Height + fpmore_height
		Else
			fpmore.Visible = False
			lblmore.Visible = False
			If showing_advanced Then
				comoptions.Text = "Advanced >>"
				Me.Height = Me.Height - fpmore_height
			End If
		End If
		showing_advanced = bigmode
	End Sub


	''' <summary>
	''' Writes the new flag straight into the DB_list_type held in the row's Tag. A short row gets
	''' sub-item 6 inserted, and a collapsed column 6 is widened so the "Y" becomes visible.
	''' </summary>
	Private Sub chkconn_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkconn.CheckStateChanged
		If lvrecent.SelectedItems.Count = 0 Then Exit Sub
		Dim dbitem As ListViewItem = lvrecent.SelectedItems.Item(0)

		Dim aitem As DB_list_type = dbitem.Tag

		If aitem Is Nothing Then Exit Sub

		aitem.connect_on_start = (chkconn.CheckState = CheckState.Checked)
		If dbitem.SubItems.Count > 6 Then
			dbitem.SubItems.Item(6).Text = IIf(aitem.connect_on_start, "Y", "")
		Else
			dbitem.SubItems.Insert(6, New ListViewItem.ListViewSubItem(Nothing, IIf(aitem.connect_on_start, "Y", "")))
		End If

		If dbitem.SubItems.Count > 6 Then
			If lvrecent.Columns.Item(6).Width = 0 And aitem.connect_on_start Then
				lvrecent.Columns.Item(6).Width = 20
			End If
		End If

	End Sub
	
	''' <summary>
	''' Unchecking enables txtdbs and fills in "master" when it is empty.
	''' </summary>
	Private Sub chkdbs_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkdbs.CheckStateChanged
		txtdbs.Enabled = (chkdbs.CheckState = CheckState.Unchecked)
		If chkdbs.CheckState = CheckState.Unchecked And Len(txtdbs.Text) = 0 Then txtdbs.Text = "master"
	End Sub
	
	Private Sub chkshowpw_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkshowpw.CheckStateChanged
		If chkshowpw.CheckState = CheckState.Checked Then
			txtpass.PasswordChar = ""
		Else
			txtpass.PasswordChar = "*"
		End If
	End Sub

	Private Sub cmbrecent_Click()
	End Sub
	
	Private Sub cmbrecent_DblClick()
	End Sub
	
	Private Sub cmbsys_Click()
	End Sub
	
	''' <summary>
	''' A copy of the filter text and a parenthesised cmbtype.Text are passed, so do_filter's ByRef
	''' edits (trimming, "(all)") do not reach the controls.
	''' </summary>
	Private Sub cmbtype_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbtype.SelectedIndexChanged
		Dim txt As String
		txt = txtfilter.Text
		do_filter(txt, (cmbtype.Text))
	End Sub
	
	Private Sub comcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcancel.Click
	End Sub
	
	''' <summary>
	''' The button's Tag picks the action. Buttons 0 and 1 act on the lvdbs selection, which
	''' supplies its own driver. Buttons 2 and 3 act on the lvrecent selection, and 2 looks up the
	''' driver through get_driver_for_dbs; button 3 needs no driver.
	''' </summary>
	Private Sub comconfig_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _comconfig_3.Click, _comconfig_2.Click, _comconfig_1.Click, _comconfig_0.Click
		Dim btnnum As Short
		Dim num As Short
		Dim aqt_dbs As String
		Dim aqt_attr As String
		Dim aqt_driver As String
		Dim numdb As Short

		btnnum = Val(eventSender.tag)
		Dim do_dsn As Boolean
		
		On Error GoTo comconfig_err
		
		num = 1

		Dim dbitem As ListViewItem

		If btnnum > 1 Then
			If lvrecent.SelectedItems.Count = 0 Then MsgBox("Select a Database") : Exit Sub
			dbitem = lvrecent.SelectedItems.Item(0)
			aqt_dbs = dbitem.Text
			aqt_driver = ""
		Else
			If lvdbs.SelectedItems.Count = 0 Then MsgBox("Select a Database") : Exit Sub
			dbitem = lvdbs.SelectedItems.Item(0)
			aqt_dbs = dbitem.Text
			aqt_driver = dbitem.SubItems(1).Text
		End If

		If aqt_dbs = "" Then
			MsgBox("Select a Database")
			Exit Sub
		End If
		
		' SQLConfigDataSource takes a list of null-terminated attributes ending in an extra null,
		' hence the two null characters.
		aqt_attr = "DSN=" & aqt_dbs & vbNullChar & vbNullChar
		
		If btnnum <> 3 And aqt_driver = "" Then
			aqt_driver = get_driver_for_dbs(aqt_dbs)
			If aqt_driver = "" Then
				MsgBox("Cannot find information on Datasource " & aqt_dbs)
				Exit Sub
			End If
		End If
		
		Select Case btnnum
			Case 0, 2 ' Add to list of Databases
				If is_sys_dsn(aqt_dbs) Then
					num = aqtdbinterface.ODBC.SQLConfigDataSource(Me.Handle, aqtdbinterface.ODBC.ODBC_CONFIG_SYS_DSN, aqt_driver, aqt_attr)
				Else
					num = aqtdbinterface.ODBC.SQLConfigDataSource(Me.Handle, aqtdbinterface.ODBC.ODBC_CONFIG_DSN, aqt_driver, aqt_attr)
				End If
			Case 1 ' Remove from the list of databases 
				' added confirm to assure the correct datasource is being removed
				do_dsn = is_sys_dsn(aqt_dbs)
				If MsgBox("Delete " & IIf(do_dsn, "System", "User") & "-Datasource " & aqt_dbs & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then
					Exit Sub
				End If
				If do_dsn Then
					num = aqtdbinterface.ODBC.SQLConfigDataSource(Me.Handle, aqtdbinterface.ODBC.ODBC_REMOVE_SYS_DSN, aqt_driver, aqt_attr)
				Else
					num = aqtdbinterface.ODBC.SQLConfigDataSource(Me.Handle, aqtdbinterface.ODBC.ODBC_REMOVE_DSN, aqt_driver, aqt_attr)
				End If
				' The source list is reloaded so the removed DSN disappears.
				menref_Click()
			Case 3 ' Remove database from the list of "recent" databases
				Dim aqt_item As DB_list_type
				aqt_item = dbitem.Tag
				If numdb < 0 Then Exit Sub
				If MsgBox("Remove " & aqt_dbs & " from the Recent list?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub
				' dbs is blanked before the entry is removed, so load_recent would skip it even if
				' it stayed referenced elsewhere.
				aqt_item.dbs = ""
				recentdbs.Remove(aqt_item.key)
				save_database_list(True)
				load_recent()
		End Select
		Exit Sub
		
comconfig_err: 
		err_msg_simple("comconfig", Err.Description, "")
		
	End Sub
	
	''' <summary>
	''' The old text goes to dbarename through the shared dbarename_file, and the dialog leaves its
	''' result there. A change applies only when it differs from the old text and is not empty, so a
	''' description cannot be cleared this way. Double quotes are removed from the stored value.
	''' </summary>
	Private Sub comdesc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdesc.Click
		
		Dim olddesc As String
		Dim whichdesc As String
		Dim dbitem As ListViewItem
		Dim aqt_item As DB_list_type
		
		If lvrecent.SelectedItems.Count = 0 Then Exit Sub
		
		dbitem = lvrecent.SelectedItems.Item(0)
		aqt_item = dbitem.Tag
		If aqt_item Is Nothing Then Exit Sub
		
		whichdesc = " description"
		
		olddesc = aqt_item.Desc
		dbarename_file = olddesc
		dbarename.Text = "Set" & whichdesc
		dbarename._Label1_0.Text = "Old" & whichdesc
		dbarename._Label1_1.Text = "New" & whichdesc

		dbarename.ShowDialog()
		If dbarename_file <> olddesc And dbarename_file <> "" Then
			olddesc = dbarename_file
			aqt_item.Desc = Replace(olddesc, """", "")
			If dbitem.SubItems.Count > 4 Then
				dbitem.SubItems.Item(4).Text = olddesc
			Else
				dbitem.SubItems.Insert(4, New ListViewItem.ListViewSubItem(Nothing, olddesc))
			End If
		End If
	End Sub
	
	Private Sub comexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexit.Click
		Me.Close()
	End Sub
	
	Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
		menhelp_Click(Me.menhelp, New System.EventArgs())
	End Sub
	
	Private Sub comman_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _comman_1.Click, _comman_0.Click
		menadd_Click()
	End Sub

	''' <summary>
	''' Snapshots the data source names before and after the creation dialog and takes the first
	''' name that was not there before. The GoTo skips to the next new name as soon as a match is
	''' found in the old list. If nothing was created, newdbs stays "" and txtsys is cleared.
	''' </summary>
	Private Sub comnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comnew.Click, btnnew.Click
		' Create new database
		Dim db_list As Collection
		Try


			Dim newdbs As String
			newdbs = ""

			db_list = dbenv.GetDataSources
			dbadbsnew.ShowDialog()

			Dim newdb_list As Collection
			newdb_list = dbenv.GetDataSources

			Dim newitem As Object
			Dim olditem As Object
			For Each newitem In newdb_list
				Dim newname As String
				newname = CType(newitem, aqtdbinterface.aqtdb_DataSource).DataSourceName
				For Each olditem In db_list
					If CType(olditem, aqtdbinterface.aqtdb_DataSource).DataSourceName = newname Then
						GoTo next_newitem
					End If
				Next
				newdbs = newname
				Exit For
next_newitem:
			Next
			menref_Click()
			' optstype(0) is checked in place of optstype(1) before the new item is searched for.
			If optstype(1).Checked = True Then optstype(0).Checked = True
			For Each li As ListViewItem In lvdbs.Items
				If li.Text = newdbs Then
					li.Selected = True
					lvdbs.TopItem = li
					Exit For
				End If
			Next li
			txtsys.Text = newdbs

		Catch ex As Exception
			err_msg_simple("comnew", ex.Message, "")

		End Try
	End Sub

	Private Sub comoptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comoptions.Click
		showform(Not showing_advanced)

	End Sub

	Private Sub comrem_Click()
	End Sub

	''' <summary>
	''' Asks for confirmation, then leaves the actual purge of the Recent list to menpurge_Click.
	''' </summary>
	Private Sub compurge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles compurge.Click

		If MsgBox("This function will purge from the Recent list entries from Databases that not longer exist. Do you want to proceed?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Exit Sub

		menpurge_Click()
	End Sub
	
	Private Sub comref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _comref_2.Click

		Dim btnnum As Short = Val(eventSender.tag)

		menref_Click()
	End Sub

End Class
