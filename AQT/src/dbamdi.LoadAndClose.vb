' Main MDI window of AQT, covering startup, shutdown, toolbar placement and the basic menu
' commands. The Load handler runs one long startup sequence. It reads options, command and license
' files, places the window, applies colours and opens the connect screen, then handles batch mode,
' activation and usage reporting, and splash or version screens. Last it restores a session or
' opens the databases and files named at startup, closing the connect window once something else
' is open. FormClosing and FormClosed save window positions, sessions, batch parameters and
' history files, using shared module state such as opt, batchmode and Databases. Child windows are
' closed through CloseForm.
Partial Friend Class dbamdi
	Inherits System.Windows.Forms.Form

    Private Sub dbamdi_Load(eventSender As System.Object, eventArgs As System.EventArgs) Handles MyBase.Load
        Dim s As String
        Dim ok_reg As Boolean
        Dim silent As Boolean
        Dim cv As Collection
        Dim regsum As Single
        Dim dn, uid, comments, skey, last_contact As String

        ' Any failure in startup goes to L1, which reports it and resumes at the statement after
        ' the one that failed, so one broken step does not stop the rest of the sequence.
        On Error GoTo L1

        Application.EnableVisualStyles()
        ' Registering Me as a message filter lets the form see application messages before they
        ' are dispatched, so the form has to implement IMessageFilter.
        Application.AddMessageFilter(Me)

        ' Options, command file and license are read before init_AQT and before any use of opt or
        ' batchmode below, which depend on them.
        init_Options()
        read_command_file()
        read_license_file()
        init_AQT()

        If batchmode = False Then
            window_setpos_simple(Me, 3, 12, "MainWindow", False, True, 0, 0, 910, 780, True)
        End If

        ' High-contrast mode forces system colours on, whatever the saved option says.
        If SystemInformation.HighContrast = True Then
            opt.UseSystemColors.value = True
        End If

        If opt.UseSystemColors.value = True Then
            ts.BackColor = SystemColors.Window
            ts.ForeColor = SystemColors.WindowText
            ' Only the first MdiClient found is recoloured; the loop stops there.
            For Each cont As Control In Me.Controls
                If TypeOf cont Is MdiClient Then
                    cont.BackColor = System.Drawing.Color.LightGray
                    Exit For
                End If
            Next
        End If

        '	Get started at the connect screen
        menconnect_Click(menconnect, New System.EventArgs())

        'init windowlist toolbar
        init_windowlist_toolbar()

        'get toolbar location
        toolbar_location(optmdialign, False)

        s = opt.ApplicationCulture.value
        If s <> "" Then
            CultureSet(s)
            CurrentCulture = Nothing
        End If

        ' In batch mode the database environment is switched to batch behaviour before
        ' do_batch_mode runs, and the sign-on, reporting and version screens below are skipped.
        If batchmode = True Then
            If dbenv IsNot Nothing Then
                dbenv.SetBatchMode()
            End If
            do_batch_mode()
        End If

        Dim sqltab As Short
        Dim graphtab, nr As Integer
        Dim dowhere, ecrec, fincall As Boolean
        Dim startmsgtext As String

        sqltab = 0
        graphtab = 0
        dowhere = False
        ecrec = False
        fincall = False
        startmsgtext = ""

        Dim startdb As AQTDatabase

        'INIT

        startdb = Nothing
        set_caption(startdb) 'reset the caption based on no open database
        init_menu() 'reset the menu system

        'Look for activation option
        ok_reg = True
        ' Activation check: the numeric values of three substrings of regkey are added and the
        ' sum's text is compared with the option. A match sets ok_reg to False, which skips the
        ' sign-on window; no option or a key shorter than 12 characters leaves ok_reg True.
        s = opt.ActivationOption1.value
        If s <> "" And Len(regkey) >= 12 Then
            dn = regkey
            regsum = Val(Mid(regkey, 7, 4)) + Val(Mid(regkey, 2, 4)) + Val(Mid(regkey, 11, 2))
            ok_reg = (regsum.ToString <> s)
        End If

        If batchmode = False And ok_reg = True Then

            'check and/or show the Signon window
            uid = ""
            comments = ""

            ' The silent activation option is a comma-separated list of key=value pairs, for
            ' example "username=u1,comments=c". Keys match without regard to case, and any key
            ' other than username or comments is ignored.
            If opt.silent_activation.value <> "" Then
                cv = splitup_line_coll(opt.silent_activation.value, ",", True, True, False, "", False, False, False, False, False)
                For Each s In cv
                    skey = ""
                    last_contact = ""
                    split_two(s, "=", skey, last_contact, True)
                    Select Case skey.ToLower
                        Case "username"
                            uid = last_contact
                        Case "comments"
                            comments = last_contact
                    End Select
                Next
                silent = True
            End If

            ' cv is cleared so that the collection from parsing the silent options is not mistaken
            ' for usage pairs handed back by the activation call.
            cv = Nothing
            reg_show_activation_if_required(uid, comments, silent, False, True, cv)

            If opt.ContactPeriod.value > 0 And cv IsNot Nothing Then

                Dim last As String = Get_Setting("Register", "LastContact", "", False, False)
                Dim send As Boolean = True
                ' Usage is reported when the stored last-contact date is missing or not a date,
                ' when at least ContactPeriod days have passed, or when the date lies in the
                ' future (nr < 0). With a period of 30 and a contact 10 days ago, nothing is sent.
                If IsDate(last) Then
                    nr = DateDiff(DateInterval.Day, CDate(last), Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
                    send = nr >= opt.ContactPeriod.value Or nr < 0
                End If
                If send = True Then

                    Dim aq As New aqtservice.aqtserv

                    ' Each pair returned by the activation step is sent to the service through a
                    ' separate thread helper, and traced first when debugging is on.
                    For Each tv As twovals In cv
                        If dbug Then
                            mod_trace("AQTUse", tv.s1, tv.s2, "", "", "", "", "", "")
                        End If
                        DoAQTUseRunThread(aq, tv.s1, tv.s2)
                    Next

                End If

            End If
        End If

        If startupdisp = "S" Then 'Show Splash Screen
            dbashare.ShowDialog()
        ElseIf startupdisp = "V" Then 'Show Version Check Screen
            Dim dv As Short = get_upgrade_days()
            dbavercheck.numdays = dv
            dbavercheck.ShowDialog()
            ' More than 30 upgrade days turns the session into trial mode: unregistered type,
            ' trial flagged as expired and result rows capped at 50.
            If dv > 30 Then
                regtype = "F" 'set as a not registered user. show trial limitations.
                version_trial_expired = True 'set as if trial expired for interface
                opt.maxrows.value = 50 'set max rows to 50 in case trial expired, otherwise this is set based on reg_type when registered.
            End If
        End If

        If batchmode = False Then
            send_ver_msg() 'tell the user about any version changes if there are any
        End If

        'Perform any Start Up Mode Processing
        If startupmode = 2 Then 'Run a previously saved batch file at start up mode
            outseq = 0
            dowhere = opt.newdatawindow.value
            ecrec = optsql_showdata
            fincall = opt.allow_more_rows.value
            opt.newdatawindow.value = True
            optsql_showdata = False
            opt.allow_more_rows.value = False
            Dim noefo As New ModExport.export_options_type(False)
            startdb = Nothing
            process_batch_file(startdb, batchfile, ";", 1, _
                               noefo, False)
            opt.newdatawindow.value = dowhere
            optsql_showdata = ecrec
            opt.allow_more_rows.value = fincall
            batchfile = ""
        End If

        'load and show the connection window
        Me.Show()

        'Perform any Start Up Screen or Database Processing
        startmsgtext = ""

        ' When a batch file was given on the command line, loading stops here and no session,
        ' database or startup file is opened.
        If batchfilein <> "" Then
            get_linked_sql() 'Do nothing, User will run the batch file to open databases.
            Exit Sub
        Else
            'load last open session if option set
            If opt.Save_Session_On_Close.value = True Then
                ' A restored session that opened any child window ends loading here, skipping
                ' license-server contact, startup databases and connect-on-start entries.
                OpenSession(True)
                If MdiChildren.Length > 0 Then Exit Sub
            End If
            If opt.LicenseServer.value <> "" Then
                LoadContactLicenseServerRunThread()
            End If
            menup.Visible = opt.EnableCheckForUpdates.value
            ' From here ok_reg is reused to mean that the connect window should stay. Each branch
            ' that opens a database, chart, SQL file or connection tab clears it.
            ok_reg = True 'let Resize_Signon_Window Know that there is an available window to show
            If startup_dbs IsNot Nothing Then 'open a database or list of databases
                do_connect_startup(startup_dbs)
                ok_reg = False
            ElseIf startupfile IsNot Nothing Then 'open a query file
                Dim mydb As AQTDatabase = Nothing
                ' A file with the xcf extension opens as a chart with no database attached and its
                ' design panel hidden. Any other file is loaded as SQL text into a SQL window.
                If file_extL(startupfile) = "xcf" Then 'open a chart
                    Dim xcf As New aqt.dbachart
                    xcf.db = mydb
                    xcf.xg = Nothing
                    xcf.setvars("", "", "", True, mydb, "", "", "", startupfile, True)
                    xcf.Hide_Design_Panel()
                    If mdimax Then
                        xcf.WindowState = FormWindowState.Maximized
                    End If
                    xcf.Show()
                    ok_reg = False
                Else 'Open a SQL file
                    Dim dlg As DB_list_type = Nothing
                    ' Before the SQL file is loaded the connect dialog runs, and the first open
                    ' database, if any, becomes the window's database.
                    Call database_connect(dlg, False, True)
                    If Databases.Databases.Count > 0 Then
                        mydb = Databases.Databases.Item(1)
                    End If
                    Dim s3 As String = get_file_text(startupfile, errmsg)
                    Dim sqlf As dbasql = getsqlform(False, True)
                    sqlf.setvars(s3, mydb, "", "", "", startupfile, FileDateTimeS(startupfile), False, True, True, 0, False, True)
                    If mdimax Then
                        sqlf.WindowState = FormWindowState.Maximized
                    End If
                    sqlf.Show()
                    ok_reg = False
                End If
            Else
                ' Recent connections flagged connect_on_start are opened in turn while the caption
                ' shows progress. If no tab results, newtab stays Nothing and the caption is put
                ' back.
                For Each con As DB_list_type In recentdbs
                    If con.connect_on_start Then
                        startmsgtext = Me.Text
                        Me.Text = "Connecting to " & con.dbs & "..."
                        Call database_connect(con, False, False)
                        If newtab Is Nothing Then
                            Me.Text = startmsgtext
                        Else
                            ok_reg = False
                        End If
                    End If
                Next
            End If
        End If
        ' The connect window is kept only when nothing else was opened and either start-up mode is
        ' 0 or no database is open; in every other case it is closed.
        If (startupmode = 0 Or Databases.Databases.Count = 0) And ok_reg = True Then 'Did not open a SQL tab, so show the connect window if nothing else is open

        Else
            dbaconnect2.Close()
        End If

        Exit Sub
L1:
        MsgBox("Error initializing AQT. " & Err.Description)
        Resume Next
    End Sub

    ''' <summary>
    ''' When a toolbar drop-down opens, its item list is rebuilt from the current windows, so the
    ''' list is built fresh each time it is shown.
    ''' </summary>
    Sub ts_downdropdown_opening(sender As Object, e As EventArgs)
        On Error GoTo ldderr
        Dim dd As ToolStripDropDownButton
        If TypeOf sender Is ToolStripDropDownButton Then
            dd = CType(sender, ToolStripDropDownButton)
            build_window_list_ts(dd)
        End If
        Exit Sub
ldderr:
        err_msg_simple("ts_item_dd", Err.Description, "")

    End Sub

    Sub ts_dropdown_item_clicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        On Error GoTo derr
        If keypress_Renamed = True Then
            Exit Sub
        End If
        Dim fi As String
        ' Items tagged with a buttontag stand for open windows, and clicking one brings that form
        ' forward. Untagged item names have a leading "x" removed.
        If e.ClickedItem.Tag IsNot Nothing Then
            Dim bt As buttontag = DirectCast(e.ClickedItem.Tag, buttontag)
            Dim f As Form = bt.f
            f.Select()
            f.Focus()
            Exit Sub
        End If
        fi = e.ClickedItem.Name
        If strLeft(fi, 1) = "x" Then fi = Mid(fi, 2)
        If fi = "" Then Exit Sub

        Exit Sub
derr:
        err_msg_simple("ts_dropdown_item_clicked", Err.Description, "")
    End Sub

    ''' <summary>
    ''' The stored version is compared with the running version as text. A build of 0 gives
    ''' "major.minor", otherwise the build is appended with no dot (9.1 build 2 gives "9.12").
    ''' Versions starting with "10" become "a" plus the rest, so "10.1" is stored as "a.1" and sorts
    ''' after any "9." value. The upgrade steps run only when an earlier version was stored.
    ''' </summary>
    Sub send_ver_msg()
        'only displays the version update message if needed and updates the register
        On Error Resume Next
        Dim last, cur, curr, curd As String

        last = Get_Setting("Signon", "Version", "", False, False)
        If My.Application.Info.Version.Build = 0 Then
            cur = CStr(My.Application.Info.Version.Major) & "." & CStr(My.Application.Info.Version.Minor)
            curd = cur
        Else
            cur = CStr(My.Application.Info.Version.Major) & "." & _
            CStr(My.Application.Info.Version.Minor) & _
            CStr(My.Application.Info.Version.Build)
            curd = CStr(My.Application.Info.Version.Major) & "." & _
            CStr(My.Application.Info.Version.Minor) & "." & _
            CStr(My.Application.Info.Version.Build)
        End If
        curr = cur
        If curr.StartsWith("10") Then
            curr = "a" & Mid(curr, 3)
        End If
        If last <> "" And last < curr Then
            dbalic.ShowDialog()
            Dim s As String = "Thank you for upgrading to AQT Version " & curd & vbCrLf & _
                              "Do you want to see the new features of this release?"
            If MsgBox(s, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                show_help(1396)

            End If
            config_check()
            enc_migrate_saved_pwds()
            Save_Setting("Fonts", "sqlbold", "0", False, False, False)
            sql_fontbold = False

            ' Stored versions below major 7 get their old history files converted, but only when
            ' the new-format file does not exist yet and the old one does.
            If Val(Strings.Left(last, 1)) < 7 Then
                If fileexists(history_filename_new, True) = False And fileexists(history_filename, True) = True Then
                    history_convert()
                End If
                If fileexists(history_filename_proc_new, True) = False And fileexists(history_filename_proc, True) = True Then
                    historyproc_convert()
                End If
            End If

            Dim lastmajor As String = Strings.Left(last, 1)
            ' The IsNumeric guard keeps non-numeric prefixes such as "a" away from the below-9
            ' upgrade path.
            If IsNumeric(lastmajor) Then
                If Val(lastmajor) < 9 Then
                    mentit_Click(mentit(1), New System.EventArgs())
                    init_v9_upgrade()
                End If
            End If
            If last = "9.00" Then
                'set new options from v8 data
                set_options_from_v8_date()
            End If
            ' This is a text comparison: "9.0" and "8.5" sort before "9.1", so their data-window
            ' font settings are copied from the old Fonts keys into the options.
            If Strings.Left(last, 3) < "9.1" Then
                opt.dbadata_fontname.value = Get_Setting("Fonts", "dataname", opt.dbadata_fontname.defaultval, False, False)
                opt.dbadata_fontsize.value = Val(Get_Setting("Fonts", "datasize", Str(opt.dbadata_fontsize.defaultval), False, False))
                opt.dbadata_fontname.SaveValue("Options")
                opt.dbadata_fontsize.SaveValue("Options")
            End If
        End If
        ' The stored version only ever moves forward; running an older build does not overwrite a
        ' newer stored value.
        If last < curr Then
            Save_Setting("Signon", "Version", curr, False, False, False)
        End If

    End Sub

    Private Sub dbamdi_FormClosing(eventSender As System.Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancel is a local copy that is written back to eventArgs at the end. An exception leaves
        ' eventArgs.Cancel unchanged.
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason

        Try
            ' In batch mode, or before options exist, closing saves nothing and asks nothing.
            If batchmode Then Exit Sub
            If opt Is Nothing Then Exit Sub
            Dim msg As String
            window_savepos_simple(Me, 3, 12, False, 0, 0)
            Dim ss As Boolean = opt.Save_Session_On_Close.value
            If ss Then 'ask the opposite
                msg = "save your session"
            Else 'just exit
                msg = "close all connections"
            End If
            ' The prompt appears only with open databases, the prompt option on, and no explicit
            ' exit request; doexit is set by the Exit menu.
            If Databases.Databases.Count > 0 And opt.prompt_to_close.value = True And doexit = False Then
                If MsgBox("Do you want to " & msg & " and exit AQT?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Cancel = True
                End If
            End If
            ClosingAQT = True
            'save the entire MDI session if it is open if option is set
            If MdiChildren.Length > 0 And ss = True And Cancel = False Then
                SaveSession(True)
            End If
            eventArgs.Cancel = Cancel
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

	Private Sub dbamdi_Resize(eventSender As System.Object, eventArgs As System.EventArgs) Handles Me.Resize
        Dim x As Form

        On Error Resume Next

        ' Minimising the main window also minimises the dbaddl and dbattip forms, which are found
        ' by name among the open forms.
        If Me.WindowState = FormWindowState.Minimized Then
            For Each x In My.Application.OpenForms
                If x.Name = "dbaddl" Or x.Name = "dbattip" Then
                    x.WindowState = FormWindowState.Minimized
                End If
            Next
        End If
        resize_buttons()

        check_toolbar_size_ts()

        ' The sign-on window is not resized while the main window is minimised.
        If Me.WindowState = FormWindowState.Minimized Then Exit Sub

        Resize_Signon_Window()

    End Sub

    Private Sub dbamdi_FormClosed(eventSender As Object, eventArgs As FormClosedEventArgs) Handles Me.FormClosed

        Try

            Dim x As Form
            Dim xlst As Collection
            If batchmode = False Then
                window_save_positions()
            End If
            ' Other forms are copied into a separate collection before closing, because closing
            ' them changes OpenForms while it is being enumerated.
            xlst = New Collection
            For Each x In My.Application.OpenForms
                If x.Name <> Me.Name Then
                    xlst.Add(x)
                End If
            Next
            For Each x In xlst
                CloseForm(x)
            Next

            'DLDELETEBEGIN

            dbenv.CloseHandle()

            ' Batch parameters are written only when they changed and not in batch mode.
            If batch_parms_changed = True And batchmode = False Then
                parms_write()
            End If

            ' Each history file with a repository name is saved to the repository as a new version
            ' under the current profile.
            If history_filename_DL <> "" Then
                DLSaveFileToRepository(history_filename_new, "createversion", opt.DLProfileName.value, history_filename_DL, "", "", "", errmsg, Nothing, Nothing)
            End If
            If history_filename_proc_DL <> "" Then
                DLSaveFileToRepository(history_filename_proc_new, "createversion", opt.DLProfileName.value, history_filename_proc_DL, "", "", "", errmsg, Nothing, Nothing)
            End If

            'DLDELETEEND

            Application.DoEvents()
        Catch ex As Exception
            'do nothing
        End Try
    End Sub

    Sub menab_Click(eventSender As Object, eventArgs As EventArgs) Handles menab.Click
        dbaabout.ShowDialog()
    End Sub

    Sub menalign_Click(eventSender As Object, eventArgs As EventArgs) Handles _menalign_0.Click, _menalign_1.Click
        ' The alignment index comes from the menu item's Tag text; a non-numeric tag gives 0,
        ' which docks at the top.
        Dim Index As Short = CShort(Val(eventSender.tag))
        toolbar_location(Index)
    End Sub

    ''' <summary>
    ''' Index 0 to 3 docks the toolbar top, bottom, left or right, with tooltips off only at the
    ''' bottom. Any other value keeps the current dock but is still stored and saved. Startup passes
    ''' savesettings False, so the saved setting is not rewritten.
    ''' </summary>
    Sub toolbar_location(ByVal index As Short, Optional savesettings As Boolean = True)

        'DLDELETEBEGIN
        Try
            optmdialign = index
            Select Case optmdialign
                Case 0
                    Me.ts.Dock = DockStyle.Top
                    Me.ts.ShowItemToolTips = True
                Case 1
                    Me.ts.Dock = DockStyle.Bottom
                    Me.ts.ShowItemToolTips = False
                Case 2
                    Me.ts.Dock = DockStyle.Left
                    Me.ts.ShowItemToolTips = True
                Case 3
                    Me.ts.Dock = DockStyle.Right
                    Me.ts.ShowItemToolTips = True
            End Select
            set_button_widths()
            If savesettings Then
                save_dbamdi_options()
            End If

        Catch ex As Exception
            err_msg_simple("dbamdi > toolbar_location: ", ex.Message, "")
            Exit Sub
        End Try
        'DLDELETEEND
    End Sub

	Sub menalignn_Click(eventSender As Object, eventArgs As EventArgs) Handles _menalignn_0.Click, _menalignn_1.Click
		Dim Index As Short = CShort(Val(eventSender.tag))
		' The Tag value is passed as the MdiLayout value, so 0 cascades and 1 tiles horizontally.
		Me.LayoutMdi(Index)
	End Sub

	Public Sub menbutclose_Click(eventSender As Object, eventArgs As EventArgs) Handles menbutclose.Click
        On Error Resume Next
		Dim f As Form

        ' A minimised window is restored before closing, and a data window may refuse to close
        ' through IsOKToClose.
        f = GetFormFromButton(button_selected)
        If f Is Nothing Then Exit Sub
        If f.WindowState = FormWindowState.Minimized Then
            f.WindowState = FormWindowState.Normal
        End If
		If TypeOf f Is dbadata Then
            If CType(f, dbadata).IsOKToClose() = False Then
                Exit Sub
            End If
		End If
		CloseForm(f)

	End Sub

	Private Sub menbutrestore_Click()

	End Sub

	Public Sub menclose_Click(eventSender As Object, eventArgs As EventArgs) Handles menclose.Click
        On Error Resume Next

		If Me.ActiveMdiChild Is Nothing Then Exit Sub

		dbawin.f = Me.ActiveMdiChild

		Dim was_maxed As Boolean = Me.ActiveMdiChild.WindowState = FormWindowState.Maximized

		' The close dialog works on the stored form. If no child is active afterwards, the first
		' remaining child is activated, and a maximised state is carried over to it.
		dbawin.Mode = "close"
		dbawin.ShowDialog()
		If Me.ActiveMdiChild Is Nothing Then
			Dim f As Form
			For Each f In Me.MdiChildren
				f.Activate()
				Exit For
			Next
		End If

		If was_maxed Then
			If Me.ActiveMdiChild IsNot Nothing Then
				Me.ActiveMdiChild.WindowState = FormWindowState.Maximized
			End If
		End If

	End Sub

    ''' <summary>
    ''' When called from a thread other than the form's own, the call is re-invoked on the form's
    ''' thread, where pending messages are processed before Close.
    ''' </summary>
    Public Sub CloseForm(ByVal f As Form)

        If f.InvokeRequired = True Then
            Dim del As New dlgCloseForm(AddressOf CloseForm)
            f.Invoke(del, New Object() {f})
        Else

            Application.DoEvents()
            f.Close()
        End If

    End Sub

    Public Sub menconnect_Click(eventSender As Object, eventArgs As EventArgs) Handles menconnect.Click
        Dim dlg As DB_list_type = Nothing
        ' The third argument is True only when no child windows are open.
        Call database_connect(dlg, False, MdiChildren.Length = 0)
    End Sub

    Public Sub menexitaqt_Click(eventSender As Object, eventArgs As EventArgs) Handles menexitaqt.Click
        ' doexit is set before Close so FormClosing skips the confirmation prompt; unloadall runs
        ' after the form has closed.
        doexit = True
        Me.Close()
        unloadall()
    End Sub


    Sub menhelp_Click(eventSender As Object, eventArgs As EventArgs) Handles menhelp.Click
        Try
            Dim id As Integer
            Dim frm As Form
            Dim d As dbagui

            frm = Me.ActiveMdiChild

            ' The help topic follows the active child's type. GUI windows add their selected tab
            ' index to 201, so the third tab (index 2) gives 203.
            If TypeOf frm Is dbatab Then
                id = 5
            ElseIf TypeOf frm Is dbasql Then
                id = 6
            ElseIf TypeOf frm Is dbadata Then
                id = 15
            ElseIf TypeOf frm Is dbagui Then
                d = CType(frm, dbagui)
                id = 201 + d.sstab.SelectedIndex
            ElseIf TypeOf frm Is dbachart Then
                id = 1401
            ElseIf TypeOf frm Is admmon Then
                id = 700
            ElseIf TypeOf frm Is dbaoraout Then
                id = 65
            Else
                id = 1
            End If

            ' With no child windows, the connect window supplies the topic instead.
            If Me.MdiChildren.Length = 0 Then
                id = dbaconnect2.showhelp()
            End If

            show_help(id)
        Catch ex As Exception

        End Try
    End Sub

    Sub menmoreopt_Click(eventSender As Object, eventArgs As EventArgs) Handles menmoreopt.Click
        menopt_Click(menopt, New System.EventArgs())

    End Sub

    Sub menopt_Click(eventSender As Object, eventArgs As EventArgs) Handles menopt.Click
        ' Options open on the general tab with no database attached.
        opt_flag = "N"
        dbaoptions.start_tab = "gen"
        dbaoptions.db = Nothing
        dbaoptions.ShowDialog()
    End Sub

End Class
