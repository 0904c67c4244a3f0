' Builds the right-click menus for the object list and the detail grid from per-object-type
' configuration, fills the object-type combo box and tree menu, and handles the form closing while
' a transaction is open. build_context_menu is the hub: it calls build_context_menu_view for the
' configured view entries and build_context_menu_admin for the admin actions. The admin actions go
' into both the context submenu and the toolbar menu menadmn. Each menu caches the object type it
' was last built for, in its Tag or in xgdata_objtype, so a rebuild for the same type is skipped.
' Clearing that cache forces a fresh build. Errors are reported through Err_msg_simple and are not
' raised to callers.
Imports Xceed.Grid.DataCard
Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Xceed.Editors
Imports System.ComponentModel
Imports Xceed.Chart.Standard
Imports System.Data.Common
Imports System.Data.SqlClient
Imports System.IO
Imports System.Drawing.Drawing2D
Imports aqt.AQTDBGroup
Imports aqt.AQTCfgObj
Imports aqt.AQTAdmDB
Imports aqt.SysAdmin

Partial Class dbatab
    Inherits System.Windows.Forms.Form

#Region "obj context menu setup"
    ''' <summary>
    ''' Builds the object-list menu menObjList for objtype, refilling cmbdata with the same view
    ''' entries from ObjDetail. The True argument routes submenu clicks to menObjList_ItemClicked.
    ''' </summary>
    Private Sub menu3_setup(ByRef objtype As String, Optional ByVal do_rebuild As Boolean = False)
        'sets the context menu for object list window - 
        'if fav_displayed then displayed list items have context menu for favorites
        On Error GoTo ErrHandler
        ' Clearing the Tag defeats the cache test at the top of build_context_menu, which returns
        ' early when the Tag already equals objtype and the menu still has items.
        If do_rebuild Then
            menObjList.Tag = ""
        End If

        If fav_displayed Then
        End If
        build_context_menu(menObjList, objtype, cmbdata, True, ObjDetail)
        Exit Sub
ErrHandler:
        Err_msg_simple("menu3_setup: ", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Fills cm in a fixed order: data items for table-like types, Run Procedure, the View submenu,
    ''' the Administer submenu, data tools, a favorites item and Copy. xgtabgrid chooses the click
    ''' handler for the submenus: the list handler when True, the detail handler otherwise. It also
    ''' decides whether the toolbar menu menadmn is rebuilt.
    ''' </summary>
    Private Sub build_context_menu(cm As ContextMenuStrip, objtype As String, cmb As ComboBox, xgtabgrid As Boolean, objdet As AQTCfjObjDetail)
        Dim s As String
        Dim admin_allowed As Boolean
        Dim tsi As ToolStripMenuItem
        Dim tsi2 As ToolStripMenuItem
        Dim showmenu As Short
        Dim tsep As ToolStripSeparator
        Try
            ' Cache check: an empty menu is always rebuilt, even when its Tag matches objtype.
            If cm.Tag = objtype And cm.Items.Count > 0 Then Exit Sub

            cm.Tag = objtype  'identifies object type last clicked -- used to build database specific item
            cm.Items.Clear()

            ' With no object type or no detail configuration, the menu holds only Copy.
            If objtype = "" Or objdet Is Nothing Then
                AddCopyButton(cm)
                Exit Sub
            End If
            ' In simple-menu mode the view entries go straight onto the top level rather than into
            ' a submenu, and no data, admin or favorites items are added.
            If optexp_simple_menus Then
                build_context_menu_view(cm, Nothing, cmb, objdet)
                AddCopyButton(cm)
                Exit Sub
            End If

            ' Table-like types, saved queries ("query") and grid files ("grd") get the items that
            ' display data or start a query.
            If is_tabletype(objtype) Or objtype = "query" Or objtype = "grd" Then
                s = get_objname(db.db_group, objtype)
                add_contextmenustrip_item(cm, "Display", "table", "Display data", "table")
                add_contextmenustrip_item(cm, "Build Query using SQL window", "sql", "", "sql")
                add_contextmenustrip_item(cm, "Build Query using Query Builder", "query", "", "query")
                Dim tsep2 As New ToolStripSeparator
                cm.Items.Add(tsep2)
            End If

            ' True when updates are disallowed for this connection or read-only mode is on. Run
            ' Procedure below is added only when it is False.
            admin_allowed = db.allow_update = updateoptions.no_ Or opt.readonlymode(db)

            ' Run Procedure is offered only for types whose code starts with "B", only when
            ' updates are allowed, and only when the connection's aqt_type is not "B".
            If strLeft(objtype, 1) = "B" And Not admin_allowed And db.aqt_type <> "B" Then
                add_contextmenustrip_item(cm, "Run Procedure", "run", "", "run")
                Dim tsep2 As New ToolStripSeparator
                cm.Items.Add(tsep2)
            End If

            tsi = New ToolStripMenuItem
            tsi2 = New System.Windows.Forms.ToolStripMenuItem

            ' The View submenu receives the view entries through build_context_menu_view, which
            ' fills tsi because cm is passed as Nothing.
            tsi = add_contextmenustrip_item(cm, "View...", "", "", "")
            tsi.Name = "view"
            If xgtabgrid Then
                AddHandler tsi.DropDownItemClicked, AddressOf menObjList_ItemClicked
            Else
                AddHandler tsi.DropDownItemClicked, AddressOf menObjDet_ItemClicked
            End If
            build_context_menu_view(Nothing, tsi, cmb, objdet)

            ' Admin items are built twice: once into the Administer submenu, and once, for the
            ' list window, into the toolbar menu menadmn. menadmn is emptied and its Tag cleared
            ' first so its own cache check cannot skip the rebuild.
            If show_adm Then
                tsi2 = add_contextmenustrip_item(cm, "Administer...", "", "", "")
                tsi2.Name = "administer"
                If xgtabgrid Then
                    AddHandler tsi2.DropDownItemClicked, AddressOf menObjList_ItemClicked
                Else
                    AddHandler tsi2.DropDownItemClicked, AddressOf menObjDet_ItemClicked
                End If

                menadmn.DropDownItems.Clear()
                menadmn.Tag = ""

                ' showmenu comes back as 0 (cached, nothing changed), 1 (no admin item to show) or
                ' 2 (at least one item). Passing menadmn only signals that a toolbar menu exists.
                build_context_menu_admin(tsi2, objtype, xgtabgrid, menadmn, showmenu)

                ' When showmenu is 1 the toolbar menu is left empty. Otherwise it gets its own
                ' copy of the items, because a ToolStripItem can belong to only one menu at a
                ' time.
                If xgtabgrid Then
                    If showmenu = 1 Then
                        menadmn.DropDownItems.Clear()
                    Else
                        build_context_menu_admin(menadmn, objtype, True, Nothing, showmenu)
                    End If
                End If
            Else
                showmenu = 1
            End If
            ' 0 leaves the current visibility untouched. For 1 and 2, the Administer submenu and
            ' the toolbar menu are shown only for 2.
            If showmenu > 0 Then
                If tsi2 IsNot Nothing Then tsi2.Visible = showmenu = 2
                If xgtabgrid Then
                    menadmn.Visible = showmenu = 2
                End If
            End If

            ' Export is left out when export is disabled for the connection. Load Data and Add New
            ' Row are left out in read-only mode.
            If is_tabletype(objtype) Then
                tsep = New ToolStripSeparator
                cm.Items.Add(tsep)
                If Not opt.DisableExport(db) Then add_contextmenustrip_item(cm, "Export Data", "export", "Export your data to a file", "export")
                If Not opt.readonlymode(db) Then add_contextmenustrip_item(cm, "Load Data", "load", "Load your data from a file or another table", "load")
                add_contextmenustrip_item(cm, "Data Compare", "datacomp", "Compare your data to another table", "datacomp")
                add_contextmenustrip_item(cm, "Summarize Table", "summary", "Summarize your table", "summary")
                add_contextmenustrip_item(cm, "Find Text", "summary", "Find Text in table(s)", "find")
                If Not opt.readonlymode(db) Then add_contextmenustrip_item(cm, "Add New Row", "rownew", "Add a new row to your table", "rownew")
            End If

            tsep = New ToolStripSeparator
            cm.Items.Add(tsep)
            ' Offers removal when the middle grid is showing favorites and addition otherwise, so
            ' the same object never gets both items.
            If middle_grid_display_type = 1 Then '1 - lists favorites
                s = "Remove from Favorites"
                add_contextmenustrip_item(cm, s, "favdel", s, "favdel")
            Else
                s = "Add to Favorites"
                add_contextmenustrip_item(cm, s, "favadd", s, "favadd")
            End If

            ' Copy is added last on every full build.
            AddCopyButton(cm)


        Catch ex As Exception
            Err_msg_simple("dbatnew > build_context_menu: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' The separator is added only when the menu already has items, so Copy never sits under a
    ''' leading separator.
    ''' </summary>
    Private Sub AddCopyButton(cm As ContextMenuStrip)
        If cm.Items.Count > 0 Then
            cm.Items.Add(New ToolStripSeparator)
        End If
        add_contextmenustrip_item(cm, "Copy", "copy", "", "copy")
    End Sub

    ''' <summary>
    ''' Fills exactly one menu target: cm when it is given, otherwise the dropdown of tsi, so one of
    ''' the two must be non-Nothing. cmb, when given, receives the same entries. Each entry is kept
    ''' only if its ShowIf test passes and its system query exists with columns and text. objdet
    ''' must not be Nothing, and build_context_menu checks this before calling.
    ''' </summary>
    Private Sub build_context_menu_view(cm As ContextMenuStrip, tsi As ToolStripMenuItem, cmb As ComboBox, objdet As AQTCfjObjDetail)
        Dim s As String
        Dim msg As String
        Dim objtype As String
        Dim title As String
        Dim img As String
        Dim qu As String
        Dim sysq As ExSysQuery
        Dim objdet1 As AQTCfgObjDetailEntry
        Dim tsep As ToolStripSeparator
        Dim ts_stitem As ToolStripMenuItem
        Dim itm As ListItemObj

        Try
            ' All targets are cleared first, so repeated calls replace the entries rather than
            ' append to them.
            If cmb IsNot Nothing Then
                cmb.Items.Clear()
            End If

            If cm IsNot Nothing Then
                cm.Items.Clear()
            End If

            If tsi IsNot Nothing Then
                tsi.DropDownItems.Clear()
            End If

            For Each objdet1 In objdet.ObjDetailEntry
                ' An empty ShowIf means the entry is always shown. Otherwise adm_showif evaluates
                ' the condition against the current connection.
                If objdet1.ShowIf <> "" Then
                    If Not adm_showif(db, objdet1.ShowIf, Nothing) Then
                        Continue For
                    End If
                End If

                qu = objdet1.query
                sysq = Get_System_Query(db, qu)
                ' Entries whose system query is missing, or has no columns or text, are skipped.
                ' They are traced in debug mode and shown in a message box when ralmevel is set.
                If sysq IsNot Nothing Then
                    If sysq.cols.Count > 0 And sysq.text <> "" Then
                        title = objdet1.title
                        ' A title of exactly "-" becomes a separator in the menu and adds nothing
                        ' to the combo box.
                        If title = "-" Then
                            tsep = New ToolStripSeparator
                            If cm Is Nothing Then
                                tsi.DropDownItems.Add(tsep)
                            Else
                                cm.Items.Add(tsep)
                            End If
                        Else
                            ts_stitem = New System.Windows.Forms.ToolStripMenuItem
                            ts_stitem.Text = title
                            ' The click handlers read the configuration entry back from Tag to
                            ' know which query to run.
                            ts_stitem.Tag = objdet1
                            If cm Is Nothing Then
                                tsi.DropDownItems.Add(ts_stitem)
                            Else
                                cm.Items.Add(ts_stitem)
                            End If
                            objtype = objdet1.entry_obj_type
                            ' Numeric type codes get no image. Text codes are first turned into
                            ' the type description that menu_set_image expects.
                            If objtype <> "" And Not IsNumeric(objtype) Then
                                objtype = get_objdesc_from_type(db.db_group, objtype)
                                menu_set_image(ts_stitem, objtype)
                            End If
                            If Not cmb Is Nothing Then
                                ' The combo box skips titles that begin with "-". The "&" mnemonic
                                ' marker is stripped because a combo box would show it literally,
                                ' so "&Columns" is listed as "Columns".
                                If Mid(objdet1.title, 1, 1) <> "-" Then
                                    itm = New ListItemObj(Replace(title, "&", ""), objdet1)
                                    cmb.Items.Add(itm)
                                End If
                            End If
                        End If
                    Else
                        msg = "Error in system setup: query " & qu & " not defined or invalid."
                        If dbug Then
                            mod_trace(msg, "", "", "", "", "", "", "", "")
                        End If
                        If ralmevel Then
                            MsgBox(msg)
                        End If
                    End If
                Else
                    msg = "No query defined for " & Chr(34) & ObjDetail.header & (Chr(34)) & " menu. Probable error in system setup."
                    If dbug Then
                        mod_trace(msg, "", "", "", "", "", "", "", "")
                    End If
                    If ralmevel Then
                        MsgBox(msg)
                    End If
                End If
            Next
        Catch ex As Exception
            Err_msg_simple("dbatnew > build_context_menu_view: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Adds a fixed set of admin items under tsi, then shows or hides each one from the actions
    ''' configured for objtype. A single-action group is collapsed into its parent item. The result
    ''' is reported through showmenu. Action items are tagged "adm" plus the action number, and the
    ''' click handlers dispatch on that tag.
    ''' </summary>
    Private Sub build_context_menu_admin(tsi As ToolStripMenuItem, objtype As String, _
                                        xgtabgrid As Boolean, tsi2 As ToolStripMenuItem, ByRef showmenu As Short)
        Dim k As Integer = 1
        Dim t As String
        Dim dflt, addmenu As Short
        Dim authmenu, ddlmenu As Short
        Dim admin_menu_is_built, add_admin_button As Boolean
        Dim add_alter_button, add_compare_button As Boolean
        Dim add_copy_button As Boolean
        Dim fi As FileInfo
        Dim folder As Boolean
        Dim admlist As Collection
        Dim adminact As admactionobj
        Dim menutext As String
        Dim aidx() As Short = New Short(50) {}
        Dim tsi3 As System.Windows.Forms.ToolStripMenuItem
        Dim img, admitem As String

        On Error GoTo ErrHandler
        showmenu = 1 '0-hide menu  1-show menu  2-at least one menu item displayed in toolbar

        If Not show_adm Then Exit Sub

        ' Same type as the last build: the items are already present, so the routine reports 0 and
        ' the caller leaves visibility alone.
        If tsi.Tag = objtype Then
            showmenu = 0
            Exit Sub
        End If
        tsi.Tag = objtype

        ' The admin configuration is loaded before get_actions_for_obj reads from it.
        load_admcfg_file()

        addmenu = 0
        dflt = 0
        add_admin_button = False
        ' has_tb2_items is a form-level flag, reset here and set by every action group except
        ' "comp". A type whose only action is a compare therefore reports showmenu 1.
        has_tb2_items = False
        add_copy_button = False

        ' If the toolbar ts has no items, the routine returns before any item is created, with
        ' showmenu still 1.
        If ts.Items.Count = 0 Then Exit Sub ' leave if toolbar empty

        Dim has_tb As Boolean = Not tsi2 Is Nothing

        ' All items are created up front. Their Visible flags are set only after the actions have
        ' been read.
        Dim tsi_new As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Create", "newtab", "", "newtab", "")
        Dim tsi_prop As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Show Properties", "prop", "", "prop", "")
        Dim tsi_alter As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Alter", "alter", "", "alter", "")
        Dim tsi_edit As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Edit", "editfile", "", "editfile", "")
        Dim tsi_rename As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Rename", "rename", "", "rename", "")
        Dim tsi_cancel As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Drop", "cancel", "", "cancel", "")
        Dim tsi_move As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Move/Copy", "move", "", "move", "")
        Dim tsi_tools As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Tools", "tools", "", "tools", "")
        Dim tsi_security As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Administer Authorities", "security", "", "security", "")
        Dim tsi_ddl As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Generate DDL", "ddl", "", "ddl", "")
        Dim tsi_compare As System.Windows.Forms.ToolStripMenuItem = _
            add_menuitem_item(tsi, "Compare Objects", "compare", "", "compare", "")

        If xgtabgrid Then
            AddHandler tsi_new.DropDownItemClicked, AddressOf menObjList_ItemClicked
            AddHandler tsi_tools.DropDownItemClicked, AddressOf menObjList_ItemClicked
            AddHandler tsi_security.DropDownItemClicked, AddressOf menObjList_ItemClicked
            AddHandler tsi_ddl.DropDownItemClicked, AddressOf menObjList_ItemClicked
        Else
            AddHandler tsi_new.DropDownItemClicked, AddressOf menObjDet_ItemClicked
            AddHandler tsi_tools.DropDownItemClicked, AddressOf menObjDet_ItemClicked
            AddHandler tsi_security.DropDownItemClicked, AddressOf menObjDet_ItemClicked
            AddHandler tsi_ddl.DropDownItemClicked, AddressOf menObjDet_ItemClicked
        End If

        tsi_new.DropDownItems.Clear()
        tsi_security.DropDownItems.Clear()
        tsi_tools.DropDownItems.Clear()
        tsi_ddl.DropDownItems.Clear()

        ' Saved query, grid and xcf files get file operations instead of database actions. Edit is
        ' offered only for queries, and Drop deletes the file. These items always go to the list
        ' handler, whatever the value of xgtabgrid.
        If objtype = "query" Or objtype = "grd" Or objtype = "xcf" Then
            'changes should be made only for new object
            tsi_edit.Visible = (objtype = "query")
            tsi_edit.Tag = "admeditfile"
            tsi_rename.Visible = True
            tsi_rename.Tag = "admrename"
            tsi_cancel.ToolTipText = "Delete file"
            tsi_cancel.Tag = "admcancel"
            tsi_move.Visible = True
            tsi_move.Tag = "admmove"

            admin_menu_is_built = True
            has_tb2_items = True

            AddHandler tsi_edit.DropDownItemClicked, AddressOf menObjList_ItemClicked
            AddHandler tsi_rename.DropDownItemClicked, AddressOf menObjList_ItemClicked
            AddHandler tsi_cancel.DropDownItemClicked, AddressOf menObjList_ItemClicked
            AddHandler tsi_move.DropDownItemClicked, AddressOf menObjList_ItemClicked

        Else ' standard console menu items 
            tsi_edit.Visible = False
            tsi_rename.Visible = False
            tsi_move.Visible = False

            ' menu_group chooses where each action lands. "new", "action", "ddl" and "auth" fill
            ' submenus and count their entries. "prop", "alt", "drop" and "comp" tag a single
            ' item, so a later action in the same group replaces an earlier one. For action number
            ' 12 the tag is "adm12".
            Dim admlist1 As New Collection
            get_actions_for_obj(db, objtype, admlist1)
            For Each adminact In admlist1
                menutext = adminact.title
                img = admin_get_image(adminact)
                admitem = "adm" & adminact.actionno.ToString
                Select Case adminact.menu_group
                    Case "new"
                        addmenu += 1
                        add_menuitem_item(tsi_new, menutext, img, adminact.title, "", admitem)
                        has_tb2_items = True
                    Case "action"
                        dflt += 1
                        add_menuitem_item(tsi_tools, menutext, img, adminact.title, "", admitem)
                        has_tb2_items = True
                    Case "prop"
                        tsi_prop.ToolTipText = menutext
                        tsi_prop.Tag = admitem
                        add_admin_button = True
                        has_tb2_items = True
                    Case "ddl"
                        ddlmenu += 1
                        add_menuitem_item(tsi_ddl, menutext, img, adminact.title, "ddl", admitem)
                        add_copy_button = True
                        has_tb2_items = True
                    Case "alt"
                        tsi_alter.ToolTipText = menutext
                        tsi_alter.Tag = admitem
                        add_alter_button = True
                        has_tb2_items = True
                    Case "drop"
                        tsi_cancel.ToolTipText = menutext
                        tsi_cancel.Tag = admitem
                        admin_menu_is_built = True
                        has_tb2_items = True
                    Case "auth"
                        authmenu += 1
                        add_menuitem_item(tsi_security, menutext, img, adminact.title, "", admitem)
                        has_tb2_items = True
                    Case "comp"
                        tsi_compare.Tag = admitem
                        add_compare_button = True
                End Select
            Next
        End If

        ' A single "new" action is promoted: the parent takes the child's tag and loses its
        ' dropdown, so one click runs it. With action 7 as the only one, tsi_new.Tag becomes
        ' "adm7". With two or more, the parent's tag is cleared so the parent only opens its
        ' submenu.
        If addmenu = 1 Then
            tsi_new.Tag = tsi_new.DropDownItems(0).Tag
            tsi_new.DropDownItems.Clear()
        ElseIf addmenu > 1 Then
            tsi_new.Tag = ""
        End If

        If authmenu = 1 Then
            tsi_security.Tag = tsi_security.DropDownItems(0).Tag
            tsi_security.DropDownItems.Clear()
        ElseIf authmenu > 1 Then
            tsi_security.Tag = ""
        End If

        If ddlmenu = 1 Then
            tsi_ddl.Tag = tsi_ddl.DropDownItems(0).Tag
            tsi_ddl.DropDownItems.Clear()
        ElseIf ddlmenu > 1 Then
            tsi_ddl.Tag = ""
        End If

        ' A submenu is visible only when it holds at least one action, and a single item only when
        ' its action group appeared.
        tsi_new.Visible = addmenu > 0
        tsi_prop.Visible = add_admin_button
        tsi_alter.Visible = add_alter_button
        tsi_cancel.Visible = admin_menu_is_built
        tsi_tools.Visible = dflt > 0
        tsi_security.Visible = authmenu > 0
        tsi_ddl.Visible = ddlmenu > 0
        tsi_compare.Visible = add_compare_button

        If has_tb2_items Then
            showmenu = 2
        Else
            showmenu = 1
        End If

        Exit Sub
ErrHandler:
        Err_msg_simple("menu3_setup_act: ", Err.Description, "")
    End Sub

    'sets context menu for detail grid
    Private Sub menu4_setup(ByRef objtype As String)
        'formerly dbatab_dgmenu_load
        Dim objdet1 As AQTCfgObjDetailEntry
        Dim s As String
        Dim title As String
        Dim img As String
        Dim qu As Short
        Dim sysq As ExSysQuery
        Dim ts_stitem As ToolStripMenuItem
        Dim tsep As ToolStripSeparator
        Dim dbtag As Short

        ' Builds the detail-grid menu menobjdet for objtype from db_group's detail configuration.
        ' It caches on the field xgdata_objtype rather than on the menu Tag.
        On Error GoTo ErrHandler
        ' An empty type clears the detail configuration but leaves the current menu items in
        ' place.
        If objtype = "" Then
            ObjDetailR = Nothing
            Exit Sub
        End If

        If xgdata_objtype = objtype Then Exit Sub

        xgdata_objtype = objtype
        menobjdet.Items.Clear()

        ' The menu is cleared and xgdata_objtype is set before the lookup. When no configuration
        ' is found, the menu stays empty and the same type will not be looked up again.
        ObjDetailR = db_group.FindObjDetail(xgdata_objtype)
        If ObjDetailR Is Nothing Then
            Exit Sub
        End If

        'build detail menu
        For Each objdet1 In ObjDetailR.ObjDetailEntry
            If objdet1.ShowIf <> "" Then
                If Not adm_showif(db, objdet1.ShowIf, Nothing) Then
                    Continue For
                End If
            End If
            ' The configured query is held as a Short here, while build_context_menu_view keeps it
            ' as a String. Get_System_Query receives either form.
            qu = objdet1.query
            sysq = Get_System_Query(db, qu)
            If sysq IsNot Nothing Then
                If sysq.cols.Count > 0 And Not sysq.text = "" Then
                    title = objdet1.title
                    If title = "-" Then
                        tsep = New ToolStripSeparator
                        menobjdet.Items.Add(tsep)
                        tsep.Tag = 99
                    Else
                        ' The item is tagged with its configuration entry for the click handler.
                        ' Unlike build_context_menu_view, titles beginning with "-" keep their
                        ' menu item.
                        ts_stitem = CType(menobjdet.Items.Add(title), ToolStripMenuItem)
                        ts_stitem.Tag = objdet1
                        'assign image
                        s = objdet1.entry_obj_type
                        If s <> "" And Not IsNumeric(s) Then
                            s = get_objdesc_from_type(db_group, s)
                            menu_set_image(ts_stitem, s)
                        End If
                    End If
                Else
                    If ralmevel Then MsgBox("Error in system setup: query " & qu & " not defined or invalid.")
                End If
            Else
                If dbtag = 1 Then
                    If ralmevel Then MsgBox("No query defined for " & Chr(34) & ObjDetailR.header & (Chr(34)) & " menu. Probable error in system setup.")
                End If
            End If
        Next

        Exit Sub
ErrHandler:
        Err_msg_simple("menu4_setup: ", Err.Description, "")
    End Sub
#End Region

#Region "load menus"
    ''' <summary>
    ''' Fills the object-type combo box cmbtab and the tree menu menObjTree with one entry for each
    ''' usable ObjList entry. Each entry records its combo index in cmbtab_index. The search text
    ''' and the filter are then reset, and the combo box is shown only when there is more than one
    ''' choice.
    ''' </summary>
    Private Sub cmbtab_load()
        Dim iobjdet1 As Short
        Dim qu As Short
        Dim sysq As ExSysQuery
        Dim title As String
        Dim objdet1 As AQTCfgObjListEntry
        Dim cmbtab_Count As Short
        Dim ts_stitem As ToolStripMenuItem
        Dim li As ListItemObj

        On Error GoTo ErrHandler

        cmbtab.Items.Clear()
        menObjTree.Items.Clear()
        ' Without an object list both controls stay empty, and the search and filter are not
        ' reset.
        If ObjList Is Nothing Then
            Exit Sub
        End If
        For Each objdet1 In ObjList.ObjListEntry
            iobjdet1 = objdet1.query
            sysq = Get_System_Query(db, iobjdet1)
            If sysq IsNot Nothing Then
                If sysq.cols.Count > 0 And Not sysq.text = "" Then
                    ' Unlike the detail menus, the system query is checked before the ShowIf test,
                    ' so an invalid query is still reported for a hidden entry.
                    If objdet1.ShowIf <> "" Then
                        If Not adm_showif(db, objdet1.ShowIf, Nothing) Then
                            Continue For
                        End If
                    End If
                    title = objdet1.title
                    title = Replace(title, "&", "")
                    li = New ListItemObj(title, objdet1)
                    cmbtab.Items.Add(li)
                    ' The index is the position just added, so the third entry added records 2.
                    objdet1.cmbtab_index = CShort(cmbtab.Items.Count - 1)
                    ts_stitem = CType(menObjTree.Items.Add(title), ToolStripMenuItem)
                    ts_stitem.Tag = objdet1
                Else
                    If ralmevel Then MsgBox("Error in system setup: query " & iobjdet1 & " not defined or invalid.")
                End If
            Else
                If ralmevel Then MsgBox("No query defined for " & Chr(34) & (objdet1.title) & (Chr(34)) & " menu. Probable error in system setup.")
            End If

        Next
        cmbtab_Count = CShort(cmbtab.Items.Count)
        If cmbtab_Count = 0 Then
            If ralmevel Then MsgBox("Error: no menu2 entries defined")
        End If

        ' Every load starts with an empty search and filter, and set_filter applies the cleared
        ' filter.
        search_string = ""
        cmbtab_Visible = cmbtab_Count > 1
        txtfilter.Text = "" 'reset filter textbox
        set_filter()
        ' The form is resized only when the combo box's visibility actually changes. DoEvents lets
        ' the new layout be processed before the routine returns.
        If cmbtab.Visible <> (cmbtab_Count > 1) Then
            cmbtab.Visible = cmbtab_Count > 1
            form_resize()
            System.Windows.Forms.Application.DoEvents()
        End If

        Exit Sub
ErrHandler:
        Err_msg_simple("menu2_setup: ", Err.Description, "")
    End Sub
#End Region

#Region "form closing"
    ''' <summary>
    ''' Saves the window positions and then settles any open transaction before the form closes.
    ''' With no updated rows the transaction is committed and ended silently. Otherwise the user
    ''' chooses: Cancel keeps the form open, Yes commits and ends the transaction, and No closes
    ''' without committing here.
    ''' </summary>
    Private Sub dbatab_FormClosing(eventSender As Object, eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean
        Dim CloseReason As System.Windows.Forms.CloseReason
        Dim adb As aqtdbinterface.aqtdb

        'formerly db_closing
        Try
            ' Starting from the incoming Cancel value keeps a cancellation already set by earlier
            ' handlers.
            Cancel = eventArgs.Cancel
            CloseReason = eventArgs.CloseReason
            adb = db.dbobj

            save_positions()

            If adb.InTransaction Then
                If db.dbobj.NumRowsUpdated = 0 Then
                    db_commit(db, True, False)
                    db_trans(db, False, True)
                Else
                    Dim Result As Short = MsgBox(do_msg(6, db), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel + MsgBoxStyle.Critical)
                    Select Case Result
                        Case MsgBoxResult.Cancel
                            Cancel = True
                        Case MsgBoxResult.Yes
                            ' A non-empty return from db_commit means the commit failed. The close
                            ' is then cancelled, but db_trans is still called afterwards to end
                            ' the transaction.
                            If db_commit(db, True, False) <> "" Then
                                MsgBox("Unable to Commit" & vbCrLf & errmsg)
                                Cancel = True
                            End If
                            db_trans(db, False, True)
                        Case MsgBoxResult.No
                            'junk it all
                    End Select
                End If
            End If

            ' If an exception occurs before this line, eventArgs.Cancel is not updated and the
            ' form closes unless a cancel was already set.
            eventArgs.Cancel = Cancel
        Catch ex As Exception
            Err_msg_debug("dbatnew > dbatab_FormClosing: ", ex.Message, "")
        End Try
    End Sub
#End Region


End Class
