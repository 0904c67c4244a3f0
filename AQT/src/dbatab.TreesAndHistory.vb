' Drives the explorer side of the form: it rebuilds the trees, keeps the explorer history
' drop-down, builds the toolbars above the explorer, and sets up the object-list and detail grids.
' build_tstv and build_tsexp_old attach history_build to the history button's DropDownOpening and
' history_show to its DropDownItemClicked. The menu is rebuilt from ExplorerHistory each time it
' opens, and a chosen entry is reloaded and moved to the front of that collection. build_tv fills
' tv from the group's ObjTree configuration and tags each node with an aqt_objtree. The grid
' routines use the loading_grid, loaddatagrid and flexdata_queryno fields to skip reentrant or
' repeated work.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.IO


Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Diagram.Base.LayoutManager


Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both trees are cleared first, then only one is rebuilt: explorer_displayed picks tv_refresh
    ''' or show_explorer_fav, each passed True.
    ''' </summary>
    Public Sub do_refresh()
        tvfav.Nodes.Clear()
        tv.Nodes.Clear()
        If explorer_displayed Then
            tv_refresh(True)
        Else
            show_explorer_fav(True)
        End If
    End Sub
    Public Sub fav_folder_changed()
        Try
            ' With no nodes in tvfav the call returns at once and fav_rebuild is left unchanged.
            If tvfav.Nodes.Count = 0 Then
                Exit Sub
            End If
            If fav_displayed Then
                show_fav_tree()
            Else
                ' When favourites are not on screen, the rebuild is only flagged in fav_rebuild
                ' and not done now.
                fav_rebuild = True
            End If
        Catch ex As Exception
            err_msg_simple("dbatnew > fav_folder_changed: ", ex.Message, "")
        End Try
    End Sub
    '******************************************************************************************************************
    '     QUERY EXPLORER HISTORY
    '******************************************************************************************************************
    Private Function hist_find_entry(ByRef queryno As Short, ByRef creator As String, ByRef creator_id As String, ByRef dbname As String) As ExplorerHist
        ' Returns the first ExplorerHistory entry whose queryno, creator and creator_id all match,
        ' or Nothing when none matches or an error is caught.
        Dim hist_case As ExplorerHist

        Try

            hist_case = Nothing
            ' A Nothing creator_id becomes "" before comparing; because it is ByRef, the caller's
            ' variable is changed too.
            If creator_id Is Nothing Then creator_id = ""
            For Each hist_case In ExplorerHistory
                If hist_case.queryno = queryno And
                   hist_case.creator = creator And
                   hist_case.creator_id = creator_id Then
                    Return hist_case
                End If
            Next
        Catch ex As Exception
            err_msg_simple("dbatnew > hist_find_entry: ", ex.Message, "")
        End Try
        Return Nothing

    End Function
    Private Sub history_build(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim p2 As ToolStripMenuItem
        Dim hist_case As ExplorerHist
        Dim i As Integer
        Dim dd As ToolStripDropDownButton

        Try


            ' The sender is converted to a drop-down button without an explicit cast, which Option
            ' Strict Off allows; a sender of another type throws and is caught below.
            dd = sender
            If dd Is Nothing Then
                Exit Sub
            End If
            dd.DropDownItems.Clear()
            i = 0
            For Each hist_case In ExplorerHistory
                ' i counts every entry, skipped ones included, so item names follow the position
                ' in ExplorerHistory. If entry 2 has no caption, the items shown are Hist1 and
                ' Hist3.
                i = i + 1
                ' Entries with no node or with an empty caption are left out of the menu.
                If Not hist_case.nd Is Nothing And hist_case.Caption <> "" Then
                    p2 = add_toolbar_dropdownitem(dd, hist_case.Caption, hist_case.image, "Hist" & i, False, "", True)
                    ' The entry itself goes in Tag, so history_show can reload it without
                    ' searching the collection.
                    p2.Tag = hist_case
                End If
            Next
            ' With nothing listed, the button is disabled.
            dd.Enabled = dd.DropDownItems.Count > 0
        Catch ex As Exception
            err_msg_simple("dbatnew > history_build: ", ex.Message, "")
        End Try
    End Sub

    Private Sub history_show(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
        On Error GoTo err_
        Dim dd As ToolStripDropDownItem
        Dim hist_case As ExplorerHist
        Dim p As ToolStripDropDownButton


        ' Items without an ExplorerHist in Tag fall through the three checks below and are
        ' ignored.
        dd = e.ClickedItem
        If dd Is Nothing Then
            Exit Sub
        End If
        If dd.Tag Is Nothing Then
            Exit Sub
        End If
        If Not TypeOf dd.Tag Is ExplorerHist Then
            Exit Sub
        End If
        p = tstv.Items.Item("history")
        ' The history drop-down on tstv is closed before the entry is loaded into xgtab and the
        ' tree.
        p.DropDown.Close()
        hist_case = dd.Tag
        history_load_xg(hist_case, xgtab, ToolStripStatusLabel1, tv, cmbtab, txtfilter.Text, True)
        ' The entry is removed by its itemkey and re-added with Before 1, which moves it to the
        ' front. The most recently shown entry is therefore listed first the next time the menu
        ' opens.
        ExplorerHistory.Remove(hist_case.itemkey)
        ExplorerHistory.Add(hist_case, hist_case.itemkey, 1)
        Exit Sub
err_:
        err_msg_simple("histshow", Err.Description, "")
    End Sub

    Private Sub adm_do_action(ByRef action_number As Short, ByVal obtype As String, ByVal selected_item As Collection, Optional ByRef pass_fullname As Boolean = True, Optional ByVal rightgrid As Boolean = False)
        Dim tabname As String
        Dim parms(10) As String
        Dim s As String
        Dim ia As admactionobj
        Dim sql As String

        Try

            sql = ""
            ' An action number of 0 means there is nothing to run.
            If action_number = 0 Then Exit Sub
            ' msgflag(4) is a one-shot flag. Whichever notice runs first clears it, so at most one
            ' of the two is shown.
            If regtype <> "X" And msgflag(4) Then
                msgflag(4) = False
                dbaregx.ShowDialog()
            End If
            If days_left_in_ee_trial >= 0 And msgflag(4) Then
                MsgBox("Note: you have " & format_word("day", days_left_in_ee_trial, True) & " left in your trial of the Extended Edition")
                msgflag(4) = False
            End If
            ' Returns when db_group defines no action with this number.
            ia = adm_get_action(db_group, action_number)
            If ia Is Nothing Then Exit Sub

            s = adm_get_one_parm_obj(ia, "mode")
            ' An action without a mode parameter is treated as "prop".
            If s = "" Then s = "prop" 'for backwards compat only
            If rightgrid Then
                ' The name built from detail1/detail2 is kept in a local, so the public fullname
                ' field stays that of the left grid's object.
                Dim fullname As String = get_tabname(db, detail1, detail2, True, "", False, False, "")
                ' For a name X the default query is "Select * from X". When pass_fullname is
                ' False, both tabname and sql are blanked, so the action gets neither.
                If fullname <> "" Then sql = "Select * from " & fullname
                If pass_fullname Then
                    tabname = fullname
                Else
                    tabname = ""
                    sql = ""
                End If
                ' The right-grid branch passes detail1, detail2 and their ids with an empty last
                ' argument. The left-grid branch below passes creator, Tname and tname_id2
                ' instead.
                adm_set_passparms(parms, detail1, detail2, tabname, detail1_id, detail2_id, sql, switchdb, "")
            Else
                If fullname <> "" Then sql = "Select * from " & fullname
                If pass_fullname Then
                    tabname = fullname
                Else
                    tabname = ""
                    sql = ""
                End If
                adm_set_passparms(parms, creator, Tname, tabname, creator_id, tname_id, sql, switchdb, tname_id2)
            End If

            admin_show_object(db.db_group, db, parms, action_number, s, obtype, selected_item, False, Me, rightgrid)
        Catch ex As Exception
            err_msg_simple("dbatnew > adm_do_action: ", ex.Message, "")

        End Try
    End Sub

    Private Sub build_tsexp_old()
        Dim addmenu As Short

        Try
            tsexp.Items.Clear()
            init_ts(tsexp)

            ' The button list depends on which view is shown: favourites first, then query,
            ' otherwise the full explorer set. Only favourites use addmenu 3.
            If fav_displayed Then
                toollist_exp = "favadd,favorg"
                addmenu = 3
            ElseIf query_displayed Then
                toollist_exp = "refresh"
                addmenu = 0
            Else
                toollist_exp = "refresh,collapse,history:a,sep:s:1:0,newtab:d:1:0,prop:d:1:0,alter:d:1:0,cancel:d:1:0,tools:a:1:0"
                addmenu = 0
            End If

            toolbar_id_exp = "exp"
            setup_toolbar_ts(tsexp, toolbar_id_exp, toollist_exp, addmenu)
            ' History is enabled only when ExplorerHistory has entries. Its handlers are attached
            ' here so the menu is built lazily on opening.
            If tsexp.Items("history") IsNot Nothing Then
                tsexp.Items.Item("history").Enabled = ExplorerHistory.Count > 0
                With CType(tsexp.Items.Item("history"), ToolStripDropDownItem)
                    AddHandler .DropDownOpening, AddressOf history_build
                    AddHandler .DropDownItemClicked, AddressOf history_show
                End With
            End If

            If Not fav_displayed And Not query_displayed And show_adm Then
            End If
            If tsexp.Items("history") IsNot Nothing Then
            End If
        Catch ex As Exception
            err_msg_simple("dbatnew > build_tsexp_old: ", ex.Message, "")


        End Try

    End Sub
    Private Sub build_tsexp()
        Dim addmenu As Short

        Try
            tsexp.Items.Clear()
            init_ts(tsexp)
            ' Builds a fixed list with no history button; build_tstv now holds the view-dependent
            ' buttons.
            toollist_exp = "newtab:d:1:0,prop:d:1:0,alter:d:1:0,cancel:d:1:0,tools:a:1:0"
            addmenu = 0

            toolbar_id_exp = "exp"
            setup_toolbar_ts(tsexp, toolbar_id_exp, toollist_exp, addmenu)
        Catch ex As Exception
            err_msg_simple("dbatnew > build_tsexp: ", ex.Message, "")


        End Try

    End Sub
    Private Sub build_tstv()
        Dim addmenu As Short
        Dim toollist_tstv As String
        Dim j As Short
        Dim tb As ToolStrip
        Dim toolbar_id_tstv As String

        Try
            tstv.Items.Clear()
            ' Uses the same view-dependent choice as build_tsexp_old, but the explorer set is
            ' limited to collapse, history and refresh.
            If fav_displayed Then
                toollist_tstv = "favadd,favorg"
                addmenu = 3
            ElseIf query_displayed Then
                toollist_tstv = "refresh"
                addmenu = 0
            Else
                toollist_tstv = "collapse,history:a,refresh"
                addmenu = 0
            End If
            tb = tstv
            toolbar_id_tstv = "tsexp"
            setup_toolbar_ts(tb, toolbar_id_tstv, toollist_tstv, addmenu)
            tstv = tb
            ' All buttons get zero margin so the strip stays compact.
            For j = 0 To tstv.Items.Count - 1
                tstv.Items(j).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
            Next
            If tstv.Items("history") IsNot Nothing Then
                tstv.Items.Item("history").Enabled = ExplorerHistory.Count > 0
                With CType(tstv.Items.Item("history"), ToolStripDropDownItem)
                    AddHandler .DropDownOpening, AddressOf history_build
                    AddHandler .DropDownItemClicked, AddressOf history_show
                End With
            End If

            If Not fav_displayed And Not query_displayed And show_adm Then
            End If
            If tstv.Items("history") IsNot Nothing Then
            End If
        Catch ex As Exception
            err_msg_simple("dbatnew > build_tstv: ", ex.Message, "")


        End Try

    End Sub
    Private Sub build_tv()
        Dim nd As Windows.Forms.TreeNode
        Dim rootnd As Windows.Forms.TreeNode
        Dim query_no As Short
        Dim exs As ExSysQuery
        Dim i As Short
        Dim tree As AQTCfgObjTree
        Dim ato As aqt_objtree

        On Error GoTo err_
        ' setting_up stays "Y" while nodes are being added.
        setting_up = "Y"
        tv.Nodes.Clear()
        prevnode_tv = Nothing
        tv.ImageList = dbamdi.imglAQT
        ' The root node has the key "db" and shows the database name with the "database" image.
        rootnd = tv.Nodes.Add("db", db.Name, "database", "database")
        rootnd.EnsureVisible()
        i = 0

        For Each tree In db_group.ObjTree
            query_no = tree.query
            exs = Get_System_Query(db, query_no)
            ' i counts every ObjTree entry, skipped ones included, so the third entry becomes node
            ' "T3" even when the second got no node.
            i = i + 1
            If exs Is Nothing Then
            Else
                ' A node is only added when the system query exists, has at least one column and
                ' non-empty text, and its ShowIf condition, if given, passes adm_showif.
                If exs.cols.Count > 0 And exs.text <> "" Then

                    If tree.ShowIf <> "" Then
                        If Not adm_showif(db, tree.ShowIf, Nothing) Then
                            Continue For
                        End If
                    End If
                    nd = New Windows.Forms.TreeNode
                    nd.Name = "T" & i
                    Dim ik As String = AQTLcase(grid_get_cell_icon_xg(db_group, tree.Type), True)
                    ' A missing image key falls back to "unknown". It is only reported when
                    ' ralmevel or dbug is set.
                    If tv.ImageList.Images.Item(ik) Is Nothing Then
                        Dim msg As String = "Build_TV: image key " & ik & " not found in dbamdi.imglAQT"
                        If ralmevel Then MsgBox(msg)
                        If dbug Then mod_trace(msg, "", "", "", "", "", "", "", "")
                        ik = "unknown"
                    End If
                    nd.ImageKey = ik
                    nd.SelectedImageKey = ik
                    ' Ampersands are stripped from the title so accelerator marks do not show in
                    ' the node text.
                    nd.Text = Replace(tree.title, "&", "")
                    rootnd.Nodes.Add(nd)
                    ' The node's tag marks it as a parent item with no creator and carries the
                    ' object key and icon. It also carries a schema filter that db.GetSchemaFilter
                    ' looks up from the node text and the RememberSchemaFilters option.
                    ato = New aqt_objtree
                    ato.creator = ""
                    ato.creatorid = ""
                    ato.is_parentitem = True
                    ato.objkey = tree.key
                    ato.imagekey = ik
                    ato.nodefilter = db.GetSchemaFilter(nd.Text, opt.RememberSchemaFilters(db))
                    nd.Tag = ato
                End If
            End If
        Next

        setting_up = "N"
        Exit Sub
err_:
        err_msg_simple("build_tv", Err.Description, "")
        Exit Sub
        Resume Next
    End Sub
    Private Sub load_admcfg_file()


        Try
            ' Admin settings are loaded once per group. The user file is read after the main one,
            ' with True as the last argument, and only when it exists.
            If Not db_group.actions.loaded_cfg Then
                load_admin_info(db.db_group, db.adm_inifile, db, False)
                If fileexists(db.adm_inifile_usr, True) Then
                    load_admin_info(db.db_group, db.adm_inifile_usr, db, True)
                End If
            End If


        Catch ex As Exception
            err_msg_simple("dbatnew > load_admcfg_file: ", ex.Message, "")

        End Try
    End Sub
    ''' <summary>
    ''' Adds one child node per subdirectory and recurses depth-first. Each node's Name is the full
    ''' path, and its images are "closed" and "open".
    ''' </summary>
    Private Sub query_show_tree_one(ByVal fdir As String, ByVal nd As Windows.Forms.TreeNode)
        Dim fd As DirectoryInfo
        Dim nd1 As TreeNode
        Dim elapsed_time As Double
        Dim root As DirectoryInfo

        On Error GoTo err_

        elapsed_time = DateAndTime.Timer
        root = New DirectoryInfo(fdir)
        For Each fd In root.GetDirectories
            nd1 = New TreeNode
            nd1.Text = fd.Name
            nd1.Name = fd.FullName
            nd1.ImageKey = "closed"
            nd1.SelectedImageKey = "open"
            nd.Nodes.Add(nd1)
            query_show_tree_one(fd.FullName, nd1)


        Next
        ' The measured time for a folder includes all of its subfolders. It is traced only when
        ' dbug is set.
        elapsed_time = DateAndTime.Timer - elapsed_time
        If dbug Then mod_trace("query_show_tree", fdir, elapsed_time.ToString, "", "", "", "", "", "")
        Exit Sub
err_:
        ' An error stops this folder's level, but nodes added before the error stay in the tree.
        err_msg_simple("query_show_tree_one", Err.Description, fdir)
    End Sub


    Private Sub set_mon_visible()


        Try
            Dim visi As Boolean
            ' The monitor button and menu are shown only when the group has a monitor and the
            ' disable_sysmon option is off.
            visi = db_group.actions.has_monitor And Not opt.disable_sysmon.value

            butt_setvis(ts, "sysmon", visi)

            menmon.Visible = visi
        Catch ex As Exception
            err_msg_simple("dbatnew > set_mon_visible: ", ex.Message, "")


        End Try
    End Sub
    Private Sub unused_flexdata_populate()
        On Error GoTo err_
        ToolStripStatusLabel1.Text = ""

        ' Does the same work as flexdata_populate_xg, but without its busy check.
        loaddatagrid = True
        xgdata_setup()
        loading_grid = True
        grdtabclick()
        loading_grid = False
        loaddatagrid = False
        datamaxcol = (xgdata.Columns.Count - 1)

        Exit Sub
err_:
        err_msg_simple("fd_pop", Err.Description, "")
        loading_grid = False
    End Sub

    Private Sub flexdata_populate_xg()
        On Error GoTo err_

        ' loading_grid is True while grdtabclick runs, so a nested call only shows a busy note and
        ' returns.
        If loading_grid Then
            ToolStripStatusLabel1.Text = "Note: the system is busy - please wait"
            Exit Sub
        Else
            ToolStripStatusLabel1.Text = ""
        End If
        loaddatagrid = True
        xgdata_setup()
        loading_grid = True
        grdtabclick()
        loading_grid = False
        loaddatagrid = False
        ' datamaxcol is the last column index; five columns give 4.
        datamaxcol = (xgdata.Columns.Count - 1)

        Exit Sub
err_:
        err_msg_simple("fd_pop", Err.Description, "")
        ' The handler clears loading_grid so a failure does not leave later calls reporting busy.
        loading_grid = False
    End Sub
    Private Sub xgdata_setup()
        Dim query_no As Short
        Dim col As Column

        On Error GoTo err_
        query_no = ObjDetailEntry.query
        ' Query number 0 means no query is configured; doing_click is cleared before returning.
        If query_no = 0 Then
            MsgBox("No query defined for menu=" & ObjDetailEntry.title & ". Probable error in system setup.")
            doing_click = False
            Exit Sub
        End If
        ' flexdata_queryno holds the query already loaded, so the same query skips the rebuild.
        ' Columns and their sort handlers are set up only when the query changes.
        If flexdata_queryno = query_no Then
            Exit Sub
        End If
        flexdata_queryno = query_no

        xgdata_gridsel.ResetSelection()
        setup_system_grid_xg(xgdata, query_no, db, Nothing, False)
        For Each col In xgdata.Columns
            ' Changing a column's sort direction resets the grid selection.
            AddHandler col.SortDirectionChanged, AddressOf ResetSelection_xgdata
        Next

        ec.Visible = False
        resize_grid_xg(xgdata, 1.4)
        Exit Sub
err_:
        err_msg_simple("flexdata_setup", Err.Description, "")
    End Sub

    Private Sub dbatab_init()
        db.doingquery = False
    End Sub

    Private Sub find_row()

        Try

            ' changing_filter is True for the duration of the filter dialog call.
            changing_filter = True
            FilterDoubleClick(txtfilter, lblobj.Text, "Filter objects")
            changing_filter = False
        Catch ex As Exception
            err_msg_simple("dbatnew > find_row: ", ex.Message, "")


        End Try
    End Sub

    Private Sub form_resize()

        Try

            ' already_doing_resize blocks a nested call while sc1 is being moved and sized.
            If loading_form Then Exit Sub
            If already_doing_resize Then Exit Sub

            already_doing_resize = True
            Dim ToolStripHeight As Integer
            ' The toolbar height is 45 when showcaption is 1, else 25. With ts.Top 0 and
            ' showcaption 1, sc1.Top becomes 50.
            If showcaption = 1 Then
                ToolStripHeight = 45
            Else
                ToolStripHeight = 25
            End If
            sc1.Top = ts.Top + ToolStripHeight + 5
            sc1.Height = Me.Height - sc1.Top - statmsg.Height - 45
            sc1.Left = 8
            sc1.Width = Me.Width - 30

            already_doing_resize = False

        Catch ex As Exception
            ' The flag is also cleared on error, so later resizes are not blocked.
            already_doing_resize = False
            err_msg_simple("dbatnew > form_resize: ", ex.Message, "")


        End Try
    End Sub
    Private Sub flextab_setup()
        Dim query_no As Short

        On Error GoTo err_
        ' Unlike xgdata_setup, there is no check for an unchanged query here, so the grid is
        ' rebuilt on every call.
        xgtab.Tag = ""
        query_no = ObjListEntry.query
        If query_no = 0 Then
            MsgBox("No query defined. Probable error in system setup.")
            Exit Sub
        End If
        xgtab_gridsel.ResetSelection()
        Dim col As Column
        setup_system_grid_xg(xgtab, query_no, db, Nothing, False)
        For Each col In xgtab.Columns
            AddHandler col.SortDirectionChanged, AddressOf ResetSelection_xgtab
        Next

        ' After get_window_caption runs, the button tooltip is taken from lbltabs. The form title
        ' is taken from lblobj unless showpref is set.
        get_window_caption(db, query_no, creator, "")
        If Not sbutt Is Nothing Then
            sbutt.ToolTipText = lbltabs.Text
        End If
        If Not showpref Then Me.Text = lblobj.Text
        Exit Sub
err_:
        err_msg_simple("flextab_setup", Err.Description, "")
    End Sub


End Class
