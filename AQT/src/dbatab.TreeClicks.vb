' Handles clicks in the explorer window's three trees (database objects, favorites and saved-query
' folders) and in its admin menus, and disconnects an idle connection from a timer. A tree click
' fills the middle grid xgtab; middle_grid_display_type records what the grid holds: 0 for
' database objects, 1 for favorites, 2 for query files. Admin menu items then act on that content:
' they generate DDL, delete, rename, edit or move a file, or pass the action to adm_do_action. The
' handlers share form fields such as loading_grid, doing_click, selectednode, ObjTree and
' tname_id. The loading_grid and doing_click flags stop a second click from running while a grid
' is still loading.
Option Strict Off
Option Explicit On
Imports Xceed.Grid
Imports System.IO

Partial Friend Class dbatab
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Routes an admin menu or toolbar choice. Keys starting "ddl" generate DDL for action id
    ''' itemtag, and "cancel" on a file row deletes it. Other keys are handled by name or passed to
    ''' adm_do_action. rightgrid picks the right-hand data grid instead of the middle grid.
    ''' </summary>
    Private Sub admin_item_clicked(ByVal itemkey As String, ByVal itemtag As String, ByVal obtype As String, ByVal selected_item As Collection, Optional ByVal rightgrid As Boolean = False)
        Dim ik3 As Short
        Dim sysobjs As Boolean
        ' A click that has neither a key nor a tag carries no action, so it is ignored.
        If itemkey = "" And itemtag = "" Then Exit Sub
        'check if it is a ddl button click - menu name ddl + id
        If strLeft(itemkey, 3) = "ddl" Then
            ' Val returns 0 for a blank or non-numeric tag, so such a tag generates no DDL.
            ik3 = Val(itemtag)
            If ik3 > 0 Then
                If rightgrid = False Then
                    ' Treats the objects as system objects when the grid shows search results or
                    ' schema-qualified names.
                    sysobjs = objsearch_displayed Or middle_grid_has_schema_name
                    ' The middle grid passes its filter text, and passes True for the favorites
                    ' flag when it shows favorites (display type 1).
                    gen_ddl((Val(itemtag)), xgtab, txtfilter.Text, selected_item, middle_grid_display_type = 1, sysobjs, xgtab_objtype)
                Else
                    ' The right-hand grid has no filter and never shows favorites, so it passes
                    ' fixed values.
                    gen_ddl((Val(itemtag)), xgdata, "", selected_item, False, True, xgdata_objtype)
                End If
            End If
        ElseIf (obtype = "query" Or obtype = "grd" Or obtype = "xcf") And itemkey = "cancel" Then 'file delete 
            If Not CanChangeQuery(tname_id, "delete", True) Then Exit Sub
            If MsgBox("Do you want to delete file " & tname_id, MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' A results (.grd) file also has a layout file beside it, named from file_name of
                ' the path plus "_layout.txt", which is deleted too.
                DeleteFile(tname_id)
                statmsg.Text = "File " & tname_id & " deleted"
                If obtype = "grd" Then
                    Dim laf_file_nm As String
                    laf_file_nm = file_name(tname_id) & "_layout.txt"
                    DeleteFile(laf_file_nm)
                End If

                ' The entry is removed from favourites only if the file is really gone. Otherwise
                ' the user is told the delete failed.
                If fileexists(tname_id, True) = False Then
                    favourites_rename_delete_file(db.fav_fname, tname_id, "", "")
                Else
                    MsgBox("Could not delete file")
                End If
                ' Refreshes the grid so the deleted row disappears.
                menrefm_Click(menrefm, New System.EventArgs())
            End If
        Else
            Select Case itemkey
                Case "editfile" 'tools menu edit file option selected on 2nd level menu
                    If Not CanChangeQuery(tname_id, "edit", True) Then Exit Sub
                    edit_file(tname_id)
                Case "rename"
                    ' Files are renamed on disk here. A rename of a database object goes through
                    ' the normal admin action.
                    If obtype = "query" Or obtype = "grd" Or obtype = "xcf" Then
                        rename_file(tname_id)
                    Else
                        adm_do_action((Val(itemtag)), obtype, selected_item, True, rightgrid)
                    End If
                Case "refresh"
                    menrefm_Click(menrefm, New System.EventArgs())
                Case "print"
                    menprintm_Click(menprintm, New System.EventArgs())
                Case "move"
                    MoveCopyQuery(tname_id)
                Case Else
                    adm_do_action((Val(itemtag)), obtype, selected_item, True, rightgrid)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Opens the rename dialog, which exchanges the name through the shared field dbarename_file.
    ''' The field is preset to the base name, and the dialog leaves the chosen name in it. An
    ''' unchanged or empty name counts as cancel.
    ''' </summary>
    Private Sub rename_file(ByVal filename As String)
        'rename file dialog box - returns the new file name in dbarename_file
        If CanChangeQuery(filename, "rename", True) = False Then Exit Sub
        Dim v As String
        Dim file_fname_no_ext As String
        Dim fname_only As String
        fname_only = file_fname(filename)
        file_fname_no_ext = file_name(fname_only)
        dbarename_file = file_fname_no_ext
        dbarename.ShowDialog()
        If dbarename_file <> file_fname_no_ext And dbarename_file <> "" Then
            ' Keeps the file's directory and extension and replaces only the base name.
            v = file_dir(filename) & dbarename_file & "." & file_ext(filename)
            ' The error trap starts here, so only the rename and the steps after it report through
            ' the handler below.
            On Error GoTo rename_file_error
            Rename(filename, v)
            statmsg.Text = "File " & filename & " renamed to " & v
            ' Favourites receive the old path, the new path and the new base name, so saved
            ' entries keep pointing at the file.
            favourites_rename_delete_file(db.fav_fname, filename, v, dbarename_file)

            menrefm_Click(menrefm, New System.EventArgs())
        End If
        Exit Sub
rename_file_error:
        MsgBox("Error renaming file " & filename & " to " & v & vbCrLf & Err.Description)
    End Sub


	Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.Click
        ' Status text over 50 characters is shown in a message box so the whole message can be
        ' read.
        If Len(ToolStripStatusLabel1.Text) > 50 Then
            msg_box(ToolStripStatusLabel1.Text, dbamdi, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        End If
	End Sub
    Private Sub sv3_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        ' Records that the data grid has focus, for code that reads gridclicked.
        gridclicked = "xgdata"
    End Sub
	''' <summary>
	''' Disconnects after the idle period set in the options. A value of 0 turns the feature off.
	''' The timer skips its work when the connection is already closed or a query is running.
	''' </summary>
	Private Sub timdbs_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles timdbs.Tick
        Dim idleval As Integer
        Dim ret As Short
        Dim d As aqtdbinterface.aqtdb
        Dim s As String
        idleval = opt.discint(db)
        If idleval = 0 Then Exit Sub
        d = db.dbobj
        If db.have_disconnected Or db.doingquery Then Exit Sub
        ' Counts whole minutes from the last activity. For example, with idleval 30, activity at
        ' 10:00 and a tick at 10:30, the difference is 30, which is at least 30, so the connection
        ' is closed.
        If DateDiff(DateInterval.Minute, db.last_active, TimeOfDay) >= idleval Then
            If d.InTransaction Then
                ' An open transaction is committed and ended only when no rows have been updated
                ' in it, so pending changes are not committed automatically.
                If db.dbobj.NumRowsUpdated = 0 Then
                    db_commit(db, True, False)
                    db_trans(db, False, True)
                End If
            End If
            If dbug Then
                mod_trace("Auto-disconnect as idle period exceeded", db.Name, idleval.ToString, "", "", "", "", "", "")
            End If
            ret = d.Disconnect()
            ' The driver's Disconnect return codes 0 and 1 both count as success. Any other code
            ' shows the driver's error text.
            If ret <> 0 And ret <> 1 Then
                s = d.GetError()
                ToolStripStatusLabel1.Text = "Unable to disconnect from database. " & s
            Else
                ToolStripStatusLabel1.Text = "Disconnected from database (idle period exceeded). Use File > Reconnect to reconnect."
                ' Setting have_disconnected makes later ticks exit early until the user
                ' reconnects.
                db.have_disconnected = True
            End If
            ' Lets the status label repaint straight away.
            System.Windows.Forms.Application.DoEvents()
        End If
	End Sub

    Private Sub tooltab_ButtonClick(ByVal Button As System.Windows.Forms.ToolStripButton)
    End Sub

    Private Sub tooltab_ButtonMenuClick(ByVal ButtonMenu As System.Windows.Forms.ToolStripMenuItem)
    End Sub

    ''' <summary>
    ''' Sets up menus, buttons and read-only mode for the current object type.
    ''' </summary>
    Private Sub setup_window()
        On Error GoTo exit_error
        'sets up the menus and buttons used according to the object type in hand
        menu2_otype = ObjTree.type
        set_menu_buttons(ObjTree.type, False)
        set_readonlymode()
        ' Names get a schema prefix only when the object type is schema-based and the connection
        ' has a DBMS owner.
        showpref = (ObjTree.Schema = "Y")
        If db.dbms_owner = "" Then
            showpref = False
        End If
        ' Clears the selected list and detail entries, so the new object type starts with no stale
        ' selection.
        ObjListEntry = Nothing
        ObjDetailEntry = Nothing
        Exit Sub
exit_error:
        err_msg_simple("setup_window", Err.Description, "")
    End Sub

    Private Sub tooltv_ButtonClick(ByVal Button As System.Windows.Forms.ToolStripButton)
        Dim ik3 As Short
        Select Case Button.Tag
            Case "refresh"
                ' Clearing ObjTree makes the next node click treat its type as changed and rebuild
                ' the window.
                ObjTree = Nothing
                tv_refresh(True)
            Case "collap"
                ' Collapses only the top-level nodes. Their children keep their own expanded
                ' state.
                For ik3 = 0 To tv.Nodes.Count - 1
                    If tv.Nodes(ik3).IsExpanded = True Then tv.Nodes(ik3).Collapse()
                Next ik3
            Case Else
                ' Other button tags are numeric admin action ids.
                adm_do_action(Val(Button.Tag), "", Nothing, True, False)
        End Select
    End Sub

    Private Sub tooltv_ButtonMenuClick(ByVal ButtonMenu As System.Windows.Forms.ToolStripMenuItem)

    End Sub
	Private Sub tv_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs)
		Dim KeyCode As Short = eventArgs.KeyCode
		Dim Shift As Short = eventArgs.KeyData \ &H10000

	End Sub

	Private Sub tv_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
		Dim node As System.Windows.Forms.TreeNode = e.Node
		' Updates node highlighting using the previously selected node kept in prevnode_tv.
		Set_tv_node_colors(node, prevnode_tv)
		tvNodeClick(tv.SelectedNode, True)

    End Sub

    ''' <summary>
    ''' Handles a click on the object tree. On a change of object type it rebuilds the menus, the
    ''' object-list combo and the grid. A schema group node is loaded with its schemas, and any
    ''' other node fills the middle grid with objects.
    ''' </summary>
    Private Sub tvNodeClick(ByVal node As System.Windows.Forms.TreeNode, ByVal show_schema_msg As Boolean)
        Dim parentonly As Boolean
        Dim ikey2 As Short
        Dim cur_objkey As Short
        Dim gfilter As String
        Dim gridset_chg As Boolean
        Dim X As String
        Dim show_from_cache As Boolean
        Dim ik As Integer
        Dim uds As String
        Dim dsub As Boolean
        Dim tvn As TreeNode
        Dim itf As aqt_objtree
        Dim sbl As ListItemObj
        Dim aqtosl As AQTCfgObjListEntry
        Dim otfilter As aqt_objtree
        On Error GoTo tvn_click_err
        ' Ignores clicks while a grid is loading, so a load in progress is not re-entered.
        If loading_grid = True Then
            ToolStripStatusLabel1.Text = "Note: the system is busy - please wait"
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = ""
        gfilter = ""
        uds = ""
        ' Root nodes have no tag data to act on.
        If node.Parent Is Nothing = True Then Exit Sub
        ' doing_click stays True while the click is handled. It is cleared at exit_tvn and in the
        ' error handler.
        doing_click = True
        middle_grid_display_type = 0
        menfavd.Enabled = False
        butt_setenabled(ts, "favaddm", True)
        cmbtab.Visible = cmbtab.Items.Count > 1
        cmbtab_Visible = cmbtab.Items.Count > 1
        selectednode = node
        ' The tag describes the node. A parent-only node is a group such as a schema list, and
        ' selectedobjtype_node is the node that holds the object type.
        itf = node.Tag
        If itf Is Nothing = False Then
            parentonly = itf.is_parentitem
            ikey2 = itf.objkey
            creator = itf.creator
            creator_id = itf.creatorid
            gfilter = itf.nodefilter
            If parentonly = True Then
                selectedobjtype_node = node
            Else
                selectedobjtype_node = node.Parent
            End If
            ' A child node with key 0 takes the object key from its parent's tag.
            If ikey2 = 0 Then
                tvn = node.Parent
                ikey2 = CType(tvn.Tag, aqt_objtree).objkey
            End If
        End If
        If dbug Then mod_trace("tv_click", node.FullPath, creator, creator_id, ikey2, "", "", "", "")
        creator = RTrim(creator)

        If ObjTree Is Nothing = True Then
            cur_objkey = 0
        Else
            cur_objkey = ObjTree.key
        End If
        ' Rebuilds only when the object type differs from the current one, so a click on another
        ' node of the same type skips this block.
        If ikey2 <> cur_objkey Then
            ObjTree = db_group.FindObjTree(ikey2)
            ObjList = db_group.FindObjList(ObjTree.showmenu)
            setup_window()
            cmbtab_load()
            xgtab_reset(True)
            If itf Is Nothing = False Then
                txtfilters.Visible = ((ObjTree.Schema = "Y") And (db.dbms_owner <> ""))
            End If


            'set the filter text box with the filter value for the
            'current node.
 
            otfilter = selectedobjtype_node.Tag

            ' changing_filterS is set around this assignment so code that reacts to the schema
            ' filter box can tell the change came from code. An empty filter shows the hint text
            ' instead.
            If otfilter Is Nothing = False Then
                changing_filterS = True
                txtfilters.Text = otfilter.nodefilter
                If txtfilters.Text = "" Then txtfilters.Text = "Filter schemas"
                changing_filterS = False
            End If

            ' Reopens the list entry last used for this type. It falls back to the first combo
            ' item, or to Nothing when the combo is empty.
            aqtosl = ObjTree.LastObjListEntry
            If aqtosl Is Nothing Then
                If cmbtab.Items.Count > 0 Then
                    sbl = cmbtab.Items(0)
                    aqtosl = sbl.Data
                Else
                    aqtosl = Nothing
                End If
            End If
            ObjectTreeItemClicked(aqtosl, False)

            Me.Text = get_window_caption(db, ObjTree.query, "", "")
            lblobj.Text = Me.Text
        End If
        Tname = ""
        tname_id = ""
        tname_id2 = ""
        ' Disables the visible admin buttons after the first one until an object is selected in
        ' the grid.
        If tsadmin.Visible Then
            For ik = 1 To tsadmin.Items.Count - 1 'first one is always ddl
                If tsadmin.Items(ik).Visible = True Then
                    tsadmin.Items(ik).Enabled = False
                End If
            Next ik
        End If
        fullname = ""
        ' Nodes without tag data stop after the reset above.
        If itf Is Nothing Then GoTo exit_tvn

        ' Schema group node: a group that already has schema children is just expanded, otherwise
        ' its schemas are fetched into it.
        If parentonly = True And ObjTree.Schema = "Y" And db.dbms_owner <> "" Then
            'if sub-menu has got something in it then just expand it
            If node.Nodes.Count > 0 Then
                doing_click = False
                ToolStripStatusLabel1.Text = ""
                node.Expand()
                Exit Sub
            End If
            setting_up = "Y"

            show_from_cache = False
            X = txtfilters.Text
            ' The option decides whether the schema list may come from the disk cache.
            dsub = opt.use_disk_cache_schemas(db)
            Me.Text = get_system_info_xg(xgtab, 1, ObjTree.query, db, uds, "", "", "", showpref, ToolStripStatusLabel1, Nothing, Nothing, "", "", ObjTree.type, node, X, abortbutton, Nothing, False, "T", dsub, gridset_chg, show_from_cache, "", True)
            ToolStripStatusLabel1.Text = uds
            ' show_from_cache and gridset_chg are set by get_system_info_xg. Cached data gets a
            ' green status with the refresh shortcut.
            If show_from_cache = True Then
                ToolStripStatusLabel1.Text = format_word("schema", node.Nodes.Count, False) & " displayed"
                If gridset_chg = True Then
                    ToolStripStatusLabel1.Text = ToolStripStatusLabel1.Text & " from cache. Hit " & ShortCutName(menreftv) & " to refresh"
                    ToolStripStatusLabel1.BackColor = Color.LightGreen
                End If
            End If
            'handle the case where there are no schemas and
            'db.useodbc is true, no need to check for schemas.
            If node.Nodes.Count = 0 And ObjTree.query = 1 And db.useodbc Then
                ' Under ODBC with no schemas found for this query, schema use is switched off. The
                ' code then falls through and fills the grid directly.
                db.dbms_owner = ""
            Else
                ' When there is exactly one schema it is selected. That raises AfterSelect and
                ' runs this method again for the child, so doing_click is cleared first.
                node.ExpandAll()
                If node.GetNodeCount(False) = 1 Then
                    doing_click = False
                    tv.SelectedNode = node.FirstNode
                End If

                GoTo exit_tvn
            End If
        End If
        ' do_not_do_filter is set while the filter text is changed, and set_filter is then called
        ' once on purpose.
        do_not_do_filter = True
        txtfilter.Text = gfilter
        set_filter()
        do_not_do_filter = False
        ' donotgetdata lets other code suppress the grid fill.
        If donotgetdata = False Then flextab_populate(False, node, 0)

        form_resize()
        If Len(errmsg) > 0 Then
            ToolStripStatusLabel1.Text = errmsg
        End If
exit_tvn:
        doing_click = False
        Exit Sub
tvn_click_err:
        err_msg_simple("tv_click", Err.Description, "")
        doing_click = False
    End Sub

    Private Sub tvfav_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvfav.AfterSelect
        Dim node As System.Windows.Forms.TreeNode = e.Node
        Set_tv_node_colors(node, prevnode_tvfav)
        tvFavNodeClick(tvfav.SelectedNode, False)
    End Sub

    ''' <summary>
    ''' Handles a click on the favorites tree. A favorite that points at a schema shows its objects
    ''' like an object-tree click. Any other node lists the favorites stored in that folder.
    ''' </summary>
    Private Sub tvFavNodeClick(ByVal node As System.Windows.Forms.TreeNode, Optional ByVal do_refresh As Boolean = False)
        Dim qno As Short
        Dim fobj As favobj
        Dim otlb As aqt_objtree
        Dim olb As AQTCfgObjList
        Dim olbi As AQTCfgObjListEntry
        selectednode = node
        xgtab_reset(False)
        loading_grid = True
        Dim lbltext As String = "Favorites"

        ' The node named "db" is the root. Other names lose their first three characters, so
        ' "abcSales" shows as "Sales".
        If node.Name <> "db" Then lbltext += " in folder " & Mid(node.Name, 4)
        lblobj.Text = lbltext
        otlb = node.Tag
        If otlb Is Nothing = False Then
            ' The favorite itself is held in the tag of the node's aqt_objtree.
            fobj = otlb.tag
        Else
            fobj = Nothing
        End If
        If fobj Is Nothing = False Then
            If fobj.IsSchemaEntry Then
                do_not_do_filter = True
                txtfilter.Text = ""
                set_filter()
                do_not_do_filter = False

                ' Menus are rebuilt only when the grid's display type changes.
                If middle_grid_display_type <> 0 Then force_menus_to_be_rebuilt()
                middle_grid_display_type = 0
                qno = fobj.queryno
                creator = fobj.schema
                creator_id = fobj.schema_id
                menu2_otype = fobj.objtype
                showpref = fobj.showpref
                ' Finds the first list entry with the favorite's query number, and the GoTo leaves
                ' both loops. If there is no match, ObjListEntry keeps its earlier value.
                For Each olb In db_group.ObjList
                    For Each olbi In olb.ObjListEntry
                        If olbi.query = qno Then
                            ObjListEntry = olbi
                            GoTo Exit_Loop1
                        End If
                    Next olbi
                Next olb
Exit_Loop1:
                flextab_populate(do_refresh, node, qno)

                form_resize()
                If Len(errmsg) > 0 Then
                    ToolStripStatusLabel1.Text = errmsg
                End If

                Exit Sub
            End If
        End If


        'is a file select
        If middle_grid_display_type <> 1 Then force_menus_to_be_rebuilt()
        ' Display type 1 marks the grid as favorites, which the DDL and menu code reads.
        middle_grid_display_type = 1

        favorites_setup_xg(xgtab, opt.stylesheet_name_dbexplorerM(db))
        ' "%" lists every favorite in the folder.
        favourites_show_objects_in_node_xg(db, node.Name, xgtab, "%", switchdb)
        SetFontSize(xgtab)
        loading_grid = False
        lbltabs.Text = format_word("favorite", xgtab.DataRows.Count, False) & " displayed"
        lbltabs.BackColor = System.Drawing.SystemColors.Control
        middle_grid_display_type = 1
        menfavd.Enabled = True
        menfavmult.Enabled = False
        butt_setenabled(ts, "favaddm", False)
        cmbtab.Visible = False
        cmbtab_Visible = False
        

    End Sub

    ''' <summary>
    ''' Fills a grid with query (.sql), results (.grd) and chart (.xcf) files from one directory.
    ''' ItemsToShow chooses the file pattern: 1 for .sql, 2 for .grd, 3 for .xcf, and any other
    ''' value for all files.
    ''' </summary>
    Private Sub queries_show_queries_in_dir(ByRef xg As Xceed.Grid.GridControl, ByRef dirname As String, ByVal ItemsToShow As Short)
        'shows all saved query and result/grd/chart files
        'found in the given directory
        'itemstoShow - 1=files 2=results 3=charts 4=all
        On Error GoTo queries_show_queries_in_dir_err
        Dim exist_imagekey As String
        Dim type As String
        Dim fname As String
        Dim rowok As Boolean
        Dim rowadd As Xceed.Grid.DataRow
        Dim sr As DirectoryInfo
        Dim srf As FileInfo
        Dim Extension As String
        Dim load_val As String
        Dim imageFile As Bitmap

        exist_imagekey = ""
        ' loading_grid blocks tree clicks, and the grid is hidden while it is filled.
        loading_grid = True
        xg.DataRows.Clear()
        xg.Visible = False
        imageFile = Nothing
        ToolStripStatusLabel1.Text = "Retrieving queries ... please wait"
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        sr = New DirectoryInfo(dirname)
        Select Case ItemsToShow
            Case 1
                load_val = "*.sql"
            Case 2
                load_val = "*.grd"
            Case 3
                load_val = "*.xcf"
            Case Else
                load_val = "*.*"
        End Select
        For Each srf In sr.GetFiles(load_val)
            Extension = srf.Extension.ToLower
            If Extension.StartsWith(".") Then Extension = Mid(Extension, 2)
            ' Other extensions are skipped when the pattern is *.*.
            If Extension = "sql" Or Extension = "grd" Or Extension = "xcf" Then
                type = Extension
                If Extension = "grd" Then
                    fname = "Results"
                    rowok = (ItemsToShow = 2)
                ElseIf Extension = "xcf" Then
                    fname = "Chart"
                    rowok = (ItemsToShow = 3)
                Else
                    type = "query"
                    fname = "SQL"
                    rowok = (ItemsToShow = 1)
                End If
                ' rowok is then set True, so each .sql, .grd or .xcf file that matches the pattern
                ' gets a row.
                rowok = True
                If ItemsToShow = 0 Or rowok = True Then
                    rowadd = xg.DataRows.AddNew()

                    ' Columns: base name, kind, last write time, size in bytes, full path. The row
                    ' tag holds the type that admin_item_clicked receives as obtype.
                    rowadd.Cells(0).Value = file_name(srf.Name)
                    rowadd.Cells(1).Value = fname
                    rowadd.Cells(2).Value = srf.LastWriteTime.ToString("yyyy-MM-dd HH:mm")
                    rowadd.Cells(3).Value = CInt(srf.Length)

                    rowadd.Cells(4).Value = srf.FullName
                    rowadd.Tag = type
                    ' imageFile is cleared whenever the file type changes from the previous row.
                    If type <> exist_imagekey Or exist_imagekey = "" Then
                        exist_imagekey = type
                        imageFile = Nothing
                    End If
                    grid_set_image(rowadd.Cells(0), grid_get_cell_icon_xg(db.db_group, type), imageFile)
                    rowadd.EndEdit()
                    rowadd = Nothing
                End If
            End If
        Next srf
        ' The "all files" choice sorts by the modified-time column.
        If ItemsToShow = 4 Then
            xg.SortedColumns.Clear()
            xg.SortedColumns.Add(xg.Columns(2), False)
        End If
        GridSetColWidth(xg, opt.maxwidthSys(db), False, -1, False)
        loading_grid = False
        xg.CurrentRow = Nothing
        Dim sort_def As Boolean = False
        ' If no column is sorted, the grid sorts by name ascending.
        For Each dc As Xceed.Grid.Column In xg.Columns
            If dc.SortDirection <> Xceed.Grid.SortDirection.None Then sort_def = True
        Next
        If sort_def = False Then
            xg.Columns(0).SortDirection = Xceed.Grid.SortDirection.Ascending
        End If
        xg.Visible = True
        ToolStripStatusLabel1.Text = ""
        Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Sub
' Restores the grid, the loading flag and the cursor before reporting the error.
queries_show_queries_in_dir_err:
        loading_grid = False
        xg.Visible = True
        Cursor.Current = System.Windows.Forms.Cursors.Default
        err_msg_simple("queries_show_queries_in_dir", Err.Description, "")
    End Sub

    Private Sub tvquery_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvquery.AfterSelect
        Dim node As System.Windows.Forms.TreeNode = e.Node
        Set_tv_node_colors(node, prevnode_tvquery)
        tvQueryNodeClick(tvquery.SelectedNode)
    End Sub

    ''' <summary>
    ''' Shows the files in the clicked query folder as middle-grid display type 2, using the combo's
    ''' index as the file choice.
    ''' </summary>
    Private Sub tvQueryNodeClick(ByVal node As System.Windows.Forms.TreeNode)
        Dim lbltext As String
        Try
            If node Is Nothing Then Exit Sub
            xgtab_reset(False)
            selectednode = node
            ' Node names are full paths. Cutting the root's length plus the separator leaves the
            ' subfolder, so root "C:\q" and node "C:\q\reports" give "reports".
            Dim tvql As Short = tvquery.Nodes(0).Name.Length
            lbltext = "Queries"
            Dim newdir As String = Mid(node.Name, tvql + 2)
            If newdir <> "" Then lbltext &= " in folder " & newdir

            lblobj.Text = lbltext
            middle_grid_display_type = 2
            ' The combo's SelectedIndex is passed directly as ItemsToShow.
            queries_show_queries_in_dir(xgtab, node.Name, cmbtab.SelectedIndex)
            xgtab.CurrentRow = Nothing
            lbltabs.Text = format_word("query", xgtab.DataRows.Count, False) & " in directory " & node.Name
            lbltabs.BackColor = System.Drawing.SystemColors.Control
            menfavd.Enabled = True
            menfavmult.Enabled = False
            butt_setenabled(ts, "favaddm", False)
            SetFontSize(xgtab)
        Catch ex As Exception
            err_msg_simple("tvQueryNodeClick", ex.Message, "")
        End Try
    End Sub


    Private Sub ResetSelection_xgtab(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Clears the middle grid's selection, if a selection helper exists.
        If xgtab_gridsel IsNot Nothing Then
            xgtab_gridsel.ResetSelection()
        End If
    End Sub

    Private Sub ResetSelection_xgdata(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clears the data grid's selection, if a selection helper exists.
        If xgdata_gridsel IsNot Nothing Then
            xgdata_gridsel.ResetSelection()
        End If
    End Sub

End Class
