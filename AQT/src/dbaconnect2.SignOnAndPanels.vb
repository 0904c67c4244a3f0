' Runs the sign-on dialog and the panels that choose what to connect to. Each selection handler
' (recent list, DSN list, file DSN, driver or connection string, and MovePanel through a panel's
' Tag) sets the shared selectiontype, and btnsignon_Click reads it later to decide how to build
' the connection. btnsignon_Click sends either one target or a list of profiles to signon, which
' calls do_connect and reports success only through the shared signedonok flag. The DSN filter
' works from the arrays that save_datasources copies out of lvwall, so that copy must be taken
' before do_filter first clears the list.
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Imports Xceed.Grid
Imports Xceed.Editors
Imports AQTADODB
Imports System.Data.SqlClient


Partial Friend Class dbaconnect2
	Inherits System.Windows.Forms.Form
	Private Sub btnsignon_Click(sender As System.Object, e As System.EventArgs) Handles btnsignon.Click
		Dim again As Boolean
		Dim sn As Short
		Signon_dbs = txtdbs.Text
		signon_uid = txtuser.Text
		signon_pwd = txtpwd.Text
		Dim dbname As String = txtdbname.Text
		Dim conn As String = ""
		Dim stype As String = selectiontype
		Dim entrytype As String = ""
		Dim sqlite_special As Boolean = False
        Dim j As Short
        Dim prompt As Short
        Dim user_db_list As Collection

		user_db_list = Nothing
		entrytype = selectiontype

		' Prompt level: 2 when chkprompt is ticked, 1 when only chkprompt2 is, otherwise Nothing,
		' which is 0 for a Short. chkprompt wins if both are ticked.
		If chkprompt.Checked = True Then
			prompt = 2
		ElseIf chkprompt2.Checked = True Then 
			prompt = 1
		Else
            prompt = Nothing
        End If

		stype = lbltype.Text

		Select Case selectiontype
			Case "d"
				' Several selected DSNs become a list of profiles, each signed on in turn. A
				' single DSN leaves user_db_list as Nothing, so it falls through to the one-shot
				' signon with the text box values and an empty conn.
				If lvwall.SelectedItems.Count > 1 Then
					'. This is an list of profiles
					user_db_list = New Collection
							Dim ual_savedns As DB_list_type
					For j = 1 To lvwall.SelectedItems.Count
						'.
						'. Set up the array
						'.
						ual_savedns = New DB_list_type
						ual_savedns.dbs = lvwall.SelectedItems(j - 1).Text
						'. 
						'. if the "set passwords" box is checked activate the matching dbname entries with 
						'. the same password
						If SetPwd = True Then
							Dim db As String = ual_savedns.dbs
                            For Each ual As DB_list_type In recentdbs
                                If ual.dbs = db Then
                                    ual_savedns.uid = ual.uid
                                    ual_savedns.pwd = ual.pwd
                                    ual_savedns.database = ual.database
                                    ual_savedns.oracle_priv = ual.oracle_priv
                                End If
                            Next
                        End If
						user_db_list.Add(ual_savedns)
					Next j
				End If
			Case "r"
				'. If we have several recent dbs selected, treat as a list
				If lvrecent.SelectedItems.Count > 1 Then
					'. This is an array of profiles
					user_db_list = New Collection
						Dim recent_entry As DB_list_type
					For j = 1 To lvrecent.SelectedItems.Count
						'.
						'. Set up the array
                        '.
                        recent_entry = New DB_list_type
						' The entry is replaced by the item's Tag, so each list entry carries the
						' saved connect string, entry type and prompt type of that recent sign-on.
						recent_entry = lvrecent.SelectedItems(j - 1).Tag
						'. 
						user_db_list.Add(recent_entry)
					Next j
				Else
					stype = lbltype.Text
					' A single recent entry signs on with its saved connect string. For entry
					' types "db2" and "o", sqlite_special becomes True, and it reaches signon as
					' add_userid_to_connection_string.
					If stype <> "d" And lvrecent.SelectedItems.Count = 1 Then
						Dim recent_entry As DB_list_type = lvrecent.SelectedItems(0).Tag
						conn = recent_entry.connect_string
						sqlite_special = recent_entry.entrytype = "db2" Or recent_entry.entrytype = "o"
						entrytype = recent_entry.entrytype
					End If
				End If
			Case "f", "c", "a", "db2", "o", "sql", "mysql"
                ' For the direct-connection panel types, the connection string is generated from
                ' the panel fields, using the prompt level worked out above.
                conn = GenConnectionString(prompt, sqlite_special)
        End Select

		' For recent and DSN selections: chkpass forces an empty password, and an empty password
		' also clears the user id. When txtpwd shows the DISPLAY_PWD placeholder, the real value
		' is taken from txtpwd.Tag through do_dec.
		If selectiontype = "r" Or selectiontype = "d" Then

            If chkpass.Checked = True Then
                signon_pwd = ""
            Else
                If signon_pwd = "" Then signon_uid = ""
            End If
            If signon_pwd = DISPLAY_PWD And txtpwd.Tag <> "" Then signon_pwd = do_dec(txtpwd.Tag)

        End If
		again = False

		' Signs on to each profile in order. After the first success, the status label of the
		' newest explorer form from dbamdi becomes the target for later messages, and its current
		' text is captured. On the first failure the loop stops; if anything already succeeded the
		' form closes, otherwise it stays open. Either way the settings below are not saved.
		If user_db_list IsNot Nothing Then

            Dim tsl As ToolStripStatusLabel
            Dim tslts As String
            tslts = ""
            tsl = Nothing
            For Each DLT As DB_list_type In user_db_list
				signedonok = False
                sqlite_special = DLT.entrytype = "db2" Or DLT.entrytype = "o"
                signon(DLT.dbs, DLT.uid, do_dec(DLT.pwd), DLT.database, DLT.prompt_type, DLT.connect_string,
                       DLT.oracle_priv, DLT.entrytype, tsl, sqlite_special)
                ' Puts back the label text captured after the previous success, once this entry's
                ' signon has finished.
                If tsl IsNot Nothing Then tsl.Text = tslts
                If signedonok = True Then
					again = True
                    Dim f As dbatab = dbamdi.GetLastDBExplorerForm()
                    If f IsNot Nothing Then
                        tsl = f.ToolStripStatusLabel1
                        tslts = tsl.Text
                    End If
                Else
					If again = True Then Me.Close()
					Exit Sub
				End If
			Next
		End If

		If user_db_list Is Nothing Then
			'. otherwise do it once
			signedonok = False
			' A recent entry signs on with the entry type saved with it rather than the type
			' label, so the right connection path is used.
			If selectiontype = "r" Then
				'. Use the saved type
				stype = entrytype
			End If

			signon(Signon_dbs, signon_uid, signon_pwd, dbname, prompt, conn, cmboracleuser.Text,
                   stype, ToolStripStatusLabel1, sqlite_special)
		End If
		'. This allows several sign ons to the multidb explorer via the window menu 
		If signedonok = True Then
			dbamdi.logoncount = dbamdi.logoncount + 1
			If regtype <> "R" And regtype <> "X" And dbamdi.logoncount > 1 And version_trial_expired = False Then
			End If
			Save_Setting("Signon", "Uid", signon_uid)
            Save_Setting("Signon", "Dbs", txtdbs.Text)
            If have_had_pwd_locked = True Then
                ' After an expired-password prompt, the forced prompted mode is cleared before the
                ' flags are saved, so it is not remembered for the next session.
                chkprompt.CheckState = False
            End If
            ' Flags are digits concatenated in a fixed order: chkpass, chkprompt, chkprompt2, sn,
            ' chkrpass, advanced panel shown, chksetpwd. CheckState gives 0, 1 or 2. For example,
            ' only chkprompt and chkrpass ticked with the panel shown gives "0100110".
            sflags = CStr(chkpass.CheckState) & CStr(chkprompt.CheckState) & CStr(chkprompt2.CheckState) & CStr(sn) & CStr(chkrpass.CheckState) & IIf(pnladv.Visible, 1, 0) & chksetpwd.CheckState
            Save_Setting("Signon", "Flags", sflags)
			If txtdbname.Text <> "" Then
				Save_Setting("Signon", "sqldbs", Trim(txtdbname.Text))
			Else
				Save_Setting("Signon", "sqldbs", "")
			End If
			If selectiontype = "a" Then
				Call SaveRecentAccessDB(txtacc.Text)
			End If
			dbamdi.Focus()
			Me.Close()
		End If
	End Sub
    ''' <summary>
    ''' Connects once through do_connect. A non-empty return is a failure message; success is
    ''' signalled only by setting signedonok to True at the end, so callers must clear it first. The
    ''' Informix check reads the type label, not the entrytype argument.
    ''' </summary>
    Private Sub signon(ByVal dbs As String, ByVal userid As String, ByVal pwd As String, ByVal database As String,
                       ByVal prompt_type As Integer, ByVal conn As String, ByVal oraclepriv As String,
                       ByVal entrytype As String, Optional ByVal tsl As ToolStripStatusLabel = Nothing,
                       Optional ByVal add_userid_to_connection_string As Boolean = False)
        Dim rv As String
        Dim msg As String
        Dim dbtype As String
        Dim again As String = ""
        Dim bigmove As Boolean

        On Error GoTo sign_err

        Dim bname As String = dbs
        Dim uid As String = userid
        Dim password As String = pwd
        dbtype = lbldbtype.Text
        If InStr(1, dbtype, "informix", CompareMethod.Text) > 0 And pwd = "" Then
            MsgBox("For Informix you must specify a userid and password")
            Exit Sub
        End If

        ' With an explicit connection string, every type except mysql gets at least prompt level
        ' 1. With no DSN name, the display name is the text inside the first braces, cut at "(",
        ' or "Connection" if that leaves nothing.
        If conn <> "" Then
            If selectiontype <> "mysql" Then
                If prompt_type = 0 Then prompt_type = 1
            End If
            bname = dbs
            If bname = "" Then
                bname = text_between(conn, "{", "}")
                bname = text_before(bname, "(")
                If bname = "" Then bname = "Connection"
            End If
        End If

        Cursor.Current = Cursors.WaitCursor
        rv = do_connect(conn, bname, uid, password, database, prompt_type, Me, ToolStripStatusLabel1, True,
                        (chkrpass.CheckState = CheckState.Checked), oraclepriv, have_had_pwd_locked, again, "", dbtype, Me,
                        entrytype, tsl, add_userid_to_connection_string)
        Cursor.Current = Cursors.Default

        If Len(rv) > 0 Then
            ' A return of "100" ends the signon with no message and signedonok left False.
            If rv = "100" Then Exit Sub
            ' ORA-28001 is Oracle's expired-password error. It opens the advanced panel, ticks
            ' prompted signon so the driver can offer a password change, and sets
            ' have_had_pwd_locked, which is also passed to do_connect on later attempts.
            If InStr(rv, "ORA-28001") > 0 Then
                bigmove = True
                showform(bigmove)
                chkprompt.Checked = True
                msg = "Signon to " & dbs & " failed as your password has expired" & vbNewLine & vbNewLine
                msg = msg + "Please signon again using a Prompted Signon (click on Advanced to see this option). The Oracle ODBC Driver should then show you a dialog in which you can change the password"
                MsgBox(msg, MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                have_had_pwd_locked = True
                Exit Sub
            End If
        End If

        ' Any other non-empty return is shown with help topic "90" and copied to the caller's
        ' status label when one was given.
        If Len(rv) > 0 Then
            msg = "Signon to " & dbs & " failed"
            MessageBox.Show(msg & vbNewLine & rv, "Signon Error", MessageBoxButtons.OK, MessageBoxIcon.Warning,
                            MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions), helpfile,
                            HelpNavigator.TopicId, "90")
            If tsl IsNot Nothing Then
                tsl.Text = msg
            End If

            Exit Sub
        End If

        signedonok = True
        Exit Sub
' A runtime error is reported through err_msg_simple, the shared errmsg is written to the caller's
' label, and the wait cursor is reset because the error may arrive while it is showing. signedonok
' stays False.
sign_err:
        Dim p1 As String = "signon"
        Dim p2 As String = Err.Description
        Dim p3 As String = ""
        Call err_msg_simple(p1, p2, p3)
        Err.Description = p2
        If tsl IsNot Nothing Then
            tsl.Text = errmsg
        End If

        Cursor.Current = Cursors.Default
        Exit Sub
    End Sub
	''' <summary>
	''' Shows or hides the advanced options and keeps the lbladv toggle in step with them.
	''' </summary>
	Private Sub showform(ByRef bigmode As Boolean)
        pnladv.Visible = bigmode
        lbladv.Checked = bigmode
	End Sub
	Private Sub HoverStart(sender As System.Object, e As System.EventArgs)
        Dim LB As Label = CType(sender, Label)
        ' Only a white label turns light blue, and HoverEnd only reverts light blue, so labels in
        ' any other colour keep it while hovered.
        If LB.BackColor = Color.White Then LB.BackColor = Color.LightBlue
	End Sub
	Private Sub HoverEnd(sender As System.Object, e As System.EventArgs)
        Dim LB As Label = CType(sender, Label)
        If LB.BackColor = Color.LightBlue Then LB.BackColor = Color.White
    End Sub

    Private Sub lbladv_Click(sender As Object, e As EventArgs) Handles lbladv.Click
        pnladv.Visible = Not pnladv.Visible
    End Sub

    ''' <summary>
    ''' Do the filtering which allows people to reduce the number of DSNs that are shown
    ''' </summary>
    ''' <param name="filtername">filtername - the filter string</param>
    ''' <remarks></remarks>
    Sub do_filter(ByRef filtername As String, ByRef filterdriver As String)
        Dim metype As Short
        Dim bsPos As Short
        Dim lvi As ListViewItem
        Dim passes2 As Boolean
        Dim negate As Boolean
        Dim firstc As Boolean

        On Error GoTo do_filter_err

        ' Filter syntax: a leading "-" inverts the name match, then a leading "." anchors it to
        ' the start of the name. For example, "-.ora" hides every DSN whose name starts with
        ' "ora". The order is fixed, so ".-ora" searches for "-ora" from the start.
        filtername = filtername.Trim

        lvwall.Items.Clear()

        If filtername.StartsWith("-") Then
            negate = True
            filtername = Mid(filtername, 2)
        Else
            negate = False
        End If

        If filtername.StartsWith(".") Then
            firstc = True
            filtername = Mid(filtername, 2)
        Else
            firstc = False
        End If

        ' Rebuilds lvwall from the 1-based saved arrays. The name match ignores case. The driver
        ' filter is a case-insensitive substring test applied only to names that passed, and it is
        ' never inverted.
        For metype = 1 To num_datasources
            passes2 = True
            If Len(filtername) > 0 Then
                bsPos = InStr(1, datasources(metype), filtername, CompareMethod.Text)
                passes2 = (bsPos = 1 And firstc) Or (Not firstc And bsPos > 0)
                If negate = True Then passes2 = Not passes2
            End If
            If passes2 = True Then
                If filterdriver <> "" Then
                    passes2 = drivernames(metype).ToLower.Contains(filterdriver.ToLower)
                End If
            End If

            If passes2 = True Then
                lvi = lvwall.Items.Add(datasources(metype))
                lvi.Tag = drivernames(metype)
                lvi.ImageKey = get_image_for_driver(drivernames(metype))
                lvi.ToolTipText = drivernames(metype)
                lvi = Nothing
            End If

        Next metype
        Exit Sub
do_filter_err:
        Call err_msg_simple("do_filter", Err.Description, "")

        Exit Sub
    End Sub

    Private Sub txtfilter_TextChanged(sender As Object, e As EventArgs) Handles txtfilter.TextChanged
        SetFilterColour(txtfilter)
        SetFilterColour(txtfilterD)
        ' The arguments are in parentheses so they pass copies; do_filter trims and strips
        ' prefixes from its ByRef parameters without changing the text boxes.
        Call do_filter((txtfilter.Text), (txtfilterD.Text))
    End Sub

    ''' <summary>
    ''' This is called at the beginning to save a copy of the data sources in order
    ''' </summary>
    ''' <remarks></remarks>
    Sub save_datasources()
        Dim metype As Short
        ' Arrays are 1-based: ReDim(n) gives elements 0 to n, and element 0 stays unused. An empty
        ' list sets the count to 0 and leaves any earlier arrays as they were.
        num_datasources = lvwall.Items.Count
        If num_datasources = 0 Then Exit Sub
        ReDim datasources(num_datasources)
        ReDim drivernames(num_datasources)
        For metype = 1 To num_datasources
            datasources(metype) = lvwall.Items(metype - 1).Text
            drivernames(metype) = lvwall.Items(metype - 1).Tag
        Next
    End Sub

    ''' <summary>
    ''' Get the driver that is associated with a DB when we are not using dbaccess
    ''' </summary>
    ''' <param name="dbname">The name of the database</param>
    ''' <returns>The driver to use to connect</returns>
    ''' <remarks></remarks>
    Public Function get_driver_for_db(ByVal dbname As String) As String
        Dim metype As Integer
        ' Exact, case-sensitive name match against the saved copy, so it still works while the
        ' list view is filtered. The first match wins, and "" means not found.
        For metype = 1 To num_datasources
            If dbname = datasources(metype) Then Return drivernames(metype)
        Next
        Return ""
    End Function

    Private Sub lvrecent_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles lvrecent.ColumnClick
        lv_sort(lvrecent, e.Column, Me.lvrecent_so)
    End Sub

    Private Sub lvrecent_DoubleClick(sender As Object, e As EventArgs) Handles lvrecent.DoubleClick
        Try
            ' A double-click signs on with the current selection; any exception from the sign-on
            ' is ignored here.
            Call btnsignon_Click(Nothing, Nothing)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub lvrecent_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles lvrecent.ItemSelectionChanged

        ' The event also fires when items are deselected, so an empty selection is skipped. Only
        ' the first selected item fills the fields.
        If lvrecent.SelectedItems.Count = 0 Then Exit Sub
        Dim recne As DB_list_type = lvrecent.SelectedItems(0).Tag


        Call set_recent(recne)
        selectiontype = "r"
        lbltype.Text = selectiontype
        Call set_items_enabled(selectiontype, recne)
    End Sub

    Private Sub Label14_Click(sender As Object, e As EventArgs) Handles Label14.Click
        Call MovePanel(pnldirect, True)
    End Sub

    ''' <summary>
    ''' Hides every other connection panel, moves the chosen one into pnlother beside pnlotherdb,
    ''' and makes its Tag the current selectiontype. Child panels are aligned with pnlotherdb and
    ''' labels with Label47, at left 7.
    ''' </summary>
    Private Sub MovePanel(ByVal pnl As Panel, ByVal bigmove As Boolean)
        Dim c As Control

        If pnl IsNot pnldsn Then pnldsn.Visible = False
        If pnl IsNot pnldirect Then pnldirect.Visible = False
        If pnl IsNot pnlacc Then pnlacc.Visible = False
        If pnl IsNot pnldb2 Then pnldb2.Visible = False
        If pnl IsNot pnloracle Then pnloracle.Visible = False
        If pnl IsNot pnlsqlserver Then pnlsqlserver.Visible = False
        If pnl IsNot pnlmysql Then pnlmysql.Visible = False

        pnl.Visible = True
        selectiontype = pnl.Tag
        Me.pnlother.Tag = pnl.Tag
        pnl.Parent = pnlother
        pnl.Top = 0
        pnl.Left = Me.pnlotherdb.Left + Me.pnlotherdb.Width

        For Each c In pnl.Controls
            If TypeOf c Is Panel Then
                c.Top = pnlotherdb.Top
            End If
            If TypeOf c Is Label Then
                c.Top = Label47.Top
                c.Left = 7
            End If
        Next c
    End Sub

    ''' <summary>
    ''' Runs only while pnldbs is at or left of 0. When more than one panel is within 20 pixels of
    ''' the left edge, pnldsn wins over pnldirect, which wins over pnlacc.
    ''' </summary>
    Private Sub ResetPanels()
        Dim pnl As Panel = Nothing

        Try
            If pnldbs.Left > 0 Then Exit Sub
            If pnlacc.Left < 20 Then pnl = pnlacc
            If pnldirect.Left < 20 Then pnl = pnldirect
            If pnldsn.Left < 20 Then pnl = pnldsn
            If pnl IsNot Nothing Then
                Call reset_checked(DirectCast(Nothing, Label))
                Call MovePanel(pnl, True)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Slides the panel, pnldbs and pnlrec together by increment pixels every 5 ms. A negative
    ''' increment stops once the panel reaches 10 (big move) or 280 and makes it visible below 200.
    ''' A positive increment stops when pnldbs is back at 10 or more and hides the panel beyond 200.
    ''' </summary>
    Private Sub MoveOne(ByVal panel_moving As Panel, ByVal increment As Integer, ByVal bigmove As Boolean)
        Dim goleft As Integer
        '. Just move one panel. This is so that we can support both backwards and forward moves
        If bigmove = True Then
            goleft = 10
        Else
            goleft = 280
        End If
        While True
            '. If we are moving backwards, finish when the moving panel is out of sight
            If increment < 0 Then
                If panel_moving.Left <= goleft Then Exit While
                If panel_moving.Left < 200 Then panel_moving.Visible = True
            Else
                '. If we are moving forwards, finish when the db panel is back to its normal position
                If pnldbs.Left >= 10 Then Exit While
                If panel_moving.Left > 200 Then panel_moving.Visible = False
            End If

            panel_moving.Left = panel_moving.Left + increment
            pnldbs.Left = pnldbs.Left + increment
            pnlrec.Left = pnlrec.Left + increment
            Sleep(5)
        End While
        ' Only a backward move records the panel as pnl_moving; a forward move clears it.
        If increment < 0 Then pnl_moving = panel_moving Else pnl_moving = Nothing
    End Sub

    Private Sub lstdrivers_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstdrivers.SelectedIndexChanged
        Dim dname As String = lstdrivers.Text
        ' Setting txtconn fires txtconn_TextChanged, which switches to selection "c" and blanks
        ' txtdbs. txtdbs is therefore set to DirectConnect last.
        txtconn.Text = set_connection_string(dname, "", "")
        filetype = ""
        ' Later tests override earlier ones, so a driver name listing both *.mdb and *.accdb gives
        ' "A7". Only the sqlite test ignores case. An empty filetype disables the file picker.
        If InStr(dname, "*.mdb") > 0 Then filetype = "A"
        If InStr(dname, "*.accdb") > 0 Then filetype = "A7"
        If InStr(dname, "*.xls") > 0 Then filetype = "X"
        If InStr(dname, "*.dbf") > 0 Then filetype = "D"
        If InStr(dname, "*.csv") > 0 Then filetype = "T"
        If InStr(dname, "sqlite", CompareMethod.Text) > 0 Then filetype = "L"

        If filetype = "T" Then
            Label24.Text = "Directory Name"
        Else
            Label24.Text = "File Name"
        End If
        txtfname.Enabled = filetype <> ""
        comsel.Enabled = filetype <> ""
        Label24.Enabled = filetype <> ""
        txtfname.Text = ""
        txtdbs.Text = "DirectConnect"
    End Sub

    ''' <summary>
    ''' Builds the driver part and, when a file name is given, the file part. For example, driver
    ''' "X", file "a.xls" and type "X" give "Driver={X};DBQ=a.xls;". Types "L" use Database=
    ''' instead. An unknown type or empty name gives only "Driver={...};".
    ''' </summary>
    Function set_connection_string(ByRef driver As String, ByRef fname As String, ByRef filetype As String) As String
        Dim rv As String = ""
        If fname <> "" Then
            Select Case filetype
                Case "A", "X", "A7", "D", "T"
                    rv = "DBQ=" & fname & ";"
                Case "L"
                    rv = "Database=" & fname & ";"
            End Select
        End If
        Return "Driver={" & driver & "};" & rv
    End Function

    Private Sub comdsnsel_Click(sender As System.Object, e As System.EventArgs) Handles comdsnsel.Click
        Try
            Dim s As String
            s = get_directory("Select File DSN directory", txtdsndir.Text, True)
            If s = "" Then Exit Sub
            ' Setting the directory fires txtdsndir_TextChanged, which reloads the file DSN list;
            ' the choice is also saved for next time.
            txtdsndir.Text = s
            Save_Setting("Settings", "FileDSNDir", s)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtdsndir_TextChanged(sender As Object, e As EventArgs) Handles txtdsndir.TextChanged
        Call load_filedsn()
    End Sub

    Private Sub load_filedsn()
        Dim col As Collection
        Dim s As String
        Dim fn As String
        If txtdsndir.Text = "" Then Exit Sub
        Try
            ' The list is cleared only after the directory read succeeds, so a failing read leaves
            ' the old entries in place.
            col = GetFilesInDir(txtdsndir.Text, "*.dsn")
            lstdsn.Items.Clear()
            For Each s In col
                '. Need the filename without extension
                fn = file_fname(s)
                fn = file_name(fn)
                lstdsn.Items.Add(fn)
            Next
        Catch ex As Exception

        End Try

    End Sub

    Private Sub lstdsn_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstdsn.SelectedIndexChanged
        ' A file DSN is signed on by its file name with ".dsn" added back. Credentials are cleared
        ' and the full path is shown in the status bar.
        txtdbs.Text = lstdsn.SelectedItem & ".dsn"
        txtuser.Text = ""
        txtpwd.Text = ""
        lbldbtype.Text = "File DSN"
        ToolStripStatusLabel1.Text = txtdsndir.Text & "\" & lstdsn.SelectedItem & ".dsn"
        selectiontype = "f"
        lbltype.Text = selectiontype
        Call set_items_enabled(selectiontype)
        txtdbname.Text = lstdsn.SelectedItem

    End Sub

    Private Sub txtconn_TextChanged(sender As Object, e As EventArgs) Handles txtconn.TextChanged
        ' Any change to the connection string, including ones made from code when a driver is
        ' picked, switches to selection "c" and clears the DSN and credentials.
        selectiontype = "c"
        lbltype.Text = selectiontype
        txtdbs.Text = ""
        txtuser.Text = ""
        txtpwd.Text = ""
        lbldbtype.Text = "Direct Connect"
        Call set_items_enabled(selectiontype)

    End Sub

    Private Sub lbldsnedit_Click(sender As System.Object, e As System.EventArgs)
        edit_file(txtdsndir.Text & "\" & lstdsn.SelectedItem & ".dsn")

    End Sub

    Private Sub lblconn_Click(sender As Object, e As EventArgs) Handles lblconn.Click
        reset_checked(lblconn)
        MovePanel(pnldirect, True)
        ' The items are enabled as for an Access selection only while pnldbs is left of 10.
        If pnldbs.Left < 10 Then set_items_enabled("a")
    End Sub

End Class
