' Runs the dbatab form's object-search panel, along with menu, font and filter handlers for the
' same window. setup_objsearch loads the configured searches into a checked list. btnsearch_Click
' checks the input and calls SearchObjects. SearchObjects rebuilds the middle grid, turns the
' search text into a pattern with % wildcards and runs each checked search's query into that grid.
' It marks the grid as display type 3, which menfavt_DropDownOpening reads to decide which
' favorites items to enable. The other handlers open helper forms for the current db, creator and
' Tname, or resize fonts, with displayfont and displayrowheight keeping the size for SetFontSize.
Imports Xceed.Grid
Imports Xceed.Grid.Collections
Imports System.Threading
Imports Syncfusion.Windows.Forms.Edit
Imports System.Enum
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Syncfusion.Windows.Forms.Edit.Enums
Imports Xceed.Grid.Editors
Imports Xceed.Grid.Renderers
Imports System.Data.SqlClient
Imports Xceed.Chart
Imports Xceed.Chart.Core
Imports System.Management

Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

#Region "Object Search"
    ''' <summary>
    ''' Toggles the search panel. Turning it on clears the explorer, favorites and query flags, so
    ''' only one of these panels is flagged at a time; turning it off leaves them all false.
    ''' </summary>
    Private Sub ObjSearch()
        Try
            objsearch_displayed = Not objsearch_displayed

            If objsearch_displayed Then
                explorer_displayed = False
                fav_displayed = False
                query_displayed = False
            End If

            ' The toolbar button check state, the shared explorer/favorites layout and the panel
            ' visibility are all updated from the new flag value.
            ModMenuToolBar.butt_setchecked(ts, "objsearch", objsearch_displayed)
            show_explorer_fav(True)
            pnlsearch.Visible = objsearch_displayed

        Catch ex As Exception
            err_msg_simple("menobjs", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the checked list with one ListItemObj per configured search, keeping the config object
    ''' as item data so SearchObjects can read its Query and ObjType.
    ''' </summary>
    Public Sub setup_objsearch()

        Dim li As ListItemObj

        Try
            chkobjs.Items.Clear()

            For Each objs As AQTCfgObjectSearch In db.db_group.ObjSearches
                li = New ListItemObj(objs.Title, objs)
                chkobjs.Items.Add(li)
            Next

            ' Only the first search is pre-checked; an empty list leaves nothing checked, and
            ' btnsearch_Click then refuses to search.
            If chkobjs.Items.Count > 0 Then chkobjs.SetItemChecked(0, True)
            ' Needs cmbsearch to hold at least one match mode; index 0 is selected whatever its
            ' text, and an empty combo raises the error reported below.
            cmbsearch.SelectedIndex = 0
            ' Making btnsearch the form's AcceptButton lets Enter start a search.
            AcceptButton = btnsearch

        Catch ex As Exception
            err_msg_simple("setup_objsearch", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Blocks a search with empty text or no checked object types, returning focus to the field to
    ''' fix; any error from the search itself is discarded silently.
    ''' </summary>
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Try

            If txtsearch.Text = "" Then
                MsgBox("Enter some search text")
                txtsearch.Focus()
                Exit Sub
            End If

            If chkobjs.CheckedItems.Count = 0 Then
                MsgBox("Select at least one object to search")
                chkobjs.Focus()
                Exit Sub
            End If

            SearchObjects()

        Catch ex As Exception
        End Try


    End Sub

    ''' <summary>
    ''' Clears and re-columns xgtab, then runs every checked search into it. Rows are cleared once
    ''' before the loop, so results from all searches accumulate in one grid.
    ''' </summary>
    Private Sub SearchObjects()

        Dim objsearch As AQTCfgObjectSearch
        Dim searchfor As String
        Dim searchtext As String
        Dim li As ListItemObj

        Try
            setup_xgtab_objsearch()
            ' Display type 3 marks the middle grid as search results; menfavt_DropDownOpening
            ' enables the multi-favorites item for types 0 and 3.
            middle_grid_display_type = 3
            xgtab.DataRows.Clear()

            searchfor = ""
            searchtext = txtsearch.Text
            ' With the option checked, the text is upper-cased before the query runs; otherwise it
            ' is passed as typed.
            If chkfindcase.Checked Then searchtext = searchtext.ToUpper

            ' Builds a wildcard pattern from the match mode, for example "EMP" with Contains
            ' becomes "%EMP%" and with Starts With becomes "EMP%". Any other mode leaves the text
            ' without wildcards.
            Select Case cmbsearch.Text.ToUpper
                Case "STARTS WITH"
                    searchtext = searchtext & "%"
                Case "CONTAINS"
                    searchtext = "%" & searchtext & "%"
                Case "ENDS WITH"
                    searchtext = "%" & searchtext
                Case Else
            End Select

            ' loading_grid stays True while rows are added. It is reset after the Try block, so an
            ' error inside the loop still clears it.
            loading_grid = True

            For Each li In chkobjs.CheckedItems
                objsearch = li.Data
                ' searchfor is always passed empty here. The pattern goes in searchtext, and the
                ' search's own ObjType is passed so each row set is tagged with that type.
                get_system_info_xg(xgtab, 2, objsearch.Query, db, searchfor, searchtext, "", "", True, ToolStripStatusLabel1, , , , , objsearch.ObjType, , , abortbutton, , True, "T")
            Next

            ' The count covers rows from all checked searches combined.
            ToolStripStatusLabel1.Text = format_word("object", xgtab.DataRows.Count) & " found"
            menfavmult.Enabled = True

        Catch ex As Exception
            err_msg_simple("SearchObjects", ex.Message)
        End Try

        loading_grid = False
    End Sub

    ''' <summary>
    ''' Resets xgtab for search results: drops its Tag and columns, clears the detail grid and SQL
    ''' box, applies the database's font options and creates the four result columns.
    ''' </summary>
    Public Sub setup_xgtab_objsearch()

        Try
            With xgtab
                .Tag = Nothing
                .Columns.Clear()
                .WordWrap = False

                .Trimming = StringTrimming.Character
            End With

            xgdata.DataRows.Clear()
            ec.Text = ""
            set_font_xg(xgtab, opt.db_fontname(db), opt.db_fontsize(db), , True, opt.db_fontscript(db))
            grid_setcols_xg(xgtab, "Schema,Name,Type,Info")

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Opens a message box only for values longer than 30 characters; shorter values and empty
    ''' rows, cells or values do nothing.
    ''' </summary>
    Private Sub xgdata_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgdata.MouseDoubleClick

        Dim msg As String

        Try

            If xgdata.CurrentRow Is Nothing Then Exit Sub
            If xgdata.CurrentCell Is Nothing Then Exit Sub
            If xgdata.CurrentCell.Value Is Nothing Then Exit Sub

            msg = xgdata.CurrentCell.Value.ToString
            If Len(msg) > 30 Then msg_box(msg, Me, "", True, False, False, False, xgdata)

        Catch ex As Exception
            err_msg_simple("xgdata_dblclick", ex.Message)
        End Try

    End Sub
    Private Sub menNewRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menNewRow.Click
        '\\ Bring up window so user can insert new row into this table

        AddNewRow()
        Exit Sub

    End Sub
    ''' <summary>
    ''' Gets the selected table's SQL and runs it so its metadata is loaded, then opens a dbarownew
    ''' form for entering a row into that table.
    ''' </summary>
    Public Sub AddNewRow()

        Dim tabname As String = ""
        Dim sql As String
        Dim errmsg As String = ""
        Dim ok As Boolean
        Dim tablequeries As Collection = Nothing
        Dim tabquery As aqtdbinterface.aqtquery = Nothing
        Dim rownum As Short
        Dim qi As query_info
        Dim gi As aqtsqlgridinfo
        Dim dr As dbarownew

        Try

            ' Tname must be set by a prior table selection; otherwise the user is told and nothing
            ' runs.
            If Len(Tname) = 0 Then
                MsgBox("Select a table first")
                Exit Sub
            End If

            ' tabname is the quoted form of creator and Tname, and is used both for the SQL and as
            ' the row form's table name.
            tabname = get_tabname(db, creator, Tname, True, "", False, False, "")
            sql = get_tabsql(db, tabname, creator, Tname, , creator_id, tname_id, ToolStripStatusLabel1, , abortbutton)

            ' tablequeries starts as Nothing and is passed to do_sql_new, then on to the row form.
            ' ok and errmsg carry the outcome, and errmsg is shown in the status bar even on
            ' success.
            do_sql_new(db, sql, opt.maxrows(db), opt.maxcol(db), Nothing, "C", ok, errmsg, rownum, False, ToolStripStatusLabel1, Nothing, tabquery,
                       False, False, True, False, True, Nothing, Nothing, False, False, 1, False, 1, False, False, False, False, True, False, False, False,
                       Nothing, False, False, Nothing, "", tablequeries, Nothing, abortbutton, Nothing, Nothing, "", Nothing)
            ToolStripStatusLabel1.Text = errmsg

            If Not ok Then
                MsgBox("Cannot get information on table for reason: " & errmsg)
                Exit Sub
            End If

            qi = New query_info
            qi.tab1_quoted = tabname

            ' The query_info holding the quoted table name is attached to a new grid info object,
            ' which the row form receives in SetUpdbaLoad.
            gi = New aqtsqlgridinfo
            gi.grid_queryinfo = qi
            qi = gi.grid_queryinfo

            dr = New dbarownew
            dr.SetUpdbaLoad(Nothing, db, gi, tablequeries)
            dr.setvars(Me, Nothing, db, tabname, "N", 4, True, db.Name, False, tabname, True, False,
                       tablequeries)
            ' Shown modeless, so the table window stays usable while the row form is open.
            dr.Show()

        Catch ex As Exception
            err_msg_simple("dbatnew > menNewRow", ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Assumes this form's MdiParent is a dbamdi; the cast supplies the main menu items that the
    ''' shortcut editor lists for this window.
    ''' </summary>
    Private Sub menshortcut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshortcut.Click

        Dim frm As dbaShortcutKeys

        Try
            frm = New dbaShortcutKeys
            frm.menuname = windowname
            frm.tsCol = CType(MdiParent, dbamdi).MainMenu1.Items
            frm.ShowDialog(MdiParent)

        Catch ex As Exception
            err_msg_simple("dbasql > Shortcut: ", ex.Message)
        End Try

    End Sub

    Private Sub btnall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnall.Click
        chksel(True)
    End Sub
    ''' <summary>
    ''' Sets every item in the object list to the same check state; errors are ignored.
    ''' </summary>
    Private Sub chksel(ByVal setchecked As Boolean)
        Try
            Dim k As Short

            For k = 0 To chkobjs.Items.Count - 1
                chkobjs.SetItemChecked(k, setchecked)
            Next k
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnnone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnone.Click
        chksel(False)
    End Sub
    ''' <summary>
    ''' The selected chart's Tag must hold its AQTChart, which writes the chart values into the
    ''' shared detail form's grid. The SQL box there is hidden and the form is shown modally.
    ''' </summary>
    Private Sub menchdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menchdata.Click
        Try

            If selected_chart Is Nothing Then Exit Sub
            Dim ach As AQTChart = selected_chart.Tag
            dbadetail.f = Nothing
            ach.DisplayValues(selected_chart, dbadetail.xgDetail)
            dbadetail.ToolStripStatusLabel1.Text = ""
            dbadetail.Text = "Data Values"
            dbadetail.xgDetail.Visible = True
            dbadetail.ec.Visible = False
            dbadetail.db = db
            dbadetail.button_id = button_id
            dbadetail.dbg = db_group

            dbadetail.ShowDialog()

        Catch ex As Exception
        End Try



    End Sub
    ''' <summary>
    ''' Replaces the SQL box text with its formatted form and moves the caret back to the start.
    ''' </summary>
    Private Sub ec_format()
        '\\ Format the sql in the sql box

        Dim msg As String = ""
        ec.Text = format_sql(db, ec.Text, msg)

        ec.MoveToBeginning()
    End Sub
    ''' <summary>
    ''' The format item is visible only when the current object type is "V".
    ''' </summary>
    Private Sub cm_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cm.Opening
        '\\ Setup the popup menu before it's displayed. The menu disappears after it's either chosen or the timer elapses

        mencmformat.Visible = (xgtab_objtype = "V")

    End Sub
    Private Sub menxml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menxml.Click
        Try
            With ec
                msg_box(.Text, Me, "XML Value", True, True, , True, xgdata, , , , , , True)
            End With
        Catch ex As Exception
            err_msg_simple("menxml", ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' For schema-based trees on a DBMS with an owner, the favorite is the current schema.
    ''' Otherwise it is the tree's title with any &amp; removed, and no creator id is stored.
    ''' </summary>
    Private Sub menfavaddschema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menfavaddschema.Click
        '\\ Add the current schema to favorites

        Try

            dbafavadd.db = db
            If ObjTree.Schema = "Y" And db.dbms_owner <> "" Then
                dbafavadd.objname = creator
                dbafavadd.creator_id = creator_id
            Else
                dbafavadd.objname = Replace(ObjTree.title, "&", "")
                dbafavadd.creator_id = ""
            End If
            dbafavadd.schema = creator
            dbafavadd.tname_id = ""
            dbafavadd.tname_id2 = ""
            dbafavadd.dbname = switchdb
            dbafavadd.objtype = ObjTree.type
            dbafavadd.cannot_change_query = True
            dbafavadd.queryno = ObjListEntry.query
            dbafavadd.AddSchema = True
            dbafavadd.showpref = showpref
            dbafavadd.ShowDialog()

            ' Redraws the favorites tree after the dialog so a new entry appears at once.
            If fav_displayed Then show_fav_tree()

        Catch ex As Exception
            err_msg_simple("dbatnew > menfavadd_Click: ", ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Enables favorites items for the current view. Adding a schema needs the explorer shown and
    ''' an object tree, and for schema-based trees a non-empty creator. The menu text names the
    ''' schema or the tree title.
    ''' </summary>
    Private Sub menfavt_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menfavt.DropDownOpening
        Dim ok As Boolean

        Try
            'add schema
            If explorer_displayed Then
                ok = True
                If ObjTree Is Nothing Then
                    ok = False
                Else
                    If ObjTree.Schema = "Y" And db.dbms_owner <> "" Then
                        menfavaddschema.Text = "Add Schema to Favorites"
                        If creator = "" Then ok = False
                    Else
                        menfavaddschema.Text = "Add " & ObjTree.title & " to Favorites"
                    End If
                End If

                menfavaddschema.Enabled = ok
            Else
                menfavaddschema.Enabled = False
            End If

            ' Single favorites need display type 1; multiple favorites need type 0 or 3.
            menfavd.Enabled = (middle_grid_display_type = 1)
            menfavmult.Enabled = (middle_grid_display_type = 0 Or middle_grid_display_type = 3)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Blanks the stored object type and the object-list menu tag. Until xgtab_objtype is set
    ''' again, cm_Opening keeps the format item hidden.
    ''' </summary>
    Public Sub force_menus_to_be_rebuilt()
        xgtab_objtype = ""
        menObjList.Tag = ""
    End Sub
    Private Sub menchartrefdb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menchartrefdb.Click

        RefreshChart(db)

    End Sub
    Private Sub menviewxml_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menviewxml.Click
        Dim schemafile As String

        Try
            dlgOpen.Title = "Select XML file"
            dlgOpen.Filter = "XML Files (*.xml)|*.xml|All Files (*.*)|*.*"
            dlgOpen.FilterIndex = 1

            If dlgOpen.ShowDialog = Windows.Forms.DialogResult.OK Then
                With dlgOpen
                    schemafile = read_file(.FileName)
                End With

                ' Null characters from the file are replaced with spaces so Windows text controls
                ' do not stop at the first one.
                schemafile = Replace(schemafile, Chr(0), " ")
                msg_box(schemafile, Me, "XML Value", , True, , True, , , , , , , True)
            End If

        Catch ex As Exception
            err_msg_simple("menviewxml", ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' A cancelled dialog returns "", which keeps the current favorites file. The tree is redrawn
    ''' either way when favorites are shown.
    ''' </summary>
    Private Sub menopenfav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menopenfav.Click
        '\\ User wants to open a different favorites file

        Dim res As String

        Try
            res = get_open_file_name(db.fav_fname, "Favorites Files (fav*.txt)|fav*.txt|All Files (*.*)|*.*", 1, "Select Favorites File")

            If res <> "" Then
                db.fav_fname = res
            End If

            If fav_displayed Then
                show_fav_tree()
            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Records both splitter distances in the shared position variables; errors are ignored.
    ''' </summary>
    Public Sub save_splitter_positions()
        Try
            dbatab_dividorpos1 = sc1.SplitterDistance
            dbatab_dividorpos2 = sc2.SplitterDistance
        Catch ex As Exception
        End Try
    End Sub
    Private Sub ec_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ec.Enter
        gridclicked = "ec"
    End Sub

    Private Sub menfindtext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menfindtext.Click
        FindTextInTable()
    End Sub
    Private Sub FindTextInTable()

        dbafind.setvars(Me, db, fav_displayed, creator, txtfilter.Text)
        dbafind.Show()
    End Sub

    ''' <summary>
    ''' Passes the selected middle-grid items and the clicked item's Tag and Name to the shared
    ''' admin handler under the "ddl" category.
    ''' </summary>
    Private Sub mendd_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mend.DropDownItemClicked
        Dim items As Collection

        items = xgtab_gridsel.GetSelectedItems(0)
        admin_item_clicked("ddl", e.ClickedItem.Tag, e.ClickedItem.Name, items)
    End Sub

    Private Sub menloadM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menloadM.Click

        ' The form is shown before setvars gets the current table, grid and filter; dbadatacompM
        ' below follows the same order.
        dbaloadM.Show()
        dbaloadM.setvars(db, creator, Tname, xgtab, txtfilter.Text)

    End Sub

    Private Sub mencompM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencompM.Click

        dbadatacompM.Show()
        dbadatacompM.setvars(db, creator, Tname, xgtab, txtfilter.Text)

    End Sub

    ''' <summary>
    ''' Stores the splitters, writes a trace line only when both philc and dbug are set, then saves
    ''' the window position with both splitter distances.
    ''' </summary>
    Private Overloads Sub save_positions()
        save_splitter_positions()
        If philc Then
            If dbug Then mod_trace("---->divpos save", Me.Text, "splitter1=" & sc1.SplitterDistance, _
                                    "splitter2=" & sc2.SplitterDistance & " winstate=" & Me.WindowState.ToString)
        End If

        window_savepos_simple(Me, 2, 5, , sc1.SplitterDistance, sc2.SplitterDistance)
    End Sub

    ''' <summary>
    ''' Severity 0 gives the system control colour and 1 light green; any other value leaves the
    ''' colour unchanged.
    ''' </summary>
    Private Sub set_lbl_color(ByVal lbl As Label, ByVal severity As Short)
        Select Case severity
            Case 0
                lbl.BackColor = SystemColors.Control
            Case 1
                lbl.BackColor = Color.LightGreen
        End Select
    End Sub

    Private Sub menexportall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menexportall.Click

        Dim options As export_options_type
        Dim frm As dbaoutput
        Try
            ' Saved export settings are loaded first, then overridden so every table in the
            ' current schema is exported.
            options = New export_options_type(True)
            options.GetSavedOptions(True)
            options.export_all_tables_in_schema = True
            options.schema = creator
            frm = New dbaoutput
            With frm
                .export_options = options
                .db = db
                .sql = ""
                .Tname = ""
                .queryname = ""
                .numcols = 0
                .querycols = Nothing
                .schema = creator
                .table = Tname
                .showtables = True
                .filt = txtfilter.Text
                .Show()
            End With

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' True when the middle grid lists objects from more than one schema: favorites, search
    ''' results, or any grid flagged as carrying schema names.
    ''' </summary>
    Friend Function MiddleGridHasSchemas() As Boolean
        Return (fav_displayed Or objsearch_displayed Or middle_grid_has_schema_name)
    End Function

#End Region


#Region "Filters"
    Private Sub txtfilters_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilters.DoubleClick

        Dim nodesel As String

        Try
            ' The parent node's text of the selected tree node names the filter context; with no
            ' selection or a root node it falls back to "Schemas".
            If tv.SelectedNode IsNot Nothing AndAlso tv.SelectedNode.Parent IsNot Nothing Then
                nodesel = tv.SelectedNode.Parent.Text
            Else
                nodesel = "Schemas"
            End If
            FilterDoubleClick(txtfilters, nodesel, "Filter schemas")
        Catch ex As Exception
        End Try
    End Sub
#End Region

    Private Sub statmsg_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles statmsg.ItemClicked

    End Sub

    Private Sub menfontinc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menfontinc.Click
        IncreaseFontSize(+1)
    End Sub

    Private Sub menfontd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menfontd.Click
        IncreaseFontSize(-1)
    End Sub
    ''' <summary>
    ''' Changes displayfont by the amount, for example from 9 to 10 for +1. With no displayfont yet,
    ''' it starts from the database font options. Both grids and all three trees are then resized.
    ''' </summary>
    Private Sub IncreaseFontSize(ByVal amount_to_inc As Integer)

        '\\ Increase all fonts in this window
        Try
            If displayfont IsNot Nothing Then
                displayfont = New Font(displayfont.FontFamily, displayfont.Size + amount_to_inc)
            Else
                displayfont = New Font(CStr(opt.db_fontname.value), CSng(opt.db_fontsize.value + amount_to_inc))
            End If

            grid_increase_fontsize(xgtab, amount_to_inc, True, True)
            grid_increase_fontsize(xgdata, amount_to_inc, True, True)

            ' The row height of xgtab after resizing is kept so SetFontSize can match other grids
            ' to it.
            displayrowheight = xgtab.DataRowTemplate.MinHeight

            'Set new fonts in the trees
            IncreaseFontSize(tv, amount_to_inc)
            IncreaseFontSize(tvfav, amount_to_inc)
            IncreaseFontSize(tvquery, amount_to_inc)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub IncreaseFontSize(ByVal tv As TreeView, ByVal amount_to_inc As Integer)
        tv.Font = New Font(tv.Font.FontFamily, tv.Font.Size + amount_to_inc)
    End Sub
    ''' <summary>
    ''' Brings a grid in line with displayfont. The size gap is taken before the font is applied,
    ''' and is stored as an Integer, so a fractional gap is rounded.
    ''' </summary>
    Private Sub SetFontSize(ByRef xg As Xceed.Grid.GridControl)
        Dim amount_changed As Integer

        If displayfont IsNot Nothing Then
            amount_changed = displayfont.Size - xg.Font.Size

            set_font_xg(xg, displayfont)

            ' Column widths scale by a fixed step whatever the size gap: a font two points larger
            ' still widens by 1.1, and a smaller font narrows by 0.91.
            If amount_changed > 0 Then
                grid_increase_colwidths(xg, 1.1)
            ElseIf amount_changed < 0 Then
                grid_increase_colwidths(xg, 0.91)   '(100/1.1)
            End If

            ' Row heights change by the difference from displayrowheight, which is skipped while
            ' it is still zero.
            If xg.DataRowTemplate.MinHeight <> displayrowheight And displayrowheight > 0 Then
                grid_increase_rowheights(xg, displayrowheight - xg.DataRowTemplate.MinHeight)
            End If

        End If
    End Sub
    Private Sub txtfilters_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilters.Enter

        ToolStripStatusLabel1.Text = "Double-click for a larger filter window"
        ' changing_filterS is True only for the duration of the filter call; txtfilters_Leave
        ' below uses the same pattern.
        changing_filterS = True
        FilterEnter(txtfilters, "Filter schemas")
        changing_filterS = False
    End Sub

    Private Sub txtfilters_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilters.Leave
        changing_filterS = True
        set_filterS()
        changing_filterS = False
    End Sub
End Class
