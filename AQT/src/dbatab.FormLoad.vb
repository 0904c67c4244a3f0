' Sets up the dbatab database explorer window when it loads, and fills its right-hand data pane
' when a detail entry is clicked. The Load handler applies the database's display options and
' registers the window with the MDI parent's button bar. It then builds the main, admin and pane
' toolbars from comma-separated item lists, places the two splitters from dbatab_dividorpos1/2,
' and resets the object tree to its root database node. Toolbar dropdown clicks go through two
' small handlers to item_clicked or admin_item_clicked. grdtabclick looks up the selected entry's
' system query and, by its type, shows table rows, a row count, text, a grid or a chart.
Option Explicit On

Imports System.ComponentModel
Imports Xceed.Utils.Collections
Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Xceed.Chart.Core
Imports Xceed.Chart
Imports Syncfusion.Windows.Forms.Edit


Partial Friend Class dbatab

    Inherits System.Windows.Forms.Form

#Region "Main Menu"

    ''' <summary>
    ''' On Error with Resume Next means any failing statement is reported through err_msg_simple and
    ''' loading carries on with the next statement, so one broken step does not stop the rest of the
    ''' window from being set up. form_resize runs before the splitter distances are worked out from
    ''' the widths of sc1 and sc2.
    ''' </summary>
    Private Sub dbatab_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        Dim q As String
        Dim ok As Boolean
        Dim anynodes As Boolean

        Dim fmax As Short
        Dim fitem As Short

        initialise_form(Me)

        ' For registration types R and X, images 3 to 5 of the parent's tab image list each get a
        ' tag made of two numbers formatted with '#' placeholders and joined; for example, 12 and
        ' 345 give "12345".
        If regtype = "R" Or regtype = "X" Then
            q = part1.ToString("##########") & part2.ToString("##########")
            dbamdi.imagetab.Images(3).Tag = q
            q = part1U.ToString("##########") & part2U.ToString("##########")
            dbamdi.imagetab.Images(4).Tag = q
            q = part1V.ToString("##########") & part2V.ToString("##########")
            dbamdi.imagetab.Images(5).Tag = q
        End If
        tv.ImageList = dbamdi.imglAQT

        MainMenu1.ImageList = dbamdi.imagetab

        db.f = Me

        query_displayed = False
        menchartm.Visible = ralmevel
        menchartR.Visible = ralmevel
        mensess.Visible = ralmevel
        menviewxml.Visible = ralmevel
        menexportall.Visible = aqtv11user
        menfindtext.Visible = True
        cmbtab_Visible = True
        tsexp_has_items = False

        ' Each grid gets its own GridSelection. admin_dropdown_item_clicked later reads xgtab's
        ' selection through xgtab_gridsel, and grdtabclick resets xgdata_gridsel before refilling
        ' that grid.
        xgtab_gridsel = New GridSelection(False)
        xgtab_gridsel.SetGrid(xgtab)

        xgdata_gridsel = New GridSelection(False)
        xgdata_gridsel.SetGrid(xgdata)

        set_database_options()
        ' dbatab_seq grows by one for each explorer window loaded and is passed with the database
        ' name to the parent's button bar. The returned button_id is later handed to the query
        ' routines in grdtabclick.
        dbatab_seq += 1S
        button_id = dbamdi.add_button(Me, "dbs", db.Name, "A", dbatab_seq, sbutt)
        window_setpos_simple(Me, 2S, 5S, windowname, False, False, dbatab_dividorpos1, dbatab_dividorpos2)
        setfont()
        history_init()

        ' ok is fixed to True just above the test, so the query menu is shown and q starts as
        ' "squery,"; q is then spliced into default_toollist.
        ok = True

        If ok Then
            q = "squery,"
        Else
            q = ","
        End If
        menquery.Visible = ok

        ' When the database's group has at least one object search, "objsearch," is appended, so q
        ' becomes "squery,objsearch,".
        anynodes = db.db_group.ObjSearches.Count > 0

        menobjsearch.Visible = anynodes
        If anynodes Then
            q = q & "objsearch,"
        End If

        init_menu()

        init_ts(ts)
        init_ts(tsadmin)
        init_ts_simple(tstv)
        init_ts_simple(tsobj)
        init_ts_simple(tsdet)

        init_context_menu(menObjTree)
        init_context_menu(menObjList)
        init_context_menu(menobjdet)

        init_context_menu(mentoolcustt)


        toolbar_id = "tab"
        ' Trace: with q = "squery," the list reads "...,explorer,fav,squery,,favadd:d:0,..."
        ' because q already ends in a comma before the next one is added. show_toolbar passes this
        ' list as the default to get_toolbar_info.
        default_toollist = "conn,reconn:d:0,,print:a:0,copy:d:0,explorer,fav," _
            & q & ",favadd:d:0,favaddm:d:0,alter:d:0,find,gridmid:a:0,gridright:a:0,,sql,table,search,query,,export,load:a," _
            & "datacomp:a,sysmon,run,text,,prop,pause,abort,help"

        show_toolbar()

        ' This must follow show_toolbar, because it acts on an item that setup_toolbar_ts created
        ' there.
        butt_setvis(ts, "run", False)

        setup_tsobjdet()

        loading_form = False

        statmsg.Top = Me.Height - statmsg.Height
        txtfilter.Text = ""

        set_filter()

        form_resize()

        'set splitter positions
        If dbatab_dividorpos1 < 200 Then
            ' A stored first divider below 200 is raised to 200 before it is checked.
            dbatab_dividorpos1 = 200
        End If
        ' The divider is applied only if it lies above Panel1MinSize and below half of sc1's
        ' width. For example, a width of 1000 accepts 200, but a width of 300 (half is 150) falls
        ' back to a quarter of the width, 75, and also resets sc2 to 40% of its width.
        If dbatab_dividorpos1 > sc1.Panel1MinSize And dbatab_dividorpos1 < sc1.Width / 2 Then
            sc1.SplitterDistance = dbatab_dividorpos1
        Else
            sc1.SplitterDistance = sc1.Width / 4
            sc2.SplitterDistance = sc2.Width * 0.4
            If dbug And ralmevel Then
                mod_trace("dbatnew > load", "Dividor1 position set to default", dbatab_dividorpos1.ToString, sc1.Width.ToString, "", "", "", "", "")
            End If
        End If

        ' A second divider below 300 becomes minI of 40% of sc2's width and 300; for example, a
        ' width of 600 gives the candidates 240 and 300.
        If dbatab_dividorpos2 < 300 Then
            fmax = sc2.Width * 0.4
            fitem = 300
            dbatab_dividorpos2 = minI(fmax, fitem)
        End If
        ' The divider is applied only when it leaves room for both panels' minimum sizes;
        ' otherwise the splitter keeps its current distance and only a trace is written.
        If dbatab_dividorpos2 > sc2.Panel1MinSize And dbatab_dividorpos2 < sc2.Width - sc2.Panel2MinSize Then
            sc2.SplitterDistance = dbatab_dividorpos2
        Else
            If dbug And ralmevel Then
                mod_trace("dbatnew > load", "Dividor2 position not set", dbatab_dividorpos2.ToString, sc2.Panel1MinSize.ToString, sc2.Width.ToString, "", "", "", "")
            End If
        End If

        If dbug And ralmevel Then
            mod_trace("---->divpos > load", Me.Text, "Dividor positions", ("dividorpos1=" & dbatab_dividorpos1), ("dividorpos2=" & dbatab_dividorpos2), ("splitter1=" & sc1.SplitterDistance), ("splitter2=" & sc2.SplitterDistance))
        End If

        toolbar_id_admin = "admin"
        default_toollist_admin = "newtab:a,prop,alter,editfile,rename,move,cancel,tools:a,ddl:a,security:a,compare"
        ' toollist_admin is reset to the default on every load, so the four dropdown items that
        ' show_toolbar_admin casts are present.
        toollist_admin = default_toollist_admin
        showcaption_admin = 0
        show_toolbar_admin()

        build_tsexp()
        build_tstv()

        set_showadm(True)

        ' The connection timer runs only when the database's discint option is positive.
        timdbs.Enabled = (opt.discint(db) > 0)
        set_control_positions()

        ' Favourites replace the explorer view only when the option is on and the favourites file
        ' exists; the two flags are always opposite.
        fav_displayed = opt.showfav(db) And fileexists(db.fav_fname)
        explorer_displayed = Not fav_displayed

        init_ec(ec, True)
        ec.ShowHorizontalSplitters = False
        ec.ContextMenuEnabled = False
        ec.SaveOnClose = False
        mencmwrap.Checked = True

        ' q is reused here; its earlier value has already been copied into default_toollist. Each
        ' item in cm gets its image from its Tag.
        For Each menitem As System.Windows.Forms.ToolStripMenuItem In cm.Items
            q = menitem.Tag
            set_menu_image(menitem, q)
            menitem.Tag = q
        Next
        set_menu_image(mencmfind, "find")

        setup_grid(xgtab, opt.stylesheet_name_dbexplorerM(db))
        setup_grid(xgdata, opt.stylesheet_name_dbexplorerR(db))
        menexit.Text = "&Close connection to " & db.Name
        menreconn.Text = "&Reconnect to " & db.Name
        gridclicked = "xgtab"

        cmbdbs.Visible = False
        ' The DBMS menu shows for databases of aqt_type "O", or when sysadmin.adm_showif allows it
        ' for the group's oradbms setting.
        mendbms.Visible = (db.aqt_type = "O") Or sysadmin.adm_showif(db, db.db_group.oradbms, Nothing)

        'restore the dbatab state
        switchdb = ""
        dbatab_init()
        setting_up = "Y"

        Dim tnode As TreeNode
        ' The tree is cleared together with ObjTree, and one root node keyed "db" and labelled
        ' with db.basename is added.
        ObjTree = Nothing
        tv.Nodes.Clear()
        tnode = tv.Nodes.Add("db", db.basename, "Database")
        tnode.EnsureVisible()

        xgtab_display = -1
        ' blnDbatab_load is True only while cmbdbs visibility is decided and
        ' show_explorer_fav(False) runs, so code reached from there can tell the form is still
        ' loading. cmbdbs is shown only for non-ODBC connections that have a dbsysowner.
        Me.blnDbatab_load = True
        If db.useodbc = False Then
            If Len(db.dbsysowner) > 0 Then
                cmbdbs.Visible = True
            End If

        Else
            'no owner concept for ODBC connection at present
            menconfig.Enabled = False
        End If
        creator = ""
        creator_id = ""
        show_explorer_fav(False)

        blnDbatab_load = False

        Call show_checkboxes()

        ' Without admin display, the admin action setups are skipped and tsexp and mend are hidden
        ' instead.
        menconfiga.Visible = show_adm
        If show_adm Then
            setup_action_create()
            setup_action_databaseNet()
            setup_action_ddl()

        Else
            tsexp.Visible = False
            mend.Visible = False
        End If

        mensimpmen.Checked = optexp_simple_menus

        set_admintoolbar_position(optexp_admin_toolbar_location)



        ' Saved shortcut keys for this window name are applied to this form's menu with True and
        ' to the MDI parent's menu with False. When nothing was saved, both menus keep their
        ' defaults. If the form has no dbamdi parent, the CType fails, the error is reported and
        ' loading continues.
        q = Get_Setting("Menu", windowname, "")
        If q <> "" Then
            'initialise shortcut keys
            ApplyMenuShortCutKeys(MainMenu1.Items, q, True)
            ApplyMenuShortCutKeys(CType(MdiParent, dbamdi).MainMenu1.Items, q, False)
        End If

        ' Values other than csUP or csLOW leave the case checkbox unchanged.
        Select Case db.casenames
            Case clsDBG.cDB_USERCASE.csUP
                chkfindcase.Checked = True
            Case clsDBG.cDB_USERCASE.csLOW
                chkfindcase.Checked = False
        End Select

        menxl.Visible = ralmevel
        menexphist.Visible = aqtv11user
        menbatch.Visible = aqtv11user

        Cursor.Current = Cursors.Default

        Exit Sub

ErrorHandler:
        err_msg_simple("dbatab_load", Err.Description)
        Resume Next
    End Sub


    ''' <summary>
    ''' Runs grid_setup_xg with the given stylesheet name and removes the border. Load calls it for
    ''' xgtab with the M stylesheet and for xgdata with the R stylesheet, after set_style has
    ''' already styled both grids.
    ''' </summary>
    Private Sub setup_grid(ByVal xg As GridControl, ByVal stylesheet As String)
        grid_setup_xg(xg, True, True, stylesheet)
        With xg
            .BorderStyle = BorderStyle.None
        End With
    End Sub

    ''' <summary>
    ''' True styles xgtab with the middle-pane stylesheet and False styles xgdata with the
    ''' right-pane one, both under style key "DB1". Either grid then gets character trimming, no
    ''' border, and the database's font name, size and script.
    ''' </summary>
    Public Sub set_style(ByVal middlegrid As Boolean)
        Dim xg As GridControl
        If middlegrid Then
            xg = xgtab
            GridApplyStyle(xg, opt.stylesheet_name_dbexplorerM(db), "DB1")
        Else
            xg = xgdata
            GridApplyStyle(xg, opt.stylesheet_name_dbexplorerR(db), "DB1")
        End If

        xg.Trimming = StringTrimming.Character


        With xg
            .BorderStyle = BorderStyle.None
        End With

        set_font_xg(xg, opt.db_fontname(db), opt.db_fontsize(db), , , opt.db_fontscript(db))

    End Sub

    ''' <summary>
    ''' Styles both grids and the form background, colours the tree, object-list and detail headers
    ''' with the database's header colours, and then calls set_db_options.
    ''' </summary>
    Private Sub set_database_options()
        set_style(True)
        set_style(False)

        set_backcolor(Me, db)

        Dim backcolor As Color = opt.dbexplorer_header_backcolor(db)
        Dim forecolor As Color = opt.dbexplorer_header_forecolor(db)
        pnltv.BackColor = backcolor
        pnlobjlist.BackColor = backcolor
        pnlobjdet.BackColor = backcolor
        lbltv.ForeColor = forecolor
        lblobj.ForeColor = forecolor
        lbldet.ForeColor = forecolor
        set_db_options(db)
    End Sub

    ''' <summary>
    ''' Attached to the four admin dropdown buttons. It passes the clicked item's Name and Tag,
    ''' xgtab_objtype and xgtab's selected items to admin_item_clicked with False as the last flag.
    ''' An exception is shown to the user rather than rethrown.
    ''' </summary>
    Private Sub admin_dropdown_item_clicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
        Dim itemArray As Collection
        Try
            itemArray = xgtab_gridsel.GetSelectedItems(0)
            admin_item_clicked(e.ClickedItem.Name, e.ClickedItem.Tag, xgtab_objtype, itemArray, False)
        Catch ex As Exception
            err_msg_simple("dbatnew > admin_dropdown_item_clicked: ", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Attached to the load and datacomp dropdowns; forwards the clicked item's Name and Tag to
    ''' item_clicked.
    ''' </summary>
    Private Sub ts_dropdown_item_clicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

        Try
            item_clicked(e.ClickedItem.Name, e.ClickedItem.Tag, False)
        Catch ex As Exception
            err_msg_simple("dbatnew > ts_dropdown_item_clicked: ", ex.Message)
        End Try
    End Sub

    Private Sub show_toolbar()
        Try
            Dim xbutt As System.Windows.Forms.ToolStripItem
            Dim tsd As System.Windows.Forms.ToolStripDropDownButton

            toollist = get_toolbar_info(toolbar_id, default_toollist, showcaption, 1)
            'build screen toolbar
            setup_toolbar_ts(ts, toolbar_id, toollist, showcaption)


            ' ToolStripItemCollection returns Nothing for a missing key, so abort and pause are
            ' absent when the user's list leaves them out; both are checked before use.
            abortbutton = CType(ts.Items("abort"), System.Windows.Forms.ToolStripButton)
            pausebutton = CType(ts.Items("pause"), System.Windows.Forms.ToolStripButton)

            If Not abortbutton Is Nothing Then abortbutton.Enabled = False
            If Not pausebutton Is Nothing Then pausebutton.Visible = False

            set_menu_buttons(current_objtype)

            ' load and datacomp get their two menu entries only when they are present and were
            ' built as dropdown buttons; otherwise they are left as they are.
            xbutt = ts.Items("load")
            If Not xbutt Is Nothing Then
                If TypeOf xbutt Is ToolStripDropDownButton Then
                    tsd = CType(ts.Items("load"), ToolStripDropDownButton)
                    tsd.Margin = New Padding(0, 3, 0, 3)

                    AddHandler tsd.DropDownItemClicked, AddressOf ts_dropdown_item_clicked

                    add_toolbar_dropdownitem(tsd, "Load Single Table", "", "loads")
                    add_toolbar_dropdownitem(tsd, "Load all Tables in Schema", "", "loadm")

                End If
            End If
            xbutt = ts.Items("datacomp")
            If Not xbutt Is Nothing Then
                If TypeOf xbutt Is ToolStripDropDownButton Then
                    tsd = CType(ts.Items("datacomp"), ToolStripDropDownButton)
                    tsd.Margin = New Padding(0, 3, 0, 3)

                    AddHandler tsd.DropDownItemClicked, AddressOf ts_dropdown_item_clicked

                    add_toolbar_dropdownitem(tsd, "Compare Two Tables", "", "datacomps")
                    add_toolbar_dropdownitem(tsd, "Compare all Tables in Schema", "", "datacompm")

                End If
            End If

        Catch ex As Exception
            err_msg_simple("dbatnew > show_toolbar: ", ex.Message)
        End Try
    End Sub

    Private Sub show_toolbar_admin()
        Try
            Dim tsd As ToolStripDropDownButton

            'build admin toolbar
            setup_toolbar_ts(tsadmin, toolbar_id_admin, toollist_admin, showcaption_admin)

            'Create admin toolbar dropdowns here as not possible in xml file version
            tsd = CType(tsadmin.Items("newtab"), ToolStripDropDownButton)
            ' The casts expect newtab, tools, security and ddl to exist as dropdown buttons. If
            ' one is missing, AddHandler on Nothing throws, the catch reports it, and the
            ' dropdowns after it get no handler.
            AddHandler tsd.DropDownItemClicked, AddressOf admin_dropdown_item_clicked

            tsd = CType(tsadmin.Items("tools"), ToolStripDropDownButton)
            AddHandler tsd.DropDownItemClicked, AddressOf admin_dropdown_item_clicked

            tsd = CType(tsadmin.Items("security"), ToolStripDropDownButton)
            AddHandler tsd.DropDownItemClicked, AddressOf admin_dropdown_item_clicked

            tsd = CType(tsadmin.Items("ddl"), ToolStripDropDownButton)
            AddHandler tsd.DropDownItemClicked, AddressOf admin_dropdown_item_clicked

        Catch ex As Exception
            err_msg_simple("dbatnew > show_toolbar_admin: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears and rebuilds the object-list toolbar (chart, refresh) and the detail toolbar (chart,
    ''' updown, refresh) with 0 as the caption setting, so repeated calls do not duplicate buttons.
    ''' Both chart buttons start hidden.
    ''' </summary>
    Private Sub setup_tsobjdet()
        Dim idx, i As Short
        Dim tlist As String

        Try

            tsobj.Items.Clear()
            tsdet.Items.Clear()

            'dbatab toolbar
            tlist = "chart,refresh"
            idx = 0
            setup_toolbar_ts(tsobj, "tsobj", tlist, idx)

            tsobj.Items("chart").Visible = False


            'now set up multi row grid toolbar
            tlist = "chart,updown,refresh"
            setup_toolbar_ts(tsdet, "tsdet", tlist, idx)
            tsdet.Items("chart").Visible = False

            ' Only the first tsobj item, chart, loses its margin, while every tsdet item does.
            tsobj.Items(0).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
            For i = 0 To tsdet.Items.Count - 1
                tsdet.Items(i).Margin = New System.Windows.Forms.Padding(0, 0, 0, 0)
            Next

        Catch ex As Exception
            err_msg_simple("dbatnew > setup_tsobjdet: ", ex.Message)
        End Try
    End Sub

    Private Sub set_control_positions()
        Try
            ' sc1 starts 5 pixels below the main toolbar, and sc2 fills sc1's right panel from its
            ' top-left corner.
            sc1.Top = ts.Top + ts.Height + 5

            'sc2 - right hand side sizing
            sc2.Top = 0
            sc2.Left = 0
            sc2.Width = sc1.Panel2.Width
            sc2.Height = sc1.Panel2.Height
        Catch ex As Exception
            err_msg_simple("dbatnew > set_control_positions: ", ex.Message)
            Exit Sub
        End Try

        Exit Sub
    End Sub


    ''' <summary>
    ''' Fills the data pane for the current ObjDetail and ObjDetailEntry using the object names
    ''' Tname, tname_id, creator and creator_id. doing_click stays True while the call runs and is
    ''' cleared on the early return and at ExitTab2s.
    ''' </summary>
    Private Sub grdtabclick()
        On Error GoTo ErrorHandler

        Dim qrytype As Short
        Dim err_text As String = ""
        Dim qry As ExSysQuery

        doing_click = True

        err_text = ""

        qrytype = ObjDetailEntry.query
        Dim lcoltype As String

        'First check if query defined for this item - if not break out of sub
        qry = Get_System_Query(db, qrytype)
        ' Without a system query for the entry, a message is shown and nothing else changes.
        If qry Is Nothing Then
            MsgBox("No query defined for obj=" & ObjDetail.header & " item=" & ObjDetailEntry.title & ". Probable error in system setup.")
            doing_click = False
            Exit Sub
        End If

        ToolStripStatusLabel1.Text = "Processing query - please wait"

        If dbug Then
            If Not ObjDetail Is Nothing And Not ObjDetailEntry Is Nothing Then

                mod_trace("DBExGrid", "---------->", ("entry=" & ObjDetail.header), ("item=" & ObjDetailEntry.title), ("query=" & qrytype), ("parms=" & creator & "+" & Tname & "+" & creator_id & "+" & tname_id))
            End If
        End If


        xgdata_gridsel.ResetSelection()

        ' With neither Tname nor tname_id set there is no object to query, so both labels are just
        ' cleared.
        If Len(Tname) > 0 Or Len(tname_id) > 0 Then
            'if grouped type then is a group level query
            If qry.type = "D" Then

                ' Type "D" shows up to 30 content rows: query objects go through get_query_cont_xg
                ' with the database's semicolon delimiter, and anything else goes through
                ' get_tab_cont_xg on fullname.
                ec.Visible = False
                disp_tabcont = True

                scdata.Panel1Collapsed = False
                scdata.Panel2Collapsed = True

                If xgtab_objtype = "query" Then


                    'results grid part of query

                    Dim semidelim As String = opt.semidelim(db)

                    get_query_cont_xg(xgdata, db, "Y", tname_id, Tname, err_text, 30, button_id,
                                       ToolStripStatusLabel1,
                                       Nothing, False, abortbutton, semidelim, "", True, Nothing)
                Else

                    get_tab_cont_xg(xgdata, db, "Y", 1, fullname, creator, Tname, "", err_text, 30, button_id,
                    ToolStripStatusLabel1,
                      Nothing, creator_id, tname_id, abortbutton, Nothing, xgtab_objtype)

                End If
                If Len(err_text) > 0 Then
                    ToolStripStatusLabel1.Text = err_text
                Else
                    ToolStripStatusLabel1.Text = ""

                    ' Exactly 30 rows is taken as the limit being reached, giving "First 30 rows
                    ' displayed"; 12 rows gives format_word's count instead.
                    If xgdata.DataRows.Count = 30 Then
                        lbldata.Text = "First 30 rows displayed"
                    Else
                        lbldata.Text = format_word("row", xgdata.DataRows.Count) & " displayed"
                    End If
                End If

            ElseIf qry.type = "G" Then
                'query returns group of rows

                ec.Visible = False
                disp_tabcont = True


                scdata.Panel1Collapsed = False
                scdata.Panel2Collapsed = True

                ' Type "G" fills xgdata with the row count of fullname.
                get_table_count(xgdata, db, fullname, "", err_text, ToolStripStatusLabel1,
                  Nothing, abortbutton)

                If Len(err_text) > 0 Then
                    ToolStripStatusLabel1.Text = err_text
                Else
                    ToolStripStatusLabel1.Text = ""
                    lbldata.Text = "Row count for table " & fullname
                End If

            Else
                ' single object accessed at sub object level

                lcoltype = creator_id
                ' Parameter type "3" passes tname_id2 in place of creator_id.
                If qry.parm_type = "3" Then
                    'for object level e.g. columns, pk, indexes
                    'for tables and views
                    lcoltype = tname_id2

                End If

                ' get_system_info_xg can write into the grid xgdata, the editor ec or the chart
                ' xcdata; the steps below choose which of them is shown.
                get_system_info_xg(xgdata, 3, qrytype, db, err_text, creator, Tname, "", showpref, ToolStripStatusLabel1,
                    Nothing, ec, lcoltype, tname_id, ObjDetailEntry.entry_obj_type, Nothing, "", abortbutton, xcdata, False, xgtab_objtype, False, False, False, tname_id2, False)

                If disp_tabcont Then
                    disp_tabcont = False
                End If

                'set correct control (and other properties) to display data

                If qry.type = "X" Or qry.type = "W" Or qry.type = "Q" Then
                    ' Types X, W and Q produce text, so the editor replaces the grid, and the XML
                    ' menu appears only when is_xml_value accepts the text.
                    ec.Visible = True
                    xgdata.Visible = False
                    menxml.Visible = is_xml_value(ec.Text)

                Else
                    ec.Visible = False
                    xgdata.Visible = True

                End If

                'this is where we plot the chart - if required

                If qry.type = "CH" Then
                    ' Type "CH" shows the chart panel alone and marks the chart as not a system
                    ' chart.
                    xcdata.Visible = True

                    xcchart_showing_system_chart = False

                    scdata.Panel2Collapsed = False
                    scdata.Panel1Collapsed = True

                    do_chart_msg(xcdata, lbldata)

                Else
                    ' For other types, a local chart is drawn from the grid only when the entry
                    ' names a chart and the chart panel is still expanded from an earlier state.
                    ' Otherwise the chart panel is collapsed and the grid panel is shown.
                    If ObjDetailEntry.chartname <> "" And Not scdata.Panel2Collapsed Then
                        do_chart_local(xgdata, xcdata, lbldet.Text, ObjDetailEntry.chartname, lbldata)
                        scdata.Panel1Collapsed = False
                    Else
                        scdata.Panel2Collapsed = True
                        scdata.Panel1Collapsed = False

                    End If


                End If


                ' The data label follows whichever control is visible; an error text goes to both
                ' labels.
                If Len(err_text) = 0 Then
                    If ec.Visible Then
                        lbldata.Text = "text displayed"
                    Else
                        lbldata.Text = format_word("object", xgdata.DataRows.Count) & " displayed"
                    End If
                    ToolStripStatusLabel1.Text = ""
                Else
                    lbldata.Text = err_text
                    ToolStripStatusLabel1.Text = err_text
                End If

            End If

        Else
            lbldata.Text = ""
            ToolStripStatusLabel1.Text = ""
        End If
        SetFontSize(xgdata)

' Reached by normal completion and by the error handler, so the cursor and doing_click are reset
' on both paths.
ExitTab2s:
        Cursor.Current = Cursors.Default
        doing_click = False
        Exit Sub

ErrorHandler:
        err_msg_simple("grdtabclick", Err.Description)
        GoTo ExitTab2s
    End Sub

#End Region


End Class
