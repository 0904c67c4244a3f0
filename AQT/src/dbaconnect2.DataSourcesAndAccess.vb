' Lets the user pick a data source on the connection form: an ODBC DSN, a file DSN, or an Access,
' Excel or SQLite file. It also maintains two recent lists. Clicking a source label clears the
' other labels' checks, moves that label's panel into view and sets which action labels are
' enabled. Recent Access/Excel files are kept as numbered "Access1" to "Access20" values in the
' "Save" settings section. GetRecentAccessDB reads them, and SaveRecentAccessDB and the purge
' handler rewrite them. Recent databases live in the shared recentdbs collection, and save_recent
' writes them back.
Imports aqtdbinterface

Partial Friend Class dbaconnect2
    Inherits System.Windows.Forms.Form
    Private Sub lbldsn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbldsn.Click

        ' The directory is filled only when empty, so a path the user typed survives later clicks.
        ' The saved FileDSNDir setting is used first, then the executable's folder.
        If Me.txtdsndir.Text = "" Then
            Dim dsndir As String = Get_Setting("Settings", "FileDSNDir", "", False, False)
            If dsndir = "" Then dsndir = file_dir(Application.ExecutablePath)
            Me.txtdsndir.Text = dsndir
        End If
        reset_checked(lbldsn)
        MovePanel(pnldsn, True)
        ' Only when pnldbs sits near the left edge (Left under 10) are the action labels reset.
        ' With "a", lblconfig and lbldeldb are disabled and lblrecdel and lblpurge are hidden.
        If pnldbs.Left < 10 Then set_items_enabled("a")
    End Sub
    Private Sub lblpurge_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lblpurge.Click


        ' Only a No answer stops here; any other result goes on to purge.
        If MsgBox("This function will purge from the Recent list entries from Databases that no longer exist. Do you want to proceed?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        purge_recent()

    End Sub
    ''' <summary>
    ''' Clears Checked on each of the seven source labels except the one passed in, so they behave
    ''' as a single-choice group. The passed label's own state is left unchanged, and any exception
    ''' is ignored.
    ''' </summary>
    Private Sub reset_checked(ByVal lbl As userlabel)

        Try
            If Not lbl Is Me.lblacc Then Me.lblacc.Checked = False
            If Not lbl Is Me.lbldsn Then Me.lbldsn.Checked = False
            If Not lbl Is Me.lblconn Then Me.lblconn.Checked = False
            If Not lbl Is Me.lbldb2 Then Me.lbldb2.Checked = False
            If Not lbl Is Me.lbloracle Then Me.lbloracle.Checked = False
            If Not lbl Is Me.lblsqlserver Then Me.lblsqlserver.Checked = False
            If Not lbl Is Me.lblmysql Then Me.lblmysql.Checked = False
        Catch ex As Exception
        End Try

    End Sub
    Private Sub lblacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblacc.Click

        Me.txtacc.Text = ""
        ' Reloads lstacc from the saved Access1..Access20 settings each time the panel is opened.
        GetRecentAccess()
        reset_checked(lblacc)
        MovePanel(pnlacc, True)
        If pnldbs.Left < 10 Then set_items_enabled("a")

    End Sub
    ''' <summary>
    ''' Finds the newly created DSN by taking the data source list before and after the dialog. The
    ''' first name in the new list that is missing from the old one is chosen. For example, before
    ''' {A, B} and after {A, B, C} gives dbs = "C".
    ''' </summary>
    Private Sub lblnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblnew.Click

        Try
            Dim dbs As String = ""
            Dim dbs1 As Collection
            dbs1 = dbenv.GetDataSources()
            dbadbsnew.ShowDialog()
            Dim dbs2 As Collection
            dbs2 = dbenv.GetDataSources()
            For Each dbs3 As aqtdb_DataSource In dbs2
                Dim newdbs As String = dbs3.DataSourceName
                For Each dbs4 As aqtdb_DataSource In dbs1
                    If dbs4.DataSourceName = newdbs Then
                        ' A name that already existed skips the assignment and moves on to the
                        ' next entry of the new list.
                        GoTo dbsfound
                    End If
                Next dbs4
                'Did not find
                dbs = newdbs
                ' Stops at the first new name. If none is new, dbs stays empty and txtdbs is
                ' cleared below.
                Exit For
dbsfound:       ' Not a new one
            Next dbs3
            ' The list is reloaded before selecting, so the new DSN is present to be found,
            ' highlighted and scrolled to the top.
            GetDataSources(Me.lvwall)
            For Each itm As ListViewItem In Me.lvwall.Items
                If itm.Text = dbs Then
                    itm.Selected = True
                    Me.lvwall.TopItem = itm
                    Exit For
                End If
            Next itm
            Me.txtdbs.Text = dbs
            Me.ToolStripStatusLabel1.Text = default_msg
        Catch ex As Exception
        End Try

    End Sub
    Private Sub lblconfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblconfig.Click


        Try
            Dim dsn As String = Me.txtdbs.Text
            If dsn = "" Then Exit Sub
            ' The text of lbldbtype is passed as the driver argument to the ODBC installer call.
            Dim dbtype As String = Me.lbldbtype.Text
            ' ODBC attribute strings are null-terminated key=value pairs, with an extra null
            ' ending the list. Here there is a single DSN pair.
            Dim szAttributes As String = "DSN=" & dsn & vbNullChar & vbNullChar
            Dim success As Short
            If is_sys_dsn(dsn) Then
                ' The driver's own setup dialog opens for the named DSN. The return value is not checked.
                success = ODBC.SQLConfigDataSource(Me.Handle, ODBC.ODBC_CONFIG_SYS_DSN, dbtype, szAttributes)
            Else
                ' Names found in the user odbc.ini are configured as user DSNs.
                success = ODBC.SQLConfigDataSource(Me.Handle, ODBC.ODBC_CONFIG_DSN, dbtype, szAttributes)
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Only the user's odbc.ini (where unixODBC keeps the user DSNs) is checked. Any name it
    ''' doesn't hold counts as a system DSN.
    ''' </summary>
    Function is_sys_dsn(ByRef dsn As String) As Boolean

        Return Not ODBC.DataSourceInIni(dsn, False)

    End Function
    Private Sub purge_recent()

        On Error GoTo errlabel
        Dim i As Short
        Dim purgenum As Short = 0
        Dim dbslist As DB_list_type
        ' Walks backwards from Count to 1 so that removing item i does not shift the items still
        ' to be visited.
        For i = recentdbs.Count To 1 Step -1
            dbslist = recentdbs(i)
            ' Only database entries ("d") with a non-empty name are checked. An entry is purged
            ' when get_driver_for_dbs finds no driver for it.
            If dbslist.dbs <> "" And dbslist.entrytype = "d" Then
                If get_driver_for_dbs(dbslist.dbs) = "" Then
                    'Not a valid database - purge
                    recentdbs.Remove(dbslist.key)
                    purgenum = purgenum + 1
                End If
            End If
        Next i
        MsgBox("Purged " & CStr(purgenum) & " entries")
        ' Settings are rewritten only when something was removed, with purge_extra set so stale
        ' trailing entries are cleared. The list is reloaded in either case.
        If purgenum > 0 Then save_recent(True)
        load_recent(False)
        Exit Sub


' Any error jumps here, which skips both the save and the reload.
errlabel:
        err_msg_simple("purge", Err.Description, "")

    End Sub
    Private Sub save_recent(ByRef purge_extra As Boolean)

        On Error GoTo errlabel
        Dim setting, settingvalue As String
        Dim i As Short = 0
        ' Numbers the saved values consecutively as "dbs1", "dbs2", and so on, counting only
        ' entries with a non-empty dbs. For example, entries X, blank, Y are saved as dbs1=X and
        ' dbs2=Y, and i ends at 2.
        For Each dbslist As DB_list_type In recentdbs
            If Len(dbslist.dbs) > 0 Then
                i = i + 1
                setting = recent_signon_entry()
                settingvalue = "dbs" & CStr(i)
                Save_Setting(setting, settingvalue, dbslist.ToString, False, False, False)
            End If

        Next dbslist
        ' i now holds the number of entries written, and it is passed to purge_database_list.
        If purge_extra Then purge_database_list(i)
        Exit Sub


errlabel:
        err_msg_simple("save_recent", Err.Description, "")

    End Sub
    Private Sub comsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsel.Click

        Dim fname As String = ""
        Dim driver As String = Me.lstdrivers.Text
        ' filetype selects the picker. "A", "X", "A7" and "L" open a file dialog with a matching
        ' filter, and "T" and "D" pick a folder. Any other value leaves fname empty, so the method
        ' returns.
        Select Case filetype
            Case "A" 'Access
                fname = get_open_file_name(My.Application.Info.DirectoryPath, "MS Access Database (*.mdb)|*.mdb", 1, "Select Database", dbamdi.dlgOpen, "")
            Case "X" ' Excel
                fname = get_open_file_name(My.Application.Info.DirectoryPath, "Excel Files (*.xls)|*.xls", 1, "Select File", dbamdi.dlgOpen, "")
            Case "T"    'Text
                fname = get_directory("Select directory containing files", My.Application.Info.DirectoryPath, True)
            Case "D"    ' DBase
                fname = get_directory("Select directory containing files", My.Application.Info.DirectoryPath, True)
            Case "A7"
                fname = get_open_file_name(My.Application.Info.DirectoryPath, "MS Access Database (*.mdb)|*.mdb|MS Access 2007 Database (*.accdb)|*.accdb", 1, "Select Database", dbamdi.dlgOpen, "")
            Case "L"    ' SQLite
                fname = get_open_file_name(My.Application.Info.DirectoryPath, "SQLite Database (*.db)|*.db", 1, "Select Database", dbamdi.dlgOpen, "")
        End Select
        If fname = "" Then Exit Sub
        Me.txtfname.Text = file_fname(fname)
        Me.txtfname.Text = fname
        ' The connection string is built from the driver selected in lstdrivers, the chosen path
        ' and filetype.
        Me.txtconn.Text = set_connection_string(driver, fname, filetype)


    End Sub
    Private Sub comselacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comselacc.Click

        Try
            Dim fname As String = ""
            Dim filter As String = ""
            Dim InitDir As String
            'Access files 
            Dim mdb, accdb, xls, xlsx As Boolean
            ' Each extension is probed for an installed ODBC driver, so the dialog offers only
            ' file types that can actually be opened.
            mdb = Get_Driver_Name_for_File(".mdb") <> ""
            accdb = Get_Driver_Name_for_File(".accdb") <> ""
            xls = Get_Driver_Name_for_File(".xls") <> ""
            xlsx = Get_Driver_Name_for_File(".xlsx") <> ""
            ' When both Access drivers exist, one combined filter entry covers both extensions;
            ' otherwise the entry for the single available driver is used.
            If mdb And accdb Then
                filter = "MS Access Database (*.mdb,*.accdb)|*.mdb;*.accdb"
            Else
                If mdb Then filter = "MS Access Database (*.mdb)|*.mdb"
                If accdb Then filter = "MS Access 2007 Database (*.accdb)|*.accdb"
            End If
            'Excel
            If xls And xlsx Then
                ' Excel entries are appended after any Access entry using "|" as the separator.
                ' For example, with only .mdb and .xlsx drivers, the filter gets an Access (*.mdb)
                ' pair followed by an Excel 2007 pair.
                filter = concat(filter, "Excel Files (*.xls,*.xlsx,*.xlsm,*.xlsb)|*.xls;*.xlsx;*.xlsm;*.xlsb", "|")
            Else
                If xls Then filter = concat(filter, "Excel Files (*.xls)|*.xls", "|")
                If xlsx Then filter = concat(filter, "Excel 2007 Files (*.xlsx,*.xlsm,*.xlsb)|*.xlsx;*.xlsm;*.xlsb", "|")
            End If
            If filter = "" Then
                MsgBox("Cannot find any ODBC Drivers for MS Access or Excel")
                Exit Sub
            End If


            ' The starting folder is the current file's folder, else the folder of the first
            ' recent file, else the application folder.
            If Me.txtacc.Text <> "" Then
                InitDir = file_dir(Me.txtacc.Text)
            ElseIf Me.lstacc.Items.Count > 0 Then
                InitDir = file_dir(Me.lstacc.Items.Item(0))
            Else
                InitDir = My.Application.Info.DirectoryPath
            End If
            fname = get_open_file_name(fname, filter, 1, "Select Database", dbamdi.dlgOpen, InitDir)
            If fname = "" Then Exit Sub
            Select_Access_Excel(fname)


        Catch ex As Exception
        End Try

    End Sub
    Private Sub Select_Access_Excel(ByVal fname As String)

        Dim ext As String = file_ext(fname)
        Dim driver As String = Get_Driver_Name_for_File(ext)
        ' A missing driver only produces a warning. The file is still selected and a connection
        ' string is built with the empty driver name.
        If driver = "" Then
            MsgBox("Cannot find an ODBC Driver for file")
        End If
        Me.txtacc.Text = fname
        ' Only the "db" extension is treated as SQLite ("L"). Every other extension, Excel
        ' included, uses filetype "A" for the connection string.
        If ext = "db" Then
            Me.filetype = "L"   ' SQLite
        Else
            Me.filetype = "A"
        End If
        Me.txtconnacc.Text = set_connection_string(driver, fname, filetype)
        Me.txtdbs.Text = file_fname(fname)
        ' User and password are cleared because file sources selected here carry no sign-on.
        Me.txtuser.Text = ""
        Me.txtpwd.Text = ""
        Me.ToolStripStatusLabel1.Text = fname
        ' lbltype gets "x" for extensions starting with "xl" and "a" for mdb or accdb. It is left
        ' blank otherwise, which includes SQLite files.
        If ext.StartsWith("xl") Then
            Me.lbltype.Text = "x"
            Me.lbldbtype.Text = "Excel file"
        ElseIf ext = "mdb" Or ext = "accdb" Then
            Me.lbltype.Text = "a"
            Me.lbldbtype.Text = "Access file"
        Else
            Me.lbltype.Text = ""
            Me.lbldbtype.Text = ""
        End If
        ' With "a", the config and delete labels are disabled and the recent-database labels are
        ' hidden.
        selectiontype = "a"
        set_items_enabled(selectiontype)


    End Sub
    Private Sub GetRecentAccess()

        ' The list is cleared first. If reading fails partway, it keeps whatever was added before
        ' the error.
        Me.lstacc.Items.Clear()
        Dim fname As String
        Try
            Dim acc As Collection = GetRecentAccessDB()
            For Each fname In acc
                Me.lstacc.Items.Add(fname)
            Next fname
        Catch ex As Exception

        End Try

    End Sub
    Private Function GetRecentAccessDB() As Collection

        Dim acc As Collection = New Collection
        Dim i As Short
        Dim msg As String
        Try
            ' All 20 slots are read and blank ones are skipped, so a gap does not end the list.
            ' The result is always a collection, possibly empty.
            For i = 1 To 20
                msg = Get_Setting("Save", "Access" & CStr(i), "", False, False)
                If msg <> "" Then
                    acc.Add(msg)
                End If
            Next i
        Catch ex As Exception
        End Try
        Return acc

    End Function
    ''' <summary>
    ''' Moves fname to the front of the recent-file list. fname is written as Access1, then the
    ''' earlier entries other than fname follow in order, capped at 20. For example, stored [B, A,
    ''' C] saving A gives Access1=A, Access2=B, Access3=C.
    ''' </summary>
    Private Sub SaveRecentAccessDB(ByVal fname As String)


        Dim acc As Collection
        Dim i, j As Short
        Dim setting, settingvalue As String
        Try
            acc = GetRecentAccessDB()
            i = 1
            setting = "Save"
            settingvalue = "Access" & CStr(i)
            ' fname is written before the loop, so a name already in the list is skipped there and
            ' never appears twice.
            Save_Setting(setting, settingvalue, fname, False, False, False)
            For Each val1 As String In acc
                If fname <> val1 Then
                    i = i + 1
                    If i <= 20 Then
                        setting = "Save"
                        settingvalue = "Access" & CStr(i)
                        Save_Setting(setting, settingvalue, val1, False, False, False)
                    End If

                End If
            Next val1
            ' Purge the rest
            For j = i + 1 To 20
                ' Every slot after the last one written is deleted, so older entries beyond the
                ' new end do not reappear on the next read.
                settingvalue = "Zalvitra"
                setting = "Save"
                Delete_Setting(settingvalue, setting, "Access" & CStr(j), False)
            Next j
        Catch ex As Exception
        End Try

    End Sub
    Private Sub lstacc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstacc.SelectedIndexChanged

        ' Picking a recent file follows the same path as browsing for it.
        Select_Access_Excel(Me.lstacc.Text)

    End Sub
    Private Sub lblpurgeacc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblpurgeacc.Click

        If MsgBox("This will purge entries for files which no longer exist. Do you want to proceed?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle)) = MsgBoxResult.No Then
            Exit Sub
        End If
        ' Rewrite list with entries which exist
        Try
            Dim i, n, totnum As Short
            Dim dbs As Collection = GetRecentAccessDB()
            ' Slots 1 to the number of entries read are deleted before the list is rewritten.
            totnum = CShort(dbs.Count())
            ' Zap all entries
            For i = 1 To totnum
                Delete_Setting("Zalvitra", "Save", "Access" & CStr(i), False)
            Next i
            i = 0
            n = 0
            ' Files that still exist are written back compactly from Access1. n counts the ones
            ' that were dropped.
            For Each fname As String In dbs
                If fileexists(fname, True) Then
                    i = i + 1
                    Save_Setting("Save", "Access" & CStr(i), fname, False, False, False)
                Else
                    ' purge this one
                    n = n + 1
                End If
            Next fname

            GetRecentAccess()
            MsgBox("Purged " & CStr(n) & " entries")

        Catch ex As Exception
        End Try


    End Sub
    Private Sub chkconn_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkconn.CheckedChanged
        Try
            If Me.lvrecent.SelectedItems.Count = 0 Then Exit Sub
            Dim itm As ListViewItem = lvrecent.SelectedItems(0)
            ' The Tag holds the recent entry object, so connect_on_start is changed on the shared
            ' entry itself. Blue marks entries set to connect on start.
            Dim dbslist As DB_list_type = itm.Tag
            If dbslist Is Nothing Then Exit Sub
            dbslist.connect_on_start = Me.chkconn.Checked
            If dbslist.connect_on_start Then
                itm.ForeColor = Color.Blue
            Else
                itm.ForeColor = Color.Black
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub set_items_enabled(ByVal selectiontype As String, Optional ByVal recdbs As DB_list_type = Nothing)

        Try
            ' "d" enables the config and delete labels. "r" with a recent entry enables them only
            ' when that entry has no connect_string. "r" without an entry, and any other value,
            ' disables them.
            Dim enabled As Boolean = (selectiontype = "d")
            If selectiontype = "r" And Not recdbs Is Nothing Then
                enabled = (recdbs.connect_string = "")
            End If
            Me.lblconfig.Enabled = enabled
            Me.lbldeldb.Enabled = enabled
            ' The remove and purge labels are visible only for "r", the recent list.
            Me.lblrecdel.Visible = selectiontype = "r"
            Me.lblpurge.Visible = selectiontype = "r"
        Catch ex As Exception
        End Try

    End Sub
    Private Sub lblrecdel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblrecdel.Click


        Try

            If Me.lvrecent.SelectedItems.Count = 0 Then Exit Sub
            Dim itm As ListViewItem = lvrecent.SelectedItems(0)
            Dim dbslist As DB_list_type = itm.Tag
            If MsgBox("Remove " & itm.Text & " from the Recent list?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle)) = MsgBoxResult.No Then Exit Sub
            ' The entry's dbs is cleared, and it is removed from recentdbs by key and from the
            ' list view. The settings are not rewritten here.
            dbslist.dbs = ""
            recentdbs.Remove(dbslist.key)
            itm.Remove()

        Catch ex As Exception
            err_msg_phil("lblrecdel_Click", ex.Message, "")
        End Try

    End Sub
    Private Sub lbldeldb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbldeldb.Click

        Try
            Dim dsn As String = Me.txtdbs.Text
            If dsn = "" Then Exit Sub
            Dim dbtype As String = Me.lbldbtype.Text
            ' The user-or-system decision is made once and used both in the confirmation text and
            ' to choose the removal request.
            Dim issystem As Boolean = is_sys_dsn(dsn)
            Dim szAttributes As String = "DSN=" & dsn & vbNullChar & vbNullChar
            If MsgBox("Delete " & IIf(issystem, "System", "User") & "-Datasource " & dsn & "?", CType(MsgBoxStyle.YesNo + MsgBoxStyle.Question, MsgBoxStyle)) = MsgBoxResult.No Then Exit Sub
            Dim success As Short
            If issystem Then
                ' The list is reloaded whether or not the removal succeeded.
                success = ODBC.SQLConfigDataSource(Me.Handle, ODBC.ODBC_REMOVE_SYS_DSN, dbtype, szAttributes)
            Else
                success = ODBC.SQLConfigDataSource(Me.Handle, ODBC.ODBC_REMOVE_DSN, dbtype, szAttributes)
            End If
            ' SQLConfigDataSource returns zero on failure, and SQLInstallErr supplies the
            ' installer's error text for the message.
            If success = 0 Then MsgBox("Unable to delete Datasource " & dsn & vbCrLf & SQLInstallErr("lbldeldb_Click"))

            load_datasources()

        Catch ex As Exception
        End Try

    End Sub
    Private Sub lblodbcmgr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblodbcmgr.Click

        On Error GoTo errlabel
        Dim winsys As String = GetWinDir()
        Dim fname As String
        ' The ODBC Administrator is looked for in the folder that GetWinDir returns.
        fname = winsys & "\odbcad32.exe"

        If fileexists(fname, True) Then
            Me.ToolStripStatusLabel1.Text = "Waiting for the ODBC Administrator window to close"
            ' Blocks until the Administrator exits, so the reloads below see any DSNs added or
            ' removed there.
            StartProcessAndWait(fname, ProcessWindowStyle.Normal)
            Me.ToolStripStatusLabel1.Text = default_msg
        Else
            MsgBox("Unable to locate the ODBC Administrator program on your system")
        End If
        ' Both DSN lists are reloaded even when the program was not found.
        load_datasources()
        load_filedsn()
        Exit Sub

errlabel:
        err_msg_simple("dbasign>menadd", Err.Description, "")
    End Sub
    Private Sub btnset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnset.Click

        On Error GoTo errhandler

        ' Val reads only the leading number, so text that is not a number gives 0, which the range
        ' check rejects.
        Dim newnum As Integer = CInt(Val(Me.txtrecent.Text))
        If newnum <> opt_num_recent_databases Then
            If newnum < 1 Or newnum > 200 Then
                MsgBox("Invalid value - must be between 1 and 200", MsgBoxStyle.Exclamation)
                Me.txtrecent.Text = CStr(opt_num_recent_databases)
                Exit Sub
            End If
            ' When shrinking below the current count, the stored settings are purged first, then
            ' entries are removed from the end. For example, with 10 entries and newnum 6, items
            ' 10 down to 7 are removed.
            If newnum < recentdbs.Count Then
                Dim i As Short
                purge_database_list(newnum)
                For i = recentdbs.Count To newnum + 1 Step -1
                    Dim dbs As DB_list_type = recentdbs.Item(i)
                    recentdbs.Remove(dbs.key)
                Next i
            End If
            opt_num_recent_databases = newnum
            Save_Setting("Options", "NumRecent", CStr(newnum), False, False, False)
            Me.load_recent(False)
        End If
        ' The caption flashes even when the value was unchanged and nothing was saved.
        flash_caption(Me.btnset)
        Exit Sub

errhandler:
        err_msg_debug("btset", Err.Description, "")
    End Sub
    Private Sub mennew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mennew.Click
        show_help(1396)
    End Sub
    Private Sub menhelp1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menhelp1.Click
        show_help(1)
    End Sub
    Private Sub menhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menhelp.Click

        show_help(showhelp())

    End Sub
    Private Sub menreg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menreg.Click
        dbareg.ShowDialog()
        do_caption()
        Me.ToolStripStatusLabel1.Text = default_msg
    End Sub
    Private Sub mensite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensite.Click
        go_home("H")
    End Sub
    Private Sub menforum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menforum.Click
        go_home("F")
    End Sub
    Private Sub menemail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menemail.Click
        go_home("E")
    End Sub
    Private Sub menupd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menupd.Click
        dbaver.Show(Me)
    End Sub
    Private Sub menabout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menabout.Click
        dbaabout.ShowDialog()
    End Sub
    Private Sub tsoptions_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsoptions.Click
        ' The options dialog opens on its "gen" tab with no database attached.
        opt_flag = "Y"
        dbaoptions.start_tab = "gen"
        dbaoptions.db = Nothing
        dbaoptions.ShowDialog()
    End Sub
End Class
