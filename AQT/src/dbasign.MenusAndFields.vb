' Handles the sign-on form's menu items and field events. The menus launch the ODBC administrator,
' refresh or purge the database lists, and open the help, options, registration and update
' windows. Three radio buttons switch the form between a system-database list, a recent-database
' list and a connection-string panel. The handlers share form state: the recentdbs collection, the
' SetPwd flag, and the stored password kept in txtpass.Tag behind a placeholder. Adding a DSN and
' creating the sample database both end in menref_Click, which rereads the data sources, saves
' them and then reapplies the current filter.
Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports Syncfusion.Windows.Forms.Tools

Partial Friend Class dbasign
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Placeholder text shown in place of a stored password. txtpass_TextChanged compares the box
	''' against it to decide whether the value held in txtpass.Tag still applies.
	''' </summary>
	Private Const DISPLAY_PWD As String = "--Pwd hidden--"

	' Called when user wants to add a user DSN
	Private Sub menadd_Click()

		On Error GoTo ErrHandler

        Dim ODBCPath, pgm As String

        ODBCPath = GetWinDir()
        ' The administrator executable is looked for in the folder returned by GetWinDir.
        pgm = ODBCPath & "\odbcad32.exe"

		If fileexists(pgm) Then
			ToolStripStatusLabel1.Text = "Waiting for the ODBC Administrator window to close"
			' This call blocks until the administrator closes, so the waiting message stays in the
			' status bar for that whole time.
			StartProcessAndWait(pgm, ProcessWindowStyle.Normal) 'odbcad32.exe
			ToolStripStatusLabel1.Text = ""
		Else
			MsgBox("Unable to locate the ODBC Administrator program on your system")
		End If
		' The list is refreshed whether or not the program was found. A DSN added or removed in
		' the administrator therefore shows up at once.
		menref_Click()

		Exit Sub

ErrHandler:
		err_msg_simple("dbasign>menadd", Err.Description)
	End Sub

	Private Sub mencon_Click(ByRef index As Short)
	End Sub

    Public Sub menemail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menemail.Click
        go_home("E")
    End Sub

    Public Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click
        Me.Close()
    End Sub

    Sub menforum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menforum.Click
        go_home("F") 'goto help page
    End Sub

    Public Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
        show_help(4)
    End Sub

    Public Sub menhelpq_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelpq.Click
        show_help(1)
    End Sub

    Public Sub menhom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhom.Click
        go_home("H") 'goto home page
    End Sub

    Public Sub menopt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopt.Click
        'Show the options form
        opt_flag = "Y"
        dbaoptions.start_tab = "gen"
        dbaoptions.db = Nothing
        dbaoptions.ShowDialog()
    End Sub

    ' Looks down list of recent databases and deletes any that don't exist
    Private Sub menpurge_Click()
        On Error GoTo ErrHandler
        Dim j As Short
        Dim count_deleted As Short
        Dim save_flag As Boolean
        Dim db As DB_list_type

        count_deleted = 0
        ' Runs backwards because each removal shifts later items down. With 3 entries, removing
        ' item 3 at j=3 leaves items 1 and 2 at the indices the loop visits next.
        For j = recentdbs.Count To 1 Step -1 'decrement as removing
            db = recentdbs.Item(j)
            ' An entry with a blank dbs is kept. An entry is dropped only when get_driver_for_dbs
            ' finds no driver for its name.
            If db.dbs <> "" Then
                If get_driver_for_dbs(db.dbs) = "" Then
                    recentdbs.Remove(db.key)
                    count_deleted = count_deleted + 1
                End If
            End If
        Next j
        ' The count is reported even when it is zero, but settings are only rewritten when
        ' something was removed.
        MsgBox("Purged " & CStr(count_deleted) & " entries")
        If count_deleted > 0 Then 'need to save changes
            save_flag = True
            ' Passing True makes save_database_list also call purge_database_list with the number
            ' of entries it wrote.
            save_database_list(save_flag)
        End If
        ' Reloads the recent list so the removed entries disappear from it.
        load_recent()
        Exit Sub

ErrHandler:
        err_msg_simple("purge", Err.Description)
    End Sub

    Private Sub menref_Click()
        On Error GoTo ErrHandler
        ' Rebuilds lvdbs from the current data sources and persists them before filtering. The
        ' filter then works on the fresh list.
        GetDataSources(lvdbs, Nothing)
        save_datasources()
        do_filter((txtfilter.Text), (cmbtype.Text)) 'in case adding / deleting dsn's

        Exit Sub

ErrHandler:
        err_msg_simple("menref", Err.Description)
    End Sub

    Private Sub optdb2_Click(ByRef index As Short)
    End Sub

    Private Sub mentype_Click(ByRef index As Short)
    End Sub

    Public Sub menreg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menreg.Click
        dbareg.ShowDialog()
        ' The registration dialog may change what the caption and status message show, so both are
        ' rebuilt after it closes.
        do_caption()
        ToolStripStatusLabel1.Text = regmsg()
    End Sub

    Public Sub mensamp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensamp.Click
        create_sample_database(True)
        ' Refreshes the lists so the newly created sample database appears.
        menref_Click()
    End Sub

    Private Sub optshowdbs_Click_unused(ByRef index As Short)
    End Sub

    Private Sub Option1_Click(ByRef index As Short)
    End Sub

    Public Sub menupd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menupd.Click
        dbaver.Show(Me)
    End Sub

    Public Sub menwnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menwnew.Click
        show_help(1396)
    End Sub

    Private Sub optstype_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optstype_2.CheckedChanged, _optstype_1.CheckedChanged, _optstype_0.CheckedChanged

        Dim Index As Short
        ' This handler fires both for the button being unchecked and for the one being checked.
        ' Only the checked button does any work.
        If eventSender.Checked Then
            Dim reply As String
            ' The mode comes from the button's Tag: "2" gives 2, and a non-numeric tag gives 0.
            Index = Val(eventSender.tag)
            On Error GoTo ErrHandler
            ' Exactly one of the three panels is shown and enabled. The sign-on label and fields
            ' are hidden only in connection-string mode (2).
            fpdb.Visible = Index = 0
            fprec.Visible = Index = 1
            fpconn.Visible = Index = 2
            lblsign.Visible = Index <> 2
            fpsign.Visible = Index <> 2
            fpdb.Enabled = Index = 0
            fprec.Enabled = Index = 1
            fpconn.Enabled = Index = 2
            ' Leaving connection-string mode clears its text and name fields.
            If Index <> 2 Then
                txtconn.Text = ""
                txtname.Text = ""
            End If
            Select Case Index
                Case 0
                    ' With no selection the handler exits here, which also skips the resize at the
                    ' end.
                    If lvdbs.SelectedItems.Count = 0 Then
                        Exit Sub
                    End If
                    Dim item As System.Windows.Forms.ListViewItem = lvdbs.SelectedItems.Item(0)
                    If item Is Nothing Then
                        If lvdbs.Items.Count > 0 Then
                            lvdbs.Items.Item(0).Selected = True
                        End If
                    End If
                    ' v5.8.2 301 fix problem with item possibly being nothing
                    If item IsNot Nothing Then
                        txtsys.Text = item.Text
                        item.EnsureVisible()
                    End If
                Case 1
                    If lvrecent.SelectedItems.Count = 0 Then
                        Exit Sub
                    End If
                    Dim item As System.Windows.Forms.ListViewItem = lvrecent.SelectedItems.Item(0)
                    If item Is Nothing Then
                        If lvrecent.Items.Count > 0 Then
                            lvrecent.Items.Item(0).Selected = True
                        End If
                    End If
                    If Not item Is Nothing Then
                        ' Recent items carry their DB_list_type in Tag. set_recent fills the
                        ' sign-on fields from it.
                        Dim db As DB_list_type = item.Tag
                        set_recent(db)
                        item.EnsureVisible()
                    End If
                Case 2 'connection string
                    ' The driver list is filled only once. It comes from the cached DriverList
                    ' setting split on semicolons, so "A;B" gives two items. load_drivers is used
                    ' only when nothing is cached.
                    If lstdriver.Items.Count = 0 Then
                        reply = Get_Setting("Settings", "DriverList", "")
                        If reply = "" Then
                            load_drivers(lstdriver)
                        Else
                            lstdriver.Items.Clear()
                            words_count = splitup_line_simple(reply, ";", 1000, words)
                            Dim j As Short
                            For j = 1 To words_count
                                lstdriver.Items.Add(words(j))
                            Next j
                        End If
                    End If
                    ' The extra panel is collapsed through showform(False) when switching to
                    ' connection-string mode.
                    If fpmore.Visible = True Then
                        showform(False)
                    End If
            End Select
            ' Lays the form out again, since the panel visibility changed.
            Me.dbasign_Resize(Me, New System.EventArgs())
        End If
        Exit Sub

ErrHandler:
        err_msg_simple("optstype", Err.Description)
    End Sub

    Private Sub txtfilter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.TextChanged

        do_filter((txtfilter.Text), (cmbtype.Text))
    End Sub
    Private Sub txtfilter_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.DoubleClick
        ' The filter dialog exchanges its value through dbatabfilt_value. The text box is assigned
        ' only when the value changed, so an unchanged value does not trigger another TextChanged
        ' refilter.
        dbatabfilt_value = txtfilter.Text
        dbatabfilt.dbatabfilt_title = "Databases"
        dbatabfilt.ShowDialog()
        If dbatabfilt_value <> txtfilter.Text Then
            txtfilter.Text = dbatabfilt_value
        End If
    End Sub
    Private Sub txtfilter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.Enter

        ToolStripStatusLabel1.Text = "Double-click for a larger filter window"
    End Sub

    Private Sub txtpass_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtpass.TextChanged

        ' Emptying the box re-enables the show-password checkbox.
        If Len(txtpass.Text) = 0 Then
            chkshowpw.Enabled = True
        End If
        ' Any text other than the placeholder means the user typed, so the stored password in Tag
        ' is dropped.
        If txtpass.Text <> DISPLAY_PWD Then 'Pwd has been changed (or is hidden)
            txtpass.Tag = "" 'Clear the stored value
        End If
    End Sub
    Private Sub txtpass_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtpass.Enter

        set_pwd_msg()
        ' Selecting the whole text lets typing replace it outright.
        If Len(txtpass.Text) > 0 Then
            txtpass.SelectionStart = 0
            txtpass.SelectionLength = Len(txtpass.Text)
        End If
    End Sub

    Private Sub txtpass_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtpass.Leave

        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub txtsys_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsys.TextChanged

        On Error Resume Next

        ' do_not_scroll_on_change is a one-shot flag that is cleared by the next text change.
        If do_not_scroll_on_change Then
            do_not_scroll_on_change = False
        Else
        End If
    End Sub
    Private Sub txtuid_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtuid.Enter

        set_pwd_msg()
        If Len(txtuid.Text) > 0 Then
            txtuid.SelectionStart = 0
            txtuid.SelectionLength = Len(txtuid.Text)
        End If
    End Sub
    Public Sub set_pwd_msg()
        ToolStripStatusLabel1.Text = "Hit F1 for notes on what userid / password to use here"
    End Sub
    Private Sub txtuid_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtuid.Leave

        ToolStripStatusLabel1.Text = ""
    End Sub

    Private Sub fpdb_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fpdb.Enter

    End Sub

    Private Sub lvrecent_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvrecent.MouseEnter

    End Sub

    Private Sub lvrecent_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvrecent.SelectedIndexChanged
        ' The event also fires while the selection is empty. Nothing happens until an item is
        ' selected.
        If lvrecent.SelectedItems.Count = 0 Then Exit Sub
        Dim db As DB_list_type = lvrecent.SelectedItems.Item(0).Tag
        set_recent(db)
    End Sub

    Private Sub lvdbs_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lvdbs.ItemSelectionChanged

        ' ItemSelectionChanged fires for deselection as well, so the handler acts only while
        ' something is selected.
        If lvdbs.SelectedItems.Count = 0 Then Exit Sub
        txtsys.Text = lvdbs.SelectedItems.Item(0).Text
        txtconn.Text = ""
        txtname.Text = ""
        lbldirect.Text = ""
        ' With SetPwd on, the first recent entry whose dbs matches the picked name supplies the
        ' sign-on values. With no match, the user, password, database and Oracle user fields are
        ' cleared.
        If SetPwd = True Then
            Dim getdbs As String = txtsys.Text
            For Each x As DB_list_type In recentdbs
                If x.dbs = getdbs Then
                    set_recent(x)
                    Exit Sub
                End If
            Next
            txtuid.Text = ""
            txtpass.Text = ""
            txtdbs.Text = ""
            cmboracleuser.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Each recent entry with a non-empty dbs is written as Signon dbs1..dbsN, numbered without
    ''' gaps. Entries "A", "" and "B" are saved as dbs1=A and dbs2=B.
    ''' </summary>
    Private Sub save_database_list(ByRef purge_extra As Boolean)
        On Error GoTo ErrHandler
        Dim j As Short
        j = 0
        For Each db As DB_list_type In recentdbs
            If Len(db.dbs) > 0 Then
                j = j + 1
                Save_Setting("Signon", "dbs" & CStr(j), db.ToString)
            End If
        Next db
        If purge_extra = True Then
            purge_database_list(j)
        End If

        Exit Sub
ErrHandler:
        err_msg_simple("save_dbs_list", Err.Description)
    End Sub

    Private Sub chkrpass_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkrpass.CheckStateChanged
        ' The checkbox state is kept as 1 or 0 rather than a Boolean.
        pwd_checked = IIf(chkrpass.Checked, 1, 0)
    End Sub

    Private Sub chksetpwd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksetpwd.CheckedChanged
        SetPwd = chksetpwd.Checked
    End Sub

    ''' <summary>
    ''' Maps a mode index to its radio button. Index 0 and 1 map directly, and every other value,
    ''' including negatives, returns _optstype_2.
    ''' </summary>
    Private Function optstype(ByVal index As Short) As System.Windows.Forms.RadioButton
        Select Case index
            Case 0
                Return _optstype_0
            Case 1
                Return _optstype_1
        End Select
        Return _optstype_2
    End Function

End Class
