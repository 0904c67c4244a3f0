' Fills the explorer's object-list grid, either by fetching fresh data or by restoring it from an
' in-memory history of earlier grids, and it maintains that history. flextab_populate resets the
' form, calls flextab_populate_new, and then updates the labels and the chart and wires mouse
' handlers onto the new cells and rows. flextab_populate_new reuses a matching history entry when
' it is not refreshing and disk caching is off. Otherwise it fetches through get_system_info_xg
' and stores the grid as a new ExplorerHist holding the row data, a column-definition string and
' the caption. history_load_xg reverses that storage: load_gridcol_fromhist rebuilds the columns
' from the string written by get_grid_coldef_xg, grid_import refills the rows, and the filter is
' applied again.
Imports Syncfusion.Windows.Forms.Edit

Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Repopulates xgtab for the current object-list entry and refreshes everything on the form
    ''' that depends on it.
    ''' </summary>
    Private Sub flextab_populate(ByRef doing_refresh As Boolean, ByVal nd As TreeNode, Optional ByVal qno As Short = 0)
        Dim from_cache, application_error As Boolean
        Dim thesedots As String
        Dim err_msg As String
        Dim a As String
        Dim gloq As Short
        Dim newcaption As String
        Try
            ' The query number of ObjListEntry, when there is one, takes precedence over the qno
            ' argument.
            If (ObjListEntry IsNot Nothing) Then
                gloq = ObjListEntry.query
            Else
                gloq = qno
            End If
            ' loading_grid stays True while the grid is rebuilt; it is cleared below and in the
            ' Catch, so an exception does not leave it set.
            loading_grid = True
            ' Passing False keeps xgtab's rows; only the selections, the detail grid and the
            ' labels are cleared here.
            Call xgtab_reset(False)
            ' An empty dbname makes flextab_populate_new search and save the history; from_cache
            ' comes back ByRef and says whether the rows came from the disk cache.
            newcaption = flextab_populate_new(db, doing_refresh, gloq, xgtab, Nothing, txtfilter.Text, creator, creator_id, menu2_otype, showpref, ToolStripStatusLabel1, tv, cmbtab, tsexp, nd, "", abortbutton, from_cache, True)
            SetFontSize(xgtab)
            thesedots = "object"
            If from_cache Then
                ' ShortCutName(menrefm) puts the refresh menu's actual shortcut into the hint, and
                ' set_lbl_color marks the label differently for cached data.
                lbltabs.Text = format_word(thesedots, xgtab.DataRows.Count, False) & " displayed from cache. Hit " & ShortCutName(menrefm) & " to Refresh"
                set_lbl_color(lbltabs, 1)
            Else
                lbltabs.Text = format_word(thesedots, xgtab.DataRows.Count, False) & " displayed"
                set_lbl_color(lbltabs, 0)
            End If
            loading_grid = False
            ' An empty caption leaves the title and lblobj as xgtab_reset set them; the window
            ' title changes only when prefixes are not shown.
            If newcaption <> "" Then
                If Not showpref Then Me.Text = newcaption
                lblobj.Text = newcaption
            End If
            ' The chart is redrawn only while the lower panel of sctab is visible and an entry
            ' exists to supply the chart name.
            If Not sctab.Panel2Collapsed AndAlso ObjListEntry IsNot Nothing Then
                Call do_chart_local(xgtab, xctab, lblobj.Text, ObjListEntry.chartname, lbltabs)
            End If
            ' No row is current after repopulating, so the selected object names are cleared to
            ' match.
            Tname = ""
            tname_id = ""
            tname_id2 = ""
            ec.Visible = False
            application_error = (xgtab.DataRows.Count = 1)
            Call ObjectListItemChanged(False)
            xgtab.CurrentRow = Nothing
            ' Handlers are attached after each population: every column-manager cell gets
            ' MouseDown, and every data row's MouseEnter runs xgtab_MouseClick.
            For Each cc As Xceed.Grid.Cell In xgtab_colmgr.Cells
                AddHandler cc.MouseDown, AddressOf Me.xgtab_colmgr_MouseDown
            Next
            For Each xr As Xceed.Grid.DataRow In xgtab.DataRows
                AddHandler xr.MouseEnter, AddressOf Me.xgtab_MouseClick
            Next
        Catch ex As Exception
            err_msg = "flextab_pop"
            Dim errobj As ErrObject = Err()
            a = errobj.Description
            err_msg_simple(err_msg, a, "")
            errobj.Description = a
            loading_grid = False
        End Try
    End Sub
    ''' <summary>
    ''' Returns the caption for the grid and fills xg, using either a history entry or a fresh
    ''' fetch; have_read_from_cache reports ByRef whether the disk cache supplied the rows.
    ''' </summary>
    Public Function flextab_populate_new(ByRef db As AQTDatabase, ByRef doing_refresh As Boolean, ByRef queryno As Short, ByRef xg As Xceed.Grid.GridControl, ByRef ca As System.Windows.Forms.Button, ByRef filter As String, ByRef creator As String, ByRef creator_id As String, ByRef objtype As String, ByRef show_prefix As Boolean, ByRef stat As ToolStripStatusLabel, Optional ByRef tv As TreeView = Nothing, Optional ByRef cmb As ComboBox = Nothing, Optional ByRef tsexp As ToolStrip = Nothing, Optional ByRef nd As TreeNode = Nothing, Optional ByRef dbname As String = "", Optional ByVal ab As System.Windows.Forms.ToolStripButton = Nothing, Optional ByRef have_read_from_cache As Boolean = False, Optional ByVal use_cache As Boolean = True) As String
        Dim hist As ExplorerHist
        Dim errtxt As String = ""
        On Error GoTo err_hand
        flextab_populate_new = ""
        hist = Nothing
        Dim wordtext As String
        Dim stattext As String = ""
        ' The out flag is reset first, so every early exit reports no cache read.
        have_read_from_cache = False
        ' The history is used only for the default database; entries are matched on query number,
        ' creator, creator id and switchdb.
        If dbname = "" Then
            hist = hist_find_entry(queryno, creator, creator_id, switchdb)
        End If
        ' A history hit is reused only when not refreshing and with disk caching off;
        ' history_load_xg then sets the status text, and passing False leaves the tree and combo
        ' untouched. It filters with the form's txtfilter.Text, not the filter argument.
        If Not doing_refresh And hist IsNot Nothing And Not opt.use_disk_cache_objects(db) Then
            Call history_load_xg(hist, xg, stat, tv, cmb, txtfilter.Text, False)
            Return hist.Caption
        End If
        Dim usediskcache As Boolean
        ' Data is fetched only when a creator is given or prefixes are hidden; otherwise the
        ' caption stays empty and the status ends blank.
        If Len(creator) > 0 Or Not show_prefix Then
            stat.Text = "Fetching data..."
            usediskcache = opt.use_disk_cache_objects(db)
            ' The disk cache may be read only when all three hold: no refresh, disk caching
            ' enabled and use_cache. A refresh therefore always fetches live data.
            flextab_populate_new = get_system_info_xg(xg, 2, queryno, db, errtxt, creator, "", dbname, show_prefix, stat, ca, Nothing, creator_id, "", objtype, nd, filter.ToString(), ab, Nothing, False, "T", Not doing_refresh And usediskcache And use_cache, have_read_from_cache, False, "", use_cache)
            ' A fetch error goes to the status bar, and the function returns without saving to the
            ' history.
            If Len(errtxt) > 0 Then
                stat.Text = errtxt
                Exit Function
            End If
            wordtext = format_word("object", xg.DataRows.Count, False)
            ' The placeholder text "Filter objects" counts as no filter; with a real filter, the
            ' grid's Tag value is shown as the displayed count.
            If Len(filter) = 0 Or filter = "Filter objects" Then
                stattext = wordtext & " displayed"
            Else
                stattext = wordtext & " (" & xg.Tag & " displayed)"
            End If
            If have_read_from_cache Then
                stattext = stattext & " from cache. Hit F5 to refresh the data"
            End If
        End If
        Dim newhist As ExplorerHist
        Dim objtree As aqt_objtree
        ' The grid is saved only for the default database, only when disk caching is off, and only
        ' when the history size is above zero.
        If dbname = "" And Not opt.use_disk_cache_objects(db) And opt.num_hist_entries.value > 0 Then
            stat.Text = "Saving grid to History"
            newhist = New ExplorerHist
            ' The buttons are enabled during the export, and DoEvents lets their clicks be
            ' processed while it runs; they are disabled again afterwards.
            If ca IsNot Nothing Then
                ca.Enabled = True
            End If
            If ab IsNot Nothing Then
                ab.Enabled = True
            End If
            Application.DoEvents()
            ' Chr(1) and Chr(2) separate the data, the same separators that grid_import uses when
            ' history_load_xg restores it.
            newhist.Data = grid_export(xg, Chr(1), Chr(2), False)
            If ca IsNot Nothing Then
                ca.Enabled = False
            End If
            If ab IsNot Nothing Then
                ab.Enabled = False
            End If
            Application.DoEvents()
            newhist.numrows = xg.DataRows.Count
            newhist.coldef = get_grid_coldef_xg(xg)
            newhist.Caption = flextab_populate_new
            ' The combo index is stored so that history_load_xg can restore it when it reselects
            ' the node.
            newhist.menu2_item = CShort(cmb.SelectedIndex)
            newhist.queryno = queryno
            newhist.creator = creator
            newhist.creator_id = creator_id
            newhist.image = ""
            newhist.nd = nd
            ' Before:=1 puts the new entry at the front of the Collection, so the oldest entry is
            ' last.
            ExplorerHistory.Add(newhist, newhist.itemkey, 1)
            ' For a new query the last entry is trimmed once the limit is exceeded (limit 10: the
            ' 11th add removes index 11). When an older entry for the same query exists, it is
            ' removed by key instead, so the count stays the same.
            If hist Is Nothing Then
                If ExplorerHistory.Count > opt.num_hist_entries.value Then
                    ExplorerHistory.Remove(ExplorerHistory.Count)
                End If
            Else
                ExplorerHistory.Remove(hist.itemkey)
            End If
            ' The image key comes from nd's own tag when nd is directly under a root node, and
            ' from its parent's tag when it is deeper; root nodes get no image.
            If nd IsNot Nothing Then
                If nd.Parent IsNot Nothing Then
                    If nd.Parent.Parent Is Nothing Then
                        objtree = CType(nd.Tag, aqt_objtree)
                    Else
                        objtree = CType(nd.Parent.Tag, aqt_objtree)
                    End If
                    If objtree IsNot Nothing Then
                        newhist.image = objtree.imagekey
                    End If
                End If
                ' Once an entry exists, the history toolbar button is enabled.
                If tstv IsNot Nothing Then
                    If tstv.Items.Item("history") IsNot Nothing Then
                        tstv.Items.Item("history").Enabled = True
                    End If
                End If
            End If
        End If
        ' This final status replaces "Saving grid to History".
        stat.Text = stattext
        Exit Function
err_hand:
        ' On error, the caller receives whatever caption had been assigned so far.
        Dim errobj As ErrObject = Err()
        Dim msg As String = errobj.Description
        err_msg_simple("flextab_popnew", msg, "")
        errobj.Description = msg
    End Function
    ''' <summary>
    ''' Hands the grid, filter, selection and current database context to the admddl form and shows
    ''' it; setvars must run after the fields are set and before Show.
    ''' </summary>
    Private Sub gen_ddl(ByRef actno As Short, ByVal passxg As Xceed.Grid.GridControl, ByVal passfilter As String, ByVal pass_selected_item As Collection, ByVal pass_displaying_favorites As Boolean, ByVal grid_has_schema As Boolean, ByVal obtype As String)
        Try
            ' When regtype is not "X", the dbaregx dialog appears once, because msgflag(4) is
            ' cleared before it is shown.
            If regtype <> "X" And msgflag(4) = True Then
                msgflag(4) = False
                dbaregx.ShowDialog()
            End If
            admddl.db = db
            admddl.dbg = db_group
            admddl.actno = actno
            admddl.creator = creator
            admddl.objtype = obtype
            admddl.pass_xg = passxg
            admddl.pass_filter = passfilter
            admddl.pass_selected_item = pass_selected_item
            admddl.pass_displaying_favorites = pass_displaying_favorites
            admddl.grid_has_schema = grid_has_schema
            admddl.setvars()
            admddl.Show()
            ActivateWindow(admddl)
        Catch ex As Exception
            Call err_msg_simple("dbatnew > gen_ddl: ", ex.Message, "")
        End Try
    End Sub
    Private Function unused_get_menu3_from_objtype(ByRef otype As String, ByRef defaultval As Short) As Short

    End Function
    ''' <summary>
    ''' Builds a string such as "Name=t1,Size=t2*" with one "title=type" pair per column, where "*"
    ''' marks a hidden column; load_gridcol_fromhist parses this format.
    ''' </summary>
    Private Function get_grid_coldef_xg(ByRef xg As Xceed.Grid.GridControl) As String
        Dim x As Integer
        Dim xcol As Xceed.Grid.Column
        Dim hidden As String
        get_grid_coldef_xg = ""
        Try
            x = 1
            For Each xcol In xg.Columns
                If xcol.Visible Then
                    hidden = ""
                Else
                    hidden = "*"
                End If
                addstring(get_grid_coldef_xg, xcol.Title & "=" & grid_get_coltype(xcol) & hidden & ",", x)
            Next
            ' The first x-1 characters are kept, dropping the trailing comma; x stays 1 when there
            ' are no columns, which gives an empty string.
            If x > 1 Then
                get_grid_coldef_xg = Strings.Left(get_grid_coldef_xg, x - 1)
            Else
                get_grid_coldef_xg = ""
            End If
        Catch ex As Exception
            Call err_msg_simple("dbatnew > get_grid_coldef_xg: ", ex.Message, "")
        End Try
    End Function
#Region "history"
    '*******************************************************************************
    'initializes the explorer history
    '*******************************************************************************
    Private Sub history_init()
        ' Empties the history and disables the history button until flextab_populate_new adds an
        ' entry.
        Dim nn As System.Windows.Forms.ToolStripDropDownItem
        Try
            ExplorerHistory.Clear()
            If tstv.Items.Item("history") IsNot Nothing Then
                butt_setenabled(tstv, "history", False)
                nn = CType(tstv.Items.Item("history"), System.Windows.Forms.ToolStripDropDownItem)
            End If
        Catch ex As Exception
            Call err_msg_simple("dbatnew > history_init: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Restores a saved grid into xg. When setnode is True it also reselects the tree node and the
    ''' combo entry that produced it.
    ''' </summary>
    Private Sub history_load_xg(ByRef hist As ExplorerHist, ByRef xg As Xceed.Grid.GridControl, ByRef stat As ToolStripStatusLabel, ByRef tv As TreeView, ByRef cmb As ComboBox, ByRef filter As String, ByRef setnode As Boolean)
        Dim msg, msgdeleted, hiddencols, err_msg As String
        Dim beforecnt As Integer
        On Error GoTo err_hand
        If hist Is Nothing Then Exit Sub
        err_msg = "hist_load"
        If setnode Then
            ' donotgetdata stops the node click and the combo change from starting a fetch while
            ' the saved state is restored.
            donotgetdata = True
            If tv IsNot Nothing And hist.nd IsNot Nothing Then
                tv.SelectedNode = hist.nd
                tvNodeClick(hist.nd, False)
            End If
            If hist.menu2_item >= 0 Then cmb.SelectedIndex = hist.menu2_item
            donotgetdata = False
        End If
        loading_grid = True
        ' Only the details grid xgdata triggers a reset of the dependent grids and labels.
        If xg Is xgdata Then Call xgtab_reset(False)
        stat.Text = "Retrieving display from History buffer..."
        DoEvents()
        xg.Visible = False
        xg.DataRows.Clear()
        ' Columns must be rebuilt before grid_import so the imported rows match the saved layout.
        Call load_gridcol_fromhist(xg, hist.coldef)
        Call grid_import(xg, db.db_group, hist.Data, Chr(1), Chr(2), False)
        ' changing_filter is set while do_filter_xg runs; beforecnt comes back ByRef.
        changing_filter = True
        If filter <> "" Then
            stat.Text = "Applying filter..."
            DoEvents()
        End If
        Call do_filter_xg(filter, xg, Nothing, 0, beforecnt, "object", -1, -1, "")
        changing_filter = False
        lblobj.Text = hist.Caption
        msg = format_word("object", xg.DataRows.Count, False)
        ' When beforecnt differs from the remaining row count, it is shown in parentheses in the
        ' status text.
        If beforecnt <> xg.DataRows.Count Then
            hiddencols = " (" & beforecnt & " displayed)"
        Else
            hiddencols = ""
        End If
        stat.Text = msg & " loaded from History buffer" & hiddencols & ". Hit F5 if you need to refresh the data "
        lbltabs.Text = msg & " displayed"
        errmsg = ""
        xg.CurrentRow = Nothing
        loading_grid = False
        Call grid_resize_rows_xg(xg, db)
        Exit Sub
err_hand:
        loading_grid = False
        Dim errobj As ErrObject = Err()
        msgdeleted = errobj.Description
        err_msg_simple(err_msg, msgdeleted, "")
        errobj.Description = msgdeleted
    End Sub
    Private Sub set_fwd_back_enabled()
        Call butt_setenabled(tstv, "history", True)
    End Sub
    ''' <summary>
    ''' Clears xg's columns and recreates them from a "title=type[*],..." string, so an empty string
    ''' leaves the grid with no columns.
    ''' </summary>
    Private Sub load_gridcol_fromhist(ByRef xg As Xceed.Grid.GridControl, ByRef s As String)
        Dim gotone As Boolean
        Dim st, sn, su As String
        Dim tmp As Integer
        Dim col As Xceed.Grid.Column
        Dim check As Boolean
        Dim ty As Type
        Try
            sn = ""
            su = ""
            xg.Columns.Clear()
            gotone = False
            tmp = 0
            If s = "" Then Exit Sub
            Do Until gotone
                ' get_line advances tmp through s and sets gotone on the last item, which ends the
                ' loop.
                st = get_line(s, ",", tmp, gotone, True, False, False, "", False)
                split_two(st, "=", sn, su, True)
                check = su.EndsWith("*")
                ' A trailing "*" means hidden. For example, "Owner=t*" becomes a hidden column
                ' Owner of the type given by grid_set_coltype("t"), 100 pixels wide.
                If check Then su = remove_last_char(su, "*")
                ty = grid_set_coltype(su)
                col = New Xceed.Grid.Column(sn, ty)
                col.Visible = Not check
                col.Width = 100
                xg.Columns.Add(col)
            Loop
        Catch ex As Exception
            Call err_msg_simple("dbatnew > load_gridcol_fromhist: ", ex.Message, "")
        End Try
    End Sub
#End Region
    Private Sub init_menu()
        ' Resume Next lets each remaining menu image be set even if one call fails.
        On Error Resume Next
        set_menu_image(menreconn, "reconn")
        set_menu_image(mencopy, "copy")
        set_menu_image(mendbex, "explorer")
        set_menu_image(menadmin, "alter")
        set_menu_image(menrefm, "refresh")
        set_menu_image(mendisp, "display")
        set_menu_image(mentabfilt, "search")
        set_menu_image(mendatacomp, "datacomp")
        set_menu_image(menddl, "ddl")
        set_menu_image(mengensource, "text")
        set_menu_image(menrunproc, "run")
        set_menu_image(menexport, "export")
        set_menu_image(menload, "load")
        set_menu_image(mendbshelp, "dbs")
        set_menu_image(menb64, "hex")
        set_menu_image(menepass, "security")
        set_menu_image(menfav, "fav")
        set_menu_image(menfavadd, "favadd")
        set_menu_image(menfavmult, "favaddm")
        set_menu_image(menfavd, "favdel")
        set_menu_image(mendbms, "oradbms")
        set_menu_image(menopenres, "grd")
        set_menu_image(menmon, "sysmon")
        set_menu_image(menchart, "chart")
        set_menu_image(mensumm, "summary")
        set_menu_image(menNewRow, "rownew")
    End Sub
    ''' <summary>
    ''' clear_xgtab decides only whether xgtab's rows are cleared; xgdata's rows, the selections and
    ''' the labels are always reset.
    ''' </summary>
    Private Sub xgtab_reset(ByVal clear_xgtab As Boolean)
        Try
            xgtab_gridsel.ResetSelection()
            xgdata_gridsel.ResetSelection()
            If clear_xgtab Then xgtab.DataRows.Clear()
            xgdata.DataRows.Clear()
            ec.Text = ""
            lbltabs.Text = ""
            lbldata.Text = ""
            lblobj.Text = "Object List"
            lbldet.Text = "Object Details"
            lbltabs.BackColor = SystemColors.Control
        Catch ex As Exception
            Call err_msg_simple("dbatnew > xgtab_reset: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Checks the menu items whose Tag equals ObjDetailEntry and selects the matching cmbdata
    ''' entry; loaddatagrid is True throughout.
    ''' </summary>
    Private Sub menu3_set_checked()
        Dim a As Short
        Dim menu2 As System.Windows.Forms.ToolStripMenuItem
        Dim n As System.Windows.Forms.ToolStripItem
        Dim this_submenu As System.Windows.Forms.ToolStripMenuItem
        Dim c As ListItemObj
        On Error GoTo err_hand
        loaddatagrid = True
        'set submenus as checked
        this_submenu = menObjList.Items.Item("view")
        ' Without a "view" submenu, the top-level items of menObjList are checked instead.
        If this_submenu Is Nothing Then
            For Each n In menObjList.Items
                If TypeOf n Is System.Windows.Forms.ToolStripMenuItem Then
                    menu2 = CType(n, System.Windows.Forms.ToolStripMenuItem)
                    menu2.Checked = Object.Equals(menu2.Tag, ObjDetailEntry)
                End If
            Next
        Else
            For Each n In this_submenu.DropDownItems
                If TypeOf n Is System.Windows.Forms.ToolStripMenuItem Then
                    menu2 = CType(n, System.Windows.Forms.ToolStripMenuItem)
                    menu2.Checked = Object.Equals(menu2.Tag, ObjDetailEntry)
                End If
            Next
        End If
        ' Only the first cmbdata item whose Data equals ObjDetailEntry is selected.
        For a = 0 To cmbdata.Items.Count - 1
            c = cmbdata.Items.Item(a)
            If Object.Equals(c.Data, ObjDetailEntry) Then
                cmbdata.SelectedIndex = a
                Exit For
            End If
        Next
        loaddatagrid = False
        Exit Sub
err_hand:
        Dim errobj As ErrObject = Err()
        Dim msg As String = errobj.Description
        err_msg_simple("menu3_setc", msg, "")
        errobj.Description = msg
    End Sub
End Class
