' Builds the admin toolbar (tsadmin), the explorer toolbar (tsexp) and the create and DDL menus
' from the action lists that sysadmin returns for the current object type. It also enables menu
' items and toolbar buttons by object type and read-only state, and reads the selected grid row
' into the shared name fields (Tname, creator, tname_id, tname_id2, fullname). Form-level flags
' carry state between these routines. menu3_setup_action sets has_tb2_items, which set_tname_xg
' reads before enabling visible admin buttons. setup_action_databaseNet sets tsexp_has_items,
' which show_admin reads. set_toolbar_buttons copies mengensource.Enabled, so it reflects whatever
' set_menu_buttons last set.
Imports Syncfusion.Windows.Forms.Edit

Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

    Public WithEvents B As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menadmin As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menh As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mendisp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mentable As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menqueryb As System.Windows.Forms.ToolStripMenuItem

    'Handles refreshing db_db pane object boxes

    ' ObjTree and ObjListEntry are referred to by the main window to get info about the current selected table/view etc

    '*********************************************************

    '******** MENU3 SETUP - ADMIN ACTIONS *********************
    Private Sub menu3_setup_action(ByRef objtype As String)
        ' Each flag or counter collected below decides the visibility of one tsadmin button in the
        ' block near the end of the routine.
        Dim fndfullread As Boolean
        Dim fndalt As Boolean = False, fndcomp As Boolean = False
        Dim delfile As Boolean = False
        Dim newno As Short = 0, toolsno As Short = 0, ddlno As Short, authno As Short, abc(50) As Short
        Dim fnd_ddl As Boolean = False, caption As String
        Dim ddlimage As String

        ' Any runtime error, such as a named toolbar item that is absent, jumps to get_out and is
        ' reported there. Buttons already changed keep their new state.
        On Error GoTo get_out
        If show_adm = False Then Exit Sub
        load_admcfg_file()

        ' has_tb2_items is form-level rather than local, because set_tname_xg reads it later to
        ' decide whether visible tsadmin items get enabled.
        newno = 0 : toolsno = 0 : fndfullread = False : has_tb2_items = False 'if it has some then is true and show enabled button else don't show
        fnd_ddl = False

        ' The check is made on ts, not tsadmin. When ts is empty the routine returns before the
        ' dropdowns are cleared, so the previous object's items stay in place.
        If ts.Items.Count = 0 Then Exit Sub

        Dim menunewdd, menutoolsdd, menusecdd, menuddl As ToolStripDropDownButton
        Dim menuitem As ToolStripMenuItem
        menunewdd = CType(tsadmin.Items("newtab"), ToolStripDropDownButton)
        menusecdd = CType(tsadmin.Items("security"), ToolStripDropDownButton)
        menutoolsdd = CType(tsadmin.Items("tools"), ToolStripDropDownButton)
        menuddl = CType(tsadmin.Items("ddl"), ToolStripDropDownButton)

        ' The dropdowns are cleared first so that items from the previously selected object type
        ' do not pile up on top of the new ones.
        menunewdd.DropDownItems.Clear()
        menusecdd.DropDownItems.Clear()
        menutoolsdd.DropDownItems.Clear()
        menuddl.DropDownItems.Clear()

        butt_setvis(tsadmin, "editfile", False)
        butt_setvis(tsadmin, "rename", False)
        butt_setvis(tsadmin, "move", False)


        ' Query, grd and xcf objects are handled without asking sysadmin. Their counters stay
        ' zero, so newtab, tools, security and ddl end up hidden, and cancel becomes a delete
        ' button.
        If objtype = "query" Then
            butt_setvis(tsadmin, "editfile", True)
            butt_setvis(tsadmin, "rename", True)
            butt_setvis(tsadmin, "move", True)
            tsadmin.Items("cancel").ToolTipText = "Delete file"
            delfile = True : has_tb2_items = True
        ElseIf objtype = "grd" Then
            butt_setvis(tsadmin, "rename", False)
            tsadmin.Items("cancel").ToolTipText = "Delete file"
            butt_setvis(tsadmin, "rename", True)
            butt_setvis(tsadmin, "move", True)
            delfile = True : has_tb2_items = True
        ElseIf objtype = "xcf" Then
            butt_setvis(tsadmin, "rename", False)
            tsadmin.Items("cancel").ToolTipText = "Delete chart"
            butt_setvis(tsadmin, "rename", True)
            butt_setvis(tsadmin, "move", True)
            delfile = True : has_tb2_items = True
        Else
            ' For any other type, sysadmin fills acts with the actions for this object type. Each
            ' action's menu_group then routes it either to a dropdown list or to a single button.
            Dim acts As New Collection
            sysadmin.get_actions_for_obj(db, objtype, acts)
            For Each ac As admactionobj In acts
                caption = ac.title
                ddlimage = sysadmin.admin_get_image(ac)
                'ddl items need to show caption and below that the name and have a split button for the command buttons but not the others.
                'menu item = action name, item 1 is select as per menu-then sub menus of setup: drop and edit
                Select Case ac.menu_group
                    Case "new"
                        newno = newno + 1 :
                        menuitem = add_toolbar_dropdownitem(menunewdd, caption, ddlimage, ddlimage, , , True)
                        ' The action number is kept in the item's Tag. When this is the group's
                        ' only item, the collapse step below copies the Tag onto the dropdown
                        ' button itself.
                        menuitem.Tag = ac.actionno
                        has_tb2_items = True
                    Case "action"
                        toolsno = toolsno + 1 :
                        menuitem = add_toolbar_dropdownitem(menutoolsdd, caption, ddlimage, ddlimage, , , True)
                        menuitem.Tag = ac.actionno
                        has_tb2_items = True
                    Case "prop"
                        ' The prop, alt, drop and comp groups each map to a single button. If
                        ' several actions share one of these groups, the last one in acts decides
                        ' the tooltip and the Tag.
                        tsadmin.Items("prop").ToolTipText = ac.title
                        tsadmin.Items("prop").Tag = ac.actionno
                        fndfullread = True : has_tb2_items = True
                    Case "ddl"
                        ddlno = ddlno + 1 :
                        menuitem = add_toolbar_dropdownitem(menuddl, caption, ddlimage, "ddl", , , True)
                        menuitem.Tag = ac.actionno
                        fnd_ddl = True :
                        has_tb2_items = True
                    Case "alt" 'edit
                        tsadmin.Items("alter").ToolTipText = ac.title
                        tsadmin.Items("alter").Tag = ac.actionno
                        fndalt = True : has_tb2_items = True
                    Case "drop"
                        tsadmin.Items("cancel").ToolTipText = ac.title
                        tsadmin.Items("cancel").Tag = ac.actionno
                        delfile = True : has_tb2_items = True
                    Case "auth"
                        authno = authno + 1 :
                        menuitem = add_toolbar_dropdownitem(menusecdd, caption, ddlimage, ddlimage, , , True)
                        menuitem.Tag = ac.actionno
                        has_tb2_items = True
                    Case "comp"
                        tsadmin.Items("compare").Tag = ac.actionno
                        ' Unlike the other groups, comp does not set has_tb2_items, so a compare
                        ' action on its own still triggers the disabled-placeholder branch at the
                        ' end.
                        fndcomp = True
                End Select
            Next ac
        End If

        'Set buttons to work if there is either only one availble item in the group (so buttons do immediate example ddl for one tab)
        'or it's a group in and of itlsef (so work like a group)
        If newno = 1 Then
            menunewdd.Tag = menunewdd.DropDownItems(0).Tag
            menunewdd.ShowDropDownArrow = False
            menunewdd.DropDownItems.Clear()
        ElseIf newno > 1 Then
            menunewdd.Tag = "" : menunewdd.ShowDropDownArrow = True
        End If
        If authno = 1 Then
            menusecdd.Tag = menusecdd.DropDownItems(0).Tag
            menusecdd.ShowDropDownArrow = False
            menusecdd.DropDownItems.Clear()
        ElseIf authno > 1 Then
            menusecdd.Tag = "" : menusecdd.ShowDropDownArrow = True
        End If
        If ddlno = 1 Then
            menuddl.Tag = menuddl.DropDownItems(0).Tag
            menuddl.ShowDropDownArrow = False
            menuddl.DropDownItems.Clear()
        ElseIf ddlno > 1 Then
            menuddl.Tag = "" : menuddl.ShowDropDownArrow = True
        End If

        butt_setvis(tsadmin, "prop", fndfullread)
        ' The prop button is only forced to enabled when a prop action was found. Otherwise it
        ' keeps its current enabled state, which the placeholder step may set to False.
        If fndfullread Then butt_setenabled(tsadmin, "prop", True)
        butt_setvis(tsadmin, "alter", fndalt)
        butt_setvis(tsadmin, "newtab", newno > 0)
        butt_setvis(tsadmin, "tools", toolsno > 0)
        butt_setvis(tsadmin, "security", authno > 0)
        butt_setvis(tsadmin, "cancel", delfile)
        butt_setvis(tsadmin, "ddl", fnd_ddl)
        butt_setvis(tsadmin, "compare", fndcomp)

        If has_tb2_items = False Then 'make sure that something is visible - this occurs when server objects are being shown
            tsadmin.Items("prop").Visible = True 'have a blank item put here so that menu2 looks a bit prettier
            tsadmin.Items("prop").Enabled = False
            tsadmin.Items("prop").ToolTipText = ""
        End If
        Exit Sub

get_out:
        err_msg_simple("menu3_setup_act: ", Err.Description)
    End Sub

    Private Sub do_double_click()
        ' Displaying the object takes priority over running it. If the display menu is disabled
        ' and the run button is hidden, nothing happens.
        Try
            If mendisp.Enabled Then
                mendisp_Click(mendisp, New EventArgs)
            ElseIf butt_isvis(ts, "run") Then
                menrunproc_Click(menrunproc, New EventArgs)
            End If
        Catch ex As Exception
            err_msg_simple("dbatnew > do_double_click: ", ex.Message)
        End Try
    End Sub


    Private Sub set_ed_text_unused(ByRef t As String)
        ec.Visible = True
        ec.Text = t
        ec.MoveToBeginning()
    End Sub

    Private Sub set_menu_buttons(ByRef objtype As String, Optional ByVal always_build As Boolean = False)
        Dim istable As Boolean, runproc As Boolean, dbread As Boolean

        ' With Resume Next, a failing line is skipped and the remaining enable/visible settings
        ' still apply.
        On Error Resume Next
        ' Results are cached per object type. Callers must pass always_build = True to refresh the
        ' menus after something else changes, such as the read-only option, while the type stays
        ' the same.
        If (current_objtype = objtype) And (always_build = False) Then Exit Sub
        current_objtype = objtype
        istable = is_tabletype(objtype) 'handles basetable or view
        ' Read-only means allow_update is updateoptions.no_ or the read-only option is set. Either one blocks the
        ' run command.
        dbread = (db.allow_update = updateoptions.no_) Or opt.readonlymode(db)

        menu2_tabtype = istable
        mendisp.Enabled = (istable Or objtype = "query" Or objtype = "grd")
        mencomp.Enabled = (istable) And (Not oem_mode)
        menrel.Enabled = istable
        menddl.Enabled = istable And (Not oem_mode)
        mendatacomp.Enabled = istable And (Not oem_mode)
        menexport.Enabled = istable And (Not oem_mode) And objtype <> "grd"
        menqueryb.Enabled = istable And objtype <> "grd"

        ' Example: objtype "BP" on a writable connection whose aqt_type is "E" gives runproc =
        ' True. The same type with the read-only option set, or on a connection whose aqt_type is
        ' "B", gives False.
        runproc = (Microsoft.VisualBasic.Left(objtype, 1) = "B") And Not dbread And db.aqt_type <> "B"

        menrunproc.Visible = runproc '(otherwise app crashes with AV error!)
        butt_setvis(ts, "run", runproc)

        mentable.Enabled = istable
        ' This line only ever disables the item and never re-enables it, so a value set elsewhere
        ' survives outside OEM mode.
        If oem_mode Then mengensource.Enabled = False 'oemrestricted operation

    End Sub

    Private Sub set_tname_xg()
        On Error GoTo get_out
        Dim ta As Short, it As ToolStripItem, cno As Short, nf As Boolean
        Dim pref As String

        ' cno is the index of the last grid column; the else branch below reads the ids from it
        ' and from the column before it.
        cno = xgtab.Columns.Count - 1
        fullname = ""

        If xgtab.DataRows.Count > 0 Then
            Dim ro As Xceed.Grid.DataRow
            ro = xgtab.DataRows(xgtab.DataRows.IndexOf(xgtab.CurrentRow))
            ' Mid from position 5 drops the first four characters of the first cell. For example,
            ' "abcdORDERS" becomes "ORDERS".
            Tname = Mid(ro.Cells(0).Value, 5)
            ' Both statements after Then are conditional, so showpref is cleared only when the
            ' creator was "(noschema)".
            If creator = "(noschema)" Then creator = "" : showpref = False
            ' In display type 1, split_tabname splits the row's name into creator and Tname,
            ' except for queries and grd files, which have no schema.
            If middle_grid_display_type = 1 Then 'standard display divided into schema-tname_id_tname_id2_fullname
                If xgtab_objtype <> "query" And xgtab_objtype <> "grd" Then
                    split_tabname(db, Tname, creator, Tname, False, "", "")
                Else
                    creator = ""
                End If
                If creator = "" Then showpref = False Else showpref = True
                creator_id = ro.Cells(3).Value
                tname_id = ro.Cells(4).Value
                tname_id2 = ""
            ElseIf middle_grid_display_type = 2 Then 'do not divide into schema-tname_id_tname_id2_fullname
                If creator = "" Then showpref = False Else showpref = True
                creator_id = ""
                tname_id = ro.Cells(4).Value
                tname_id2 = ""
                fullname = Tname
            ElseIf middle_grid_display_type = 3 Then
                showpref = True
                creator = Trim(ro.Cells(0).Value)
                Tname = ro.Cells(1).Value
                creator_id = ro.Cells(ro.Cells.Count - 2).Value
                tname_id = ro.Cells(ro.Cells.Count - 1).Value
                tname_id2 = ""
                fullname = get_tabname(db, creator, Tname, True)
            Else
                ' Example: "#tmp___000012" has its last underscore at position 7. Cutting there
                ' leaves "#tmp__", and the loop then strips the trailing underscores to give
                ' "#tmp". A name with no underscore is left as it is.
                If switchdb = "tempdb" And Microsoft.VisualBasic.Left(Tname, 1) = "#" And db.aqt_type = "E" Then
                    ta = InStrRev(Tname, "_")
                    If ta > 1 Then
                        Tname = Microsoft.VisualBasic.Left(Tname, ta - 1)
                        Do
                            nf = False
                            If Microsoft.VisualBasic.Right(Tname, 1) = "_" Then
                                Tname = Microsoft.VisualBasic.Left(Tname, Len(Tname) - 1)
                            Else
                                Exit Do
                            End If
                        Loop
                    End If
                End If
                tname_id = Trim(ro.Cells(cno).Value)
                If cno > 0 Then tname_id2 = Trim(ro.Cells(cno - 1).Value)
                ' For aqt_type "Y" with an ObjTree type of "U", and for a queryflag of "s", schema
                ' and name are re-read from the first two cells, overriding the values set above.
                If db.aqt_type = "Y" Then
                    If ObjTree.type = "U" Then
                        creator = Trim(ro.Cells(0).Value)
                        Tname = Trim(ro.Cells(1).Value)
                    End If
                End If
                pref = ObjListEntry.queryflag
                If pref = "s" Then
                    creator = Trim(ro.Cells(0).Value)
                    Tname = Trim(ro.Cells(1).Value)
                End If
            End If
            ' Visible admin buttons are enabled only if menu3_setup_action found real actions.
            ' This keeps the blank placeholder prop button disabled.
            If tsadmin.Visible Then
                For Each it In tsadmin.Items
                    If it.Visible And has_tb2_items = True Then it.Enabled = True
                Next
            End If
        Else
            ' With no rows, the name and ids are cleared, but creator keeps whatever value it had
            ' before.
            Tname = "" : tname_id = "" : tname_id2 = ""
        End If
        ' Display types 2 and 3 may already have set fullname. In every other case it is built
        ' here from creator and Tname.
        If fullname = "" Then fullname = get_tabname(db, creator, Tname, True)
        Exit Sub

get_out:
        err_msg_simple("set_tname_sg", Err.Description)
    End Sub

    Private Sub set_toolbar_buttons(ByRef objtype As String)
        On Error Resume Next
        Dim dbread As Boolean, istable As Boolean, showtab As Boolean

        istable = is_tabletype(objtype)
        ' dbread here means a table-type object outside OEM mode. This differs from
        ' set_menu_buttons, where it means read-only.
        dbread = istable And Not oem_mode
        showtab = istable Or objtype = "query" Or objtype = "grd"
        butt_setenabled(ts, "table", showtab)
        butt_setvis(ts, "export", showtab And (Not oem_mode) And objtype <> "grd" And Not opt.DisableExport(db))
        butt_setvis(ts, "datacomp", dbread)
        set_loadbutton_visible(objtype)
        butt_setvis(ts, "search", dbread)
        butt_setenabled(ts, "query", showtab And objtype <> "grd")
        ' The text button mirrors mengensource.Enabled, so it is only correct after
        ' set_menu_buttons has run for the same object.
        butt_setenabled(ts, "text", mengensource.Enabled)
        butt_setvis(ts, "alter", show_adm)
        set_mon_visible()
    End Sub

    Public Sub setfont()
        tv.Font = New Font(CStr(opt.db_fontname(db)), CSng(opt.db_fontsize(db)))
    End Sub

    Private Sub setup_action_create()
        Dim caption As String, abc(50) As Short

        On Error GoTo get_out
        load_admcfg_file()

        Dim acts As Collection
        Dim itm As ToolStripItem
        Dim ddlimage As String

        acts = New Collection
        sysadmin.get_actions_new(db, acts)
        menh.DropDownItems.Clear()
        For Each act As admactionobj In acts
            ' Actions with a ShowIf condition are dropped when sysadmin.adm_showif rejects that
            ' condition for this database.
            If act.ShowIf <> "" Then
                If Not sysadmin.adm_showif(db, act.ShowIf) Then Continue For
            End If

            caption = act.title
            ' Example: "New Table" becomes "Table", so the create menu shows bare object names.
            If Mid(caption, 1, 4) = "New " Then caption = Mid(caption, 5)

            ' The comparison is case-insensitive, so "table" and "Table" count as duplicates and
            ' only the first one is kept.
            For Each itm In menh.DropDownItems '                  'DUPLICATE?
                If StrComp(itm.Text, caption, CompareMethod.Text) = 0 Then GoTo ne2
            Next itm
            ddlimage = sysadmin.admin_get_image(act)
            itm = menh.DropDownItems.Add(caption)
            set_menu_image(itm, ddlimage)
            ' The action number is stored as a string here, whereas menu3_setup_action stores it
            ' in Tag directly.
            itm.Tag = act.actionno.ToString
ne2:
        Next act

        ' An empty list hides the menu entirely instead of showing an empty dropdown.
        menh.Visible = menh.DropDownItems.Count > 0
        Exit Sub
get_out:
        err_msg_simple("setup_create", Err.Description)
    End Sub

    Private Sub setup_action_ddl()
        Dim caption As String, abc(50) As Short
        Dim itm As ToolStripItem
        Dim ddlimage As String

        On Error GoTo get_out
        load_admcfg_file()

        Dim acts As Collection
        ' Unlike the create menu, this menu adds every returned action, with no ShowIf filter and
        ' no duplicate check.
        acts = sysadmin.get_actions_ddl_all(db)
        mend.DropDownItems.Clear()
        For Each act As admactionobj In acts
            caption = act.title
            ddlimage = sysadmin.admin_get_image(act)
            itm = mend.DropDownItems.Add(caption)
            set_menu_image(itm, ddlimage)
            itm.Tag = act.actionno.ToString
        Next act
        mend.Visible = mend.DropDownItems.Count > 0
        Exit Sub

get_out:
        err_msg_simple("setup_action_ddl", Err.Description)
    End Sub

    Private Sub setup_action_databaseNet()
        '*********************************************************
        '***** SETUP ACTION FUNCTIONS NEW/ALTER/DDL/ACTIONS ******
        '*********************************************************
        ' Setup NEW, ALTER, ALTER, DDL, ALL actions

        Dim caption As String
        Dim fnd_new As Boolean, fnd_act As Boolean, fnd_edit As Boolean, fnd_alter As Boolean, fnd_drop As Boolean
        Dim menugp As String
        Dim ACTS As Collection, ACMN As admactionobj

        On Error GoTo get_out
        ' Connections whose aqt_type is "3" get no explorer toolbar actions, and tsexp is left
        ' untouched.
        If db.aqt_type = "3" Then Exit Sub
        If show_adm = False Then Exit Sub 'Admin not installed
        load_admcfg_file()

        'Initializations
        fnd_new = False : fnd_act = False : fnd_edit = False : fnd_alter = False : fnd_drop = False
        Dim menutools As ToolStripDropDownButton
        menutools = CType(tsexp.Items("tools"), ToolStripDropDownButton)
        ' Clicks on the tools dropdown are routed to tsexp_ItemClicked, and the item's Tag carries
        ' the action number.
        AddHandler menutools.DropDownItemClicked, AddressOf tsexp_ItemClicked
        menutools.DropDownItems.Clear()

        ACTS = New Collection
        ' Database-level actions are requested with the object type "DB".
        sysadmin.get_actions_for_obj(db, "DB", ACTS)

        For Each ACMN In ACTS
            caption = ACMN.title
            menugp = ACMN.menu_group
            Select Case menugp

                Case "new"
                    tsexp.Items("newtab").Visible = True
                    tsexp.Items("newtab").Tag = ACMN.actionno : fnd_new = True

                Case "action"
                    Dim menuitm As New ToolStripMenuItem
                    ' Each tools item is named from its action number, so items are unique per
                    ' action.
                    menuitm.Name = "tools" & ACMN.actionno
                    menuitm.Text = caption
                    menuitm.Visible = True
                    menuitm.Tag = ACMN.actionno
                    fnd_act = True :
                    menutools.DropDownItems.Add(menuitm)  'menu3.DropDownItems.Add(caption) throws up exception

                Case "prop"
                    tsexp.Items("prop").Tag = ACMN.actionno : fnd_edit = True
                Case "drop"
                    tsexp.Items("cancel").Tag = ACMN.actionno : fnd_drop = True :
                Case "alt" 'edit
                    tsexp.Items("alter").Tag = ACMN.actionno : fnd_alter = True :
            End Select
        Next ACMN
        ' Each tsexp button is shown only if an action of its group was found. When several
        ' actions share one of the single-button groups, the last one's number stays in the Tag.
        tsexp.Items("prop").Visible = fnd_edit : tsexp.Items("newtab").Visible = fnd_new : tsexp.Items("tools").Visible = fnd_act
        tsexp.Items("alter").Visible = fnd_alter : tsexp.Items("cancel").Visible = fnd_drop

        ' show_admin reads tsexp_has_items later, so the explorer toolbar stays hidden when the
        ' database has no actions.
        tsexp_has_items = fnd_edit Or fnd_new Or fnd_act Or fnd_alter Or fnd_drop
        tsexp.Visible = tsexp_has_items

        Exit Sub

get_out:
        err_msg_simple("setup_action_dbs: ", Err.Description)
    End Sub

    Private Sub show_checkboxes()
    End Sub

    Private Sub show_explorer()
    End Sub

    Private Sub show_admin(ByVal showit As Boolean)
        ' Without the admin feature, a request to show it is turned into a hide.
        If showit And show_adm = False Then showit = False
        tsadmin.Visible = showit
        menadmin.Checked = showit
        menh.Visible = showit
        mend.Visible = showit
        tsexp.Visible = showit And tsexp_has_items
        If showit Then
            ' The grid is moved down by the toolbar's height so the admin toolbar does not cover
            ' it.
            xgtab.Top = tsadmin.Height
        Else
            xgtab.Top = 0
        End If
        ' Resume Next only covers form_resize. Errors in the earlier lines still propagate to the
        ' caller.
        On Error Resume Next
        form_resize()
    End Sub

End Class
