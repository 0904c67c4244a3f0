' Event handlers for the query builder form. Most buttons change the QB query model (tables,
' columns, joins, where clauses), rebuild the affected grids from the model, then call gensql(db),
' and often copy sql_newsql into txtsql. The edit dialogs (dbasqlcol, dbajoin, dbawhere,
' dbatxtdetail) are configured through their fields before ShowDialog. Their results come back
' through variables outside the dialog, such as txtdetail, dbajoin_return and pass_where_return.
' Load sets up window size, caption, toolbar and menus, and Activated reloads the query if its
' file changed. Errors go to err_msg_simple with a short tag naming the handler.
#Region "Imports"

Imports Xceed.Grid
Imports XCG = Xceed.Grid
Imports Xceed.Utils.Data
Imports Xceed.Utils.Printing
Imports System.Collections.ObjectModel
Imports Xceed.Utils.Drawing
Imports Xceed.Grid.Reporting
Imports Xceed.Utils.Collections

#End Region


Partial Friend Class dbagui
    Inherits System.Windows.Forms.Form
	
	
    ''' <summary>
    ''' Stores the sort setting in Qopt. The warning appears only when tables already exist and
    ''' formload is False, so setting the checkbox while the form loads stays silent.
    ''' </summary>
    Private Sub chksortcol_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chksortcol.CheckStateChanged
        On Error GoTo err_handler

        Qopt.sortcols = (chksortcol.CheckState = System.Windows.Forms.CheckState.Checked)
        If QB.QTabs.Count > 0 And formload = False Then
            MsgBox("You can get unpredictable results if you change this setting while you are building a query. It is recommended that you close and reopen the Query Builder window." & vbCrLf & "Before doing so, click on ""Save as Default Options"" to save your change to this setting.", MsgBoxStyle.Information)
        End If
        Exit Sub
err_handler:
        Call err_msg_simple("chksortcol", Err.Description, "")
    End Sub
    Private Sub chkviewcol_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkviewcol.CheckStateChanged
        ' The flag must be copied into QB before gensql, so that the regenerated SQL reflects the
        ' checkbox.
        QB.sql_gen_viewcols = (chkviewcol.CheckState = System.Windows.Forms.CheckState.Checked)
        gensql(db)
    End Sub
	Private Sub chkwnum_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkwnum.CheckStateChanged
        ' Rebuilds only the where text, with numbering taken from the checkbox. The comwmod
        ' handler passes the having option in place of False.
        txtwhere.Text = QB.GenWhereText(db, chkwnum.Checked, 0, "", False)
	End Sub
	
    Private Sub cmbtabs_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbtabs.SelectedIndexChanged
        'When a Table is selected
        Dim t As QTab
        Dim li As ListItemObj
        On Error GoTo err_handler
        ' SelectedIndex is -1 when nothing is selected, so this returns before SelectedItem is
        ' cast.
        If cmbtabs.SelectedIndex < 0 Then Exit Sub

        li = cmbtabs.SelectedItem
        t = li.Data

        ' The filter is cleared so that the list built next, with an empty filter, shows every
        ' column of the newly chosen table.
        txtcolfilter.Text = ""

        'Update column list for this table
        build_tabcols_list(t, "")

        Exit Sub
err_handler:
        Call err_msg_simple("cmbtabs", Err.Description, "")
    End Sub

    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        ' Only sets the flag. The same button is passed to get_colinfo in comexpnew_Click.
        abort = True
    End Sub

    Private Sub comdef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdef.Click
        ' Reloads the saved options; flash_caption gives visible feedback on the button.
        load_options()
        flash_caption(comdef)
    End Sub
    Private Sub comdelcol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdelcol.Click

        Dim c As QCol
        Dim r As XCG.DataRow
        Dim rows As New Microsoft.VisualBasic.Collection
        On Error GoTo err_handler
        ' With no multi-selection, the current row is deleted. Otherwise every selected row whose
        ' Tag is a QCol is deleted.
        If xgcols.CurrentRow Is Nothing Then Exit Sub

        If xgcols.SelectedRows.Count = 0 Then
            ' This path casts the Tag without a TypeOf check, so a row without a QCol goes to
            ' err_handler.
            c = CType(xgcols.CurrentRow.Tag, QCol)
            QB.DeleteCol(c)
            rows.Add(xgcols.CurrentRow)
        Else

            For Each r In xgcols.SelectedRows
                If TypeOf r.Tag Is QCol Then
                    c = CType(r.Tag, QCol)
                    QB.DeleteCol(c)
                    rows.Add(r)
                End If
            Next r
        End If

        ' Grid rows are removed only after the model loop, so SelectedRows is not changed while it
        ' is being enumerated.
        For Each r In rows
            r.Remove()
        Next

        set_tabcols_sel()


        gensql(db)
        txtsql.Text = sql_newsql

        Exit Sub
err_handler:
        Call err_msg_simple("delcol", Err.Description, "")
    End Sub

    Private Sub comdeltab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdeltab.Click
        Dim t As QTab
        Dim df As dbaguitab
        On Error GoTo err_handler
        If xgtabs.CurrentRow Is Nothing Then Exit Sub
        ' Rows whose Tag is not a QTab are ignored.
        If Not TypeOf xgtabs.CurrentRow.Tag Is QTab Then Exit Sub

        t = CType(xgtabs.CurrentRow.Tag, QTab)
        ' The table leaves the model first; then its detail form and its nested builder window are
        ' closed if they exist.
        QB.DeleteTab(t)
        df = t.guitab
        If df Is Nothing = False Then df.Close()
        If t.QBWindow Is Nothing = False Then
            t.QBWindow.Close()
        End If

        ' All three grids are rebuilt from the model, not just the table grid, and opt_chgtabs
        ' records that the table set changed.
        opt_chgtabs = True
        build_tablist()
        build_joinlist()
        build_colgrid()

        gensql(db)
        txtsql.Text = sql_newsql
        num_tables_message()

        Exit Sub
err_handler:
        Call err_msg_simple("comdelt", Err.Description, "")

    End Sub

    Private Sub comexpnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexpnew.Click
        Dim s As String, mess As String
        Dim e As Boolean
        Dim newcol As Short

        On Error GoTo err_handler

        ' The help text doubles as the dialog's initial content. If it comes back unchanged or
        ' empty, this counts as Cancel.
        mess = "You use a table expression (also called an ""inline view"") when your data is to come from an SQL statement, rather than from a Table." & vbCrLf & _
        "Enter a valid SQL Select statement in this textbox, or hit Cancel."
        txtdetail = mess

        dbatxtdetail.Text = "New Table Expression"
        dbatxtdetail.ShowDialog()
        If txtdetail = "" Or txtdetail = mess Then Exit Sub
        ' Wraps the statement as an inline view; for example, select a from x becomes (select a
        ' from x).
        s = "(" & txtdetail & ")"

        ' A return of 0 means no column info was obtained. Otherwise the entry in tabinfo must
        ' have at least one column for the SQL to count as valid.
        newcol = get_colinfo(db, s, "", "", "", "", "", statmsg, comabort, False, False, False, "", Nothing, False, "T", True, "", False)
        If newcol = 0 Then
            e = True
        Else
            e = (tabinfo(newcol).cols.Count = 0)
        End If
        If e = True Then
            MsgBox("Your SQL is not valid. Table Expression will not be added" & vbCrLf & last_result)
            Exit Sub
        Else

            ' The new table is kept in sql_newtab and passed to newtab, before the table list and
            ' SQL are rebuilt.
            sql_newtab = QB.AddTable(db, s, True)
            newtab(sql_newtab, db, 0, False)
            opt_chgtabs = True

            build_tablist()
            gensql(db)
        End If

        Exit Sub
err_handler:
        Call err_msg_simple("comexpn", Err.Description, "")
    End Sub
    Private Sub comexpr_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexpr.Click
        Dim t As QTab
        Dim sorig As String
        Dim df As dbaguitab
        Dim r As XCG.DataRow
        On Error GoTo err_handler
        If xgtabs.CurrentRow Is Nothing Then Exit Sub
        t = CType(xgtabs.CurrentRow.Tag, QTab)
        If t Is Nothing = True Then Exit Sub
        ' Only expression tables can be edited here; the handler also returns if the row has no
        ' table.
        If t.IsExpression = False Then Exit Sub

        sorig = t.Expression
        txtdetail = sorig

        dbatxtdetail.Text = "Edit Table Expression"
        dbatxtdetail.ShowDialog()

        ' Unchanged text needs no work.
        If sorig = txtdetail Then Exit Sub
        t.Expression = txtdetail

        ' Columns are recomputed from the new expression. For a WITH query the aliases are
        ' reapplied.
        t.RedoCols()
        If QB.IsWith Then
            t.ApplyWithAliases()
        End If
        ' An expression yielding zero columns is treated as invalid. The earlier text is put back
        ' in brackets and the columns are recomputed again.
        If t.cols.Count = 0 Then
            MsgBox("Warning: Expression not changed as is not valid" & vbCrLf & last_result)
            t.Expression = "(" & sorig & ")"
            t.RedoCols()
            Exit Sub
        End If

        ' When the table has its own builder window, that window is updated and the handler
        ' returns without touching this grid or regenerating SQL.
        If t.QBWindow Is Nothing = False Then
            t.QBWindow.setgui(db, txtdetail, 0)
            Exit Sub
        End If

        r = xgtabs.CurrentRow
        ' The first cell shows the table name, which is refreshed after the expression change.
        r.Cells(0).Value = t.TabName

        df = t.guitab
        If df Is Nothing = False Then
            df.set_info(Me, t)
            df.loadform()
        End If
        gensql(db)

        Exit Sub
err_handler:
        Call err_msg_simple("comexpr", Err.Description, "")
    End Sub
    Private Sub comgroupexp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        show_help(230)
	End Sub
    Private Sub comjdel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comjdel.Click
        On Error GoTo err_handler
        If xgjoins.CurrentRow Is Nothing Then Exit Sub

        ' The join is held in the form-level selectedjoin and cleared after deletion, so no stale
        ' reference remains.
        selectedjoin = xgjoins.CurrentRow.Tag

        QB.DeleteJoin(selectedjoin)
        selectedjoin = Nothing

        build_joinlist()

        gensql(db)
        txtsql.Text = sql_newsql
        setjbut()

        Exit Sub
err_handler:
        Call err_msg_simple("comjdet", Err.Description, "")
    End Sub
    Private Sub comlinb_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo err_handler
        Dim s As Short
        ' Val turns the button's Tag into 0 or 1; Val of an empty tag gives 0. That value serves
        ' both as a CheckState and as an option index. For example, Tag "1" checks the three boxes
        ' and selects optbcol(1), while chkbon is always unchecked.
        s = Val(eventSender.tag)

        chkbkey.CheckState = s
        chkbwhere.CheckState = s
        chkbtab.CheckState = s
        chkbon.CheckState = System.Windows.Forms.CheckState.Unchecked
        optbcol(s).Checked = True
        Exit Sub
err_handler:
        Call err_msg_simple("comlinb", Err.Description, "")
    End Sub
    Private Sub commodcol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles commodcol.Click
        Dim c As QCol
        On Error GoTo err_handler
        ' Without a current row the user is asked to select one. Otherwise the dialog gets the
        ' column and context, with calltype "m" for modify.
        If xgcols.CurrentRow Is Nothing = False Then
            c = CType(xgcols.CurrentRow.Tag, QCol)
            dbasqlcol_calltype = "m"
            dbasqlcol.QB = QB
            dbasqlcol.groupquery = QB.GroupBy
            dbasqlcol.optsql_sortcols = Qopt.sortcols
            dbasqlcol.fgui = Me
            dbasqlcol.passcol = c
            dbasqlcol.db = db
            dbasqlcol.ShowDialog()
            ' Grids and SQL are rebuilt after the dialog closes, whether or not anything changed,
            ' because no return flag is checked.
            build_colgrid()
            set_tabcols_sel()
            gensql(db)
            txtsql.Text = sql_newsql
        Else
            MsgBox("Select a Column first (click in the first column)")
        End If

        Exit Sub
err_handler:
        Call err_msg_simple("modcol", Err.Description, "")
    End Sub
    Private Sub commodjoin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles commodjoin.Click
        On Error GoTo err_handler
        If xgjoins.CurrentRow Is Nothing Then Exit Sub

        selectedjoin = xgjoins.CurrentRow.Tag
        ' Mode "m" edits the passed join; comnewjoin uses "n" and passes no join.
        dbajoin.joinmode = "m"
        dbajoin.passjoin = selectedjoin
		dbajoin.optsql_sortcols = Qopt.sortcols
        dbajoin.fgui = Me
		dbajoin.db = db
        dbajoin.QB = QB
		dbajoin.ShowDialog()

        ' dbajoin_return False means the dialog was cancelled, so nothing is rebuilt.
        If dbajoin_return = False Then Exit Sub
        build_joinlist()
        gensql(db)
        txtsql.Text = sql_newsql

        Exit Sub
err_handler:
        Call err_msg_simple("gui_mod_join", Err.Description, "")
    End Sub
    Private Sub comnewcol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comnewcol.Click
        On Error GoTo err_handler
        ' Calltype "a" adds a new column, so no current row is required, unlike commodcol.
        dbasqlcol_calltype = "a"
		dbasqlcol.QB = QB
        dbasqlcol.db = db
		dbasqlcol.optsql_sortcols = Qopt.sortcols
        dbasqlcol.fgui = Me
        dbasqlcol.groupquery = QB.GroupBy
        dbasqlcol.ShowDialog()
        build_colgrid()
        set_tabcols_sel()
        gensql(db)

        Exit Sub
err_handler:
        Call err_msg_simple("newcol", Err.Description, "")
    End Sub
    Private Sub comnewjoin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comnewjoin.Click
        On Error GoTo err_handler
        'this is used to add another join for a table that has already been joined
        dbajoin.joinmode = "n"
        dbajoin.QB = QB
        dbajoin.fgui = Me
        dbajoin.db = db
        dbajoin.optsql_sortcols = Qopt.sortcols
        dbajoin.ShowDialog()

        ' The join list and SQL are rebuilt only when the dialog reports success.
        If dbajoin_return = False Then Exit Sub
        build_joinlist()
        gensql(db)
        Exit Sub
err_handler:
        Call err_msg_simple("newjoin", Err.Description, "")
    End Sub
    Private Sub comnewtab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comnewtab.Click
        add_table("T", False)
    End Sub
    Private Sub comsave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comsave.Click
        save_options()
        flash_caption(comsave)
    End Sub
    Private Sub comselall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comselall.Click
        Dim t As QTab
        Dim li As ListItemObj
        Dim tc As QTabCol
        Dim lio As ListItemObj

        On Error GoTo err_handler
        li = cmbtabs.SelectedItem
        If li Is Nothing Then Exit Sub
        t = li.Data

        ' When columns are sorted or filtered, only the items currently in lstcols are added,
        ' skipping those already in the SQL. For example, a filter showing 2 of 10 columns adds
        ' just those 2. Otherwise colselall handles the whole table.
        If chksortcols.Checked Or txtcolfilter.Text <> "" Then
            'Don't do it with a selectall sql statement as might miss cols
            For Each lio In lstcols.Items
                li = lio
                tc = li.Data
                If tc.insql Then Continue For
                addto_colexpressions(db, tc)
            Next
        Else
            'This is quicker when no change to sorting
            colselall(db, t)
        End If
        ' Both paths end by rebuilding the column grid and list selection before regenerating SQL.
        build_colgrid()
        set_tabcols_sel()


        gensql(db)

        Exit Sub
err_handler:
        Call err_msg_simple("selall", Err.Description, "")
    End Sub
    Private Sub comselnone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comselnone.Click
        Dim t As QTab
        Dim li As ListItemObj
        On Error GoTo err_handler
        li = cmbtabs.SelectedItem
        If li Is Nothing Then Exit Sub
        t = li.Data
        ' Clears the selected columns of the chosen table; the handler returns if no table is
        ' chosen.
        sql_colselnone(t)
        Exit Sub
err_handler:
        Call err_msg_simple("selnone", Err.Description, "")
    End Sub
    Private Sub comwdel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comwdel.Click
        Dim w As QWhere
        Dim r As XCG.Row
        Dim rows As New Microsoft.VisualBasic.Collection
        On Error GoTo err_handler
        ' With fewer than two selected rows, the current row is deleted, and it must carry a
        ' QWhere Tag.
        If xgwhere.SelectedRows.Count < 2 Then
            'This is probably not the best way to do things, but only way I can think of!!
            If xgwhere.CurrentRow Is Nothing = True OrElse xgwhere.CurrentRow.Tag Is Nothing = True Then
                MsgBox("Select a Where clause to delete")
                Exit Sub
            End If
            w = xgwhere.CurrentRow.Tag
            QB.DeleteWhere(w)
            rows.Add(xgwhere.CurrentRow)
        Else
            ' Every selected row is removed from the grid, but DeleteWhere is called only for rows
            ' that carry a QWhere.
            For Each r In xgwhere.SelectedRows
                w = r.Tag
                If w Is Nothing = False Then
                    QB.DeleteWhere(w)
                End If
                rows.Add(r)
            Next r
        End If

        ' Rows are removed after the loop for the same enumeration reason as in comdelcol_Click.
        For Each r In rows
            r.Remove()
        Next
        txtwhere.Text = QB.GenWhereText(db, chkwnum.Checked, 0, "", False)

        gensql(db)
        set_where_buttons()


        Exit Sub
err_handler:
        Call err_msg_simple("wdel", Err.Description, "")
    End Sub
    Private Sub comwmod_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comwmod.Click
        Dim w As QWhere
        On Error GoTo err_handler
        If xgwhere.CurrentRow Is Nothing = True OrElse xgwhere.CurrentRow.Tag Is Nothing = True Then
            MsgBox("Select a Where Clause to modify")
            Exit Sub
        End If
        w = xgwhere.CurrentRow.Tag
        ' Action "m" plus passwhere tells the dialog to edit that clause; pass_where_return
        ' reports whether it was saved.
        pass_where_action = "m"
        dbawhere.QB = QB
        dbawhere.QOpt = Qopt
        dbawhere.passwhere = w
        dbawhere.optsql_sortcols = Qopt.sortcols
        dbawhere.fgui = Me
        dbawhere.fsql = Nothing
        dbawhere.groupquery = QB.GroupBy
        dbawhere.db = db
        dbawhere.ShowDialog()

        If pass_where_return = False Then Exit Sub
        build_wherelist()
        ' Unlike the delete handler, this passes the having option, so having clauses are
        ' reflected in the text.
        txtwhere.Text = QB.GenWhereText(db, chkwnum.CheckState = CheckState.Checked, 0, "", opthaving(1).Checked)
        gensql(db)


        Exit Sub
err_handler:
        Call err_msg_simple("comwmod_Click", Err.Description, "")
    End Sub
    Private Sub comwnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comwnew.Click
        On Error GoTo err_handler

        ' Action "n" adds a clause. The where list is not rebuilt here; only the row selector
        ' width is reset afterwards.
        pass_where_action = "n"
        dbawhere.db = db
        dbawhere.optsql_sortcols = Qopt.sortcols
        dbawhere.fgui = Me
        dbawhere.fsql = Nothing
        dbawhere.groupquery = QB.GroupBy
        dbawhere.QB = QB
        dbawhere.QOpt = Qopt
        dbawhere.ShowDialog()
        SetRowSelectorWidth(xgwhere)

        Exit Sub
err_handler:
        ' The table count is passed as extra context for the error message.
        Call err_msg_simple("comwnew_click", Err.Description, CStr(QB.QTabs.Count))
    End Sub
    Private Sub dbagui_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Dim dochanged As Boolean
        On Error GoTo err_handler
        Dim t As String = ""

        dbamdi.setactive(Me)
        ' The connect menu shows only when no database is connected; the results menu follows
        ' opt.linkdatawindow for this database.
        menconn.Visible = (Databases.Databases.Count = 0)
        menresults.Visible = opt.linkdatawindow(db)

        ' If the query file changed since querytime, it is re-read. When the contents differ, the
        ' GUI is rebuilt, the query is marked unmodified, its SQL is kept as the baseline, and
        ' querytime is updated so the next activation does not reload it again.
        If query_check_changed(queryname, querytime) = True Then
            query_read(queryname, True, t, dochanged, False, Nothing)
            If dochanged = True Then
                setgui(db, t, 0)
                sql_modified = False
                query_sql = txtsql.Text
                querytime = FileDateTimeS(queryname)
            End If
        End If

        SetUnionButts(QBAll_current)

        ' Calls the resize handler directly so the layout is redone on each activation.
        dbagui_Resize(Me, New System.EventArgs())

        Exit Sub
err_handler:
        Call err_msg_simple("guiact", Err.Description, "")
    End Sub
    Private Sub dbagui_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
        ' Saves the window position using the same two leading arguments that Load passes to
        ' window_setpos_simple.
        window_savepos_simple(Me, 2, 7, False, 0, 0)
    End Sub
    Private Sub Form_Initialize_Renamed()
        ' With Resume Next, any failure in these steps, including setup_form, is silently skipped.
        On Error Resume Next
        Dim left As Short
        Dim top As Short
        Dim height As Short
        Dim width As Short
        height = 0 : width = 0 : top = 0 : left = 0

        ' Resets the join selection and all grid loading flags before setup_form runs.
        selectedjoin = Nothing
        Me.xgtabs_loading = False
        Me.xgjoins_loading = False
        Me.lstcols_loading = False
        Me.xgcols_loading = False
        Me.xgwhere_loading = False

        setup_form()
    End Sub
	
    Private Sub dbagui_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_handler
        Dim l As String
        Dim s As String
        Dim height As Integer
        initialise_form(Me, False)
        ' height is filled in by the position call and used to restore the saved SQL box height.
        window_setpos_simple(Me, 2, 7, windowname, False, False, height, 0, 0, 0, False)

        ' For an Integer, Nothing is 0, so this tests for a nonzero height. Only heights from 101
        ' to 999 are applied, then capped at the form height minus 200. For example, 800 on a
        ' 700-high form gives 500.
        If height <> Nothing Then
            If height > 100 And height < 1000 Then Me.txtsql.Height = height
            If Me.txtsql.Height > Me.Height - 200 Then Me.txtsql.Height = Me.Height - 200
        End If

        l = "Build Query"
        If parent_window Is Nothing = False Then l = "Build Expression"
        ' Additional builder windows are numbered; dbagui_num 1 gives "Build Query (2)".
        If dbagui_num > 0 Then l = l & " (" & CStr(dbagui_num + 1) & ")"
		sbutt.Text = l
		
        sql_syntax = False 'should really parse everything!
        init_menu()
        init_ts(ts)
        toolbar_id = "gui"
        ' Default toolbar layout; get_toolbar_info returns the saved list for toolbar_id, with
        ' this as the fallback.
        default_toollist = "open,save,saveas:d:0,run,stop,export:d,viewg,sqla,,newtab,newtabs,,key,refresh,,union,right,left,,help,runagl:l:0,runag:c:0,,mrowsl:l,mrows:c:2"
        toollist = get_toolbar_info(toolbar_id, default_toollist, showcaption, 1)
        show_toolbar()

        'Set some menu images:
        set_menu_image(ToolStripMenuItem3, "rowdisp")
        set_menu_image(ToolStripMenuItem4, "rowupd")
        set_menu_image(ToolStripMenuItem5, "rowdel")
        set_menu_image(ToolStripMenuItem6, "rowdup")
        set_menu_image(ToolStripMenuItem7, "rownew")
        set_menu_image(PrintToolStripMenuItem, "print")
        set_menu_image(conXgCell, "copy")


        Call load_databases()

        ' Custom shortcut keys, the tab draw mode and the filter colour are applied only when
        ' regtype is "R" or "X"; otherwise Load ends here.
        If regtype <> "R" And regtype <> "X" Then Exit Sub
        s = Get_Setting("Menu", windowname, "", False, False)
        If s <> "" Then
            ' The saved shortcuts apply to this form's menu and to the MDI parent's menu. The cast
            ' fails into err_handler if the parent is not a dbamdi.
            ApplyMenuShortCutKeys(Me.MainMenu1.Items, s, True)
            ApplyMenuShortCutKeys(CType(Me.MdiParent, dbamdi).MainMenu1.Items, s, False)
        End If

        ' With OwnerDrawFixed, the tab headers are painted by a DrawItem handler rather than by
        ' the system.
        Me.tc.DrawMode = TabDrawMode.OwnerDrawFixed
        SetFilterColour(txtcolfilter)

        Exit Sub
err_handler:
        Call err_msg_simple("gui_load", Err.Description, "")
		
    End Sub
End Class
