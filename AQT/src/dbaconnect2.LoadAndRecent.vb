' Prepares the connection window and fills its two lists: the data sources returned by dbenv, and
' the recent connections held in recentdbs. The Load handler reads the saved sign-on settings and
' fills both lists. It restores the checkboxes from a flags string, then stacks the
' connection-type labels and admin labels 30 pixels apart, hiding any that are disabled or have no
' drivers. Selecting a data source, or loading a recent record through set_recent, copies its
' details into the sign-on fields, and showform decides whether the extra fields are shown.
' Closing the form saves the recent list and the two data-source filter texts.
Option Strict Off
Option Explicit On
Partial Friend Class dbaconnect2
    Inherits System.Windows.Forms.Form

    Private Sub dbaconnect2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to abc, which reports iloc, a step counter raised as loading proceeds.
        ' For example, an error inside load_recent reports 8, and any error after the checkbox
        ' flags are read reports 11.
        On Error GoTo abc
        Dim sdriver As String
        Dim sfilter As String
        Dim iloc As Short = 0
        Dim fpos As Integer
        Dim lastitem As userlabel
        Dim doit As Boolean

        initialise_form(Me, False)
        iloc = 0
        If dbamdi_subform = False Then
            ' The window positions itself only when it is not hosted as a subform of dbamdi.
            window_setpos_simple(Me, 3, 37, "Connect", True, False, 0, 0, 0, 0, False)
        End If
        haveshownpanelmsg = False
        iloc = iloc + 1
        iloc = iloc + 1

        do_caption()
        lvwall.SmallImageList = dbamdi.imagedbs
        lvrecent.SmallImageList = dbamdi.imagedbs
        lvdbs_so = New ListViewColumnSorter
        lvrecent_so = New ListViewColumnSorter
        lvwall.ListViewItemSorter = lvdbs_so
        lvrecent.ListViewItemSorter = lvrecent_so
        ' The recent list's second column still receives each entry's description, but a zero
        ' width and no header leave only the name visible here.
        lvrecent.Columns(1).Width = 0
        lvrecent.HeaderStyle = ColumnHeaderStyle.None

        iloc = iloc + 1
        pbrec.Image = dbamdi.imglAQT.Images("right")
        default_msg = regmsg()
        ToolStripStatusLabel1.Text = default_msg

        ts.Renderer = New toolstrip_noborder_renderer
        iloc = iloc + 1

		sdriver = Get_Setting("Signon", "Driver", "", False, False)
		' sflags holds one 0/1 character per option. Position 1 is chkpass, 2 is chkprompt, 3 is
		' chkprompt2, 5 is chkrpass and 7 is SetPwd. The default "0000101" leaves the first three
		' unchecked and turns chkrpass and SetPwd on.
		sflags = Get_Setting("Signon", "Flags", "0000101", False, False)
		sqldbs = Get_Setting("Signon", "sqldbs", "", False, False)

        sfilter = Get_Setting("Signon", "Filter", "", False, False)
        iloc = iloc + 1

		Call load_datasources()
        iloc = iloc + 1
		iloc = iloc + 1

        txtfilter.Text = sfilter
        txtfilterD.Text = sdriver
        iloc = iloc + 1
        Call load_recent()
        iloc = iloc + 1

        load_drivers(lstdrivers)

        cmboracleuser.Items.Clear()
        cmboracleuser.Items.Add("")
        cmboracleuser.Items.Add("sysdba")
        cmboracleuser.Items.Add("sysoper")

        iloc = iloc + 1
        txtdbname.Text = sqldbs
        If sqldbs <> "" Then
            doit = True
            showform(doit)
        End If
        ' A saved flags string shorter than the position read makes Mid return "", and CShort("")
        ' raises an error that goes to abc.
        chkpass.CheckState = CShort(Mid(sflags, 1, 1))
        chkprompt.CheckState = CShort(Mid(sflags, 2, 1))
        chkprompt2.CheckState = CShort(Mid(sflags, 3, 1))
        iloc = iloc + 1

        chkrpass.CheckState = CInt(Mid(sflags, 5, 1))
        SetPwd = Mid(sflags, 7, 1) = "1"
        chksetpwd.Checked = SetPwd

        doit = False
        showform(doit)

        ' The save-password checkbox and the show-password picture are hidden when their options
        ' disable them.
        chkrpass.Visible = opt.disable_save_pwd.value = False
        txtrecent.Text = CStr(CInt(opt_num_recent_databases))
        pb2.Visible = opt.HideShowPassword.value = False

        lastitem = Nothing

        ' fpos starts at -28 so that the first visible type label lands at Top 2, and each further
        ' visible one sits 30 lower. If DB2 has no drivers but Oracle does, lbloracle gets Top 2
        ' and lbldb2 is hidden. lastitem keeps the first visible label.
        fpos = -28
        If loadDriversForDatabase(cmbdb2, "db2") = 0 Then
            lbldb2.Visible = False
        Else
            fpos = fpos + 30
            lbldb2.Top = fpos
            If lastitem Is Nothing Then
                lastitem = lbldb2
            End If
        End If
        If loadDriversForDatabase(cmbora, "oracle") = 0 Then
            lbloracle.Visible = False
        Else
            fpos = fpos + 30
            lbloracle.Top = fpos
            If lastitem Is Nothing Then
                lastitem = lbloracle
            End If
        End If
        If loadDriversForDatabase(cmbsqlserver, "sql server") = 0 Then
            lblsqlserver.Visible = False
        Else
            fpos = fpos + 30
            lblsqlserver.Top = fpos
            If lastitem Is Nothing Then
                lastitem = lblsqlserver
            End If
        End If
        If loadDriversForDatabase(cmbmysql, "mysql") = 0 Then
            lblmysql.Visible = False
        Else
            fpos = fpos + 30
            lblmysql.Top = fpos
            If lastitem Is Nothing Then
                lastitem = lblmysql
            End If
        End If
        If opt.DisableFileDSN.value = True Then
            lbldsn.Visible = False
        Else
            fpos = fpos + 30
            lbldsn.Top = fpos
            If lastitem Is Nothing Then
                lastitem = lbldsn
            End If
        End If
        If opt.DisableAccessConnect.value = True Then
            lblacc.Visible = False
        Else
            fpos = fpos + 30
            lblacc.Top = fpos
            If lastitem Is Nothing Then
                lastitem = lblacc
            End If
        End If
        If opt.DisableDirectConnect.value = True Then
            lblconn.Visible = False
        Else
            fpos = fpos + 30
            lblconn.Top = fpos
            If lastitem Is Nothing Then
                lastitem = lblconn
            End If
        End If

        ' lblother shows only if at least one type label is visible. The first visible label is
        ' then opened through dbotheritem_click with its Tag and marked checked.
        lblother.Visible = Not (lastitem Is Nothing)
        If lastitem IsNot Nothing Then
            dbotheritem_click(CStr(lastitem.Tag))
            lastitem.Checked = True
        End If

        btncloseother.Image = dbamdi.imglAQT.Images("left")
        lbldb2.Image = dbamdi.imagedbs.Images("db2")
        lbloracle.Image = dbamdi.imagedbs.Images("oracle")
        lblsqlserver.Image = dbamdi.imagedbs.Images("sqlserver")
        lblmysql.Image = dbamdi.imagedbs.Images("mysql")

        ' The admin labels start at 32 when lblother occupies Top 2, otherwise at 2. With lblother
        ' shown and ODBC admin enabled, the stack is 32, 62, 92, 122, then lblrecdel at 152 and
        ' lblpurge at 182.
        If Not lastitem Is Nothing Then
            lblother.Top = 2
            fpos = 32
        Else
            fpos = 2
        End If

        If opt.disable_odbc_admin.value Then
            lblnew.Visible = False
            lblconfig.Visible = False
            lbldeldb.Visible = False
            lblodbcmgr.Visible = False
        Else
            lblnew.Top = fpos
            fpos = fpos + 30
            lblconfig.Top = fpos
            fpos = fpos + 30
            lbldeldb.Top = fpos
            fpos = fpos + 30
            lblodbcmgr.Top = fpos
            fpos = fpos + 30
        End If

        lblrecdel.Top = fpos
        fpos = fpos + 30
        lblpurge.Top = fpos
        fpos = fpos + 30

        ' Cancel exists only in the standalone window. As a subform, Connect lines up with the
        ' password box instead.
        btncan.Visible = (dbamdi_subform = False)
        If dbamdi_subform Then
            btnsignon.Left = txtpwd.Left
        Else
            ' Connect to the left of Cancel, where the designer puts it.
            btnsignon.Left = btncan.Left - btnsignon.Width - 15
        End If
        menupd.Visible = opt.EnableCheckForUpdates.value

        ResetPanels()

        ' Whether the wide recent layout is used depends only on the recent panel being wider than
        ' 500.
        doit = pnlrec.Width > 500
        setup_recent_display(doit)

        ' The first recent entry is preferred as the starting selection. A first data source is
        ' selected only when the recent list is empty, and that selection runs
        ' lvwall_ItemSelectionChanged.
        If lvrecent.Items.Count > 0 Then
            lvrecent.Items(0).Selected = True
        ElseIf lvwall.Items.Count > 0 Then
            lvwall.Items(0).Selected = True
        End If

        Exit Sub
abc:
        ' The message reports the last iloc value reached, not the failing statement.
        MsgBox("Error in dbasign_load: " & Err.Description & " at " & CStr(iloc))
        Exit Sub
        Resume Next
    End Sub

    Private Sub pb2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pb2.MouseDown
        ' Chr(0) as PasswordChar shows the password in plain text while the picture is held down,
        ' and releasing it masks the text again with "*".
        If opt.HideShowPassword.value Then Exit Sub
        txtpwd.PasswordChar = Chr(0)
    End Sub
    Private Sub pb2_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pb2.MouseUp
        txtpwd.PasswordChar = "*"c
    End Sub
    ''' <summary>
    ''' Clears the given list, fetches the data sources from dbenv and sorts them with
    ''' collection_sort2. Each source becomes an item whose text is its name, with its description
    ''' as Tag and tooltip, and an image chosen from that description. An error stops the loop and
    ''' is reported through err_msg_simple, so the list may be left partly filled.
    ''' </summary>
    Sub GetDataSources(ByRef lvw As System.Windows.Forms.ListView)
        On Error GoTo abc
        Dim dbname As String
        Dim dbdesc As String
        Dim iCount As Short
        Dim i As Short
        Dim adb As aqtdbinterface.aqtdb_DataSource
        Dim dbs As String
		Dim dbcoll As Collection
        Dim lvitem As ListViewItem

		Dim sdriverlist As String
		sdriverlist = Get_Setting("Settings", "DriverList", "", True, True)

		If lvw Is Nothing = False Then
			lvw.Items.Clear()
		End If

        dbcoll = dbenv.GetDataSources
        dbcoll = collection_sort2(dbcoll, True)
        For Each adb In dbcoll
            iCount = iCount + 1
            dbname = adb.DataSourceName
            dbdesc = adb.DataSourceDesc
			' A source whose name starts with AQTDEMO in any case, such as "aqtdemo1", hides both
			' demo menu entries.
			If UCase(Microsoft.VisualBasic.Left(dbname, 7)) = "AQTDEMO" Then
				mendemo.Visible = False
				mendemos.Visible = False
			End If

			lvitem = lvw.Items.Add(dbname)
			lvitem.Tag = dbdesc
			lvitem.ImageKey = get_image_for_driver(dbdesc)
			lvitem.ToolTipText = dbdesc

			lvitem = Nothing
		Next
		Exit Sub
abc:
		Call err_msg_simple("GetDataSources", Err.Description, "")
	End Sub

    ''' <summary>
    ''' After refreshing, the data sources are saved and the current name and driver filters are
    ''' applied again, so the list stays consistent with the filter boxes.
    ''' </summary>
    Sub load_datasources()
        GetDataSources(lvwall)
        save_datasources()
        do_filter((txtfilter.Text), (txtfilterD.Text))
    End Sub

    ''' <summary>
    ''' Rebuilds lvrecent from recentdbs. The recent filter boxes apply only when fullmode is True;
    ''' otherwise every entry with a non-empty dbs is listed. With both filters set, an entry must
    ''' match on both its display name and its description. Each item's Tag holds its DB_list_type
    ''' record, and entries that connect on start are drawn in blue.
    ''' </summary>
    Sub load_recent(Optional ByVal fullmode As Boolean = False)
        On Error GoTo abc
        Dim hasconnstr As Boolean
        Dim hasoraclepriv As Boolean
        Dim hasdbname As Boolean
        Dim hascononstart As Boolean
        Dim filterdb As String
        Dim filterdesc As String
        Dim lvitem As ListViewItem
        Dim doit, doit2 As Boolean
        Dim imgkey As String
        Dim strentry As String
        hasconnstr = False
        hasoraclepriv = False
        hasdbname = False
        hascononstart = False
        If fullmode = True Then
            filterdb = txtfilterR.Text
            filterdesc = txtfilterRD.Text
        Else
            filterdb = ""
            filterdesc = ""
        End If

        lvrecent.Items.Clear()
        For Each drec As DB_list_type In recentdbs
            If drec.dbs <> "" Then
                doit = True
                doit2 = True
                If filterdb <> "" Then
                    doit = do_filter_one(drec.DisplayDb, filterdb)
                End If
                If filterdesc <> "" Then
                    doit2 = do_filter_one(drec.Desc, filterdesc)
                End If
                If doit And doit2 Then
                    lvitem = lvrecent.Items.Add(drec.DisplayDb)
                    lvitem.Tag = drec
                    If drec.connect_on_start Then
                        lvitem.ForeColor = Color.Blue
                    End If

                    ' Direct-connect entries ("c") have their driver cleared, so the driver lookup
                    ' falls through to "other" and the entry-type switch below picks the "direct"
                    ' image.
                    If drec.entrytype = "c" Then
                        drec.driver = ""
                    End If
                    imgkey = get_image_for_driver(drec.driver)

                    ' When the driver gives no specific image, the entry type decides it; for
                    ' example, "f" becomes "filedsn". Types not listed keep "other".
                    If imgkey = "other" Then
                        strentry = drec.entrytype
                        Select Case strentry
                            Case "a"
                                imgkey = "access"
                            Case "c"
                                imgkey = "direct"
                            Case "f"
                                imgkey = "filedsn"
							Case "x"
								imgkey = "excel"
                            Case "db2"
                                imgkey = "db2"
                            Case "o"
                                imgkey = "oracle"
                        End Select
                    End If

                    lvitem.ImageKey = imgkey

                    lvitem.SubItems.Add(drec.Desc)

                    If drec.oracle_priv <> "" Then hasoraclepriv = True
                    If drec.database <> "" Then hasdbname = True
                    If drec.connect_string <> "" Then hasconnstr = True
					If drec.connect_on_start Then hascononstart = True
				End If
            End If
        Next
        Exit Sub
abc:
        Call err_msg_simple("load_recent", Err.Description, "")
    End Sub

    ' The recent list and the list filters are kept for the next start, as the older sign-on window
    ' (dbasign) keeps them when it closes; entries removed from the list are dropped from the settings.
    Private Sub dbaconnect2_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        save_recent(True)
        Save_Setting("Signon", "Filter", txtfilter.Text, False, False, False)
        Save_Setting("Signon", "Driver", txtfilterD.Text, False, False, False)
    End Sub

    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        Me.Close()
    End Sub

    Private Sub lvwall_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwall.DoubleClick
        ' Double-clicking a data source connects at once, passing Nothing for both event
        ' arguments.
        btnsignon_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Selecting a data source fills its name and description, sets selection type "d" and clears
    ''' the database name. With SetPwd on, the first recent record with the same dbs is loaded
    ''' through set_recent. If none matches, the user, password, database and Oracle privilege
    ''' fields are cleared.
    ''' </summary>
    Private Sub lvwall_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvwall.ItemSelectionChanged
        Debug.Print("lvwall_ItemSelectionChanged")
        ' The event also fires when an item is deselected; with nothing selected, the fields keep
        ' their last values.
        If lvwall.SelectedItems.Count = 0 Then Exit Sub
        txtdbs.Text = lvwall.SelectedItems(0).Text
        lbldbtype.Text = CStr(lvwall.SelectedItems(0).Tag)
        ToolStripStatusLabel1.Text = default_msg
        selectiontype = "d"
        lbltype.Text = selectiontype
        set_items_enabled(selectiontype, Nothing)
        txtdbname.Text = ""
        If SetPwd Then
            Dim db As String
            db = txtdbs.Text
            For Each rdb As DB_list_type In recentdbs
                If rdb.dbs = db Then
                    set_recent(rdb)
                    selectiontype = "d" : lbltype.Text = selectiontype ' set_recent's clearing of the connection string set them to "c"
                    Exit Sub
                End If
            Next
            txtuser.Text = ""
            txtpwd.Text = ""
            pb2.Enabled = True And opt.HideShowPassword.value = False
            txtdbname.Text = ""
            cmboracleuser.Text = ""
        End If
    End Sub

    Private Sub chksetpwd_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chksetpwd.CheckedChanged
        ' SetPwd starts from flag position 7 when the form loads and afterwards follows this
        ' checkbox.
        SetPwd = chksetpwd.Checked
    End Sub


    ''' <summary>
    ''' Copies a recent record into the sign-on fields, while doit collects whether extra fields are
    ''' needed. A database name, an Oracle privilege, a user without a usable saved password, or
    ''' prompt type 1 or 2 each set it. Any connect string resets it to False, and showform receives
    ''' the result.
    ''' </summary>
    Sub set_recent(ByRef recdbs As DB_list_type)
        Dim spwd As String
        Dim pwd2 As String
        Dim doit As Boolean
        Dim it As Short
        doit = False
        If recdbs Is Nothing Then Exit Sub
        pb2.Enabled = False
        txtconn.Text = ""
        txtdbs.Text = recdbs.dbs
        txtuser.Text = recdbs.uid
        txtdbname.Text = recdbs.database
        lbldbtype.Text = recdbs.driver
        If recdbs.database <> "" Then
            doit = True
        End If
        chkconn.Checked = recdbs.connect_on_start
        cmboracleuser.Text = recdbs.oracle_priv
        If recdbs.oracle_priv <> "" Then
            doit = True
        End If
        If recdbs.uid <> "" Then
            pwd2 = recdbs.pwd
            ' With saved passwords disabled, the stored password is ignored. Otherwise it is
            ' passed to do_dec, and a result of "Type mismatch" counts as no password.
            If opt.disable_save_pwd.value Then pwd2 = ""
            txtpwd.Tag = ""
            If pwd2 <> "" Then
                spwd = do_dec(pwd2)
                If spwd = "Type mismatch" Then spwd = ""
                If spwd = "" Then
                    txtpwd.Text = ""
                Else
                    ' A readable password puts only DISPLAY_PWD in the box, and the stored value
                    ' goes into txtpwd.Tag for the sign-on code to use.
                    txtpwd.Text = DISPLAY_PWD
                    txtpwd.Tag = pwd2
                End If
                ' A user with no readable password gets chkpass checked and makes the extra fields
                ' show. When no password was stored at all, chkpass keeps its previous state.
                If recdbs.uid <> "" And spwd = "" Then
                    chkpass.Checked = True
                    doit = True
                Else
                    chkpass.Checked = False
                End If
            Else
                txtpwd.Text = ""
            End If
        Else
            txtpwd.Text = ""
        End If

        ' Val turns prompt_type into a number: 2 checks chkprompt, 1 checks chkprompt2, and 0 or
        ' text that is not a number leaves both unchecked.
        it = CShort(Val(CStr(recdbs.prompt_type)))
        chkprompt.CheckState = System.Windows.Forms.CheckState.Unchecked
        chkprompt2.CheckState = System.Windows.Forms.CheckState.Unchecked
        Select Case it
            Case 2
                chkprompt.CheckState = System.Windows.Forms.CheckState.Checked
                doit = True
            Case 1
                chkprompt2.CheckState = System.Windows.Forms.CheckState.Checked
                doit = True
            Case 0
        End Select

        ToolStripStatusLabel1.Text = default_msg
        ' Entries with a connect string show their entry type in lbltype and are routed by it.
        ' File DSN, Access and Excel entries show their file in the status bar, with Excel using
        ' the same dbq= key as Access. DB2, Oracle, SQL Server and MySQL entries fill their own
        ' panels, and any other type puts the string itself into txtconn.
        If recdbs.connect_string <> "" Then
            lbltype.Text = recdbs.entrytype
            Select Case recdbs.entrytype
                Case "f"
                    lbldbtype.Text = "File DSN"
                    ToolStripStatusLabel1.Text = get_parm_from_conn(recdbs.connect_string, "f")
                Case "a"
                    lbldbtype.Text = "Access file"
                    ToolStripStatusLabel1.Text = get_parm_from_conn(recdbs.connect_string, "a")
                Case "x"
                    lbldbtype.Text = "Excel file"
                    ToolStripStatusLabel1.Text = get_parm_from_conn(recdbs.connect_string, "a")
                Case "db2"
                    lbldbtype.Text = "DB2 Connection"
                    SetDB2Connection(recdbs)
                Case "o"
                    lbldbtype.Text = "Oracle Connection"
                    SetOracleConnection(recdbs)
                Case "sql"
                    lbldbtype.Text = "SQL Server Connection"
                    SetSQLServerConnection(recdbs)
                Case "mysql"
                    lbldbtype.Text = "MySQL Connection"
                    SetMySQLConnection(recdbs)
                Case Else
                    lbldbtype.Text = "Direct Connect"
                    txtconn.Text = recdbs.connect_string
            End Select
            doit = False

        End If
        txtdbs.Text = recdbs.dbs
        showform(doit)
    End Sub

	''' <summary>
	''' Returns the text that text_between finds after "filedsn=" for type "f", or after "dbq=" for
	''' type "a", up to the next ";". For "dbq=C:\data\a.mdb;uid=u" that would be C:\data\a.mdb. Any
	''' other type gives "".
	''' </summary>
	Private Function get_parm_from_conn(ByVal conn As String, ByVal parmtype As String) As String
		Select Case parmtype
			Case "f"
				Return text_between(conn, "filedsn=", ";")
			Case "a"
				Return text_between(conn, "dbq=", ";")
		End Select
		Return ""
	End Function
End Class
