' Handles clicks on the form's toolbars and its context menu. Each click is routed by the clicked
' item's Name (for the context menu, by its Tag) either to an existing menu Click handler or to a
' local action. The tsexp and tstv handlers repeat the same refresh, favourites and history
' branches. ts and cm both pass into item_clicked, which holds one Select over lower-cased keys.
' The last three methods set the visibility of the load, new-row and admin items from options read
' for the current db, and set_readonlymode calls set_loadbutton_visible so the two stay in step.
Imports Xceed.Grid

Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

    'necessary b/c i usually don't call show_node - to make it fast - and for query I expect search to bring data

#Region "export tree toolbar"
    ''' <summary>
    ''' Each named branch ends with Return. Names that match no Case fall to the Else, where a
    ''' "Hist" prefix marks a history entry and anything else is taken as an admin action whose
    ''' numeric code is held in the item's Tag.
    ''' </summary>
    Private Sub tsexp_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsexp.ItemClicked
        Select Case e.ClickedItem.Name
            Case "refresh"
                ' ObjTree is set to Nothing before either refresh path runs, so neither path
                ' starts from the previous object tree.
                ObjTree = Nothing
                If query_displayed = True Then
                    query_show_tree(tvquery)
                Else
                    If cmbdbs.Visible Then
                        Dim dbase As String = cmbdbs.Text
                        ' blnDbatab_load is True only while load_database_info runs and is set
                        ' back to False straight after it. The database is reloaded only while the
                        ' cmbdbs selector is visible.
                        blnDbatab_load = True
                        load_database_info(db, dbase)
                        blnDbatab_load = False
                    End If
                    tv_refresh(True)
                End If
                Return
            Case "collapse"
                'dont collapse the whole tree
                For i As Short = 1 To tv.Nodes.Count - 1
                    If tv.Nodes(i).IsExpanded Then tv.Nodes(i).Collapse()
                Next
                Return
            Case "favadd"
                ' objname, objtype and the id fields are blanked and both flags are set to False
                ' before the dialog opens modally. show_fav_tree runs only after ShowDialog
                ' returns, so the tree is redrawn once the dialog has closed.
                dbafavadd.db = db
                dbafavadd.objname = ""    'the entire table is selected
                dbafavadd.objtype = ""  'the server objecttype
                dbafavadd.creator_id = ""
                dbafavadd.tname_id = ""
                dbafavadd.tname_id2 = ""  'secondary table and index
                dbafavadd.dbname = switchdb  'the character database designation
                dbafavadd.cannot_change_query = False
                dbafavadd.AddSchema = False
                dbafavadd.ShowDialog()

                show_fav_tree()
                Return
            Case "favorg"
                ' Reuses the menu handlers so the toolbar button and the menu item share one code
                ' path.
                menfavp_Click(menfavp, New System.EventArgs)
                Return
            Case "favdel"
                menfavd_Click(menfavd, New System.EventArgs)
                Return
            Case "history"
                ' The "history" button itself only opens its drop-down, so clicking it needs no
                ' action.
                Return
            Case Else
                ' History entries are recognised by the first four characters of the name. The
                ' entry loads into xgtab only when its Tag is an ExplorerHist; otherwise nothing
                ' loads, but the drop-down is still emptied below.
                If strLeft(e.ClickedItem.Name, 4) = "Hist" Then
                    If TypeOf e.ClickedItem.Tag Is ExplorerHist Then history_load_xg(CType(e.ClickedItem.Tag, ExplorerHist), xgtab, ToolStripStatusLabel1, tv, cmbtab, txtfilter.Text, True)
                    'if clicked on the db connection history item - remove all the items
                    If tsexp.Items.Item("history") IsNot Nothing Then
                        Dim menhist As ToolStripDropDownButton
                        menhist = tsexp.Items.Item("history")
                        menhist.DropDownItems.Clear()
                    End If
                Else
                    ' Val turns the Tag into a number, and a non-numeric Tag such as "abc" gives
                    ' 0.
                    adm_do_action(Val(e.ClickedItem.Tag), xgtab_objtype, xgtab_gridsel.GetSelectedItems(0), True, False) 'no_rules? 
                End If
        End Select
    End Sub
#End Region
#Region "object tree toolbar"
    ''' <summary>
    ''' Unlike the tsexp handler, this one runs inside a Try and has no Return per branch. Its
    ''' "collapse" closes every non-root node at any depth, where tsexp closes only top-level nodes
    ''' after the first. Names that are not "Hist" entries are ignored here rather than sent to
    ''' adm_do_action.
    ''' </summary>
    Private Sub tstv_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tstv.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "refresh"
                    RefreshExplorer()
                Case "collapse"
                    'collapse all the subitems
                    For Each n As TreeNode In Module1.get_all_nodes(tv)
                        If n.Parent IsNot Nothing Then
                            If n.IsExpanded Then n.Collapse()
                        End If
                    Next
                Case "favadd"
                    dbafavadd.db = db
                    dbafavadd.objname = ""    'the entire table is selected
                    dbafavadd.objtype = ""  'the server objecttype
                    dbafavadd.creator_id = ""
                    dbafavadd.tname_id = ""
                    dbafavadd.tname_id2 = ""  'secondary table and index
                    dbafavadd.dbname = switchdb  'the character database designation
                    dbafavadd.cannot_change_query = False
                    dbafavadd.AddSchema = False
                    dbafavadd.ShowDialog()
                    show_fav_tree()
                Case "favorg"
                    menfavp_Click(menfavp, New System.EventArgs)
                Case "favdel"
                    menfavd_Click(menfavd, New System.EventArgs)
                Case "history"
                    Return
                Case Else
                    If strLeft(e.ClickedItem.Name, 4) = "Hist" Then
                        If TypeOf e.ClickedItem.Tag Is ExplorerHist Then history_load_xg(CType(e.ClickedItem.Tag, ExplorerHist), xgtab, ToolStripStatusLabel1, tv, cmbtab, txtfilter.Text, True)
                        'if clicked on the db connection history item - remove all the items
                        If tstv.Items.Item("history") IsNot Nothing Then
                            Dim menhist As ToolStripDropDownButton
                            menhist = tstv.Items.Item("history")
                            menhist.DropDownItems.Clear()
                        End If
                    End If
            End Select
        Catch ex As Exception
            ' tv_refreshing is reset on any exception, so a failure in one of the branches does
            ' not leave the flag set.
            tv_refreshing = False
            Call err_msg_simple("dbatab>tstv_ItemClicked", ex, e.ClickedItem.Name)
        End Try
    End Sub
#End Region
#Region "ObjectList toolbar"

    ''' <summary>
    ''' The refresh branch passes the original sender through to menrefm_Click.
    ''' </summary>
    Private Sub tsobj_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsobj.ItemClicked
        Select Case e.ClickedItem.Name
            Case "refresh"
                menrefm_Click(sender, New System.EventArgs)
            Case "chart"
                ' Opening panel 2 redraws the chart into xctab each time it is shown, while
                ' closing it only hides the panel. butt_setchecked then mirrors the panel state,
                ' so the button is checked while the chart is visible.
                If sctab.Panel2Collapsed Then
                    sctab.Panel2Collapsed = False
                    do_chart_local(xgtab, xctab, lblobj.Text, ObjListEntry.chartname, lbltabs)
                Else
                    sctab.Panel2Collapsed = True
                End If
                butt_setchecked(tsobj, "chart", Not sctab.Panel2Collapsed)
        End Select
    End Sub
#End Region
#Region "ObjectDetail toolbar"
    Private Sub tsdet_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsdet.ItemClicked
        Select Case e.ClickedItem.Name
            Case "refresh"
                ObjectListItemChanged(True) 'for the current object
            Case "updown"
                mendetbelow_Click(sender, New System.EventArgs) 'switch direction
            Case "chart"
                If scdata.Panel2Collapsed Then
                    scdata.Panel2Collapsed = False
                    ' Only the detail chart path sets xcchart_showing_system_chart, and it does so
                    ' before the chart is drawn.
                    xcchart_showing_system_chart = True
                    do_chart_local(xgdata, xcdata, lbldet.Text, ObjDetailEntry.chartname, lbldata)
                Else
                    scdata.Panel2Collapsed = True
                End If
                butt_setchecked(tsdet, "chart", Not scdata.Panel2Collapsed)
        End Select
    End Sub
#End Region
#Region "ts - Explorer Toolbar"
    Private Sub ts_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
        ' Separators raise ItemClicked too, so they are stopped here before reaching item_clicked.
        If TypeOf e.ClickedItem Is ToolStripSeparator Then Return
        item_clicked(e.ClickedItem.Name, e.ClickedItem.Tag, False)
    End Sub
#End Region
    ''' <summary>
    ''' itemtag is a String, so callers passing a Tag of type Object rely on implicit conversion.
    ''' EditControlItemClicked is True only from the context menu, and it switches "copy" to
    ''' ec_copy. Keys are compared lower-cased, so "Copy" and "copy" both match. A Nothing key
    ''' returns at once.
    ''' </summary>
    Private Sub item_clicked(ByVal itemkey As String, ByVal itemtag As String, ByVal EditControlItemClicked As Boolean)
        Try
            If itemkey Is Nothing Then Return
            ' Several keys ("load", "datacomp", "place", "xxx") are matched but do nothing, which
            ' keeps them out of Case Else.
            Select Case itemkey.ToLower
                Case "conn"
                    'does not exist anydore - allowed to select from connection list
                    menconn_Click(Nothing, New System.EventArgs)
                Case "reconn" 'reconnect to the same database - quick way to close the connection
                    menreconn_Click(menreconn, New System.EventArgs)
                Case "help"
                    show_help(5)
                Case "table"
                    mendisp_Click(mendisp, New System.EventArgs)
                Case "sql"
                    mensql_Click(mensql, New System.EventArgs)
                Case "find"
                    find_row()
                Case "copy" 'copy current window
                    If EditControlItemClicked Then ec_copy() Else mencopy_Click(mencopy, New System.EventArgs)
                Case "load"
                    'done in menobjload name = object to load tag = object type aka tablelike object type
                Case "loads"
                    menload_Click(menload, New System.EventArgs)
                Case "loadm"
                    menloadM_Click(menload, New System.EventArgs)
                Case "export" 'only for tables here
                    menexport_Click(menexport, New System.EventArgs)
                Case "datacomp" 'compare results between 2 SQL or 1 SQL 1 table
                Case "datacomps"  'single comp
                    mendatacomp_Click(mendatacomp, New System.EventArgs)
                Case "datacompm"  'multi comp
                    mencompM_Click(mendatacomp, New System.EventArgs)
                Case "text" 'open external data
                    mengensource_Click(mengensource, New System.EventArgs)
                Case "run" 'run another procedure
                    menrunproc_Click(menrunproc, New System.EventArgs)
                Case "prop" 'property of item=database
                    mendbshelp_Click(mendbshelp, New System.EventArgs)
                Case "explorer" 'explorer
                    mendbex_Click(mendbex, New System.EventArgs)
                Case "alter" 'display system admin objects (for those in the know
                    show_admin(Not tsadmin.Visible)
                Case "query"
                    menqueryb_Click(menqueryb, New System.EventArgs)
                Case "search"
                    mentabfilt_Click(mentabfilt, New System.EventArgs) 'only tables
                Case "fav"
                    menfav_Click(menfav, New System.EventArgs)
                Case "favadd"
                    menfavadd_Click(menfavadd, New System.EventArgs)
                Case "favaddm"
                    menfavmult_Click(menfavmult, New System.EventArgs)
                Case "sysmon"
                    menmon_Click(menmon, New System.EventArgs)
                Case "squery"
                    menquery_Click(menquery, New System.EventArgs)  'puts sql query in query window
                Case "place"
                Case "selall"
                    ec_selectall()
                Case "wrap"
                    ec_wordwrap()
                Case "save"
                    ec_copytofile()
                Case "findtxt"
                    ec_find()
                Case "findnext"
                    ec_findnext()
                Case "abort"
                    ' AbortQuery receives the item's tag before the form-level abort flag is set.
                    AbortQuery(db, itemtag)
                    abort = True
                Case "pause"
                    PauseQuery(itemtag)
                Case "summary" 'run only the get_summary class
                    SummarizeTable()
                Case "print"
                    ec_print()
                Case "objsearch"
                    ObjSearch()
                Case "format"
                    ec_format()
                Case "xxx"
                Case Else
                    ' Unknown keys are silent unless philc is set.
                    If philc Then
                        MsgBox("Unknown action: " & itemkey)
                    End If
            End Select
        Catch ex As Exception
            Call err_msg_simple("dbatab>item_clicked", ex, itemkey)
        End Try
    End Sub
    Private Sub cm_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cm.ItemClicked
        'the tag contains the menID
        item_clicked(e.ClickedItem.Tag, e.ClickedItem.Tag, True)
    End Sub
    Private Sub ec_findnext()
        Try
            ' When the edit control is hidden, the request is ignored. Errors are reported through
            ' err_msg_simple with the exception message.
            If ec.Visible = False Then Return
            ec.FindNext()
        Catch ex As Exception
            Call err_msg_simple("dbatnew > ec_findnext: ", ex.Message, "")
        End Try

    End Sub
    Private Sub ec_find()
        Try
            If ec.Visible = False Then Return
            ec.ShowFindDialog()
        Catch ex As Exception
            Call err_msg_simple("dbatnew > ec_find: ", ex.Message, "")
        End Try

    End Sub
    Private Sub mendbex_DisplayStyleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles mendbex.DisplayStyleChanged

    End Sub
    Public Sub set_readonlymode()
        ' bzoom is True when writing is allowed. menNewRow follows it, and the load items are
        ' recomputed for the current xgtab_objtype.
        Dim bzoom As Boolean = Not opt.readonlymode(db)
        menNewRow.Visible = bzoom 'no adds allowed in read only mode
        set_loadbutton_visible(xgtab_objtype)
    End Sub
    Public Sub set_showadm(ByVal dbugmsg As Boolean)
        ' show_adm starts from the option and is forced to False if the admin ini file is not
        ' found. Trace messages appear only when both dbug and dbugmsg are True.
        show_adm = Not opt.adm_hide_adm(db)
        Dim st1 As String = "Admin system not shown "
        If show_adm Then
            If fileexists(db.adm_inifile, True) = False Then
                If (dbug And dbugmsg) Then mod_trace(st1 & " as cannot find admin file " & db.adm_inifile, "", "", "", "", "", "", "", "")
                show_adm = False   'no admin system installed.
            End If
        Else
            If (dbug And dbugmsg) Then mod_trace(st1 & " on user request", "", "", "", "", "", "", "", "")
        End If
        ' show_admin receives the final value. When it is False, the alter and sysmon buttons and
        ' their menus are hidden, but this method never makes them visible again when it is True.
        show_admin(show_adm)
        'hide database admin buttons if not purchased
        If show_adm = False Then
            butt_setvis(ts, "alter", False)
            butt_setvis(ts, "sysmon", False)
            menadmin.Visible = False
            menmon.Visible = False
        End If
    End Sub

    Private Sub set_loadbutton_visible(ByVal objtype As String)
        Dim bzoom As Boolean
        'disable saves if read only mode
        bzoom = (Not opt.readonlymode(db)) And is_tabletype(objtype)
        menload.Visible = bzoom
        Dim blnLoadMult As Boolean
        blnLoadMult = (Get_Setting("Options", "LoadMult", "n", False, False) = "y")
        butt_setvis(ts, "load", bzoom)
        butt_setvis(menObjList, "load", bzoom)
        butt_setvis(menobjdet, "load", bzoom)
    End Sub
End Class
