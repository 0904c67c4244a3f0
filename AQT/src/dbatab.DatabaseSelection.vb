' Runs the left-hand navigator of a database window. It switches among the schema explorer tree,
' the favourites tree, the saved-queries tree and object search, and keeps the shared xgtab grid,
' toolbar buttons and menu checks matched to the chosen view. show_explorer_fav is the central
' switch. It reads the *_displayed flags and records the active view in xgtab_display (0 explorer,
' 1 favourites, 2 queries, 3 search), so the grid is rebuilt only when the view changes. It then
' calls tv_refresh, show_fav_tree or show_query_tree to fill the trees. load_database_info fills
' cmbdbs, and cmbdbs_SelectedIndexChanged sends the statement that switches the current database,
' clears the cached schema and table lists, and refreshes.
Partial Friend Class dbatab
  Inherits System.Windows.Forms.Form

  Private Sub show_explorer_fav(Optional ByVal fetch_data As Boolean = True)
    'Display explorer or favourites, depending on what is selected

    On Error GoTo err_handler

    build_tsexp()
    build_tstv()

    force_menus_to_be_rebuilt()

    tv.Visible = explorer_displayed

    tvfav.Visible = fav_displayed

    ' The left pane of sc1 stays open while any of the four views is on, and the database
    ' drop-down appears only when db.dbsysowner is non-empty.
    If explorer_displayed Or fav_displayed Or query_displayed Or objsearch_displayed Then
      cmbdbs.Visible = Len(db.dbsysowner) > 0
      sc1.Panel1Collapsed = False
      pnltv2.Visible = True
    Else
      cmbdbs.Visible = False
      sc1.Panel1Collapsed = True
      pnltv2.Visible = False
    End If

    If explorer_displayed Then
    Else
    End If

    butt_setchecked(ts, "explorer", explorer_displayed)
    butt_setchecked(ts, "fav", fav_displayed)
    butt_setchecked(ts, "squery", query_displayed)
    butt_setchecked(ts, "objsearch", objsearch_displayed)

    mendbex.Checked = explorer_displayed
    menfav.Checked = fav_displayed
    menobjsearch.Checked = objsearch_displayed

    If explorer_displayed Then
      lbltv.Text = "Database"

      ' Any non-zero xgtab_display counts as true here, including the -1 set at initialisation. So
      ' the grid is reset and reloaded only when it last held another view; if the explorer was
      ' already showing (0), this block is skipped.
      If xgtab_display Then

        xgtab_reset(True)
        If tv.Nodes.Count = 0 Then
          tv_refresh(True)
        Else
          ' A root with fewer than two children is treated as not yet loaded and is refreshed,
          ' honouring fetch_data. Otherwise the current selection is replayed through tvNodeClick
          ' with ObjTree cleared, so the grid is refilled from the tree.
          If tv.Nodes(0).Nodes.Count < 2 Then
            tv_refresh(fetch_data)
          Else
            If Not tv.SelectedNode Is Nothing Then
              ObjTree = Nothing
              tvNodeClick(tv.SelectedNode, False)
            Else
              If tv.Nodes(0).Nodes.Count > 1 Then
                tv.SelectedNode = tv.Nodes(0).Nodes(0)
              End If
            End If
          End If
        End If
      End If

      xgtab_display = 0
      pnltv2.Visible = True
      ' The filters box is shown only when the current object tree is at schema level ("Y") and
      ' the database has a dbms_owner.
      If Not ObjTree Is Nothing And Not db Is Nothing Then
        txtfilters.Visible = ObjTree.Schema = "Y" And db.dbms_owner <> ""
      End If
    Else
      tvfav.Visible = False
    End If

    If fav_displayed Then
      lbltv.Text = "Favorites"

      ' The grid is reformatted for favourites only when coming from another view. The tree is
      ' rebuilt when it is empty or fav_rebuild is set; otherwise the selected node is replayed,
      ' or the first node is selected.
      If xgtab_display <> 1 Then

        xgtab_reset(True)
        favorites_setup_xg(xgtab, opt.stylesheet_name_dbexplorerM(db))
        xgtab.BorderStyle = System.Windows.Forms.BorderStyle.None
        If tvfav.Nodes.Count = 0 Or fav_rebuild Then
          show_fav_tree()
        Else
          ObjTree = Nothing
          If Not tvfav.SelectedNode Is Nothing Then
            tvFavNodeClick(tvfav.SelectedNode, False)
          Else
            If tvfav.Nodes.Count > 0 Then
              tvfav.SelectedNode = tvfav.Nodes(0)
            End If
          End If
        End If
      End If

      ' Each time favourites are shown, the search text and filter are cleared and the fav_rebuild
      ' request is consumed.
      xgtab_display = 1
      search_string = ""
      txtfilter.Text = ""
      set_filter()
      fav_rebuild = False
      tvfav.Visible = True
      txtfilters.Visible = False
    Else
      tvfav.Visible = False
    End If
    If query_displayed Then
      lbltv.Text = "Queries"

      ' cmbtab is refilled with plain strings in this view, and cmbtab_SelectedIndexChanged relies
      ' on that to tell a query-view choice from an object-list entry. A query tree with fewer
      ' than two nodes is treated as empty and rebuilt.
      If xgtab_display <> 2 Then

        xgtab_reset(True)
        queries_setup_xg(xgtab)
        cmbtab.Items.Clear()
        cmbtab.Items.Add("Queries,Results,Charts")
        cmbtab.Items.Add("Queries only")
        cmbtab.Items.Add("Results only")
        cmbtab.Items.Add("Charts only")
        cmbtab.Items.Add("Newest first")
        cmbtab.SelectedIndex = 0
        cmbtab.Visible = True
        If tvquery.Nodes.Count < 2 Then
          show_query_tree()
        Else
          ObjTree = Nothing
          If Not tvquery.SelectedNode Is Nothing Then
            tvQueryNodeClick(tvquery.SelectedNode)
          Else
            tvQueryNodeClick(tvquery.Nodes(0))
          End If
        End If
      End If

      xgtab_display = 2
      search_string = ""
      txtfilter.Text = ""
      set_filter()
      tvquery.Visible = True
      txtfilters.Visible = False
    Else
      tvquery.Visible = False
    End If
    If explorer_displayed = False Then
      'Do not show charts for favourites and queries
      tsobj.Items.Item("chart").Visible = False
    End If
    pnlsearch.Visible = objsearch_displayed
    ' The search grid is reset on every call, but the object-type checklist is built only once,
    ' while chkobjs is still empty.
    If objsearch_displayed Then
      lbltv.Text = "Find Objects"
      xgtab_reset(True)
      If chkobjs.Items.Count = 0 Then setup_objsearch()
      xgtab_display = 3
      txtfilters.Visible = False
    End If
    cmbtab.Enabled = Not objsearch_displayed

    Dim cell As Xceed.Grid.Cell
    For Each cell In xgtab_colmgr.Cells
      AddHandler CType(cell, Xceed.Grid.VisualGridElement).MouseDown, AddressOf Me.xgtab_colmgr_MouseDown
    Next

    ' When the view changes, the second panels of sctab and scdata are collapsed, so panes opened
    ' for the previous view start closed.
    If xgtab_display <> old_xgtab_display Then
      old_xgtab_display = xgtab_display
      sctab.Panel2Collapsed = True
      scdata.Panel2Collapsed = True
    End If

    form_resize()

    Exit Sub
err_handler:
    ' On error the form is not resized, and the message is reported under the label "show_exp".
    err_msg_simple("show_exp", Err.Description, "")
  End Sub
  ''' <summary>
  ''' Clears rows and columns before restyling, so calling it again does not stack columns. The
  ''' codes in the type and flag strings match the five field names by position; for example, Size
  ''' gets "i".
  ''' </summary>
  Private Sub queries_setup_xg(ByRef xg As Xceed.Grid.GridControl)

    Dim flds As String
    Dim width_str As String

    Try

      xg.DataRows.Clear()
      xg.Columns.Clear()

      grid_setup_xg(xg, True, True, opt.stylesheet_name_dbexplorerM(db))
      grid_lines_xg(xg, False)

      flds = "Name,Type,Changed,Size,Fullname"
      width_str = ""
      grid_setcols_xg(xg, flds, width_str, False, "s,s,s,i,s", "t,t,t,t,f", "", True, "", False, "")

      With xg
        .Trimming = System.Drawing.StringTrimming.Character
        .BorderStyle = System.Windows.Forms.BorderStyle.None
      End With

    Catch ex As Exception
      err_msg_simple("dbatnew > queries_setup_xg: ", ex.Message, "")
    End Try

  End Sub

  ''' <summary>
  ''' Rebuilds the explorer tree and resets history. When fetch_data is False, the first branch is
  ''' still expanded but nothing is selected. An empty root is left with no selection.
  ''' </summary>
  Private Sub tv_refresh(Optional ByVal fetch_data As Boolean = True)

    'Requery the table
    Dim n As TreeNode

    Try

      ToolStripStatusLabel1.Text = "Loading Schema information - please wait"

      xgtab_objtype = ""
      build_tv()
      history_init()
      tv.SelectedNode = Nothing

      If tv.Nodes(0).Nodes.Count > 0 Then
        n = tv.Nodes(0).Nodes(0)
        If fetch_data Then tv.SelectedNode = n
        n.ExpandAll()
      End If

    Catch ex As Exception

      err_msg_simple("dbatnew > tv_refresh: ", ex.Message, "")
    End Try

  End Sub
  ''' <summary>
  ''' Acts only on ListItemObj items, whose Data is treated as an AQTCfgObjDetailEntry. While
  ''' loaddatagrid is set the entry is not reloaded, but the chart button is still updated.
  ''' </summary>
  Private Sub cmbdata_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbdata.SelectedIndexChanged
    Dim objd As ListItemObj
    Dim obj_entry As AQTCfgObjDetailEntry
    Dim dchart As Boolean
    On Error GoTo err_handler

    If cmbdata.Items.Count = 0 Then Exit Sub
    If Not cmbdata.SelectedItem Is Nothing Then
      If TypeOf cmbdata.SelectedItem Is ListItemObj Then
        objd = cmbdata.SelectedItem
        obj_entry = objd.Data
        If Not loaddatagrid Then
          ObjectListItemClicked(obj_entry, False)
        End If
        ' The chart button shows only for entries with a chart name. If a system chart panel is
        ' open and the new entry has none, that panel is collapsed and the button is unchecked.
        dchart = obj_entry.chartname <> ""
        tsdet.Items.Item("chart").Visible = dchart
        If xcchart_showing_system_chart Then
          If Not dchart Then
            scdata.Panel2Collapsed = True
            butt_setchecked(tsdet, "chart", False)
          End If
        End If
      End If
    End If
    Exit Sub
err_handler:
    err_msg_simple("cmbdata_SelectedIndexChanged", Err.Description, "")
  End Sub

  Private Sub cmbdbs_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbdbs.SelectedIndexChanged
    Dim res As String
    Dim resnum As Integer
    Dim selected_dbs As Short
    Dim dbsname As String

    On Error GoTo err_handler
    ' Placeholder entries such as "(default database)" are ignored, as are changes made while the
    ' form is loading, including the selection set by load_database_info.
    If Strings.Left(cmbdbs.Text, 1) = "(" Or blnDbatab_load Then Exit Sub
    switchdb = cmbdbs.Text
    db.logon_database = switchdb

    If dbug Then mod_trace("Switching to a new dbs", switchdb, "", "", "", "", "", "", "")

    ' The switch statement depends on the dialect. "I" uses DATABASE; "H" and "N" use SET CATALOG,
    ' and all three judge failure by the global errmsg. Every other type uses USE. For "I",
    ' db.switchdbs is assigned before the error check; for "H" and "N" it is assigned after it.
    If db.aqt_type = "I" Then

      res = SQLExecD(db, "database " & format_col_name(db, switchdb, False, False), False, "", True, True, Nothing, 0, Nothing)

      db.switchdbs = switchdb
      If Len(errmsg) > 0 Then
        ToolStripStatusLabel1.Text = res
        Exit Sub
      End If
    ElseIf db.aqt_type = "H" Then
      'set catalog

      res = SQLExecD(db, "set catalog " & format_col_name(db, switchdb, False, False), False, "", True, True, Nothing, 0, Nothing)

      If Len(errmsg) > 0 Then
        ToolStripStatusLabel1.Text = res
        Exit Sub
      End If
      db.switchdbs = switchdb
    ElseIf db.aqt_type = "N" Then 'nonstop 
      '2/26/2009 added

      res = SQLExecD(db, "set catalog " & format_col_name(db, switchdb, False, False), False, "", True, True, Nothing, 0, Nothing)

      If Len(errmsg) > 0 Then
        ToolStripStatusLabel1.Text = res
        Exit Sub
      End If
      db.switchdbs = switchdb
    Else

      res = SQLExecD(db, "use " & format_col_name(db, switchdb, False, False), False, "", True, True, Nothing, resnum, Nothing)

      ' The USE result counts as a failure only when text comes back with a code other than 0 or
      ' 1. For example, res "x" with resnum 2 stops here, while resnum 1 continues.
      If Len(res) > 0 And resnum <> 0 And resnum <> 1 Then
        ToolStripStatusLabel1.Text = res
        Exit Sub
      End If
    End If

    set_dbname(db)
    sbutt.Text = db.Name

    ' The cached schema and table lists belong to the old database and are cleared, so they reload
    ' for the new one.
    db.schemalist.Clear()
    db.tablist.Clear()

    ' Unless the title template contains "<dbname", the display name gets the database as a
    ' suffix. For example, basename "Prod" and switchdb "sales" give "Prod (sales)".
    If Not opt.DBTitle(db).Contains("<dbname") Then
      db.Name = db.basename & " (" & switchdb & ")"
    End If

    If opt.use_disk_cache_schemas(db) Or opt.use_disk_cache_objects(db) Then
      Call db.NewCache()
    End If

    ObjTree = Nothing
    ' The refresh is skipped when the tree is already refreshing, to avoid reloading it twice.
    If Not tv_refreshing Then
      do_refresh()
    End If

    selected_dbs = CShort(cmbdbs.SelectedIndex)
    'Performance problem: vb issues a change event when a selection is
    'made before the tab is fully set up.
    setting_up = "Y"

    ' Index 0 is checked because load_database_info inserts the placeholder first whenever no
    ' database was named.
    If Strings.Left(VB6GetItemString(cmbdbs, 0), 1) = "(" Then
      'remove "default database" from drop down list
      cmbdbs.Items.RemoveAt(0)
    End If

    reset_dbslist()
    history_init()

    getODBC_Coltypes(db)

    ' The option profile is looked up again for the new database, and options are reapplied only
    ' when the profile name has changed.
    dbsname = GetProfileName(db)
    db.OptProfile = GetProfileForDbs(db)
    If dbsname <> GetProfileName(db) Then
      set_database_options()
    End If

    ' Favourites are loaded for switchdb, so an open favourites tree is rebuilt for the new
    ' database.
    If fav_displayed Then
      show_fav_tree()
    End If

    setting_up = "N"
    Exit Sub
err_handler:
    err_msg_simple("dbs_change", Err.Description, "")
    ToolStripStatusLabel1.Text = errmsg

  End Sub

  ''' <summary>
  ''' Object-list entries go to ObjectTreeItemClicked. String items exist only in the queries view,
  ''' where the current query node is clicked again so the list follows the new choice.
  ''' </summary>
  Private Sub cmbtab_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    Dim objd As ListItemObj
    Dim n As TreeNode

    On Error GoTo err_handler
    If cmbtab.Items.Count = 0 Then Exit Sub
    If loaddatagrid Then Exit Sub '2/23/2011
    If Not cmbtab.SelectedItem Is Nothing Then
      If TypeOf cmbtab.SelectedItem Is ListItemObj Then
        objd = cmbtab.SelectedItem
        If TypeOf objd.Data Is AQTCfgObjListEntry Then
          ObjectTreeItemClicked(objd.Data, True)
        End If
      ElseIf TypeOf cmbtab.SelectedItem Is String Then  'queries
        ObjListEntry = Nothing
        n = tvquery.SelectedNode
        tvQueryNodeClick(n)
      End If
    End If
    Exit Sub
err_handler:
    err_msg_simple("cmbtab_SelectedIndexChanged", Err.Description, "")
  End Sub

  Private Sub dbatab_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Activated
    'set mdi pointers back to this form
    Try

      ' The form is registered with dbamdi only once sbutt exists, but the caption is updated on
      ' every activation.
      If sbutt Is Nothing Then
      Else
        dbamdi.setactive(Me)
      End If

      dbamdi.set_caption(db)

      gotfocus_Renamed = True

      Exit Sub

    Catch ex As Exception
      err_msg_simple("dbatnew > dbatab_Activated: ", ex.Message, "")
    End Try
  End Sub

  ''' <summary>
  ''' Saves the selected node's name before rebuilding, then reselects by name among top-level nodes
  ''' only. If the name is not found, the loop leaves my_node on the last top-level node, and that
  ''' node is selected. If the tree is empty, the Nodes(0) access raises an error and the handler
  ''' reports it.
  ''' </summary>
  Private Sub show_fav_tree()

    Dim current_node_name As String
    Dim my_node As TreeNode

    On Error GoTo err_handler

    current_node_name = ""
    prevnode_tvfav = Nothing
    If Not tvfav.SelectedNode Is Nothing Then
      current_node_name = tvfav.SelectedNode.Name
    End If

    favourites_show_tree(db, tvfav, switchdb, True, "%")
    my_node = Nothing
    If current_node_name <> "" Then
      For Each my_node In tvfav.Nodes
        If my_node.Name = current_node_name Then
          tvfav.SelectedNode = my_node
          Exit For
        End If
      Next
    End If
    If my_node Is Nothing Then
      my_node = tvfav.Nodes(0)
    End If
    tvfav.SelectedNode = my_node
    tvfav.ExpandAll()
    Exit Sub
err_handler:
    err_msg_simple("show_fav_tree", Err.Description, "")
  End Sub
  Private Sub query_show_tree(ByRef tv As System.Windows.Forms.TreeView)

    On Error GoTo err_handler

    ' A wait cursor and a status message cover the directory scan; both are cleared only when
    ' ShowQueryTree returns normally.
    ToolStripStatusLabel1.Text = "Retrieving directories ... please wait"
    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
    ShowQueryTree(tv, True)


    ToolStripStatusLabel1.Text = ""
    System.Windows.Forms.Cursor.Current = Cursors.Default
    Exit Sub
err_handler:
    err_msg_simple("show_tree", Err.Description, "")
  End Sub
  Private Sub show_query_tree()

    Dim current_node_name As String
    Dim n As TreeNode

    On Error GoTo err_handler

    current_node_name = ""
    prevnode_tvquery = Nothing
    If Not tvquery.SelectedNode Is Nothing Then
      current_node_name = tvquery.SelectedNode.Name
    End If

    ' The rebuilt tree's root is clicked at once, so the grid has content even if the saved node
    ' cannot be found.
    query_show_tree(tvquery)
    tvQueryNodeClick(tvquery.Nodes(0))

    ' make sure there is always one selected node
    On Error Resume Next
    tvquery.SelectedNode = tvquery.Nodes(0)

    If current_node_name <> "" Then
      ' Unlike the favourites tree, this search covers nodes at every depth through get_all_nodes.
      For Each n In get_all_nodes(tvquery)
        If n.Name = current_node_name Then
          tvquery.SelectedNode = n
          Exit For
        End If
      Next
    End If

    tvQueryNodeClick(tvquery.SelectedNode)
    Exit Sub
err_handler:
    err_msg_simple("show_query_tree", Err.Description, "")
  End Sub

  ''' <summary>
  ''' Fills cmbdbs with the server's databases and selects one. dbname is ByRef: an empty value
  ''' means the logon database, and the caller gets back the name actually chosen. server_can_change
  ''' records whether the caller passed a name.
  ''' </summary>
  Private Sub load_database_info(ByRef db As AQTDatabase, ByRef dbname As String)
    'get databases for db change

    Dim sql As String
    Dim server_can_change As Boolean
    Dim found As Short
    Dim i As Short

    On Error GoTo err_handler

    If dbug Then mod_trace("load_database_info", "", "", "", "", "", "", "", "")
    sql = ""
    server_can_change = Len(dbname) > 0
    If Not server_can_change Then dbname = db.logon_database
    Select Case db.aqt_type
      Case "E", "M"
        sql = "SELECT distinct name from master.dbo.sysdatabases order by 1"

      Case "I"
        sql = "Select name from sysmaster:informix.sysdatabases order by 1"

      Case "Y"
        sql = "show databases"
    End Select

    ' An administrator-supplied query overrides the built-in one. For "H" it is first passed
    ' through amend_sqlmx_system_query.
    If db_group.dblist_query.Length > 0 Then
      'This is stored in the aqtcfgprof and controlled by the aqt admin
      'It will override the above
      sql = db_group.dblist_query
      If db.aqt_type = "H" Then sql = amend_sqlmx_system_query(db, sql)
    End If

    cmbdbs.Items.Clear()
    ' The placeholder is inserted before the query results, so it always sits at index 0.
    If dbname = "" Then
      'server set to default
      If db.aqt_type = "H" Then '2/26/2009 changed back
        cmbdbs.Items.Add("(default catalog)")
      Else
        cmbdbs.Items.Add("(default database)")
      End If
    End If
    get_data_cmb(db, DLIM, Nothing, sql, Nothing, Nothing, False, cmbdbs, False)

    found = 0
    If dbname <> "" Then
      ' found keeps the last matching index. For example, with items "a","b","c", dbname "b" gives
      ' 1. A match at index 0 looks the same as no match, but that only resets dbname to the same
      ' value.
      For i = 0 To cmbdbs.Items.Count - 1
        If dbname = VB6GetItemString(cmbdbs, i) Then
          found = i
        End If
      Next
    End If
    ' Selecting index 0 picks the placeholder, which cmbdbs_SelectedIndexChanged ignores because
    ' it starts with "(".
    If dbname = "" Then
      'server set to default
      '2/26/2009 changes
      cmbdbs.SelectedIndex = 0
    Else
      If cmbdbs.Items.Count > 0 Then
        ' If the name is not found, the first database is used. When the caller named one,
        ' blnDbatab_load is cleared so the switch handler acts on the SelectedIndex change that
        ' follows.
        If found = 0 Then
          'not found - set back to original
          dbname = VB6GetItemString(cmbdbs, 0)
          If server_can_change Then
            blnDbatab_load = False
          End If
        End If
        cmbdbs.SelectedIndex = found
      End If

      switchdb = dbname
    End If
    Exit Sub
err_handler:
    err_msg_simple("load_database_info", Err.Description, "")
  End Sub
  ''' <summary>
  ''' Resets the form's state flags and cached strings. old_xgtab_display is set to -1, which never
  ''' matches a real view, so the first show_explorer_fav call always collapses the secondary
  ''' panels.
  ''' </summary>
  Private Sub Form_Initialize_Renamed()
    'Initialise forms
    Try

      gridclicked = ""
      detail1 = ""
      detail2 = ""
      detail3 = ""
      detail1_id = ""
      detail2_id = ""
      gotfocus_Renamed = False
      current_objtype = ""
      search_string = ""
      disp_tabcont = False
      menu2_tabtype = False
      blnDbatab_load = False
      do_not_do_filter = False
      has_tb2_items = False
      show_adm = False
      showpref = False
      flexdata_queryno = 0
      doing_rowcolchange = False
      txtfilter_hasfocus = False
      fav_rebuild = False
      explorer_displayed = False
      query_displayed = False
      xgtab_objtype = ""
      xgdata_objtype = ""
      cmbtab_Visible = False
      selected_node = Nothing
      toollist = ""
      default_toollist = ""
      toolbar_id = ""
      showcaption = 0
      toollist_admin = ""
      default_toollist_admin = ""
      toolbar_id_admin = ""
      showcaption_admin = 0
      dropdown_style_admin = 0
      toollist_exp = ""
      toolbar_id_exp = ""

      donotgetdata = False

      changing_filter = False
      loading_grid = False

      old_xgtab_display = -1
      Chart_not_found = "Cannot find information on your chart"

    Catch ex As Exception
      err_msg_simple("dbatnew > Form_Initialize_Renamed: ", ex.Message, "")
    End Try

  End Sub

End Class
