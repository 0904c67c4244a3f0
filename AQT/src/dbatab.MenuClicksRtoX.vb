Imports AQT.AQTTypes
Imports Xceed.Grid.Collections
Imports AQTAdv.AQTAdv
Imports System.Runtime.InteropServices

Imports AQT.Grid


Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

#Region " Initialise & tidy up"

#End Region


#Region "---messages"


#End Region

#Region " menus "

#Region "-----menu1"


    Private Sub menreconn_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menreconn.Click

        do_reconnect(db, ToolStripStatusLabel1)
        If cmbdbs.Visible Then
            ' After reconnecting, the database combo is set to the database's current switchdbs.
            ' It is assigned only when it differs.
            If cmbdbs.Text <> db.switchdbs Then cmbdbs.Text = db.switchdbs

        End If

    End Sub


    Private Sub menreconna_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menreconna.Click

        For Each db1 As AQTDatabase In Databases.Databases
            do_reconnect(db1, ToolStripStatusLabel1)
        Next
        If cmbdbs.Visible Then
            ' The combo follows this window's own database, not the last one reconnected in the
            ' loop.
            If cmbdbs.Text <> db.switchdbs Then cmbdbs.Text = db.switchdbs

        End If

    End Sub

    Private Sub menrefm_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrefm.Click

        ' 0 refreshes from the explorer tree, 1 from the favourites tree and 2 from the query
        ' tree. Any other value refreshes nothing.
        Select Case middle_grid_display_type
            Case 0
                flextab_populate(True, tv.SelectedNode, 0)
            Case 1
                If tvfav.SelectedNode IsNot Nothing Then
                    tvFavNodeClick(tvfav.SelectedNode, True)
                End If
            Case 2
                If tvquery.SelectedNode IsNot Nothing Then
                    tvQueryNodeClick(tvquery.SelectedNode)
                End If
        End Select

    End Sub
    Private Sub menreftv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menreftv.Click

        RefreshExplorer()

    End Sub
    Public Sub RefreshExplorer()

        Dim str As String

        ' Clearing ObjTree means show_query_builder no longer skips column lookup on a stale "X"
        ' tree type until a node is chosen again.
        ObjTree = Nothing

        ' REFRESH TREEVIEW 30/11/07
        If query_displayed Then
            query_show_tree(tvquery)
        Else

            ' Note : this causes a reconn and refresh
            If cmbdbs.Visible Then
                str = cmbdbs.Text
                ' Both flags are raised only while load_database_info runs. ObjectListItemChanged
                ' exits while blnDbatab_load is set, so grid row changes during the reload do not
                ' repopulate the details.
                blnDbatab_load = True
                tv_refreshing = True
                load_database_info(db, str)
                tv_refreshing = False
                blnDbatab_load = False
            End If
            ' The tree list is emptied and reloaded before the cache loop, so the cache entries
            ' deleted below belong to the reloaded tree queries.
            db_group.ObjTree.Clear()


            load_system_info(db_group, db.inifile) '11/1/07

            ' Clear out the explorer cache
            If db.CacheA IsNot Nothing Then
                ' Each tree query's cached result file is deleted so that tv_refresh(True) fetches
                ' fresh data rather than cached lists.
                For Each ObjTree_loop As AQTCfgObjTree In db_group.ObjTree
                    Dim obj As String = db.CacheA.GetFilename(db, ObjTree_loop.query, "", "", "")
                    db.CacheA.DeleteFileFromCache(obj)
                Next
            End If
            tv_refresh(True)
        End If

    End Sub

    Private Sub menrel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrel.Click

        ' The dialog opens in add mode for the selected table's full name.
        dbaudr.Tname = fullname
        dbaudr.db = db
        dbaudr.called_from_dbagui = False
        dbaudr.addmode = True
        dbaudr.ShowDialog()
    End Sub

    Private Sub menrunproc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrunproc.Click
        ' An empty Tname means no procedure is selected.
        If Tname = "" Then
            MsgBox("Select a procedure")
        Else
            run_procedure(creator, Tname, creator_id, tname_id, tname_id2)
        End If
    End Sub
    Private Sub run_procedure(ByVal c As String, ByVal t As String, ByVal cid As String, ByVal tid As String, ByVal tid2 As String)

        On Error GoTo 1456

        ' While doing_click is set, the procedure window is not opened and only the status line is
        ' updated.
        If doing_click Then
            ToolStripStatusLabel1.Text = "Note: the system is busy - please wait"
            Exit Sub
        End If

        Dim index As Short
        ' Parameter slots 1 to 20 are emptied so the procedure window starts without values from a
        ' previous run.
        For index = 1 To 20
            parmval(index) = ""
        Next

        dbarunproc.f = Me

        dbarunproc.db = db
        dbarunproc.proc_creator = c
        dbarunproc.proc_creator_id = cid
        dbarunproc.proc_name = t
        dbarunproc.proc_id = tid
        dbarunproc.proc_id2 = tid2
        dbarunproc.set_proc()
        dbarunproc.Visible = False

        dbarunproc.Show(dbamdi)

        Exit Sub

1456:


        err_msg_simple("menrunproc", Err.Description, "")
        ' The error path resets the cursor in case a wait cursor was left on.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub
    Private Sub menscol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menscol.Click
        '27/8/03

        Select Case gridclicked
            ' gridclicked picks which grid's selection is reset. A current column is then selected
            ' only if one exists.
            Case "xgtab"
                xgtab_gridsel.ResetSelection()
                If Not xgtab.CurrentColumn Is Nothing Then
                    xgtab_gridsel.SelectColumn(xgtab.CurrentColumn)
                End If
            Case "xgdata"
                xgdata_gridsel.ResetSelection()
                If Not xgdata.CurrentColumn Is Nothing Then
                    xgdata_gridsel.SelectColumn(xgdata.CurrentColumn)

                End If
        End Select

    End Sub
#End Region

    Private Sub mensql_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensql.Click

        show_sql_window(xgtab_objtype, creator, Tname, creator_id, tname_id)

    End Sub
    Private Sub show_sql_window(ByVal obtype As String, ByVal c As String, ByVal t As String, ByVal cid As String, ByVal tid As String)

        'Display the table within the SQL Window


        Dim tabno As Short = 0
        window_savepos_simple(Me, 2, 5, False, 0, 0)
        Dim success As Boolean
        Dim sql_str As String
        Dim sqlform As dbasql

        sql_str = ""
        success = True
        ' Column info is looked up only for table types other than "query". Otherwise tabno stays
        ' 0 and the empty-table branch is used.
        If Not is_tabletype(obtype) Then success = False
        If obtype = "query" Then success = False
        If success Then
            tabno = get_colinfo(db, "", c, t, "", cid, tid, ToolStripStatusLabel1, Nothing, False, False, False, "", abortbutton, False, obtype, True, "", False)
        End If
        sqlform = dbamdi.getsqlform(False, True)
        ' When check_file_save returns True, nothing is loaded and the SQL window is not shown.
        If sqlform.check_file_save() Then Exit Sub
        ' With no column info, the text comes from the saved query file for "query", from the
        ' saved results for "grd", or is left empty.
        If tabno = 0 Then
            ' No information for that table so display an empty table
            If xgtab_objtype = "query" Then
                sql_str = get_query_text(tid, errmsg, 0)
                sqlform.setvars(sql_str, db, "", "", "", tid, FileTime(tid), False, True, True, 0, False, True)
            Else
                If xgtab_objtype = "grd" Then
                    sql_str = saved_results_sql(tid, True, "", "", 0, 0, "")
                    sqlform.setvars(sql_str, db, "", "", "", "", "", False, True, True, 0, False, True)
                Else
                    ' When menu2_tabtype is set, only the creator and table name are passed, with
                    ' no SQL text.
                    If menu2_tabtype Then
                        ' Table filtered using the find dialog
                        sqlform.setvars("", db, "", c, t, "", "", False, True, True, 0, False, True)
                    Else
                        sqlform.setvars("", db, "", "", "", "", "", False, True, True, 0, False, True)
                    End If
                End If
            End If
            sqlform.retrieved_text = sql_str
        Else

            sql_str = tabinfo(tabno).sql
            If db.aqt_type = "3" And obtype = "SN" Then
                ' NB there is no cmd line switch to display the local name in version 3
                ' so disable the quotes
                '1174UATDEF: CheckcheckQuotes - Lotus Notes Databases, displayed in Db Explorer in AQT 9.3 when Using Quotes
                sqlform.setvars(sql_str, db, tabinfo(tabno).tname_quoted, "", t, "", "", False, True, True, 0, False, True)
            Else
                sqlform.setvars(sql_str, db, tabinfo(tabno).tname_quoted, c, t, "", "", False, True, True, 0, False, True)
            End If
            ' The retrieved text is taken from the details editor, not from sql_str.
            sqlform.retrieved_text = ec.Text
            sqlform.ed_goto_end()
        End If
        sqlform.MdiParent = dbamdi
        sqlform.Show()
        sqlform.Activate()

    End Sub

    Private Sub menqueryb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menqueryb.Click

        show_query_builder(xgtab_objtype, creator, Tname, creator_id, tname_id)

    End Sub
    Private Sub show_query_builder(ByVal obtype As String, ByVal c As String, ByVal t As String, ByVal cid As String, ByVal tid As String)

        Dim tabno As Short
        Dim success As Boolean
        Dim guiform As dbagui
        Dim sql_str As String

        On Error GoTo 1474

        window_savepos_simple(Me, 2, 5, False, 0, 0)

        success = True
        tabno = 0
        ' A tree type of "X" skips the column lookup, and so does a "query" object. The builder
        ' then opens with no table SQL.
        If Not ObjTree Is Nothing Then success = ObjTree.type <> "X"
        If obtype = "query" Then success = False
        If success Then
            tabno = get_colinfo(db, "", c, t, "", cid, tid, ToolStripStatusLabel1, Nothing, False, False, False, "", abortbutton, False, "T", True, "", False)
        End If


        guiform = dbamdi.getguiform(False, True)


        guiform.db = db
        guiform.dbname = db.Name ' NEW
        guiform.queryname = ""
        guiform.querytime = ""
        guiform.query_read_only = False ' 1.14.0 Query builder editor status
        guiform.query_source = "S"
        sql_str = ""
        ' This table SQL is replaced below for "query" and "grd" objects.
        If tabno > 0 Then sql_str = tabinfo(tabno).sql Else sql_str = ""

        If obtype = "query" Then
            guiform.queryname = tid
            guiform.querytime = FileTime(tid)
            ' The query's file time and read-only state are recorded with it.
            sql_str = read_file(tid, 0, False, True, False, True, True, "")
            guiform.query_read_only = FileReadOnly(tid)
        End If
        If obtype = "grd" Then
            sql_str = saved_results_sql(tid, False, "", "", 0, 0, "")
        End If

        ' 1.15.08 Reset this as may not have been completed if dbasql was unloaded by the garbage collector
        guiform.dbasql_form = Nothing

        ' 18.5.10
        guiform.viewowner = ""

        guiform.setgui(db, sql_str, 0)
        guiform.Show()
        guiform.Activate()

        Exit Sub

1474:

        err_msg_simple("menqueryb", Err.Description, "")
        Exit Sub

    End Sub
    Private Sub mentabfilt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentabfilt.Click

        'Make the sql string and call the filtering window

        Dim filt_str As String
        Dim rows_msg As String
        Dim i As Integer
        Dim old_status As String
        Dim wait_msg As String
        Dim c As System.Windows.Forms.Form
        Dim result As Boolean

        rows_msg = ""
        i = 0
        On Error GoTo 1477

        ' Filtering needs a selected table's full name.
        If Len(fullname) = 0 Then
            MsgBox("Select a table first")
            Exit Sub
        End If


        c = dbamdi.getform_with_name("frmquery")
        ' An open search dialog is closed first. Its f is cleared before Close so the closing form
        ' no longer points at a caller.
        If Not c Is Nothing Then
            frmquery.f = Nothing
            frmquery.Close()
        End If

        old_status = ToolStripStatusLabel1.Text

        wait_msg = "Waiting for the Search Table dialog to close"
        ToolStripStatusLabel1.Text = wait_msg

        ' Closing the window after the search is forced on and cannot be changed here.
        frmquery.ckbCloseWindow.Checked = True
        frmquery.ckbCloseWindow.Enabled = False
        ' Cleared before the dialog opens so a value left from an earlier search cannot be read as
        ' this search's result.
        frmquery_query = ""
        frmquery.db = db
        frmquery.comefrom = "E"
        frmquery.detach_window() ' 1.12.09
        frmquery.Tname = fullname
        frmquery.rowno = 0
        frmquery.f = Nothing

        frmquery.setvars()

        frmquery.ShowDialog()
        ' 30/10-2013 - frmquery now hides itself, and this function will reclaim the progress bar if it wants
        If ToolStripStatusLabel1.Text = wait_msg Then ToolStripStatusLabel1.Text = old_status

        ' Set up the sql statement
        filt_str = get_tabsql(db, fullname, creator, Tname, "", creator_id, tname_id, ToolStripStatusLabel1, Nothing, abortbutton, xgtab_objtype)

        ' After the dialog, an empty frmquery_query means nothing was chosen. "*" means run the
        ' whole table with no where clause. Any other value is appended as the condition, e.g. "id
        ' > 5" gives "... where id > 5".
        If frmquery_query = "" Then
            ' no filter so do nothing. The form does the unload itself
            Exit Sub
        End If
        If frmquery_query <> "*" Then
            filt_str = filt_str & " where " & frmquery_query
        End If

        ToolStripStatusLabel1.Text = "Fetching data"

        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        SQLHistory.runfrom = "Search Table"

        ' The row and column limits come from the options for this database.
        do_sql_new(db, filt_str, opt.maxrows(db), opt.maxcol(db), Nothing, "S", result, rows_msg, i, False,
                   ToolStripStatusLabel1, Nothing, Nothing, False, False, False, False, True, Nothing, Nothing,
                   False, False, 1, False, 1, opt.hist_inc_search(db), False, False, False, True,
                   False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing,
                   abortbutton, Nothing, Nothing, "", Nothing)

        ' Show the original status message (changed to empty on pbar denit)
        Cursor.Current = System.Windows.Forms.Cursors.Default

        ToolStripStatusLabel1.Text = rows_msg


        Exit Sub

1477:

        ' Is the frmquery window open elsewhere?
        If Err.Number = 400 Then
            ' An error number of 400 is taken to mean the search dialog is already open for
            ' another window.
            MsgBox("Search table window is open elsewhere. Please close this", MsgBoxStyle.Exclamation)
        Else

            err_msg_simple("data_filt", Err.Description, "")
        End If
        Exit Sub
    End Sub
    Private Sub mentbcust_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mentbcust.Click

        ' The toolbar is rebuilt only when the customise dialog returns True.
        If show_toolbar_customise(toollist, showcaption, default_toollist, toolbar_id, 1) Then
            ' Changes have been made and accepted so show the new toolbar
            show_toolbar()
        End If

    End Sub

    Private Sub mentile_Click(ByVal index As Short)
        Exit Sub
    End Sub
    Private Sub unused_menu3_Click()


    End Sub
    Private Sub menunicode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menunicode.Click

        ' format dates unicode or not
        frmunicode.Show()

    End Sub
    Private Sub menxsql_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menxsql.Click


        Dim m As String

        Dim i As Short
        Dim tabno, coltype As Short

        Dim c, concat_str As String
        ' The VB literal is a single-quoted double quote, so each text column is wrapped in double
        ' quotes. Example: with numeric ID and text NAME and the || operator, the result is:
        ' select ID || ',' || '"' || NAME || '"' from the quoted table name.
        c = "'""'"


        ' Sort out the concatenate
        If db.aqt_type = "A" Then
            concat_str = " & "
        Else
            concat_str = " || "
        End If


        tabno = get_colinfo(db, "", creator, Tname, "", creator_id, tname_id, ToolStripStatusLabel1, Nothing, False, False, False, "", abortbutton, False, "T", True, "", False)
        ' create sql
        m = "select "
        i = 0
        For Each colx As column_type In tabinfo(tabno).cols
            i += 1
            coltype = col_type_rev(db_group, colx.type, False)

            If col_type2(coltype) = "N" Then
                m = m & colx.Name

            Else
                m = m & c & concat_str & colx.Name & concat_str & c
            End If
            ' The comma separator is added only between columns, never after the last one.
            If i < tabinfo(tabno).cols.Count Then m = m & concat_str & "','" & concat_str
        Next
        m = m & " from " & tabinfo(tabno).tname_quoted
        ' 6.5.16
        msg_box(m, Me, "Export SQL", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)

        Exit Sub

    End Sub

#End Region


    Private Sub xgtab_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgtab.CurrentCellChanged

        ' Holding Shift ends the current cell range. Otherwise a new selection starts at the new
        ' cell. Both are skipped while the grid loads or sorts.
        If loading_grid Then Exit Sub
        If grid_sorting Then Exit Sub
        If My.Computer.Keyboard.ShiftKeyDown Then
            ' End cell selection
            xgtab_gridsel.EndSelection()
        Else
            ' Start selection of cells
            xgtab_gridsel.StartSel()
        End If
        Exit Sub
    End Sub
    Private Sub xgtab_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgtab.CurrentRowChanged

        ' True if user has clicked on another entry in the list
        ' Displays the details portion

        If dbug And ralmevel Then mod_trace("---->divpos chg", Me.Text, "splitter1=" & sc1.SplitterDistance, "splitter2=" & sc2.SplitterDistance & " winstate=" & Me.WindowState.ToString, "", "", "", "", "")

        ' Loading or sorting moves the current row without a user choice, so the details are not
        ' reloaded then.
        If loading_grid Or grid_sorting Then Exit Sub
        ObjectListItemChanged(True)


    End Sub


    Private Sub ObjectListItemChanged(ByVal GetObjData As Boolean)
        ' True if user has clicked on another entry in the list
        ' Displays the details portion
        ' Arg GetObjData allows us to call this function without refreshing the details panel - e.g. using the arrow keys to move up and down 16/11/08

        Dim objtype As String
        On Error GoTo 1485
        ' Exits while the window or grid is loading, while the filter is changing, or when there
        ' is no current row.
        If blnDbatab_load Or loading_grid Or xgtab.CurrentRow Is Nothing Or changing_filter Then Exit Sub


        ' This sub handles xgtab when it has more than one column specified (e.g. source) or just one

        If xgtab.DataRows.Count < 1 Then Exit Sub ' probably FileWatcher at work .. not case-sens
        objtype = xgtab.CurrentRow.Tag

        ' Rows in a list limited to one object type have an empty tag. The tree's type is used
        ' instead, except while search results are shown.
        If Not objsearch_displayed Then ' when a list is limited to a certain object type, the tag is empty - so re-assign it
            If objtype = "" And Not ObjTree Is Nothing Then
                objtype = ObjTree.type
            End If ' determine whether the row click represents a change in tab type
        End If

        ' A row whose type is still unknown leaves the details and menus unchanged.
        If objtype = "" Then
            Exit Sub
        End If

        ' Menu and toolbar setup runs only when the object type changes or no object list is set.
        If objtype <> xgtab_objtype Or ObjList Is Nothing Then
            ObjectTypeChanged(objtype)
        End If
        doing_rowcolchange = True

        ' Set Tname to the selected entry on the grid so defaults can
        ' be applied on details and data views
        ' Used by function  setvars and display_data
        ' Note if cancel is pressed, then these will be reset to portions of the original Tname, the filter value
        set_tname_xg()

        lbldet.Text = docase(get_objname(db_group, objtype), 3, False) & " " & fullname

        ' When GetObjData is False, the name and heading are updated but the data panel is not
        ' fetched again.
        If GetObjData Then
            flexdata_populate_xg()
        End If


        ' Enable or disable buttons according to whether the table was created by SYSTEM
        ' if yes, the user must not be allowed to edit, rename or delete it
        If objtype = "query" Or objtype = "grd" Or objtype = "xcf" Then ' 10.6.05
            Dim enable As Boolean
            enable = CanChangeQuery(tname_id)

            butt_setenabled(tsadmin, "editfile", enable)
            butt_setenabled(tsadmin, "rename", enable)
            butt_setenabled(tsadmin, "cancel", enable)
            Dim mDDItem As System.Windows.Forms.ToolStripItem
            mDDItem = menObjList.Items("administer")
            ' The administer item may be absent from the context menu, so it is checked before
            ' use.
            If Not mDDItem Is Nothing Then
                mDDItem.Enabled = enable
            End If
        End If

        ' if the object has a chart, and the chart panel is displayed, then regenerate
        If Not scdata.Panel2Collapsed And ObjDetailEntry.chartname <> "" Then
            ' NB need lbldet.text not toolstripstatuslab
            do_chart_local(xgdata, xcdata, lbldet.Text, ObjDetailEntry.chartname, lbldata)

        End If


148:    If Len(ToolStripStatusLabel1.Text) = 0 Then
150:        ' Put this stuff on the status line
152:
154:        ToolStripStatusLabel1.Text = "Hint: use up and down keys to scroll through the entries"
        End If
        doing_rowcolchange = False

        Exit Sub

1485:
        ' This problem occurs with vista when the tree node total is 1
        ' Explorer displayed = False when searches are used and then a tree node is clicked 'SP10
164:    If tv.Nodes.Count < 2 And explorer_displayed Then
166:        Select Case MsgBox("The Database Explorer has failed to load correctly. Retry?", vbOKCancel)
                ' Retry reloads the system information before rebuilding the tree, because the
                ' tree is built from it.
                Case vbOK
                    ' Reload necessary information
168:                load_system_info(db_group, db.inifile)
                    ' Reload the explorer treeview
170:                tv_refresh(True)
            End Select
        Else
172:        err_msg_simple("sgtab_rc_change", Err.Description, "")
        End If

        Exit Sub
    End Sub
    Private Sub ObjectTypeChanged(ByVal objtype As String)
        ' True if user has clicked on a table or other object type
        '   Set up necessary menu and screen details for the object type

        ObjDetail = db_group.FindObjDetail(objtype)

        If Not ObjDetail Is Nothing Then
            ' When no detail definition exists for the type, ObjDetailEntry keeps its previous
            ' value.
            ObjDetailEntry = ObjDetail.GetDefaultEntry(db)
        End If

        ' Different menu options available for each object type
        ' Read from initialisation  file

        ' menu 3 is the 'object' specific menu and contains functionality
        ' that acts on the currently selected entry in the list (e.g. table in table list, view in view list)

        ' create the menu with object type-specific functions

        menu3_setup(objtype, False) ' 1.14.0 updates the name and ref also

        ' updates the figure in the menu under the heading Action--<object_name>
        menu3_setup_action(objtype)

        ' enable select menu buttons if a table (depends on db type)
        set_menu_buttons(objtype, False)

        set_toolbar_buttons(objtype)

        ' Recording the type lets ObjectListItemChanged skip this setup for later rows of the same
        ' type.
        xgtab_objtype = objtype

        menu3_set_checked()

        Exit Sub

    End Sub

End Class
