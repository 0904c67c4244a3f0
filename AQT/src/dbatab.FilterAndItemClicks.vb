Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Xceed.Chart

Imports Syncfusion.XlsIO

Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

    Private Sub txtfilter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.TextChanged
        Dim searchrow As DataRow, search As String

        ' Errors are skipped line by line, so changing_filter is still reset at the end.
        On Error Resume Next

        If selectednode Is Nothing Then Exit Sub

        ' The placeholder text counts as an empty filter.
        If txtfilter.Text = "Filter objects" Then
            search = ""
        Else
            search = txtfilter.Text
        End If

        SetFilterColour(txtfilter)
        '32: decide here if filter text is different:
        If search_string = search Then Exit Sub
        search_string = search

        Dim objtree As aqt_objtree
        ' The filter is stored on the node even when filtering is suppressed, so the node keeps
        ' its filter text.
        If Not (selectednode.Tag Is Nothing) Then
            objtree = CType(selectednode.Tag, aqt_objtree)
            objtree.nodefilter = search_string
        End If


        '33: stop if disabling from selecting a node
        If do_not_do_filter Then Exit Sub

        changing_filter = True

        ' The current row and the detail grid are cleared because the selected object may be
        ' hidden by the new filter.
        xgtab.CurrentRow = Nothing
        xgdata.DataRows.Clear()
        If search_string = "" Then
            For Each searchrow In xgtab.DataRows
                searchrow.Visible = True
            Next
            ToolStripStatusLabel1.Text = format_word("object", xgtab.DataRows.Count, False) & " displayed"
        Else
            Dim search_type As Short = -1
            ' Search type 1 is used only when the first column holds a schema name or the object
            ' search is shown; otherwise -1 is passed.
            If middle_grid_has_schema_name Or objsearch_displayed Then search_type = 1 '0 = no search, 1 = column 1, 2 = column 1 or 2
            do_filter_xg(search_string, xgtab, ToolStripStatusLabel1, 0, 0, "object", search_type, -1, "")
        End If

        ' lbltabs mirrors the row count shown in the status bar.
        lbltabs.Text = ToolStripStatusLabel1.Text
        lbltabs.BackColor = SystemColors.Control
        changing_filter = False

    End Sub

    Private Sub txtfilter_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.DoubleClick
        find_row()
    End Sub

    Private Sub txtfilter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.Enter
        ToolStripStatusLabel1.Text = "Double-click for a larger filter window"
        txtfilter_hasfocus = True
        FilterEnter(txtfilter, "Filter objects")
    End Sub

    Private Sub txtfilter_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.Leave
        txtfilter_hasfocus = False
        set_filter()
    End Sub

    Private Sub set_filter()
        FilterReset(txtfilter, "Filter objects")
    End Sub
    Private Sub set_filterS()
        FilterReset(txtfilters, "Filter schemas")
    End Sub
    Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        tvNodeClick(tv.SelectedNode, True)
    End Sub

    Private Sub cmbtab_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtab.SelectedIndexChanged
        cmbtab_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub cmbdata_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmbdata_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub cmbdbs_SelectedIndexChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        cmbdbs_SelectedIndexChanged(sender, e)
    End Sub

    Private Sub CustomizeMainToolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CustomizeMainToolbar.Click
        ' The toolbar is rebuilt only when customisation reports a change.
        If show_toolbar_customise(toollist, showcaption, default_toollist, toolbar_id, 1) Then show_toolbar()
    End Sub

    Private Sub ts_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ts.MouseClick
        If e.Button = MouseButtons.Right Then
        End If
    End Sub

    Private Sub mentoolcust_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mentoolcust.Click
        mentbcust.PerformClick()
    End Sub

    Private Sub menObjTree_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menObjTree.ItemClicked
        'event: an object selection in the objects tree was selected
        '-> call object selected routine
        Dim objdata As Object, objitem As ListItemObj
        Dim clickeditem As ToolStripItem

        On Error GoTo err_menobjtree_click

        clickeditem = e.ClickedItem
        objdata = clickeditem.Tag
        If objdata Is Nothing Then Exit Sub

        If TypeOf objdata Is ListItemObj Then
            objitem = CType(objdata, ListItemObj)
            If TypeOf objitem.Data Is AQTCfgObjListEntry Then
                ObjectTreeItemClicked(CType(objitem.Data, AQTCfgObjListEntry), True)
            End If

        ElseIf TypeOf objdata Is AQTCfgObjListEntry Then
            ObjectTreeItemClicked(CType(objdata, AQTCfgObjListEntry), True)
        End If

Exit_menu_objtree:
        Exit Sub

err_menobjtree_click:
        err_msg_simple("menObjTree_click", Err.Description, "")
        GoTo Exit_menu_objtree


    End Sub

    Private Sub ObjectListItemClicked(ByVal Selected_Item As AQTCfgObjDetailEntry, ByVal donotchangemenu3sel As Boolean)

        'selected object detail in menu 3 of the objects section

        If (doing_click) Then
            ToolStripStatusLabel1.Text = "Note: the system is busy - please wait"
            Exit Sub
        End If

        ' The detail grid is set up again only when a different entry is chosen; Object.Equals
        ' also allows Nothing on either side.
        If Not Object.Equals(ObjDetailEntry, Selected_Item) Then
            ObjDetailEntry = Selected_Item
            xgdata_setup()
        End If

        ' When donotchangemenu3sel is True the choice is not remembered as the object's last
        ' detail entry.
        If Not donotchangemenu3sel Then
            If Not ObjDetail Is Nothing And Not ObjDetailEntry Is Nothing Then
                ObjDetail.LastObjectDetailEntry = ObjDetailEntry
            End If
        End If

        menu3_set_checked()

        ' Detail data is fetched only once an object name is set.
        If Len(Tname) > 0 Then
            flexdata_populate_xg()
        End If

    End Sub

    Private Sub ObjectDetailItemClicked(ByVal Selected_Item As AQTCfgObjDetailEntry)

        'copy of xgtab from dbaobjects for the detail object browser

        Dim errtag1 As String = ""
        Dim sql_query As Short
        Dim cont As String, error_str As String

        On Error GoTo err_xgdetail_dbclick

        error_str = ""
        ' No detail description is selected in the data grid, so there is nothing to show and no
        ' dialog opens.
        If ObjDetailR Is Nothing Then Exit Sub

        sql_query = Selected_Item.query
        Dim detail_objtype As String
        detail_objtype = Selected_Item.entry_obj_type

        With dbadetail
            '17:4Feb09 mod to use just a slight modifed copy of xgtab, instead of flexdetail
            .f = Me
            grid_setup_xg(.xgDetail, True, True, opt.stylesheet_name_dbexplorerR(db))
            setup_system_grid_xg(.xgDetail, sql_query, db, Nothing, False)

            .ToolStripStatusLabel1.Text = ""
        End With

        If dbug Then
            mod_trace("DBMenu4", "---------->", "query=" & sql_query, "", "", "", "", "", "")
        End If

        ' If no object name is set, the detail grid is still set up and the dialog still opens,
        ' but it stays unpopulated.
        If Len(Tname) > 0 Then 'added check here so will work for views and procedures too
            Dim sysqrecord As ExSysQuery
            Dim query_type As String
            sysqrecord = Get_System_Query(db, sql_query)
            If sysqrecord Is Nothing Then
                query_type = ""
            Else
                query_type = sysqrecord.type
            End If
            ' Query type "D" lists plain query results through get_tab_cont_xg. Every other type,
            ' including a missing system query (""), goes through get_system_info_xg.
            If query_type = "D" Then
                '7dec10: query results for a SELECT? statement; just display these in a grid for results of query
                With dbadetail
                    cont = get_tab_cont_xg(.xgDetail, db, "Y", 3, "", detail1, detail2, "", error_str, 30, button_id, .ToolStripStatusLabel1, Nothing, detail1_id, detail2_id, abortbutton, Nothing, "")
                    dbadetail.Text = cont
                    .ToolStripStatusLabel1.Text = error_str
                    ' Both this form's ec and the dialog's ec are hidden for plain query results.
                    ec.Visible = False
                    .ec.Visible = False
                End With
            Else
                dbadetail.objtype = detail_objtype
                With dbadetail
                    cont = get_system_info_xg(.xgDetail, 4, sql_query, db, errtag1, detail1, detail2, "", showpref, .ToolStripStatusLabel1, .comabort, .ec, detail1_id, detail2_id, detail_objtype, Nothing, "", abortbutton, Nothing, False, "T", False, False, False, "", False)
                    dbadetail.Text = cont
                    If Len(errtag1) = 0 Then
                        dbadetail.ToolStripStatusLabel1.Text = format_word("object", dbadetail.xgDetail.DataRows.Count, False) & " displayed"
                    Else
                        dbadetail.ToolStripStatusLabel1.Text = errtag1
                    End If

                    '20beb08
                    If query_type = "X" Or query_type = "W" Or query_type = "Q" Then
                        '27may09: use a conditional so fetch using sqlquery, if obj_detail=X (special query) 
                        'or W/Q (from contents, mod 29jan09 to query statement)
                        dbadetail.ec.Visible = True
                    Else
                        dbadetail.ec.Visible = False
                    End If

                End With
            End If
        End If

        ' These values are set after the grid is filled and before the modal ShowDialog, so they
        ' describe the row that was clicked.
        dbadetail.ObjDetailEntry = Selected_Item
        dbadetail.query_flag = ObjDetailR.flag
        dbadetail.db = db
        dbadetail.button_id = button_id
        dbadetail.dbg = db_group

        dbadetail.ShowDialog()

        Exit Sub

' An error anywhere above jumps here after the message, so the dialog is not shown.
err_xgdetail_dbclick:
        err_msg_simple("ObjectDetailItemClicked", Err.Description, "")
    End Sub

    Private Sub ObjectTreeItemClicked(ByVal Selected_Item As AQTCfgObjListEntry, ByVal fetch_data As Boolean)

        'catch event here:
        'selected object in menu 2 of the objects section
        'Most of this routine used to be the sub itemclick

        On Error GoTo err_itemclick
        Dim otype As String
        Dim pos As Short
        Dim obj1 As AQTCfgObjDetailEntry, tdpos As AQTCfgObjectXref

        '20:17Oct09: if cmbtab not set yet, dont do anything, as its all going to fail anyway
        If cmbtab.Items.Count = 0 Then
            Exit Sub
        End If

        ' The object names are cleared so that details of an object from the previous list are not
        ' fetched.
        Tname = ""
        tname_id = ""
        tname_id2 = ""

        '27feb10: correction: set cmbtab index before the setting of obj_list
        loaddatagrid = True
        ' loaddatagrid is True only while the combo index and the menu check marks are being set.
        cmbtab.SelectedIndex = Selected_Item.cmbtab_index

        For Each menitem As ToolStripMenuItem In menObjTree.Items
            ' Only the menu item whose Tag is this entry stays checked.
            menitem.Checked = Object.Equals(menitem.Tag, Selected_Item)
        Next
        loaddatagrid = False

        ' This is recorded even when the entry is unchanged.
        ObjTree.LastObjListEntry = Selected_Item

        If Object.Equals(ObjListEntry, Selected_Item) Then
            '17Feb07: if menus the same, return: no need to do anything
        Else
            ObjListEntry = Selected_Item

            'add menu2_otype so we know what the objects currently in menu 2 are
            '(set in load) "I" for indexes or "C" for constraints
            If Not ObjListEntry Is Nothing Then
                menu2_otype = ObjListEntry.objtype
                If menu2_otype = "" Then
                    menu2_otype = ObjTree.type
                End If
            End If
            '2sep08: schema selection needs to allow for a schema name in first column of objects:
            middle_grid_has_schema_name = (ObjListEntry.queryflag = "s")
            otype = menu2_otype 'was ObjTree.type
            If otype = "Z" Then
                'select from multiple - take first from list
                'obtain types from current version
                otype = "T"
            End If

            ' A numeric type is a cross-reference position. It is replaced by that entry's first
            ' object type, and it stays numeric when FindXrefEntry finds nothing.
            If IsNumeric(otype) Then
                pos = CShort(Val(otype))
                tdpos = db_group.FindXrefEntry(pos)
                '23feb09 tdpos can be nothing: only if pos = -1 eg non-field detail (like notes)
                If Not (tdpos Is Nothing) Then
                    otype = tdpos.objtype(1)
                End If
            End If
            ObjectTypeChanged(otype)

            'call to fill in flextab: calls load, which will populate the detail tables. incl:
            'Adaptive: fill menu 3 and 4 with number=1, populate grid
            'gen. case: fill menu 3 with number=1 and select the first menu 4 item
            flextab_setup()
            'fix for fetching the selected detail

            'get detail and make sure it hasnt been magically reset to nothing
            obj1 = Selected_Item.LastObjDetailEntry
            If obj1 Is Nothing Then
                'grab 1st item on the list: obj_list items just scroll back to detail 1
                If ObjDetail.ObjDetailEntry.Count > 0 Then
                    ' ObjDetailEntry is a VB Collection, so Item(1) is its first entry.
                    obj1 = CType(ObjDetail.ObjDetailEntry.Item(1), AQTCfgObjDetailEntry)
                End If
            End If
            ' A query number of 0 is never used; the first detail entry takes its place.
            If obj1.query = 0 Then
                obj1 = CType(ObjDetail.ObjDetailEntry.Item(1), AQTCfgObjDetailEntry)
                If ralmevel Then MsgBox("Bad value for ObjDetail.queryno. ObjTree=" & ObjTree.title)
            End If

            ''15feb07: need to set this to nothing: otherwise no effect from selecting different object lists
            ObjDetail = Nothing
            ' Passing True means LastObjectDetailEntry is not overwritten by this automatic
            ' selection.
            ObjectListItemClicked(obj1, True)

            ' The chart button and the chart panel follow whether the list entry names a chart.
            tsobj.Items("chart").Visible = (ObjListEntry.chartname <> "")
            If ObjListEntry.chartname = "" Then
                'this was: sc2.panel2collapsed = true: changed to deal with chart and summary taking up an identical set of actions
                sctab.Panel2Collapsed = True
            Else
                butt_setchecked(tsobj, "chart", sctab.Panel2Collapsed = False)
            End If

        End If
        ' The object grid is refilled even when the same entry was clicked again.
        If fetch_data Then
            flextab_populate(False, tv.SelectedNode, 0)
        End If

Exit_objtreeitemclicked:
        Exit Sub

err_itemclick:
        err_msg_simple("ObjectTreeItemClicked", Err.Description, "")
        Exit Sub
        Resume Next
    End Sub


    Private Sub menObjList_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menObjList.ItemClicked
        'object list item clicked= menu1 
        Dim tag As String
        Dim columns As Collection = Nothing

        Dim mnu As System.Windows.Forms.ToolStripMenuItem

        On Error GoTo err_menobjlist_itemclick

        If TypeOf (e.ClickedItem) Is ToolStripMenuItem Then
            mnu = CType(e.ClickedItem, ToolStripMenuItem)
        Else
            Exit Sub
        End If

        ' Items with submenus only open them and do nothing themselves.
        If mnu.DropDownItems.Count > 0 Then Exit Sub
        ' Mono closes the menu only after this handler; a dialog that the item opens would leave it on screen.
        menObjList.Close()

        If TypeOf mnu.Tag Is AQTCfgObjDetailEntry Then
            ObjectListItemClicked(CType(mnu.Tag, AQTCfgObjDetailEntry), False)
        ElseIf TypeOf mnu.Tag Is String Then
            tag = CStr(mnu.Tag)
            If tag = "" Then
                Exit Sub
            ElseIf strLeft(tag, 3) = "adm" Then
                columns = xgtab_gridsel.GetSelectedItems(0)
                admin_item_clicked(e.ClickedItem.Name, Mid(tag, 4), xgtab_objtype, columns, False)

            Else
                Select Case tag
                    Case "table"
                        display_table(xgtab_objtype, fullname, creator, Tname, creator_id, tname_id, xgtab_objtype)
                    Case "query"
                        show_query_builder(xgtab_objtype, creator, Tname, creator_id, tname_id)
                        '12May08
                    Case "sql"
                        show_sql_window(xgtab_objtype, creator, Tname, creator_id, tname_id)
                    Case "export" : export_data(creator, Tname, creator_id, tname_id)
                    Case "load" : load_data(xgtab_objtype, creator, Tname)
                    Case "datacomp" : compare_data(creator, Tname)
                    Case "run"
                        run_procedure(creator, Tname, creator_id, tname_id, tname_id2)
                    Case "editfile" : edit_file(tname_id)
                    Case "rename" : rename_file(tname_id)
                    Case "summary"
                        SummarizeTable()
                    Case "find"
                        FindTextInTable()
                    Case "favadd"
                        menfavadd_Click(Nothing, Nothing)
                    Case "favdel"
                        menfavd_Click(Nothing, Nothing)
                    Case "rownew"
                        AddNewRow()
                    Case "move"
                        MoveCopyQuery(tname_id)
                    Case "copy"
                        CopyCell(True)


                End Select
            End If
        End If

Exit_menobjlist_itemclick:
        Exit Sub
err_menobjlist_itemclick:
        err_msg_simple("menObjList_ItemClicked", Err.Description, "")
        ' The cursor is reset here because an action may fail while a wait cursor is showing.
        System.Windows.Forms.Cursor.Current = Cursors.Default
        GoTo Exit_menobjlist_itemclick
    End Sub

    Private Sub tsadmin_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsadmin.ItemClicked
        Dim columns As Collection = xgtab_gridsel.GetSelectedItems(0)
        ' Here the whole Tag is the action, with no "adm" prefix removed.
        admin_item_clicked(e.ClickedItem.Name, CType(e.ClickedItem.Tag, String), xgtab_objtype, columns, False)
    End Sub

    Private Sub sc2_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles sc2.SplitterMoved
        form_resize()
    End Sub


    Private Sub menc_DropDownItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menh.DropDownItemClicked
        Dim action_id As Short, foreach As String
        ' The Tag must be numeric text that fits a Short, or the conversion throws.
        action_id = CShort(CStr(e.ClickedItem.Tag))
        ' CStr(False) gives the text "False".
        foreach = CStr(False)
        adm_do_action(action_id, foreach, Nothing, True, False)
    End Sub

    Private Sub menqueries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menqueries.Click
        dbaqueries.Show()
    End Sub

    Private Sub xgdata_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgdata.CurrentCellChanged
        ' With Shift held the selection is extended to this cell; otherwise a new selection starts
        ' here.
        If My.Computer.Keyboard.ShiftKeyDown Then
            'records part of the selection
            xgdata_gridsel.EndSelection()
        Else
            'starts a new selection for the current cell
            xgdata_gridsel.StartSel()
        End If
    End Sub

    Private Sub xgdata_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgdata.CurrentRowChanged
        ''ignore grouping rows
        If TypeOf xgdata.CurrentRow Is GroupManagerRow Then Exit Sub

        Dim r As DataRow
        r = CType(xgdata.CurrentRow, DataRow)
        If r Is Nothing Then
            GoTo Clear_currentrowchanged
        End If

        If r.Tag Is Nothing Then
            'added 12jan08. leave as is: need the details from users screen
            xgdata_objtype = ""
            build_context_menu(menobjdet, Nothing, Nothing, False, ObjDetailR)
            Exit Sub
        End If

        'foreach datarow the xgdata tag should hold the detail entity name_id
        Dim objtype As String
        objtype = CStr(r.Tag)
        ' For an empty type ObjDetailR and xgdata_objtype are cleared.
        If objtype = "" Then
            ObjDetailR = Nothing
            xgdata_objtype = ""
            build_context_menu(menobjdet, objtype, Nothing, False, ObjDetailR)
            Exit Sub
        End If

        ' The context menu and ObjDetailR are rebuilt only when the detail type changes.
        If xgdata_objtype <> objtype Then
            'added this so the contents do not keep reinitialising with every click!
            xgdata_objtype = objtype
            ObjDetailR = db_group.FindObjDetail(xgdata_objtype)

            build_context_menu(menobjdet, objtype, Nothing, False, ObjDetailR)

        End If

        'hack 3: 2aug05 primary 
        detail1 = LTrim(CStr(CType(r, CellRow).Cells(0).Value))

        Dim upper_id As Short
        'upper_id = uppermost col's detail id
        upper_id = CShort(xgdata.Columns.Count - 1)
        If upper_id > 0 Then
            detail2 = CStr(CType(r, CellRow).Cells(1).Value)
            detail1_id = CStr(CType(r, CellRow).Cells(upper_id - 1).Value)
            detail2_id = CStr(CType(r, CellRow).Cells(upper_id).Value)
        Else
            ' With a single column, that column holds detail1's id and there is no second detail.
            detail1_id = CStr(CType(r, CellRow).Cells(upper_id).Value)
            detail2_id = ""
            detail2 = ""
        End If

        If Not ObjDetailR Is Nothing Then
            ' Flag "*" means there is a single name whose id sits in the last column, so that id
            ' moves to detail1_id.
            If ObjDetailR.flag = "*" Then
                detail2 = ""
                detail1_id = detail2_id
                detail2_id = ""
            End If
            ' Flag "@" keeps both ids but drops the second name.
            If ObjDetailR.flag = "@" Then
                detail2 = ""
            End If
        End If

        Exit Sub

Clear_currentrowchanged:
        menobjdet.Items.Clear()
        xgdata_objtype = ""

    End Sub

    Private Sub xgdata_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgdata.Enter
        ' gridclicked records the last grid entered and decides which grid Select All acts on.
        gridclicked = "xgdata"
    End Sub
    Private Sub xgtab_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgtab.Enter
        gridclicked = "xgtab"
    End Sub

    Private Sub menopt_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menopt.Click
        opt_flag = "N"
        dbaoptions.start_tab = "tabinfo"
        dbaoptions.db = db

        dbaoptions.ShowDialog()
        ' The options are reapplied after the modal dialog closes.
        set_mon_visible()
        set_database_options()

        mencache_Click(Nothing, Nothing)

    End Sub

    Private Sub xgtab_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgtab.MouseDoubleClick
        Dim origcell As String

        Try
            If xgtab.CurrentCell Is Nothing Then Exit Sub

            ' Only a double-click in the first column opens the object. In other columns, values
            ' longer than 10 characters are shown in a message box.
            If xgtab.CurrentColumn.Index > 0 Then
                origcell = xgtab.CurrentCell.Value.ToString
                If Len(origcell) > 10 Then
                    msg_box(origcell, Me, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
                End If
                Exit Sub
            End If

            do_double_click()
            grid_sorting = False
        Catch ex As System.Exception
            err_msg_simple("xgtab_dbclick", ex.Message, "")
        End Try
    End Sub

    Private Sub menselall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menselall.Click
        If gridclicked = "xgdata" And ec.Visible Then
        End If
        ' Any value other than "xgtab", including an empty one, selects all in xgdata.
        If gridclicked = "xgtab" Then
            xgtab_gridsel.SelectAll()
        Else
            xgdata_gridsel.SelectAll()
        End If

    End Sub

End Class
