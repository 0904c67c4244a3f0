' Provides the sign-on window, where the user picks an ODBC data source, a recent database entry,
' or a driver plus file, then connects. Load reads the saved "Signon" settings, including a
' seven-character flag string, fills the data-source and recent lists, and restores checkbox
' states. comsign_Click gathers the fields and calls signon, which runs do_connect and reports
' success only through the shared signedonok flag. On success the choices are written back as
' settings and the form closes. FormClosed then saves the recent list and the window position.
' Form-level state such as filetype, sflags, have_had_pwd_locked and showing_admin_buttons carries
' information between handlers.
Option Strict Off
Option Explicit On
Partial Friend Class dbasign
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Opens a picker chosen by filetype, which lstdriver_SelectedIndexChanged sets from the driver
	''' name. On success it shows the short name and the full path, then rebuilds the connection
	''' string from the driver text, the path and filetype.
	''' </summary>
	Private Sub comsel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comsel.Click
		Dim fname, driver_name As String
		fname = ""
		driver_name = lstdriver.Text
		'ms access
		Select Case filetype
			Case "A"
                fname = ModFile.get_open_file_name((My.Application.Info.DirectoryPath()), "MS Access Database (*.mdb)|*.mdb", 1, "Select Database", dbamdi.dlgOpen, "")
			Case "X"
                fname = ModFile.get_open_file_name((My.Application.Info.DirectoryPath()), "Excel Files (*.xls)|*.xls", 1, "Select File", dbamdi.dlgOpen, "")
			' Drivers matched on *.csv or *.dbf select a folder rather than a single file.
			Case "T", "D"
                fname = get_directory("Select directory containing files", My.Application.Info.DirectoryPath(), True)
            Case "A7"
                fname = ModFile.get_open_file_name((My.Application.Info.DirectoryPath()), "MS Access Database (*.mdb)|*.mdb|MS Access 2007 Database (*.accdb)|*.accdb", 1, "Select Database", dbamdi.dlgOpen, "")
            Case "L"
                fname = ModFile.get_open_file_name((My.Application.Info.DirectoryPath()), "SQLite Database (*.db)|*.db", 1, "Select Database", dbamdi.dlgOpen, "")
            Case Else
		End Select
		' An unrecognised filetype falls to Case Else and leaves fname empty, as does a cancelled
		' dialog, so nothing on the form changes.
		If fname = "" Then Exit Sub
		
		txtname.Text = file_fname(fname)
		txtfname.Text = fname
		set_connection_string((lstdriver.Text), fname, filetype)
	End Sub
	''' <summary>
	''' Validates the recent-database count, which must be 1 to 200. Entering the current value only
	''' flashes the button. A smaller value trims the stored list, saves NumRecent and reloads the
	''' list view.
	''' </summary>
	Private Sub comset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comset.Click
		Dim ff As Short
        Dim i As Integer
		Dim dbdata As DB_list_type
        On Error GoTo Err_Renamed
        ' Val turns non-numeric text into 0, which fails the range check, so the previous value is
        ' put back.
        i = Val(txtrecent.Text)
        If i = opt_num_recent_databases Then
        ElseIf i < 1 Or i > 200 Then
            MsgBox("Invalid value - must be between 1 and 200", MsgBoxStyle.Exclamation)
            txtrecent.Text = opt_num_recent_databases
            Exit Sub
        Else
            ' Trimming happens only when the new limit is below the current count, and the first i
            ' entries are kept.
            If i < recentdbs.Count Then
                purge_database_list(i + 1)
                ' Removal walks down from the end, so positions still to be visited are not
                ' shifted. Example: with 12 entries and i = 10, items 12 and then 11 are removed.
                For ff = recentdbs.Count To i + 1 Step -1
                    dbdata = recentdbs.Item(ff)
                    recentdbs.Remove(dbdata.key)
                Next ff
            End If
            opt_num_recent_databases = i
            Save_Setting((("Options")), (("NumRecent")), CStr(i), False, False, False)
            load_recent()
        End If
        flash_caption(comset)
        Exit Sub
Err_Renamed:
        err_msg_simple("comset", Err.Description, "")
    End Sub
	''' <summary>
	''' When more than one recent entry is selected and the recent panel is visible, each stored
	''' entry is signed on in turn using its decrypted password. The loop stops at the first failure
	''' and leaves the form open. Otherwise the single sign-on below uses the typed fields.
	''' </summary>
	Private Sub comsign_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comsign.Click
        Dim dbs_choice As String
        Dim prompt_type As Short
        If fprec.Visible And lvrecent.SelectedItems.Count > 1 Then

            '    get recent itemdatas
            Dim jj As Short
            ' The upper bound equals the selection count and the loops run from 1, so element 0 is
            ' never filled.
            Dim itemdata(CShort(lvrecent.SelectedItems.Count)) As DB_list_type
            For jj = 1 To lvrecent.SelectedItems.Count
                itemdata(jj) = lvrecent.SelectedItems(jj - 1).Tag
            Next jj

            For jj = 1 To lvrecent.SelectedItems.Count
                ' signon sets signedonok only on success, so it is cleared before each call.
                ' Without this, an earlier success would hide a later failure.
                signedonok = False

                signon(itemdata(jj).dbs, itemdata(jj).uid, do_dec((itemdata(jj).pwd)), itemdata(jj).database, itemdata(jj).prompt_type, itemdata(jj).connect_string, itemdata(jj).oracle_priv)
                If Not signedonok Then
                    Exit Sub
                End If

            Next jj

            If signedonok Then
                Me.Close()
                Exit Sub
            End If
        End If


        signon_dbs = txtsys.Text
        signon_uid = txtuid.Text
        signon_pwd = txtpass.Text
        ' A specific database name is passed only when chkdbs is unchecked and txtdbs has text.
        ' Otherwise an empty string is sent.
        If chkdbs.CheckState = System.Windows.Forms.CheckState.Unchecked And Len(txtdbs.Text) > 0 Then
            dbs_choice = txtdbs.Text
        Else
            dbs_choice = ""
        End If

        ' Without the driver panel, either a data source name or connection text is required. With
        ' the driver panel, connection text is required.
        If Not fpconn.Visible And Len(signon_dbs) = 0 And Len(txtconn.Text) = 0 Then
            MsgBox("Select a Database")
            Exit Sub
        End If
        If fpconn.Visible And Len(txtconn.Text) = 0 Then
            MsgBox("Select a Driver")
            Exit Sub
        End If
        ' With chkpass checked the password is dropped. Otherwise an empty password also blanks
        ' the user id, so both go out empty together.
        If chkpass.CheckState = System.Windows.Forms.CheckState.Checked Then
            signon_pwd = ""
            If Len(signon_uid) = 0 Then
            End If
        Else
            If Len(signon_pwd) = 0 Then
                signon_uid = ""
            End If
        End If
        ' When the box still shows the DISPLAY_PWD placeholder, the real password comes from the
        ' encoded value kept in txtpass.Tag. Any edited text is used as typed.
        If signon_pwd = DISPLAY_PWD And txtpass.Tag <> "" Then signon_pwd = do_dec((txtpass.Tag))
        ' chkprompt gives 2 and takes precedence over chkprompt2, which gives 1. With neither
        ' checked the value is 0.
        If chkprompt.CheckState = System.Windows.Forms.CheckState.Checked Then
            prompt_type = 2
        ElseIf chkprompt2.CheckState = System.Windows.Forms.CheckState.Checked Then
            prompt_type = 1
        Else
            prompt_type = 0
        End If
        Dim mystr, strm, stre As String
        mystr = ""
        ' For connection-string sign-on the prompt type is raised to at least 1. A missing name is
        ' derived from the driver text: the part between braces goes to text_between, that result
        ' goes to text_before with "(", and "Connection" is the fallback.
        If (fpconn.Visible) Or (fprec.Visible And txtconn.Text <> "") Then
            mystr = (txtconn.Text)
            If prompt_type = 0 Then prompt_type = 1
            If signon_dbs = "" Then
                strm = "{"
                stre = "}"
                signon_dbs = text_between(mystr, strm, stre)
                strm = "("
                signon_dbs = text_before(signon_dbs, strm)
                If signon_dbs = "" Then signon_dbs = "Connection"
            End If
        End If
        signedonok = False
        signon(signon_dbs, signon_uid, signon_pwd, dbs_choice, prompt_type, mystr, Me.cmboracleuser.Text)


        If signedonok Then
            Save_Setting((("Signon")), (("Uid")), signon_uid, False, False, False)
            Save_Setting((("Signon")), (("Dbs")), (txtsys.Text), False, False, False)
            ' Once an expired-password flow has forced prompted sign-on, the prompt box is cleared
            ' before the flags are saved.
            If have_had_pwd_locked Then chkprompt.CheckState = System.Windows.Forms.CheckState.Unchecked

            ' optstype(0) records 0. Any other choice records 1.
            Dim dbtype As Short = IIf(optstype(0).Checked, 0, 1)
            ' The flag characters are, in order: chkpass, chkprompt, chkprompt2, type, chkrpass,
            ' advanced panel shown, chksetpwd. Example: chkpass unchecked, prompt unchecked,
            ' prompt2 checked, type 0, remember checked, panel shown, setpwd unchecked gives
            ' "0010110".
            sflags = (chkpass.CheckState) & CStr(chkprompt.CheckState) & CStr(chkprompt2.CheckState) & CStr(dbtype) & (chkrpass.CheckState) & IIf(fpmore.Visible, 1, 0) & chksetpwd.CheckState
            Save_Setting((("Signon")), (("Flags")), sflags, False, False, False)
            If chkdbs.CheckState = System.Windows.Forms.CheckState.Unchecked And txtdbs.Text <> "" Then
                Save_Setting((("Signon")), (("sqldbs")), (Trim(txtdbs.Text)), False, False, False)
            Else
                Save_Setting((("Signon")), (("sqldbs")), (("")), False, False, False)
            End If

            If chkshowpw.Checked = True Then chkshowpw.Checked = False

            Me.Close()
        End If

    End Sub


    ''' <summary>
    ''' Performs one connection attempt and reports the result only through signedonok. It refuses
    ''' an Informix source that has no password. It keeps the wait cursor on while do_connect runs,
    ''' and treats any non-empty return text as an error message.
    ''' </summary>
    Private Sub signon(ByVal dbs As String, ByVal userid As String, ByVal pwd As String, ByVal database As String, ByVal prompt_type As Integer, ByVal conn As String, ByVal oraclepriv As String)
        Dim db_choice As String
        Dim user_id As String
        Dim user_pwd As String
        Dim ret As String
        Dim i As Short
        Dim lvmsg As String
        Dim failmsg As String
        Dim state As String
        On Error GoTo Err_Renamed
        db_choice = dbs
        user_id = userid
        user_pwd = pwd
        lvmsg = ""


        state = ""
        ' state takes the text of the lvdbs item whose name matches dbs. It stays empty when dbs
        ' is not listed.
        For i = 1 To lvdbs.Items.Count
            If lvdbs.Items(i - 1).Text = dbs Then
                state = lvdbs.Items(i - 1).SubItems(0).Text
                Exit For
            End If
        Next i

        If InStr(1, state, "informix", CompareMethod.Text) > 0 And pwd = "" Then
            MsgBox("For Informix you must specify a userid and password")
            Exit Sub
        End If

        Dim strm, stre As String
        ' For connection strings the short file name from comsel takes precedence. The
        ' brace-derived name is used only when txtname is empty.
        If conn <> "" Then
            If prompt_type = 0 Then prompt_type = 1
            db_choice = txtname.Text
            If db_choice = "" Then
                strm = "{"
                stre = "}"
                db_choice = text_between(conn, strm, stre)
                stre = "("
                db_choice = text_before(db_choice, stre)
                If db_choice = "" Then db_choice = "Connection"
            End If
        End If

        Cursor.Current = Cursors.WaitCursor

        ret = do_connect(conn, db_choice, user_id, user_pwd, database, prompt_type, Me, ToolStripStatusLabel1, True, chkrpass.CheckState = System.Windows.Forms.CheckState.Checked, oraclepriv, have_had_pwd_locked, lvmsg, "", state, Nothing, "", Nothing, False)

        Cursor.Current = Cursors.Default

        'ret  - error message returned from connect

        If Len(ret) > 0 Then
            ' A return of "100" leaves quietly with signedonok still False, so the caller stops
            ' without any message from here.
            If ret = "100" Then Exit Sub
            ' An ORA-28001 reply expands the form, checks prompted sign-on and sets
            ' have_had_pwd_locked. comsign_Click later uses that flag to clear the prompt option
            ' after the next successful sign-on.
            If InStr(ret, "ORA-28001") > 0 Then
                showform(True)
                chkprompt.Checked = True
                MsgBox("Your password has expired. " & vbNewLine & "Your Connect Options have been changed to do a Prompted Signon. Please sign on again." & vbNewLine & "The Oracle ODBC Driver should then show you a window in which you can change the password", MsgBoxStyle.Information)
                have_had_pwd_locked = True
                Exit Sub
            End If
        End If

        If Len(ret) > 0 Then
            failmsg = "Signon to " & dbs & " failed"
            MsgBox(failmsg & vbNewLine & ret, MsgBoxStyle.MsgBoxHelp, "Signon Error")
            Me.ToolStripStatusLabel1.Text = failmsg
            Exit Sub
        End If

        signedonok = True
        Exit Sub
' The cursor is reset here because the normal reset after do_connect is skipped when an error
' jumps out.
Err_Renamed:
        err_msg_simple("signon", Err.Description, "")
        Me.ToolStripStatusLabel1.Text = errmsg
        Cursor.Current = Cursors.Default
    End Sub

	''' <summary>
	''' Reapplies the disable_save_pwd option on every activation. The admin buttons are rebuilt and
	''' the form relaid out only when disable_odbc_admin has changed since the last activation,
	''' which showing_admin_buttons remembers.
	''' </summary>
	Private Sub dbasign_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
        If opt.disable_save_pwd.value Then
            chkrpass.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkrpass.Enabled = False
        Else
            chkrpass.CheckState = pwd_checked
            chkrpass.Enabled = True
        End If

        Dim showing As Boolean = Not opt.disable_odbc_admin.value
        If showing = showing_admin_buttons Then Exit Sub
        fpnew.Visible = showing
        set_fprec2_buttons(showing)
        showing_admin_buttons = showing
        dbasign_Resize(Me, New System.EventArgs)
    End Sub

	
	Private Sub dbasign_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' [is] counts completed steps, so the load error message reports how far loading got.
        On Error GoTo Err_Renamed
        Dim [is] As Short
        Dim pos_ctl As Short
        initialise_form(Me, False)
        initialise_tooltip((ToolTip1))
        [is] = 0
        window_setpos_simple(Me, 3, 30, "Signon", True, False, 0, 0, 0, 0, False)
        [is] = [is] + 1
        ' The recent, connection and data-source panels share one position under lbltsys, and only
        ' the visible one shows.
        pos_ctl = lbltsys.Top + lbltsys.Height + 5
        fprec.Top = pos_ctl
        fprec.Left = 5
        fpconn.Top = pos_ctl
        fpconn.Left = 5
        fpdb.Top = pos_ctl
        fpdb.Left = 5
        ' Kept so that Resize and FormClosed can add or subtract the advanced panel's height.
        fpmore_height = fpmore.Height + lblmore.Height + 5
        showing_advanced = False
        num_datasources = 0
        [is] = [is] + 1
        do_caption()

        lvdbs_so = New ListViewColumnSorter
        lvrecent_so = New ListViewColumnSorter
        lvdbs.ListViewItemSorter = lvdbs_so
        lvrecent.ListViewItemSorter = lvrecent_so
        [is] = [is] + 1
        ToolStripStatusLabel1.Text = regmsg()
        [is] = [is] + 1
        Dim sdbstype, sfilter As String
        sdbstype = Get_Setting((("Signon")), (("Dbstype")), (("(all)")), False, False)
        ' The default "0000000" makes the Mid reads of positions 1 to 7 below parse as 0 on first
        ' use.
        sflags = Get_Setting((("Signon")), (("Flags")), "0000000", False, False)
        sqldbs = Get_Setting((("Signon")), (("sqldbs")), "", False, False)

        sfilter = Get_Setting((("Signon")), (("Filter")), (""), False, False)
        [is] = [is] + 1
        GetDataSources(lvdbs, cmbtype, Nothing)
        [is] = [is] + 1
        save_datasources()
        [is] = [is] + 1
        cmbtype.Text = sdbstype
        txtfilter.Text = sfilter
        do_filter(sfilter, (cmbtype.Text))
        [is] = [is] + 1
        load_recent()
        [is] = [is] + 1
        Me.cmboracleuser.Items.Clear()
        Me.cmboracleuser.Items.Add((""))
        Me.cmboracleuser.Items.Add(("sysdba"))
        Me.cmboracleuser.Items.Add(("sysoper"))

        init_menubar(Me.MainMenu1)
        [is] = [is] + 1
        If sqldbs = "" Then
            chkdbs.CheckState = System.Windows.Forms.CheckState.Checked
        Else
            chkdbs.CheckState = System.Windows.Forms.CheckState.Unchecked
            txtdbs.Text = sqldbs
        End If
        ' Each flag character is converted back to a CheckState number, mirroring how
        ' comsign_Click wrote it.
        chkpass.CheckState = CShort(Mid(sflags, 1, 1))
        chkprompt.CheckState = CShort(Mid(sflags, 2, 1))
        chkprompt2.CheckState = CShort(Mid(sflags, 3, 1))
        [is] = [is] + 1
        ' The fourth character selects which optstype button is checked.
        optstype(CShort(Mid(sflags, 4, 1))).Checked = True
        pwd_checked = CShort(Mid(sflags, 5, 1))
        chkrpass.CheckState = pwd_checked
        SetPwd = (Mid(sflags, 7, 1) = "1")
        chksetpwd.Checked = SetPwd
        [is] = [is] + 1
        showform(False)
        [is] = [is] + 1
        dbasign_Resize(eventSender, eventArgs)
        ' The expanded form is shown if any of the first three flags is set, a database name was
        ' saved, or the advanced panel was open at the last sign-on.
        If Strings.Left(sflags, 3) <> "000" Or sqldbs <> "" Or Mid(sflags, 6, 1) = "1" Then
            showform(True)
        End If
        txtrecent.Text = opt_num_recent_databases
        [is] = [is] + 1
        ' The first recent entry is loaded into the fields. When the data-source option is active,
        ' the matching lvdbs entry is also selected.
        If lvrecent.Items.Count > 0 Then
            set_recent(recentdbs.Item(1))
            If optstype(0).Checked Then
                Dim j As Short
                For j = 1 To lvdbs.Items.Count
                    If lvdbs.Items(j - 1).Text = txtsys.Text Then
                        lvdbs.Items(j - 1).Selected = True
                        Exit For
                    End If
                Next j
            End If
        End If
        [is] = [is] + 1

        Dim b As Boolean = opt.DisableDirectConnect.value
        If b Then
            optstype(2).Visible = False
        End If

        [is] = [is] + 1


        Me.Show()
        [is] = [is] + 1
        dbasign_Resize(Me, New System.EventArgs)
        [is] = [is] + 1

        menupd.Visible = opt.EnableCheckForUpdates.value

        Exit Sub
Err_Renamed:
        MsgBox("Error in dbasign_load: " & Err.Description & " at " & ([is]))
        Exit Sub
        Resume Next
    End Sub

    ''' <summary>
    ''' Reserves height for fpok plus 15, for fpmore when visible, and for fpsign with its label.
    ''' The remainder below fprec.Top sizes all three panels. Example: client 600, fprec.Top 40,
    ''' fpok 40 gives h = 55, i = 505, panel height 480.
    ''' </summary>
    Private Sub dbasign_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        ' Any failing step is skipped and layout continues with the next statement.
        On Error Resume Next
        Dim i, h As Integer

        h = fpok.Height + 15
        If fpmore.Visible Then h = h + fpmore_height
        If fpsign.Visible Then h = h + fpsign.Height + lblsign.Height + 15
        i = Me.ClientRectangle.Height - fprec.Top - h
        ' Nothing is resized when 30 pixels or fewer remain.
        If i > 30 Then
            fprec.Height = i - 25
            fpdb.Height = i - 25
            fpconn.Height = i - 25
            If fprec.Height - chkconn.Height > 30 Then
                lvrecent.Height = fprec.Height - 30 - chkconn.Height
                chkconn.Top = lvrecent.Top + lvrecent.Height + 5
                Label15.Top = lvrecent.Top + lvrecent.Height + 5
            End If
            If fpdb.Height - cmbtype.Height > 30 Then
                lvdbs.Height = fpdb.Height - cmbtype.Height - 30
            End If
            Label4.Top = lvdbs.Top + lvdbs.Height + 5
            cmbtype.Top = Label4.Top
            Label12.Top = Label4.Top
            txtfilter.Top = Label4.Top
            ' The driver list is resized only when space remains after panconn and an 80-pixel
            ' margin.
            Dim x As Integer = fpconn.Height - panconn.Height - 80

            If x > 0 Then
                lstdriver.Height = x
                panconn.Top = lstdriver.Top + lstdriver.Height + 10
            End If
            lblsign.Top = fpdb.Top + fpdb.Height + 15
            fpsign.Top = lblsign.Top + lblsign.Height
            If fpmore.Visible Then

                lblmore.Top = fpsign.Top + fpsign.Height + 10
                fpmore.Top = lblmore.Top + lblmore.Height - 5
            End If
        End If
    End Sub

    ''' <summary>
    ''' Persists the recent list, filter, type choice and window slot 30. When the advanced panel is
    ''' open, the stored height is reduced by fpmore_height.
    ''' </summary>
    Private Sub dbasign_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        save_database_list(False)
        Save_Setting((("Signon")), (("Filter")), (txtfilter.Text), False, False, False)
        Save_Setting((("Signon")), (("Dbstype")), (cmbtype.Text), False, False, False)

        window_savepos_simple(Me, 3, 30, False, 0, 0)

        If fpmore.Visible Then window_info(30).Height = Me.Height - fpmore_height

    End Sub
	
	''' <summary>
	''' Clears the connection's file part and derives filetype from patterns in the driver name.
	''' Later checks override earlier ones, so a name containing both *.mdb and *.accdb gets "A7".
	''' File controls are enabled only when a type was found.
	''' </summary>
	Private Sub lstdriver_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstdriver.SelectedIndexChanged
		Dim fname, driver_name As String
		driver_name = lstdriver.Text
		fname = ""
		set_connection_string(driver_name, fname, "")
        filetype = ""

        If InStr(driver_name, "*.mdb") > 0 Then filetype = "A"
        If InStr(driver_name, "*.accdb") > 0 Then filetype = "A7"
        If InStr(driver_name, "*.xls") > 0 Then filetype = "X"
        If InStr(driver_name, "*.dbf") > 0 Then filetype = "D"
        If InStr(driver_name, "*.csv") > 0 Then filetype = "T"
        If InStr(driver_name, "sqlite", CompareMethod.Text) > 0 Then filetype = "L"

        If filetype = "T" Then ' text
            Label10.Text = "Directory Name"
        Else
            Label10.Text = "File Name"
        End If
        txtfname.Enabled = filetype <> ""
        comsel.Enabled = filetype <> ""
        Label10.Enabled = filetype <> ""
        txtfname.Text = ""
    End Sub

    ''' <summary>
    ''' Selects the driver and signs on in one action.
    ''' </summary>
    Private Sub lstdriver_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstdriver.DoubleClick
        lstdriver_SelectedIndexChanged(lstdriver, New System.EventArgs)
        comsign_Click(comsign, New System.EventArgs)
    End Sub

    Private Sub lvdbs_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles lvdbs.BeforeLabelEdit
		Dim Cancel As Boolean = eventArgs.CancelEdit
        Cancel = True
	End Sub
	
	''' <summary>
	''' Each list keeps its own sorter, so lv_sort can track each list's column and direction
	''' separately.
	''' </summary>
	Private Sub lvdbs_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvdbs.ColumnClick
        lv_sort(lvdbs, eventArgs.Column, lvdbs_so)
	End Sub
	
	''' <summary>
	''' Clears the connection text and file name so comsign_Click takes the data-source path. The
	''' exception raised when nothing is selected is swallowed.
	''' </summary>
	Private Sub lvdbs_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvdbs.DoubleClick
        Try
            txtsys.Text = lvdbs.SelectedItems(0).Text
            txtconn.Text = ""
            txtname.Text = ""
            lbldirect.Text = ""
            comsign_Click(comsign, New System.EventArgs)
        Catch ex As Exception
        End Try
    End Sub
	
	Private Sub lvrecent_BeforeLabelEdit(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.LabelEditEventArgs) Handles lvrecent.BeforeLabelEdit
		Dim Cancel As Boolean = eventArgs.CancelEdit
		Cancel = True
	End Sub
	
	Private Sub lvrecent_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles lvrecent.ColumnClick
        lv_sort(lvrecent, eventArgs.Column, lvrecent_so)
	End Sub
	
	''' <summary>
	''' Loads the stored entry's fields through set_recent before signing on. An empty selection
	''' throws and is ignored.
	''' </summary>
	Private Sub lvrecent_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lvrecent.DoubleClick
        Try
            txtsys.Text = lvrecent.SelectedItems(0).Text
            Dim dbdata As DB_list_type
            dbdata = (lvrecent.SelectedItems(0)).Tag
            set_recent(dbdata)
            comsign_Click(comsign, New System.EventArgs)
        Catch ex As Exception
        End Try
    End Sub
    Public Sub menabout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menabout.Click
        dbaabout.ShowDialog()
    End Sub
End Class
