' Lets the user pick database objects, a schema, or joins to tables already in the query, and
' hands the choice back through shared dbanewtab_ values and the seltabs and seljoins collections.
' On load it copies the database list, view combo and object tree from the owning dbatab form held
' in f. It rebuilds only the top level of the tree when that copy is empty, too small or for
' another dbs. Clicking a tree node chooses an ObjTree, ObjList and ObjListEntry, then fills the
' middle grid through f.flextab_populate_new. A favourites view swaps tv for tvfav and fills the
' grid in a different column layout, tracked by middle_grid_display_type. OK reads the selected
' rows into seltabs (at most 20) and closes, while setting_up, doing_click and do_not_do_filter
' stop event handlers from running while controls are being filled.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
''' <summary>
''' The public fields are read in dbanewtab_Load, so the caller sets db, dbg, title, QB and flags
''' such as showcopy, showdblist and allow_diffdb before the form loads, and reads the results from
''' the dbanewtab_ globals after it closes.
''' </summary>
Friend Class dbanewtab
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Current navigation state: tree entry, its list of views and the chosen view. tvNodeClick
    ''' replaces them only when the clicked node belongs to another tree key, and several methods
    ''' fall back to item 1 of the dbg collections when one is Nothing.
    ''' </summary>
    Private ObjTree As AQTCfgObjTree
    Private ObjList As AQTCfgObjList
    Private ObjListEntry As AQTCfgObjListEntry
    ''' <summary>
    ''' Schema of the node last clicked; "(noschema)" is stored as empty. get_selection_one stores
    ''' the name here as the id when the id is empty.
    ''' </summary>
    Private newtab_creator As String
    Private newtab_creator_id As String
    Private newtab As Short 'the cell selected
    ''' <summary>
    ''' Qualified name of the current grid row, built in xgNewTab_CurrentRowChanged and shown by
    ''' selection_msg.
    ''' </summary>
    Private seltab As String
    Private seljointab As String
    Private rowno As Integer
    ''' <summary>
    ''' Last node handled by tvNodeClick or tvfavNodeClick. txtsearch_TextChanged writes the filter
    ''' into its tag so the filter is restored when the node is clicked again.
    ''' </summary>
    Private selectednode As TreeNode
    ''' <summary>
    ''' Last filter text applied; txtsearch_TextChanged compares against it to skip repeats.
    ''' </summary>
    Private search_string As String
    ''' <summary>
    ''' olddbs is the dbs value shown on the owning form at opening. newdbs is the dbs chosen here,
    ''' kept empty while it equals olddbs (except for aqt_type "I", where it is always the combo
    ''' text), and is passed to every name and data lookup.
    ''' </summary>
    Private newdbs As String
    Private olddbs As String
    ''' <summary>
    ''' True only when dbanewtab_type is "DB" and db2type is False; a dbs change is then reported as
    ''' the selection.
    ''' </summary>
    Private dbonly As Boolean
    Private selected_dbs As String
    Public db As AQTDatabase
    Public dbg As AQTDBGroup
    Public showcopy As Boolean
    Public title As String
    Public showdblist As Boolean
    Public changedb As Boolean
    Public objname As String
    Public allow_diffdb As Boolean
    Public dbname As String
    ''' <summary>
    ''' Set while tvNodeClick runs. tv_BeforeSelect cancels other selections and tvNodeClick returns
    ''' early, so a slow grid load cannot be entered twice.
    ''' </summary>
    Private doing_click As Boolean = False
    ''' <summary>
    ''' True while trees and combos are rebuilt; the cmbdbs and xgJoins handlers return at once
    ''' while it is set.
    ''' </summary>
    Private setting_up As Boolean
    Private double_clicked As Boolean
    ''' <summary>
    ''' Lets code set txtsearch.Text without txtsearch_TextChanged running the grid filter.
    ''' </summary>
    Private do_not_do_filter As Boolean
    ''' <summary>
    ''' Database the form opened with. check_already_inquery_xg highlights rows only while the shown
    ''' database is still this one.
    ''' </summary>
    Private init_db As AQTDatabase
    ''' <summary>
    ''' The dbatab form of the current database (db.f); its tree, combos and populate routine are
    ''' reused here.
    ''' </summary>
    Private f As dbatab
    Public fgui As dbagui
    ''' <summary>
    ''' Passed to the populate routines; True only when the tree entry's Schema is "Y" and the
    ''' database has a dbms_owner.
    ''' </summary>
    Private showpref As Boolean
    ''' <summary>
    ''' Stops cmbtab_SelectedIndexChanged from reloading the grid while show_dbs_list copies the
    ''' owning form's index.
    ''' </summary>
    Private do_not_do_cmbtab_click As Boolean
    Private show_favorites As Boolean  'flag that determines whether the list of objects or the favorites is shown
    ''' <summary>
    ''' Only 0 and 1 are set in this form. With 1, row reads split cell 0 into schema and name, and
    ''' ids come from cells 3 and 4.
    ''' </summary>
    Private middle_grid_display_type As Short  '0=normal system grid or XE4 system object, 1=favorite node, 2=project, 4=XE5 system object
    Public QB As aqtQB
    Public Qopt As QOptions
    ''' <summary>
    ''' Table chosen in cmbseltab; comudr_Click reloads its joins after the relationship editor
    ''' closes.
    ''' </summary>
    Private selected_tab As QTab
    Private loading_grid As Boolean
    ''' <summary>
    ''' Passed to GridSetCurrentCellColor on each current cell change.
    ''' </summary>
    Private currentcell As Xceed.Grid.Cell
    ''' <summary>
    ''' Filled by a set_table_list overload. Each row's get_tabname result is compared with these
    ''' names, ignoring case, to colour rows yellow. Nothing means no highlighting.
    ''' </summary>
    Private tables_already_in_query As Collection

    Private Sub menu2_setup()
        'This builds the second menu's list of others and other done with grid
        On Error GoTo err_

        Dim t As Short
        Dim tabname As String
        Dim x As AQTCfgObjListEntry
        Dim q As ExSysQuery
        cmbtab.Items.Clear()
        If ObjList Is Nothing Then Exit Sub
        ' An entry is added only if its ShowIf test is empty or passes, and its system query
        ' exists with columns and text. The '&' characters are removed from the title.
        For Each x In ObjList.ObjListEntry
            t = x.query
            If x.ShowIf <> "" Then
                If Not sysadmin.adm_showif(db, x.ShowIf) Then GoTo nextopt2
            End If
            q = Get_System_Query(db, t)
            If Not q Is Nothing Then
                If q.cols.Count > 0 And q.text <> "" Then
                    tabname = x.title
                    tabname = Replace(tabname, "&", "")
                    cmbtab.Items.Add(tabname)
                End If
            End If
nextopt2:
        Next x
        ' search_string is cleared first, so the TextChanged raised by clearing txtsearch finds no
        ' change and does not refilter.
        search_string = ""
        txtsearch.Text = ""
        ' The view combo is shown only when there are at least two views. Visible is set only on a
        ' change, and panelResize then moves the search box to match.
        Dim vis As Boolean = cmbtab.Items.Count > 1
        If cmbtab.Visible <> vis Then cmbtab.Visible = vis
        panelResize()

        Exit Sub
err_:
        err_msg_simple("menu2_setup: ", Err.Description)
    End Sub
    Private Sub build_tv()

        'Build a treevew - trying to replicate AQT4 but not quite possible to do in same way as VB6 relied on the collections
        'that hold all the navigation info being populated in one go. This loads the top level nodes only and then the children at click time.
        On Error GoTo err_

        Dim node As TreeNode
        Dim objkey As Short
        Dim objnum As Short = 0
        Dim myobj As aqt_objtree

        ' Handlers are suppressed while nodes are added.
        setting_up = True
        tv.Nodes.Clear()
        ' Single root keyed "db" with the database name; each shown tree entry becomes one child,
        ' and their children load at click time.
        Dim tn = tv.Nodes.Add("db", db.Name, "Database")
        tn.EnsureVisible()

        For Each t As AQTCfgObjTree In dbg.ObjTree
            ' objnum counts every entry, shown or not, so a node name reflects the position in
            ' dbg.ObjTree. For example, the third entry is named T3 even when the second was
            ' skipped.
            objnum += 1
            objkey = t.query
            Dim q As ExSysQuery = Get_System_Query(db, objkey)
            If Not q Is Nothing Then
                If q.cols.Count > 0 And q.text <> "" Then
                    If t.ShowIf <> "" Then
                        If Not sysadmin.adm_showif(db, t.ShowIf) Then GoTo nextopt
                    End If
                    Dim typ As String = t.type
                    If showthis(typ) Then
                        node = New TreeNode
                        node.Name = "T" & CStr(objnum)
                        ' When the icon key is not in the image list, the node uses "unknown". A
                        ' message box appears only when ralmevel is set, and a trace line only
                        ' when dbug is set.
                        Dim icon As String = AQTLcase(grid_get_cell_icon_xg(dbg, t.type), True)
                        If Not tv.ImageList.Images.Item(icon) Is Nothing Then
                        Else
                            Dim mess As String = "Build_TV: image key " & icon & " not found in dbamdi.imglAQT"
                            If ralmevel Then
                                MsgBox(mess)
                            End If
                            If dbug Then mod_trace(mess)
                            icon = "unknown"
                        End If
                        node.ImageKey = icon
                        node.SelectedImageKey = icon
                        node.Text = Replace(t.title, "&", "")
                        tn.Nodes.Add(node)
                        ' The tag has no creator and is_parentitem True. tvNodeClick reads objkey
                        ' from it to pick the ObjTree, and this is what makes the click build
                        ' schema children or fill the grid.
                        myobj = New aqt_objtree
                        myobj.creator = ""
                        myobj.creatorid = ""
                        myobj.is_parentitem = True
                        myobj.objkey = t.key
                        myobj.imagekey = icon
                        node.Tag = myobj
                        node.EnsureVisible()
                    End If
                End If
            End If
nextopt:
        Next
        setting_up = False
        Exit Sub

err_:
        err_msg_simple("build_tv", Err.Description)
    End Sub

    ''' <summary>
    ''' Places the search box right after cmbtab when the combo is visible, else at the grid's left
    ''' edge. The combo width is minL of the spare panel width (less the box and an 8 pixel gap) and
    ''' 200, and the label follows the box.
    ''' </summary>
    Private Sub panelResize()
        If cmbtab.Visible Then
            cmbtab.Left = xgNewTab.Left
            cmbtab.Width = minL(sc.Panel2.Width - txtsearch.Width - 8, 200)
            txtsearch.Left = cmbtab.Left + cmbtab.Width + 5
        Else
            txtsearch.Left = xgNewTab.Left
        End If
        lblsearch.Left = txtsearch.Left + txtsearch.Width + 5

    End Sub

    ''' <summary>
    ''' Hides rows whose tag (object type) does not fit dbanewtab_type, by showthis' rules except
    ''' that the last comparison ignores case. "%" keeps all rows. "" or "Z" keeps types accepted by
    ''' is_tabletype. A row tagged "Z" is kept when dbanewtab_type is itself a table type. Rows with
    ''' an empty tag are never hidden, and no row is made visible again here.
    ''' </summary>
    Private Sub check_object_types()
        Dim r As Integer
        Dim t As String
        Dim v As Boolean
        For r = 0 To (xgNewTab.DataRows.Count - 1)
            t = xgNewTab.DataRows(r).Tag
            If t <> "" Then
                If dbanewtab_type = "%" Then
                    v = True
                ElseIf dbanewtab_type = "" Or dbanewtab_type = "Z" Then
                    v = is_tabletype(t)
                ElseIf t = "Z" Then
                    v = is_tabletype(dbanewtab_type)
                Else
                    v = (StrComp(dbanewtab_type, t, CompareMethod.Text) = 0)
                End If
                If v = False Then xgNewTab.DataRows(r).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads every join of tab through GetAllJoinsForTable, lists the ones not yet in the query,
    ''' and shows the count, with a wait cursor meanwhile.
    ''' </summary>
    Private Sub get_known(ByVal tab As QTab)

        On Error GoTo err_
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        ToolStripStatusLabel1.Text = "Getting information on tables related to " & tab.TabName
        tab.GetAllJoinsForTable()
        build_joinlist_xg(tab)
        ToolStripStatusLabel1.Text = format_word("relationship", xgJoins.DataRows.Count) & " found"
        Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub
err_:
        err_msg_simple("get_known", Err.Description)
    End Sub
    Private Sub get_selection_xg()

        On Error GoTo err_
        ' seltabsnum and seljoins are shared with the caller; both are reset on each read so a
        ' second OK does not append to an earlier selection.
        seltabsnum = 0
        'get all the rows selected into an array
        'this is a bit complicated as we dont want the ones in the collection that are already included in the query
        'We iterate through the grid control's datarows collection.
        Dim row As Xceed.Grid.Row
        Dim dr As Xceed.Grid.DataRow
        Dim j As QTabJoin
        ' Only the grid on the visible page is read: page 0 gives tables, page 1 gives joins.
        If sstable.SelectedIndex = 0 Then
            For Each row In xgNewTab.SelectedRows()
                dr = row
                get_selection_one(dr)
            Next
            ' With nothing highlighted, the current row is taken instead, so OK or a double click
            ' on the focused row still returns it.
            If seltabsnum = 0 Then
                dr = xgNewTab.CurrentRow
                If Not dr Is Nothing Then
                    get_selection_one(dr)
                End If

            End If
        End If
        seljoins.Clear()
        ' Joins are collected only when neither tab-only nor schema-only mode is on.
        If dbanewtab_tabonly = False And dbanewtab_schemaonly = False Then
            If sstable.SelectedIndex = 1 Then
                For Each row In xgJoins.SelectedRows()
                    dr = row
                    ' Rows whose tag is not a QTabJoin are skipped, with a trace when dbug is set.
                    If TypeOf (CType(dr, Xceed.Grid.GridElement).Tag) Is QTabJoin Then
                        j = CType(dr, Xceed.Grid.GridElement).Tag
                        seljoins.Add(j) 'col = zero as we use this to show tables already selected
                    Else
                        If dbug Then
                            mod_trace("gsxg1")
                        End If
                    End If
                Next
            End If

        End If

        Exit Sub
err_:
        err_msg_simple("get_selection", Err.Description)
    End Sub


    ''' <summary>
    ''' Adds one grid row to the 1-based seltabs at seltabsnum+1 with plain, id, qualified and
    ''' quoted names, object type from the row tag, and schema. dbs is set only when a shown dbs
    ''' combo differs from olddbs. Past 20 the row is dropped with a status message; for example, 22
    ''' selected rows fill entries 1 to 20.
    ''' </summary>
    Private Sub get_selection_one(ByVal dr As Xceed.Grid.DataRow)
        Dim tablename As String
        ' n locates the last column, which holds the object id in the normal layout.
        Dim n As Short = xgNewTab.Columns.Count
        If seltabsnum < 20 Then
            seltabsnum = seltabsnum + 1
            tablename = CType(dr, Xceed.Grid.CellRow).Cells(0).Value.ToString.Trim

            If middle_grid_display_type = 1 Then  'favourite selected so the tablename field is a concatenation of all the screen fields
                split_tabname(db, tablename, newtab_creator, seltabs(seltabsnum).tabname) 'fix the tabname - note we have got creator already
                newtab_creator_id = CType(dr, Xceed.Grid.CellRow).Cells(3).Value
                seltabs(seltabsnum).tabname_id = CType(dr, Xceed.Grid.CellRow).Cells(4).Value
            Else
                seltabs(seltabsnum).tabname = tablename
                If CType(dr, Xceed.Grid.CellRow).Cells(n - 1).Value IsNot Nothing Then
                    seltabs(seltabsnum).tabname_id = CType(dr, Xceed.Grid.CellRow).Cells(n - 1).Value.ToString.Trim
                End If
            End If

            seltabs(seltabsnum).objtype = CType(dr, Xceed.Grid.GridElement).Tag
            seltabs(seltabsnum).Schema = newtab_creator
            ' An empty schema id falls back to the schema name and is saved in the field, so later
            ' rows keep it.
            If newtab_creator_id = "" Then newtab_creator_id = newtab_creator
            seltabs(seltabsnum).schema_id = newtab_creator_id
            ' Both names come from get_tabname with the current schema and newdbs, differing only
            ' in the fourth argument.
            seltabs(seltabsnum).Name = get_tabname(db, newtab_creator, seltabs(seltabsnum).tabname, False, newdbs)
            seltabs(seltabsnum).tabname_quoted = get_tabname(db, newtab_creator, seltabs(seltabsnum).tabname, True, newdbs)
            seltabs(seltabsnum).dbs = ""
            If cmbdbs.Visible Then
                If cmbdbs.Text <> olddbs Then
                    seltabs(seltabsnum).dbs = cmbdbs.Text
                End If
            End If
        Else
            ToolStripStatusLabel1.Text = "A maximum of 20 tables can be selected"
        End If
    End Sub
    ''' <summary>
    ''' Trimmed cell 0 of every visible row, i.e. what survives the search filter and type checks;
    ''' comok_Click returns it as dbanewtab_tablelist.
    ''' </summary>
    Private Function get_tablelist() As Collection
        Dim tablist As New Collection
        For Each dr As Xceed.Grid.DataRow In xgNewTab.DataRows
            If dr.Visible Then
                tablist.Add(Trim(CType(dr, Xceed.Grid.CellRow).Cells(0).Value))
            End If
        Next
        Return tablist
    End Function
    Private Sub load_grid()
        'This calls the dbatab "Select Table" form's treeview as this is populated for AQTV9+ and use this as much of the code is shared.
        'if we have a new tab form for another database, for a given database do not keep refreshing the grid as it looks a bit messy
        Dim newnode As TreeNode
        Dim select_node As TreeNode
        Dim temp As String = ""
        Dim tname As String
        select_node = Nothing
        On Error GoTo L1
        If db Is Nothing Then GoTo L2
        If db.Name = "" Then GoTo L2
        ' Navigation starts from what the owning form has selected, falling back to the first
        ' tree, list and view of the group.
        ObjTree = f.ObjTree
        ObjList = f.ObjList
        ObjListEntry = f.ObjListEntry
        If ObjTree Is Nothing Then ObjTree = dbg.ObjTree.Item(1)
        If ObjList Is Nothing Then ObjList = dbg.ObjList.Item(1)
        If ObjListEntry Is Nothing Then ObjListEntry = ObjList.ObjListEntry.Item(1)

        setting_up = True
        tv.Nodes.Clear()
        Dim ignore_stored As Boolean = False
        Dim tvs As TreeView = f.tv  'and treat it as a treeview

        'if there's a problem - or we have no nodes set yet or we have a new schema/set of schemas then build the tree
        ' moved the news in the 3rd line to the top so that anotehr db doesn't come back empty as the grid doesnt need the grid populating.
        If tvs.Nodes.Count < 1 Then
            build_tv()
            setup_window()
            Exit Sub
        ElseIf tvs.Nodes.Item(0).Nodes.Count < 2 Or newdbs <> "" Then
            build_tv()
            setup_window()
            Exit Sub
        End If
        Dim snode As TreeNode
        Dim cnode As TreeNode
        Dim tnode As TreeNode
        Dim lnode As TreeNode
        ' Otherwise the owning tree is copied three levels deep (roots, tree entries, their
        ' children), keeping only entries whose type passes showthis. The node selected there
        ' becomes the selection here, else the first root.
        For Each snode In tvs.Nodes
            newnode = tv.Nodes.Add(snode.Name, snode.Text, snode.ImageKey, snode.SelectedImageKey)
            newnode.Tag = snode.Tag
            If select_node Is Nothing Then
                select_node = newnode
            End If
            For Each tnode In snode.Nodes
                tname = ""
                ' Entries whose tag is not an aqt_objtree, or whose key is not found in dbg, are
                ' tested with an empty type.
                If TypeOf tnode.Tag Is aqt_objtree Then
                    If Not dbg Is Nothing Then
                        Dim mytree As AQTCfgObjTree = dbg.FindObjTree(CType(tnode.Tag, aqt_objtree).objkey)


                        If Not mytree Is Nothing Then
                            tname = mytree.type
                        End If
                    End If
                End If
                If showthis(tname) Then
                    cnode = newnode.Nodes.Add(tnode.Name, tnode.Text, tnode.ImageKey, tnode.SelectedImageKey)
                    cnode.Tag = tnode.Tag
                    If tnode.IsSelected = True Then select_node = cnode
                    For Each lnode In tnode.Nodes
                        Dim n As TreeNode = cnode.Nodes.Add(lnode.Name, lnode.Text, lnode.ImageKey, lnode.SelectedImageKey)
                        n.Tag = lnode.Tag
                        If lnode.IsSelected = True Then select_node = n
                    Next
                End If
            Next
        Next
        If Not newnode Is Nothing Then newnode.EnsureVisible()
        setup_window()
        If Not select_node Is Nothing Then
            ' Setting SelectedNode raises AfterSelect, which runs tvNodeClick and fills the grid
            ' for that node.
            tv.SelectedNode = select_node
            select_node.EnsureVisible()
            select_node.ExpandAll()
        End If
        tname = ObjTree.type
        If dbanewtab_schemaonly Then
            ToolStripStatusLabel1.Text = "Selected schema: " & newtab_creator
        End If
        seltabsnum = 0
        ' seltabsnum is reset, and rows already in the query are highlighted except in schema
        ' mode.
        If Not dbanewtab_schemaonly Then check_already_inquery_xg()

L0:
        setting_up = False
        Exit Sub
' Each error is reported, then execution resumes at the next statement, so the copy goes on past a
' failing step.
L1: 'error resume next
        err_msg_simple("dbanewtab_lg", Err.Description)
        Resume Next
' Reached when db is Nothing or has no name.
L2:
        MsgBox("Object Tree cannot be built as the database connection has been closed.")
        GoTo L0
    End Sub
    ''' <summary>
    ''' Switches the grid to the favourites layout and fills tvfav for the dbs in use: newdbs, else
    ''' the owning form's switchdb. ObjTree is cleared so the next tree click reloads the navigation
    ''' state, since its key then compares against 0.
    ''' </summary>
    Private Sub load_grid_fav()
        ObjTree = Nothing
        Dim screenso As String
        favorites_setup_xg(xgNewTab, opt.stylesheet_name_dbexplorerM(db))

        If newdbs = "" Then
            screenso = f.switchdb
        Else
            screenso = newdbs
        End If
        favourites_show_tree(db, tvfav, screenso, True, dbanewtab_type)  'will only be done for V10 databases and above
        tvNodeClick(tvfav.Nodes(0))
    End Sub

    ''' <summary>
    ''' Fills the grid for the selected tree node only when fetch_data is True. tvNodeClick passes
    ''' False after changing tree entry and fills the grid itself.
    ''' </summary>
    Private Sub menu2_Click(ByVal fetch_data As Boolean)
        On Error GoTo err_

        If fetch_data Then
            flextab_populate_xg(False, tv.SelectedNode)
        End If
        Exit Sub

err_:
        err_msg_simple("menu2_click", Err.Description)
    End Sub
    ''' <summary>
    ''' One row per join of tab not already in the query: the from table with its correlation, the
    ''' target table, comma-joined column lists, type, source, alias, description and where clause.
    ''' The QTabJoin is kept in the row tag for get_selection_xg.
    ''' </summary>
    Private Sub build_joinlist_xg(ByVal tab As QTab)
        xgJoins.DataRows.Clear()
        For Each j As QTabJoin In tab.TabJoins
            If Not QB.JoinIsInQuery(j) Then

                Dim dr As Xceed.Grid.DataRow = xgJoins.DataRows.AddNew
                CType(dr, Xceed.Grid.CellRow).Cells(0).Value = tab.TabName & " " & tab.Correl

                CType(dr, Xceed.Grid.CellRow).Cells(1).Value = j.rel_tabname
                Dim strcolname As String
                Dim strrel_colname As String
                strcolname = ""
                strrel_colname = ""
                For Each jc As QTabJoinCol In j.JoinCols
                    strcolname = strcolname & jc.colname & ","
                    strrel_colname = strrel_colname & jc.rel_colname & ","
                Next
                ' The trailing comma is cut by keeping all but the last character; for example,
                ' "A,B," becomes "A,B".
                CType(dr, Xceed.Grid.CellRow).Cells(2).Value = strLeft(strcolname, Len(strcolname) - 1)
                CType(dr, Xceed.Grid.CellRow).Cells(3).Value = strLeft(strrel_colname, Len(strrel_colname) - 1)
                CType(dr, Xceed.Grid.CellRow).Cells(4).Value = j.join_type
                CType(dr, Xceed.Grid.CellRow).Cells(5).Value = j.join_source
                CType(dr, Xceed.Grid.CellRow).Cells(6).Value = j.udralias
                CType(dr, Xceed.Grid.CellRow).Cells(7).Value = j.Desc
                CType(dr, Xceed.Grid.CellRow).Cells(8).Value = j.joinwhere
                CType(dr, Xceed.Grid.GridElement).Tag = j
                CType(dr, Xceed.Grid.CellRow).EndEdit()
                dr = Nothing
            End If
        Next
        GridSetColWidth(xgJoins, opt.maxwidth(db))


    End Sub
    ''' <summary>
    ''' Shows exactly one of the two trees and ticks the matching view menu item.
    ''' </summary>
    Private Sub setup_fav_objects()
        tvfav.Visible = show_favorites
        tv.Visible = Not show_favorites
        _menview_0.Checked = Not show_favorites
        _menview_1.Checked = show_favorites
    End Sub


    Private Sub setup_joingrid_xg()
        'This repeats code already in dbaudr but as I want the two userdef forms separated, it makes sense that the code exists in both places
        On Error GoTo err_

        ' Nine columns in the order build_joinlist_xg writes them; the where clause at index 8
        ' stays hidden.
        grid_setcols_xg(xgJoins, "From Table,To Table,From Cols,To Cols,Type,Source,Alias,Desc,Where")
        With xgJoins
            .SelectionMode = SelectionMode.MultiExtended
            .ReadOnly = True
            .Columns(8).Visible = False
        End With
        cmr2.AllowSort = True

        Exit Sub
err_:
        err_msg_simple("setup_joingrid", Err.Description)
    End Sub
    ''' <summary>
    ''' Copies the dbs list and the view combo from the owning form. The dbs combo shows only when
    ''' showdblist is True, the owning form shows its own, and the database is not aqt_type "Y"
    ''' below version 5.
    ''' </summary>
    Private Sub show_dbs_list()
        On Error GoTo err_
        If f Is Nothing Then Exit Sub
        Dim t As Short
        Dim itm As Object
        If showdblist = True And f.cmbdbs.Visible = True And Not (db.aqt_type = "Y" And db.ver < 5) Then
            ' olddbs is the reference value: cmbdbs_SelectedIndexChanged treats choosing it again
            ' as "no alternate dbs".
            olddbs = f.cmbdbs.Text
            cmbdbs.Visible = True
            cmbdbs.Items.Clear()
            For t = 0 To f.cmbdbs.Items.Count - 1
                cmbdbs.Items.Add(VB6GetItemString(f.cmbdbs, t))

            Next t
            cmbdbs.Text = f.cmbdbs.Text
            ' For aqt_type "I" the shown value always counts as chosen, and a value beginning
            ' "(def" counts as none.
            If db.aqt_type = "I" Then newdbs = cmbdbs.Text
            If VB.Left(newdbs, 4) = "(def" Then newdbs = ""
        Else
            cmbdbs.Visible = False
            cmbdbs.Text = ""
        End If
        cmbtab.Visible = f.cmbtab.Visible
        cmbtab.Items.Clear()
        For Each itm In f.cmbtab.Items
            cmbtab.Items.Add(itm)
        Next
        do_not_do_cmbtab_click = True
        cmbtab.SelectedIndex = f.cmbtab.SelectedIndex
        do_not_do_cmbtab_click = False
        selected_dbs = cmbtab.Text
        Exit Sub
err_:
        err_msg_simple("show_dbs_list", Err.Description)
    End Sub
    ''' <summary>
    ''' Both trees are cleared, so menview_Click rebuilds whichever is shown: an empty tvfav
    ''' triggers load_grid_fav, and a tv with under two nodes triggers load_grid.
    ''' </summary>
    Private Sub showdata()
        'starting points - cannot do less because of the way dbv2* works.
        'shows favorites or tv based on settings at this level by the form
        setting_up = True
        tvfav.Nodes.Clear()
        tv.Nodes.Clear()
        setup_fav_objects()
        If show_favorites Then
            menview_Click(_menview_1, New System.EventArgs())
        Else
            menview_Click(_menview_0, New System.EventArgs())

        End If
        setting_up = False
    End Sub
    ''' <summary>
    ''' Same rules as check_object_types, but the last comparison is case sensitive.
    ''' </summary>
    Private Function showthis(ByRef t As String) As Boolean
        If dbanewtab_type = "%" Then
            showthis = True
        ElseIf dbanewtab_type = "" Or dbanewtab_type = "Z" Then
            showthis = is_tabletype(t)
        ElseIf t = "Z" Then
            showthis = is_tabletype(dbanewtab_type)
        Else
            showthis = (dbanewtab_type = t)
        End If

    End Function
    Private Sub cmbdb_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbdb.SelectedIndexChanged

        Dim db1 As AQTDatabase = get_db(cmbdb.Text)

        ' Choosing the same database, or a name get_db cannot find, does nothing. Otherwise the
        ' group, the chosen dbs and the owning form are reset before rebuilding.
        If Object.Equals(db, db1) Or db1 Is Nothing Then Exit Sub
        db = db1
        dbg = db.db_group
        newdbs = ""
        f = db.f
        show_dbs_list()
        showdata()

    End Sub
    Private Sub cmbdbs_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbdbs.SelectedIndexChanged
        If setting_up Then Exit Sub
        'maybe ok but really it needs to prevent the background click that happens when changing the form select dbs
        If cmbdbs.Text = olddbs Then newdbs = "" Else newdbs = cmbdbs.Text
        If db.aqt_type = "I" Then newdbs = cmbdbs.Text
        If strLeft(newdbs, 4) = "(def" Then newdbs = ""
        showdata()
        ' In dbonly mode the dbs itself is the answer and is shown in the status bar.
        If dbonly Then
            selected_dbs = cmbdbs.Text
            ToolStripStatusLabel1.Text = "Selected database: " & selected_dbs
        End If


    End Sub

    ''' <summary>
    ''' Only items holding a ListItemObj that wraps an AQTCfgObjListEntry change the view. Any
    ''' search text is then applied again to the reloaded grid.
    ''' </summary>
    Private Sub cmbtab_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbtab.SelectedIndexChanged
        If do_not_do_cmbtab_click Then Exit Sub
        If cmbtab.Items.Count = 0 Then Exit Sub
        If Not cmbtab.SelectedItem Is Nothing Then
            If TypeOf (cmbtab.SelectedItem) Is ListItemObj Then
                Dim l As ListItemObj = cmbtab.SelectedItem
                If TypeOf l.data Is AQTCfgObjListEntry Then
                    ObjListEntry = l.data
                    menu2_Click(True)
                End If
            End If
        End If
        If Len(txtsearch.Text) > 0 Then
            Dim temp As String = txtsearch.Text

            do_filter_xg(temp, xgNewTab, ToolStripStatusLabel1)
        End If
    End Sub

    ''' <summary>
    ''' Aborts the running query identified by the button's tag and sets the shared abort flag.
    ''' </summary>
    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        AbortQuery(db, comabort.Tag)
        abort = True 'its dbase query with the event processor
    End Sub

    Private Sub comcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcancel.Click
        ' In tab-only or schema-only mode the returned name is cleared as well, so the caller sees
        ' no choice.
        sql_newtab_return = 0 'added to make sure it returns to the system after its been running with "copy"
        If dbanewtab_tabonly = True Or dbanewtab_schemaonly = True Then dbanewtab_tabname = ""
        Me.Close()
    End Sub
    ''' <summary>
    ''' In tab-only mode, copies the first selected table's qualified name and closes with no name
    ''' returned; in other modes nothing happens.
    ''' </summary>
    Private Sub comcopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcopy.Click
        'This takes the selected table from the database explorer database and copies it to the clipboard

        'This simply puts the name of the selected table on the clipboard

        get_selection_xg()
        If dbanewtab_tabonly Then
            If seltabsnum = 0 Then
                MsgBox("You have not selected a table")
            Else

                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetText(seltabs(1).Name)
                dbanewtab_tabname = ""
                Me.Close()
            End If


        Else
            'OK - remains open as user may want to do other things
        End If
    End Sub

    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        'hands the selected table(s) back to the window that opened this one, through seltabs / seljoins and the dbanewtab_ values
        If dbanewtab_schemaonly Then
            'a schema compare takes the schema picked in the tree, and the title of its list
            dbanewtab_db = db
            dbanewtab_dbname = newdbs
            dbanewtab_tabname = newtab_creator
            dbanewtab_query = Replace(ObjTree.title, "&", "")
            Me.Close()
            Exit Sub
        End If
        get_selection_xg()
        ' Either tables or joins is enough; joins are returned only through seljoins.
        If seltabsnum = 0 And seljoins.Count = 0 Then
            MsgBox("You have not selected a table")
            Exit Sub
        End If
        sql_newtab_return = 1
        ' Only the first selected table fills the single dbanewtab_ values; the others stay in
        ' seltabs 2 to seltabsnum.
        If seltabsnum > 0 Then
            dbanewtab_db = db
            dbanewtab_dbname = newdbs
            dbanewtab_schema = seltabs(1).Schema
            dbanewtab_schema_id = seltabs(1).schema_id
            dbanewtab_tname = seltabs(1).tabname
            dbanewtab_tabname_id = seltabs(1).tabname_id
            dbanewtab_tabname = seltabs(1).Name
            dbanewtab_tabname_quoted = seltabs(1).tabname_quoted
            dbanewtab_tablelist = get_tablelist()
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' To be highlighted, tablename must equal, ignoring case, what get_tabname gives for a grid
    ''' row.
    ''' </summary>
    Public Sub set_table_list(ByVal tablename As String)
        tables_already_in_query = New Collection
        tables_already_in_query.Add(tablename)
    End Sub
    ''' <summary>
    ''' Uses the name of every table in the query.
    ''' </summary>
    Public Sub set_table_list(ByVal QB As aqtQB)
        tables_already_in_query = New Collection
        For Each qt As QTab In QB.QTabs
            tables_already_in_query.Add(qt.TabName)

        Next
    End Sub
    ''' <summary>
    ''' Opens the relationship editor in add mode. Afterwards gotudrjoins is cleared on every query
    ''' table and the joins for the selected table are listed again.
    ''' </summary>
    Private Sub comudr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comudr.Click
        'User defined relationships

        dbaudr.db = db
        dbaudr.Tname = ""
        dbaudr.addmode = True
        dbaudr.called_from_dbagui = True
        dbaudr.ShowDialog()
        For Each qt As QTab In QB.QTabs
            qt.gotudrjoins = False
        Next
        If Not selected_tab Is Nothing Then
            get_known(selected_tab)
        End If

    End Sub
    Private Sub dbanewtab_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Dim cnt As Short

        initialise_form(Me)
        init_menubar(MainMenu1)
        window_setpos_simple(Me, 3, 32, "SelectTable")

        ' setting_up stays True until showdata finishes at the end of loading.
        setting_up = True
        Me.Text = title
        set_backcolor(Me, db)
        newdbs = ""
        ' dbanewtab_db is set at once, so it holds this database even if the user cancels.
        dbanewtab_db = db
        init_db = db
        ' objname defaults to "table" for status texts such as "Selected table: ...".
        If objname = "" Then objname = "table"

        seljoins = New Collection

        sstable.SelectedIndex = 0
        cmbseltab.Items.Clear()

        ' A leading "*" is dropped before any type test.
        If strLeft(dbanewtab_type, 1) = "*" Then dbanewtab_type = Mid(dbanewtab_type, 2)
        dbonly = (dbanewtab_type = "DB") And db.db2type = False  'xe4 shares code and this rarely works for anything other than xl anyway
        grid_setup_xg(xgNewTab, True, True, opt.stylesheet_name_dbexplorerM(db))
        Me.xgNewTab.BorderStyle = BorderStyle.None

        If dbanewtab_tabonly = False Then
            Label1.Visible = True
            ToolStripStatusLabel1.Text = Label1.Text
        Else
            Label1.Visible = False
            ToolStripStatusLabel1.Text = ""
        End If
        set_selection_mode()
        cmr1.AllowSort = True

        cmbdb.Enabled = allow_diffdb
        If Not dbanewtab_tabonly And Not dbanewtab_schemaonly Then
            grid_setup_xg(xgJoins, True, True, "simple")
            setup_joingrid_xg()
        End If
        comcopy.Visible = showcopy
        tv.ImageList = dbamdi.imglAQT
        tvfav.ImageList = dbamdi.imagetab
        If Not dbanewtab_tabonly And Not dbanewtab_schemaonly Then Label1.Visible = True
        If dbanewtab_schemaonly Then sstable.TabPages(0).Text = "Select Schema"
        ' The related-tables page is removed from sstable (and put in tc) when only a table or
        ' schema is wanted or the query has no tables. Otherwise it is added if missing.
        If QB Is Nothing Then cnt = 0 Else cnt = QB.QTabs.Count
        If dbanewtab_tabonly Or dbanewtab_schemaonly Or cnt = 0 Then
            If sstable.TabPages.Count = 2 Then sstable.TabPages.Remove(_sstable_TabPage1)

            tc.TabPages.Add(_sstable_TabPage1)
        Else
            If sstable.TabPages.Count = 1 Then sstable.TabPages.Add(_sstable_TabPage1)

        End If

        load_cmbdbs(cmbdb, db)

        ' show_favorites follows the owning form's fav_displayed, never in schema mode, and is
        ' forced off when dbanewtab_show_objects is set.
        If Not db Is Nothing Then f = db.f
        If Not f Is Nothing And Not db Is Nothing Then
            show_favorites = db.f.fav_displayed And dbanewtab_schemaonly = False

        End If
        If dbanewtab_show_objects = True Then show_favorites = False
        show_dbs_list()
        ' showdata runs after the form is shown.
        Me.Show()

        showdata()

        Exit Sub
L0:
        err_msg_simple("dbanewtab_load", Err.Description)
        setting_up = False
    End Sub

    ''' <summary>
    ''' This works out whether a table is already in the query or not
    ''' We check that the display database is the same as the query database
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub check_already_inquery_xg()
        ' Each row's get_tabname result is compared, ignoring case, with every name in
        ' tables_already_in_query. A match colours the row yellow and ends the search for that
        ' row. Nothing is done when the grid has no columns or when another database is shown.
        If xgNewTab.Columns.Count < 1 Then Exit Sub
        If Not (Object.Equals(init_db, db)) Then Exit Sub
        Dim t As String
        For Each dr As Xceed.Grid.DataRow In xgNewTab.DataRows
            t = get_tabname(db, newtab_creator, Trim(CType(dr, Xceed.Grid.CellRow).Cells(0).Value), , newdbs)
            If Not tables_already_in_query Is Nothing Then
                For Each x As String In tables_already_in_query

                    If StrComp(t, x, CompareMethod.Text) = 0 Then
                        CType(dr, Xceed.Grid.GridElement).BackColor = Color.Yellow
                        If dbanewtab_tabonly Then ToolStripStatusLabel1.Text = "Note: highlighted table(s) already in query"
                        Exit For
                    End If

                Next
            End If
        Next
    End Sub
    ''' <summary>
    ''' Clears trees and grids, resets objname and dbanewtab_show_objects so the next opening starts
    ''' from defaults, and saves the window position.
    ''' </summary>
    Private Sub dbanewtab_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        objname = ""
        tv.Nodes.Clear()
        tvfav.Nodes.Clear()
        dbanewtab_show_objects = False
        xgJoins.DataRows.Clear()
        xgNewTab.DataRows.Clear()
        window_savepos_simple(Me, 3, 32, 0)
    End Sub
    
    ''' <summary>
    ''' Reloads the grid for the selected node with do_refresh True.
    ''' </summary>
    Private Sub menref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menref.Click
        flextab_populate_xg(True, tv.SelectedNode)
    End Sub

    Private Sub menview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _menview_1.Click, _menview_0.Click
        ' The menu item's Tag holds 0 or 1, and 1 selects favourites.
        Dim Index As Short = CShort(Val(eventSender.tag))
        On Error GoTo err_

        show_favorites = (Index = 1)
        setup_fav_objects()
        If show_favorites Then
            ' Favourites are loaded only when tvfav is empty. After that, the selected favourite
            ' node (else the first) is handled again to refill the grid.
            If tvfav.GetNodeCount(True) = 0 Then
                load_grid_fav()

            End If
            favorites_setup_xg(xgNewTab, opt.stylesheet_name_dbexplorerM(db))

            set_selection_mode()
            If Not tvfav.SelectedNode Is Nothing Then
                tvfavNodeClick(tvfav.SelectedNode)
            Else
                If tvfav.Nodes.Count > 0 Then tvfavNodeClick(tvfav.Nodes(0))
            End If


            xgNewTab.SelectedRows.Clear()
            cmbtab.Visible = False
        Else
            ' Fewer than two nodes means tv has not been built for this database, so the grid is
            ' cleared and load_grid builds it.
            If tv.GetNodeCount(True) < 2 Then
                xgNewTab.DataRows.Clear()
                load_grid()
                If tv.Nodes.Count > 0 Then
                    If tv.Nodes(0).Nodes.Count > 1 Then
                        If tv.SelectedNode Is Nothing Then
                            tv.SelectedNode = tv.Nodes(0).Nodes(0)
                        End If
                        tv.Nodes(0).Nodes(0).ExpandAll()
                    End If

                End If

            Else
                If Not tv.SelectedNode Is Nothing Then
                    If tv.SelectedNode.GetNodeCount(True) > 0 Then tv.SelectedNode.EnsureVisible()
                    ' Clearing ObjTree forces tvNodeClick to reload tree entry, list and views
                    ' even for the same key.
                    ObjTree = Nothing
                    tvNodeClick(tv.SelectedNode)
                Else
                    If tv.Nodes(0).Nodes.Count > 1 Then
                        tv.SelectedNode = tv.Nodes(0).Nodes(0)
                    End If

                End If
            End If
            cmbtab.Visible = cmbtab.Items.Count > 1
        End If
        check_already_inquery_xg()
        ' Refresh applies only to the object tree view.
        menref.Enabled = Index = 0
        panelResize()
        Exit Sub

err_:
        err_msg_simple("menview", Err.Description)
    End Sub
    Private Sub sstable_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sstable.SelectedIndexChanged
        'changing from tab - introduced a static variable to save doing database lookup as principle cause of slow response
        ' this is pointless as we have to get the database info to always set the background colour. - look at this later
        Static at As Short = CShort(sstable.SelectedIndex)
        Dim temp As String = ""
        If sstable.SelectedIndex = 1 Then
            ' The table combo on the related page is filled on the first visit only.
            If cmbseltab.Items.Count = 0 Then
                load_cmbseltabs()
            End If
        End If
        ' The relationship button applies only on the related page.
        comudr.Visible = sstable.SelectedIndex = 1
        If sstable.SelectedIndex = 1 Then temp = "related "
        ToolStripStatusLabel1.Text = "Select the " & temp & "tables you wish to add to the query"
        at = CShort(sstable.SelectedIndex)
        Label1.Visible = sstable.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Selecting index 0 raises cmbseltab_SelectedIndexChanged, which lists the joins of the first
    ''' query table.
    ''' </summary>
    Private Sub load_cmbseltabs()
        cmbseltab.Items.Clear()
        For Each qt As QTab In QB.QTabs
            cmbseltab.Items.Add(qt)
        Next
        If cmbseltab.Items.Count > 0 Then
            cmbseltab.SelectedIndex = 0
        End If
    End Sub


    Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.Click
        ' Status texts over 30 characters can be read in full in a message box.
        If Len(ToolStripStatusLabel1.Text) > 30 Then msg_box(ToolStripStatusLabel1.Text, Me)
    End Sub

    
    Private Sub tv_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        tvNodeClick(tv.SelectedNode)
    End Sub
    Private Sub tvNodeClick(ByVal node As TreeNode)
        Dim temp As String = ""
        Dim tree_objkey As Short
        Dim myobj As aqt_objtree
        Dim is_parentitem As Boolean
        Dim objtree_key As Short
        Dim newtree As TreeNode
        Dim s As String
        Dim objectgrid As String = ""
        On Error GoTo err_

        'introduced a flag to see if we are clicking at present - this seems to have stopped the lockup.
        'is there a change to check for button 1?
        'This due to slow response on clicking on first Object from menu 2 for the second or subsequent db
        If doing_click = True Then
            ToolStripStatusLabel1.Text = "Note: the system is busy - please wait"
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = ""
        ' Root nodes are ignored.
        If node.Parent Is Nothing Then Exit Sub

        doing_click = True
        middle_grid_display_type = 0
        selectednode = node
        ' The tag's key selects the tree entry, and creator is the schema the node stands for.
        myobj = node.Tag
        is_parentitem = myobj.is_parentitem
		tree_objkey = myobj.objkey
		newtab_creator = myobj.creator
		newtab_creator_id = myobj.creatorid
		
        ' A "(noschema)" node means no schema and turns showpref off.
        If newtab_creator = "(noschema)" Then newtab_creator = "" : newtab_creator_id = "" : showpref = False
		' nodefilter is the search text last used on this node, put back into txtsearch below
		' without refiltering.
		objectgrid = myobj.nodefilter
        
        'parent item so expand from here unless already a child here then load
        'nodes means we dont need to retest for a child entry
        If tree_objkey = 0 Then
            newtree = node.Parent
            tree_objkey = CType(newtree.Tag, aqt_objtree).objkey
        End If
        If dbug Then
            mod_trace("new_tv_click", tree_objkey)
        End If
        newtab_creator = RTrim(newtab_creator)
		If ObjTree Is Nothing Then
			objtree_key = 0
		Else
			objtree_key = ObjTree.Key
		End If

        ' Navigation state reloads only when the node belongs to a different tree entry. The
        ' remembered LastObjListEntry, else the first entry of the list, becomes the current view.
        If tree_objkey <> objtree_key Then
            ObjTree = dbg.FindObjTree(tree_objkey)
            ObjList = dbg.FindObjList(ObjTree.showmenu)
            setup_window()
            menu2_setup()
            'we are on the preferences unless it hasnt been set as yet as this window and the list window cannot be displayed together
            ObjListEntry = ObjTree.LastObjListEntry
            If ObjListEntry Is Nothing Then
                If ObjList.ObjListEntry.Count > 0 Then
                    ObjListEntry = ObjList.ObjListEntry.Item(1)
                Else
                    ObjListEntry = Nothing
                End If
            End If
            menu2_Click(False)
        End If


        ' A parent entry with Schema "Y" on a database with a dbms_owner lists schemas as child
        ' nodes instead of filling the grid. Once children exist, clicking it does nothing more.
        If is_parentitem And ObjTree.Schema = "Y" And db.dbms_owner <> "" Then

            'this loads the whole object tree onto the first node
            If node.Nodes.Count > 0 Then
                doing_click = False
                ToolStripStatusLabel1.Text = ""
                Exit Sub
            End If

            setting_up = False

            s = get_system_info_xg(xgNewTab, 1, ObjTree.query, db, temp, , , newdbs, showpref, ToolStripStatusLabel1, comabort, , , , ObjTree.type, node)
            ToolStripStatusLabel1.Text = temp

            node.ExpandAll()
            ' doing_click is cleared first, so the nested tvNodeClick raised by selecting the only
            ' child is not cancelled by tv_BeforeSelect.
            If node.GetNodeCount(False) = 1 Then
                doing_click = False
                tv.SelectedNode = node.FirstNode
            End If
        Else
            ' The node's saved filter is shown without triggering the filter, since
            ' flextab_populate_xg already passes txtsearch.Text to the load.
            do_not_do_filter = True
            txtsearch.Text = objectgrid
            do_not_do_filter = False  'Do we really need to get the list again each time?
            flextab_populate_xg(False, node)
            check_already_inquery_xg()
            ' errmsg is shared and filled by the populate routines.
            If Len(errmsg) > 0 Then
                ToolStripStatusLabel1.Text = errmsg
            End If
        End If
        If dbanewtab_schemaonly And newtab_creator <> "" Then
            ToolStripStatusLabel1.Text = "Selected schema: " & newtab_creator
        End If
        doing_click = False
        Exit Sub
err_:
        ' doing_click is reset on error so the tree does not stay locked.
        doing_click = False
        err_msg_simple("new_tv_click", Err.Description)
        Exit Sub
        Resume Next
    End Sub

    ''' <summary>
    ''' Sets showpref from the current tree entry by the same rule that flextab_populate_xg uses.
    ''' </summary>
    Private Sub setup_window()

        On Error GoTo err_
        showpref = (ObjTree.Schema = "Y")
        If db.dbms_owner = "" Then showpref = False

        Exit Sub
err_:
        err_msg_simple("setup_window", Err.Description)
    End Sub

    ''' <summary>
    ''' Fills xgNewTab through the owning form's flextab_populate_new, for query qno or, when qno is
    ''' 0, for the current view's query. The load also takes the search text, schema, object type
    ''' and chosen dbs. Cancel is disabled and abort enabled while it runs, and both are restored
    ''' afterwards even on error.
    ''' </summary>
    Private Sub flextab_populate_xg(ByRef do_refresh As Boolean, ByVal nd As TreeNode, Optional ByVal qno As Short = 0)
        Dim query_no As Short

        Try
            comcancel.Enabled = False
            comabort.Enabled = True
            ' Missing navigation state falls back to the first list, tree and view of the group.
            If ObjList Is Nothing Then ObjList = dbg.ObjList.Item(1)
            If ObjTree Is Nothing Then ObjTree = dbg.ObjTree.Item(1)
            If ObjListEntry Is Nothing Then ObjListEntry = ObjList.ObjListEntry.Item(1)
            If qno = 0 Then
                query_no = ObjListEntry.query
            Else
                query_no = qno
            End If
            setup_system_grid_xg(xgNewTab, query_no, db)
            showpref = (ObjTree.Schema = "Y")
            If db.dbms_owner = "" Then showpref = False
            loading_grid = True
            set_selection_mode()

            Dim objtype As String = ""
            ' The object type comes from the view entry, else from the tree entry.
            If Not ObjListEntry Is Nothing Then
                objtype = ObjListEntry.objtype
                If objtype = "" Then
                    If Not ObjTree Is Nothing Then objtype = ObjTree.type
                End If
            End If
            Dim local As Boolean
            ' The cache is used only when no dbs combo is shown or the combo names the logon
            ' database.
            If cmbdbs.Visible Then
                local = (db.logon_database = cmbdbs.Text)
            Else
                local = True
            End If
            f.flextab_populate_new(db, do_refresh, query_no, xgNewTab, comabort, txtsearch.Text, newtab_creator, newtab_creator_id, objtype, showpref, ToolStripStatusLabel1, , cmbtab, , nd, newdbs, use_cache:=local)

            ' Selection is cleared so no row counts as picked until the user chooses one.
            xgNewTab.SelectedRows.Clear()
            loading_grid = False
        Catch ex As System.Exception
            err_msg_simple("flextab_populate_xg", ex)
        End Try
        comcancel.Enabled = True
        comabort.Enabled = False
    End Sub

    Private Sub tvfavNodeClick(ByVal node As TreeNode)

        'selecting from the tree view typically at grid level 1 - if not (which should happen if we are on top level list) then we have the list shown against the dbv2 node
        Dim myobj As aqt_objtree
        Dim fav As favobj
        selectednode = node
        myobj = node.Tag
        If Not myobj Is Nothing Then
            fav = myobj.tag
        Else
            fav = Nothing
        End If
        If Not fav Is Nothing Then
            ' A schema favourite acts like a tree node. Its query number picks the first matching
            ' view across all lists of the group, and the grid is filled for that schema. When
            ' none matches, ObjListEntry keeps its previous value.
            If fav.IsSchemaEntry Then
                do_not_do_filter = True
                txtsearch.Text = ""
                do_not_do_filter = False
                middle_grid_display_type = 0
                Dim node_key As Short = fav.queryno
                newtab_creator = fav.schema
                newtab_creator_id = fav.schema_id
                showpref = fav.showpref
                For Each l As AQTCfgObjList In dbg.ObjList
                    For Each o As AQTCfgObjListEntry In l.ObjListEntry
                        If o.query = node_key Then
                            ObjListEntry = o
                            GoTo entry_found
                        End If
                    Next o
                Next l
entry_found:
                flextab_populate_xg(False, node, node_key)
                If Len(errmsg) > 0 Then
                    ToolStripStatusLabel1.Text = errmsg
                End If

                Exit Sub
            End If
        End If
        ' Any other node lists the favourites stored under its name in the favourites layout.
        middle_grid_display_type = 1  'different format so need to track that we are in a favoites row type
        favorites_setup_xg(xgNewTab, opt.stylesheet_name_dbexplorerM(db))
        favourites_show_objects_in_node_xg(db, node.Name, xgNewTab, dbanewtab_type, cmbdbs.Text)
        ToolStripStatusLabel1.Text = format_word("favorite", xgNewTab.DataRows.Count) & " displayed"



    End Sub

    ''' <summary>
    ''' Edits the filter in the dbatabfilt dialog through the shared dbatabfilt_value. A changed
    ''' value is put into txtsearch, which refilters.
    ''' </summary>
    Private Sub txtsearch_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsearch.DoubleClick
        dbatabfilt_value = txtsearch.Text
        dbatabfilt.dbatabfilt_title = "objects"
        dbatabfilt.ShowDialog()
        If dbatabfilt_value <> txtsearch.Text Then
            txtsearch.Text = dbatabfilt_value
        End If
    End Sub

    Private Sub txtsearch_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsearch.TextChanged

        On Error Resume Next
        Dim myobj As aqt_objtree
        SetFilterColour(txtsearch)
        If search_string = txtsearch.Text Then Exit Sub
        search_string = txtsearch.Text
        ' The text is saved on the node so it returns when that node is clicked again.
        If Not selectednode.Tag Is Nothing Then
            myobj = selectednode.Tag
            myobj.nodefilter = search_string
        End If
        If do_not_do_filter Then Exit Sub
        ' After filtering, check_object_types hides rows of unwanted types.
        do_filter_xg(search_string, xgNewTab, ToolStripStatusLabel1)
        check_object_types()
    End Sub

    Private Sub xgNewTab_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgNewTab.CurrentCellChanged
        GridSetCurrentCellColor(xgNewTab, currentcell)
    End Sub

    ''' <summary>
    ''' Builds seltab from cell 0 and the current schema; in the favourites layout cell 0 is split
    ''' by split_tabname first.
    ''' </summary>
    Private Sub xgNewTab_CurrentRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgNewTab.CurrentRowChanged
        Dim tabname As String
        On Error GoTo err_
        If xgNewTab.DataRows.Count < 1 Then Exit Sub '9-jan
        If xgNewTab.CurrentRow Is Nothing Then Exit Sub
        If Not TypeOf (xgNewTab.CurrentRow) Is Xceed.Grid.DataRow Then Exit Sub
        Dim dr As Xceed.Grid.DataRow = xgNewTab.CurrentRow
        tabname = Trim(CType(dr, Xceed.Grid.CellRow).Cells(0).Value)
        If middle_grid_display_type = 1 Then  'favourite selected so the tablename field is a concatenation of all the screen fields
            split_tabname(db, tabname, newtab_creator, tabname)
        End If
        seltab = get_tabname(db, newtab_creator, tabname, , newdbs)
        If Not dbanewtab_schemaonly Then
            ToolStripStatusLabel1.Text = "Selected " & objname & ": " & seltab
        End If
        Exit Sub
err_:
        err_msg_simple("xgNewTab_CurrentRowChanged", Err.Description)
    End Sub

    ''' <summary>
    ''' Status text from the selected count on the visible page. One row shows its name for tables,
    ''' or its from and to tables for joins. No tables clears the text, and more shows the count.
    ''' </summary>
    Private Sub selection_msg()
        If sstable.SelectedIndex = 0 Then
            If xgNewTab.SelectedRows.Count = 1 Then
                ToolStripStatusLabel1.Text = "Selected " & objname & ": " & seltab
            Else
                If xgNewTab.SelectedRows.Count = 0 Then
                    ToolStripStatusLabel1.Text = ""
                Else
                    ToolStripStatusLabel1.Text = xgNewTab.SelectedRows.Count.ToString & " " & objname & "s selected"
                End If

            End If
        Else
            If xgJoins.SelectedRows.Count = 1 Then
                Dim dr As Xceed.Grid.DataRow = xgJoins.SelectedRows.Item(0)
                ToolStripStatusLabel1.Text = "Selected join: " & CType(dr, Xceed.Grid.CellRow).Cells(0).Value & " to " & CType(dr, Xceed.Grid.CellRow).Cells(1).Value
            Else
                ToolStripStatusLabel1.Text = xgJoins.SelectedRows.Count & " joins selected"
            End If
        End If
    End Sub
    Private Sub cmbseltab_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbseltab.SelectedIndexChanged
        'This allows us to select a table on which to show the known joins
        Dim s As Short = cmbseltab.SelectedIndex
        If s < 0 Then Exit Sub

        If TypeOf cmbseltab.SelectedItem Is QTab Then
            Dim tabobj As QTab = cmbseltab.SelectedItem
            ' Kept so comudr_Click can reload this table's joins after relationships are edited.
            selected_tab = tabobj

            get_known(tabobj)

        End If

    End Sub

    Private Sub xgJoins_CurrentRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgJoins.CurrentRowChanged

        If setting_up Then Exit Sub
        Dim dr As Xceed.Grid.DataRow
        seltab = ""
        If xgJoins.CurrentRow Is Nothing Then Exit Sub
        If Not TypeOf (xgJoins.CurrentRow) Is Xceed.Grid.DataRow Then Exit Sub
        dr = xgJoins.CurrentRow

    End Sub


    ''' <summary>
    ''' A double click on either grid acts as OK.
    ''' </summary>
    Private Sub xgJoins_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgJoins.MouseDoubleClick
        comok_Click(sender, e)
    End Sub
    Private Sub xgNewTab_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgNewTab.MouseDoubleClick
        comok_Click(sender, e)
    End Sub

    Private Sub xgJoins_SelectedRowsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgJoins.SelectedRowsChanged
        selection_msg()
    End Sub

    Private Sub xgNewTab_SelectedRowsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgNewTab.SelectedRowsChanged
        selection_msg()
    End Sub
    Private Sub tv_BeforeSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tv.BeforeSelect

        'prevents another click on a node being undertaken while its still processing
        If doing_click Then e.Cancel = True
    End Sub

    Private Sub tvfav_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvfav.AfterSelect
        tvfavNodeClick(tvfav.SelectedNode)
    End Sub

    Private Sub sc_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles sc.Resize
        panelResize()
    End Sub

    Private Sub dbanewtab_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub ToolStripStatusLabel1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.TextChanged

    End Sub

    ''' <summary>
    ''' Tab-only mode turns off row selection, so get_selection_xg falls back to the current row and
    ''' returns one table at most.
    ''' </summary>
    Private Sub set_selection_mode()
        If dbanewtab_tabonly = False Then
            xgNewTab.SelectionMode = SelectionMode.MultiExtended
            xgNewTab.SelectionForeColor = Color.Black
            xgNewTab.SelectionBackColor = Color.LightGray
        Else

            xgNewTab.SelectionMode = SelectionMode.None
        End If

    End Sub


End Class
