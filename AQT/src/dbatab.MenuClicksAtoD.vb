' Implements the table window's close-time cleanup, its resize handling and its menu handlers from
' "about" through "display". On close, the handler writes the shared user settings at most once
' per second. It then disconnects the window's database, flags other open tool windows whose
' database lists are now stale, and removes the database, and its group if it was the last member.
' The compare handlers fill the shared dbanewtab picker fields and read its results back after
' ShowDialog. They then configure a comparison object that dbacomp or dbacomplist uses. Other
' handlers pass this window's db, schema and table context to tool forms before showing them.
Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

    Private Sub dbatab_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        Try
            ' Resize events are acted on only while this window is the active MDI child, so
            ' inactive or background windows skip the layout work.
            If Not (dbamdi.ActiveMdiChild Is Me) Then Exit Sub
            form_resize()
        Catch ex As Exception
            err_msg_simple("dbatnew > dbatab_Resize: ", ex.Message, "")
        End Try
    End Sub

    Private Sub dbatab_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Resume Next lets every later cleanup step run even if a settings write, the disconnect
        ' or a form lookup throws.
        On Error Resume Next

        Dim ret, num_dbg, i As Short
        Dim value, section, keyname As String
        Dim dblist As String
        Dim dbms As aqtdbinterface.aqtdb = db.dbobj
        ' DateAndTime.Timer counts seconds since midnight, so closing two windows 0.4 seconds
        ' apart writes the settings only for the first one; the disconnect and removal below still
        ' run for both.
        If DateAndTime.Timer - last_save_time < 1 Then
            'insternal save to disk flag to prevent frequent file writes
        Else
            last_save_time = DateAndTime.Timer
            'save directories
            For i = 1 To savedirs.Count
                If Len(savedirs.Item(i)) > 0 Then
                    section = "Save"
                    keyname = "dir" & i
                    value = savedirs.Item(i)
                    Save_Setting(section, keyname, value, False, False, False)
                End If
            Next i

            'save tabs
            For i = 1 To savetabs.Count
                If Len(savetabs.Item(i)) > 0 Then
                    keyname = "Save"
                    section = "tab" & i
                    value = savetabs.Item(i)
                    Save_Setting(keyname, section, value, False, False, False)
                End If
            Next i

            ' Only the first opt.SQLNumRecentEntries queries are written; with a limit of 5 and 8
            ' saved queries, query6 to query8 are not written.
            For i = 1 To savequerys.Count
                If i <= opt.SQLNumRecentEntries.value Then
                    section = "Save"
                    keyname = "query" & i
                    value = savequerys.Item(i)
                    Save_Setting(section, keyname, value, False, False, False)
                End If
            Next i

            keyname = "Options"
            section = "AuthName"
            Save_Setting(keyname, section, optauthname, False, False, False)

            'save find words list
            value = ""
            ' Each of the ten find words is followed by a tab, so the stored string always holds
            ' ten tab-terminated fields even when some are empty.
            For i = 1 To 10
                value = value & fwords(i) & Chr(9)
            Next
            section = "Save"
            keyname = "find"
            Save_Setting(section, keyname, value, False, False, False)
            'save replace words
            value = ""
            For i = 1 To 10
                value = value & rwords(i) & Chr(9)
            Next
            keyname = "Save"
            section = "repl"
            Save_Setting(keyname, section, value, False, False, False)

            '22/6/07
            If optsql_changed Then
                ' The options are packed into one string with no separators; for example show data
                ' on, listbox position 2, no line numbers, wrap on and a tab of 4 gives "Y2NY4".
                value = IIf(optsql_showdata, "Y", "N") & optsql_listboxpos & _
                IIf(optsql_linenumbers, "Y", "N") & IIf(optsql_wrapmode, "Y", "N") _
                & optsql_tab
                section = "Options"
                keyname = "sqlopt"
                Save_Setting(section, keyname, value, False, False, False)
                ' The flag is cleared after writing, so unchanged SQL options are not rewritten on
                ' later closes.
                optsql_changed = False
            End If

            'save loadoptions list
            value = load_options.ToString
            keyname = "Settings"
            section = "Loadopts"
            Save_Setting(keyname, section, value, False, False, False)

            'Change the dbasql toolbar positioning options
            value = IIf(sql_toolbar_onerow, "1", "0") & sql_toolbar_width
            section = "Toolbars"
            keyname = "sqlpos"
            Save_Setting(section, keyname, value, False, False, False)

            'save authentication options
            keyname = "Settings"
            section = "AlwaysPrompt"
            value = opt_always_prompt
            Save_Setting(keyname, section, value, False, False, False)


            If copyoptions_changed Then
                'save the copy options
                value = copyhead & copytype & copyquote
                section = "Options"
                keyname = "CopyOptions"
                value = Save_Setting(section, keyname, value, False, False, False)
                section = "Options"
                keyname = "CopyCol"
                Save_Setting(section, keyname, copycoldelim, False, False, False)
                section = "Options"
                keyname = "CopyRow"
                Save_Setting(section, keyname, copyrowdelim, False, False, False)
                section = "Options"
                keyname = "CopyReplacex00"
                value = set_yn(copyoptions_replacex00, False)
                Save_Setting(section, keyname, value, False, False, False)
                section = "Options"
                keyname = "CopyTranspose"
                value = set_yn(copyoptions_transpose, False)
                Save_Setting(section, keyname, value, False, False, False)

                ' Like the SQL options, the copy options are written only when changed, and the
                ' flag is then reset.
                copyoptions_changed = False
            End If

            'save the schema filters, which are saved separatly to the 
            'dbacfg.ini file as each db group has there own schema filters
            If opt.RememberSchemaFilters(db) = True Then db.SaveSchemaFilters()
        End If

        ' No disconnect is attempted if the database was already disconnected or has no driver
        ' object.
        If db.have_disconnected Or dbms Is Nothing Then
            'do nothing
        Else
            ret = dbms.Disconnect()
            If dbug Then
                mod_trace("Disconnected", db.Name, ret.ToString, "", "", "", "", "", "")
            End If
            ' Return codes 0 and 1 both count as success; any other value, such as 2, shows the
            ' driver's error text and asks whether to continue.
            If ret <> 0 And Not (ret = 1) Then
                'was there a problem with disconnection
                'probably to many/or another application open
                dblist = dbms.GetError()
                If MsgBox("Unable to disconnect from database. Do you still want to exit AQT?" & vbCrLf & dblist, MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    ' Choosing No returns here, so the cache closing, database removal and
                    ' do_unload below do not run.
                    Exit Sub
                End If
            End If
        End If

        System.Windows.Forms.Application.DoEvents()

        ' The driver reference is released before the caches are closed; each cache is closed only
        ' if it exists.
        db.dbobj = Nothing
        If Not db.CacheA Is Nothing Then db.CacheA.CloseCache()
        If Not db.CacheB Is Nothing Then db.CacheB.CloseCache()

        Dim dbadatb As dbadata
        Dim dbgui As dbagui
        Dim dbasql As dbasql
        Dim admmon As admmon
        Dim dbafind As dbafind
        'clears the retrieve form list box and reset the database dropdown list 
        'when the no of dbs = 0
        For i = 0 To My.Application.OpenForms.Count - 1
            If My.Application.OpenForms.Item(i).Name = "dbadata" Then
                dbadatb = My.Application.OpenForms.Item(i)
                ' Only data windows bound to this exact database object are marked inactive.
                If Object.Equals(dbadatb.db, db) Then
                    dbadatb.dbadata_dbsactive = False
                End If
            ElseIf My.Application.OpenForms.Item(i).Name = "dbagui" Then
                dbgui = My.Application.OpenForms.Item(i)
                If TypeOf dbgui.db Is AQTDatabase Then
                    'possible defunct objects are no longer active
                    dbgui.dbsactive = False
                End If
            ElseIf My.Application.OpenForms.Item(i).Name = "dbafind" Then
                dbafind = My.Application.OpenForms.Item(i)
                If TypeOf dbafind.db Is AQTDatabase Then
                    'possible defunct objects are no longer active
                    dbafind.dbsactive = False
                End If
                'reset the database dropdown list
            ElseIf My.Application.OpenForms.Item(i).Name = "dbasql" Then
                dbasql = My.Application.OpenForms.Item(i)
                dbasql.dbasql_cmbdbs_changed = True
                'set the combox list to refresh at some stage
            ElseIf My.Application.OpenForms.Item(i).Name = "admmon" Then
                admmon = My.Application.OpenForms.Item(i)
                admmon.dbs_closed = True
                admmon.admmon_dbs_changed = True
            End If
        Next i


        ' Blanking Name before removal matters because the group count below ignores databases
        ' with an empty Name.
        db.Name = "" '21/7/09
        db.basename = ""
        Databases.Remove(db)

        num_dbg = 0
        ' This counts the still-open databases that share this window's group.
        For Each dbT As AQTDatabase In Databases.Databases
            If Not dbT.db_group Is Nothing And dbT.Name <> "" Then
                If Object.Equals(dbT.db_group, db_group) Then
                    'at least one database in the group
                    num_dbg = num_dbg + 1
                End If
            End If
        Next

        ' The group object is dropped only when no other named database still belongs to it.
        If num_dbg = 0 And Not db_group Is Nothing Then
            'if last one then remove db group object
            DB_Groups.Remove(db_group)
        End If
        ' This clears the remembered comparison target if it is the database being closed, so a
        ' later compare does not default to it.
        If db_comp Is db Then
            db_comp = Nothing
        End If

        ' The MDI parent completes the unload of this window.
        dbamdi.do_unload(Me)

    End Sub


    Private Sub menabout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        dbaabout.ShowDialog()
    End Sub

    Private Sub menadmin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menadmin.Click
        show_admin(Not Me.tsadmin.Visible)
    End Sub

    Private Sub menb64_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menb64.Click
        dbabase64.Show()
    End Sub

    Private Sub mencompare_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencompare.Click
        ' compare two dataabses tables
        Dim t_sc As String
        Dim m As String

        Try
            'comare one table to another in an ora, ing, sql,..., db
            If Len(Tname) = 0 Then
                MsgBox("Select a table first")
                Exit Sub
            End If

            ' A previous comparison target is kept between compares; only the first time does it
            ' default to this window's database.
            If db_comp Is Nothing Then
                db_comp = db
            End If
            ' These shared fields switch the picker to table-only selection for a compare, with
            ' database switching allowed and copying hidden.
            dbanewtab_tabonly = True
            dbanewtab_schemaonly = False
            dbanewtab_comfrom = "C"
            dbanewtab.db = db_comp
            dbanewtab.showdblist = True
            dbanewtab.allow_diffdb = True
            '### changed showcopy=True  10/4/04 no longer possible to copy in large functions as create table 
            '### with subequery causes problems
            dbanewtab.showcopy = False
            dbanewtab.dbg = db_comp.db_group
            'get a source object if type dt or if non dt type
            t_sc = get_tabname(db_comp, creator, Tname, False, "", False, False, "")
            dbanewtab.set_table_list(t_sc & Chr(1))
            dbanewtab.title = "Select table to compare to " & t_sc
            ' The result fields are cleared before the dialog, so an empty dbanewtab_tabname
            ' afterwards reliably means the user cancelled.
            dbanewtab_type = ""
            dbanewtab_tabname = ""
            dbanewtab.ShowDialog()

            If Len(dbanewtab_tabname) = 0 Then 'user just clicked return
                Exit Sub
            End If

            ' The picker may have switched databases, so the chosen one replaces db_comp before
            ' the name is split into schema_comp and tabname_comp.
            db_comp = dbanewtab_db
            '28/4/05 split the schema and the table
            split_tabname(db_comp, dbanewtab_tabname, schema_comp, tabname_comp, False, "", "")

            ' Side 1 is this window's schema and table and side 2 is the picked one; dbacomp reads
            ' this comp object when shown.
            comp = New AQTComp
            comp.mode = 1
            comp.db1 = db
            comp.db2 = db_comp
            comp.schema1 = creator
            comp.schema2 = schema_comp
            comp.tabname1 = Tname
            comp.tabname2 = tabname_comp
            comp.dbname2 = dbanewtab_dbname
            comp.compareby = optcomp_compareby
            comp.xg = Nothing
            dbacomp.ShowDialog()
        Catch ex As Exception
            m = "dbatnew > mencompare_Click: "
            err_msg_simple(m, ex.Message, "")
        End Try
    End Sub


    Private Sub mencompoptions_Click()
    End Sub


    Private Sub mencomps_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencomps.Click
        ' compare two database creator/schema
        'see mencompare_click
        Dim set_obj As Boolean

        Try
            'comare one schema to another in an ora, ing, sql,..., db
            'a db group must exist to have more than one db

            If Len(db.dbms_owner) > 0 And Len(creator) = 0 Then
                MsgBox("Select a Schema first")
                Exit Sub
            End If

            ' Unlike the table compare, the schema compare always starts the picker from this
            ' window's database.
            db_comp = db
            dbanewtab_tabonly = False
            dbanewtab_schemaonly = True
            dbanewtab_comfrom = "C"
            dbanewtab_type = ""
            dbanewtab.db = db_comp
            dbanewtab.showdblist = True
            dbanewtab.allow_diffdb = True
            dbanewtab.showcopy = False
            dbanewtab.dbg = db_comp.db_group
            dbanewtab.title = "Select Schema for compare"
            dbanewtab_tabname = ""
            dbanewtab.ShowDialog()

            If Len(dbanewtab_tabname) = 0 Then 'user just clicked return
                Exit Sub
            End If

            db_comp = dbanewtab_db
            schema_comp = dbanewtab_tabname
            ' dbanewtab_query from the picker becomes the title for side 2; if it is empty, side
            ' 1's title is reused below.
            title_comp = dbanewtab_query

            complist = New AQTCompList
            complist.db1 = db
            complist.db2 = db_comp
            complist.schema1 = creator
            complist.schema2 = schema_comp
            complist.dbname2 = dbanewtab_dbname  ' got from the compare new dialog
            ' With the favorites tree shown and no ObjTree set, the group's first object tree is
            ' borrowed only to supply side 1's title.
            If fav_displayed And ObjTree Is Nothing Then
                'displaying favorites tree view - warning if objtree has not been instantiated
                If db_group.ObjTree.Count > 0 Then
                    ObjTree = db_group.ObjTree(1)
                    'set_obj used to instantiate ObjTree so that it can be unset once ok is
                    'chosen - ensures that the ObjTree CodeTyp = "Compare list" tree ignored
                End If
                set_obj = True
            End If
            If Not ObjTree Is Nothing Then complist.query1 = Replace(ObjTree.title, "&", "")
            ' The borrowed ObjTree is cleared again so the favorites display is left as it was.
            If set_obj Then
                'unset instantiated ObjTree - assumes the ObjTree was used to locate
                'the linked database and subsequently unneccessary re-instantiate
                ObjTree = Nothing
                set_obj = False
            End If
            If title_comp = "" Then
                title_comp = complist.query1
            End If
            complist.query2 = title_comp
            Dim filter As String
            filter = txtfilter.Text
            ' "Filter objects" is the filter box's placeholder text, so it is treated as no
            ' filter.
            If filter = "Filter objects" Then
                filter = ""
            End If
            complist.filter_Renamed = filter
            complist.compcols = False
            complist.compbycol = True
            dbacomplist.Show()
        Catch ex As Exception
            err_msg_simple("dbatnew > mencomps_Click: ", ex.Message, "")
        End Try


    End Sub


    Private Sub menconfig_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menconfig.Click
        Try
            dbaconfig.dbgroup = db_group
            dbaconfig.db = db

            dbaconfig.Show()
            dbaconfig.WindowState = FormWindowState.Normal

        Catch ex As Exception
            err_msg_simple("dbatnew > menconfig_Click: ", ex.Message, "")
        End Try
    End Sub


    Private Sub menconfiga_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menconfiga.Click
        Try
            MsgBox("Warning: do not make any changes to the Administration Configuration unless instructed to by Zalvitra Associates!!!" & vbCrLf & _
             "You should backup the cfg file (" & db.adm_inifile & ") before making any changes to it." & vbCrLf & _
             "Zalvitra Associates accepts no responsibility for any issues that may arise from unauthorised changes to the Administration Configuration.", MsgBoxStyle.Exclamation)
            ' The administration config file is loaded before admconfig is shown.
            load_admcfg_file()
            admconfig.db = db
            admconfig.Show()
            admconfig.WindowState = FormWindowState.Normal
        Catch ex As Exception
            err_msg_simple("dbatnew > menconfiga_Click: ", ex.Message, "")
        End Try
    End Sub


    Private Sub menconn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menconn.Click
        Try
            ' Window positions are saved before a new connection is opened.
            save_positions()

            ' While another click is still being processed, the status bar asks the user to wait
            ' and no connection is started.
            If doing_click Then
                ToolStripStatusLabel1.Text = "Note: the system is busy - please wait"
            Else
                dbamdi.database_connect(Nothing, False, False)
            End If
        Catch ex As Exception
            err_msg_simple("dbatnew > menconn_Click: ", ex.Message, "")
        End Try
    End Sub


    Private Sub mencopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencopy.Click
        Dim s1 As String
        Try
            ' Copy targets are tried in order: selected text in the filter box, then the ec
            ' control if it was last clicked and is visible, otherwise the middle grid or the data
            ' grid.
            If txtfilter_hasfocus Then
                s1 = txtfilter.SelectedText
                do_copy(s1, ToolStripStatusLabel1)
            ElseIf gridclicked = "ec" And ec.Visible Then
                ec_copy()
            Else
                CopyCell(gridclicked = "xgtab")
            End If
        Catch ex As Exception
            s1 = "dbatnew > mencopy_Click: "
            err_msg_simple(s1, ex.Message, "")
        End Try
    End Sub


    Private Sub CopyCell(MiddleGrid As Boolean)
        ' The middle grid and the data grid each have their own selection state, which is passed
        ' with the grid to the shared copy routine.
        If MiddleGrid Then
            do_copy_new_xg(xgtab, ToolStripStatusLabel1, dbamdi, False, xgtab_gridsel, False, True, False, False)
        Else
            do_copy_new_xg(xgdata, ToolStripStatusLabel1, dbamdi, False, xgdata_gridsel, False, True, False, False)
        End If
    End Sub


    Private Sub mendatacomp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendatacomp.Click
        compare_data(creator, Tname)
    End Sub

    Private Sub compare_data(c As String, t As String)
        Dim m As String
        Try
            ' For registration types other than "X", dbaregx is shown only once, because
            ' msgflag(4) is cleared before the dialog.
            If regtype <> "X" Then
                If msgflag(4) Then
                    msgflag(4) = False
                    dbaregx.ShowDialog()
                End If
            End If
            dbadatacomp.db1 = db
            ' The first side of the data comparison is the given schema and table, built into one
            ' name for this database.
            dbadatacomp.tname1 = get_tabname(db, c, t, True, "", False, False, "")
            dbadatacomp.Show()
            ActivateWindow(dbadatacomp)
        Catch ex As Exception
            m = "dbatnew > compare_data: "
            err_msg_simple(m, ex.Message, "")
        End Try

    End Sub


    Private Sub mendbex_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendbex.Click
        Try
            ' Turning the explorer on turns the favorites, query and object-search views off,
            ' since the middle area shows only one of them at a time.
            explorer_displayed = Not explorer_displayed
            If explorer_displayed Then
                'only one middle display type 
                fav_displayed = False
                query_displayed = False
                objsearch_displayed = False
            End If
            ' The layout is updated before the explorer toolstrip is rebuilt.
            show_explorer_fav(True)
            build_tsexp()
        Catch ex As Exception
            err_msg_simple("dbatnew > mendbex_Click: ", ex.Message, "")
        End Try
    End Sub


    Private Sub mendbms_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendbms.Click
        dbamdi.show_oracle_dbms(db)
    End Sub


    Private Sub mendbshelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendbshelp.Click

        dbadbs.db = db
        dbadbs.ShowDialog()
    End Sub

    Private Sub menddl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menddl.Click
        Try
            dbaddl.f = Me
            dbaddl.db = db
            dbaddl.dbg = db_group
            ' A middle grid display type of 1 is passed to dbaddl as the favorites view.
            dbaddl.displaying_favorites = middle_grid_display_type = 1
            dbaddl.display_find = objsearch_displayed Or middle_grid_has_schema_name
            ' The object type is passed only when an object tree is set; otherwise dbaddl keeps
            ' its previous tabtype.
            If Not ObjTree Is Nothing Then
                dbaddl.tabtype = ObjTree.type
            End If
            dbaddl.creator = creator  'sets the schema in dbaddl
            dbaddl.creator_id = creator_id
            dbaddl.Show()
            ActivateWindow(dbaddl)
        Catch ex As Exception
            err_msg_simple("dbatnew > menddl_Click: ", ex.Message, "")
        End Try
    End Sub


    Private Sub mendisp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mendisp.Click
        Dim title As String
        Try
            If Len(Tname) = 0 Then
                MsgBox("Select a table first")
                Exit Sub
            End If
            ' The window position is saved and any SQL filter left from an earlier display is
            ' cleared before the table is displayed.
            window_savepos_simple(Me, 2, 5, False, 0, 0)
            sqlfilter = ""
            title = ""
            display_table(xgtab_objtype, "", creator, Tname, creator_id, tname_id, xgtab_objtype)
        Catch ex As Exception
            err_msg_simple("dbatnew > mendisp_Click: ", ex.Message, "")
        End Try
    End Sub

End Class
