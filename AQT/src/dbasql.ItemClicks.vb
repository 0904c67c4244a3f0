' Routes the SQL editor form's toolbar, menu and pop-up menu clicks to their handlers, and runs
' the pop-up menu actions for the result grids. item_clicked is the central dispatcher: the
' context menus and the edit dropdown pass each clicked item's Tag as a text key. The key goes
' first through the copy and cancel special cases, then to edit_item_clicked, and only then to a
' Select Case over the remaining keys. The grid handlers all work on the shared current_xg grid
' and its current_grdSel selection, and ConGrid_Opening sets which grid menu items are enabled
' before the menu appears. The where dialog is primed with form state, and its result is read back
' through the pass_where fields once it closes.
Imports Xceed.Grid

Partial Class dbasql
    Inherits System.Windows.Forms.Form
    '
    ' the new item_clicked method: matches up functions with toolstrips and menus
    Private Sub item_clicked(ByVal itemkey As String, Optional ByVal itemtag As String = "")
        ' Any runtime error jumps to err_cat, which reports it together with the key that caused
        ' it.
        On Error GoTo err_cat

        ' A menu item with no Tag arrives as Nothing, and calling ToLower on it would fail.
        If itemkey Is Nothing Then Exit Sub

        Dim i As Short
        Dim buttonmenu As ToolStripSplitButton

        ' A copy goes to the grid only while data is shown and a grid has focus. Otherwise focus
        ' is forced to the editor ec, and the key falls through to edit_item_clicked as a text
        ' copy.
        If itemkey.ToLower = "copy" Then
            If Not showdata Then
                object_with_focus = ec
            End If
            If TypeOf (object_with_focus) Is GridControl Then
                ' When export is disabled for this database, the selection is first cut down to
                ' the current cell, so only that cell is copied.
                If opt.DisableExport(db) Then
                    Call current_grdSel.SetSelectionCurrent()
                End If
                Call do_copy_new_xg(current_xg, statsql, dbamdi, False, current_grdSel)
                Exit Sub
            End If
        End If

        ' This check is case-sensitive, unlike the lowercased Select Case below. If
        ' check_file_save returns True the clear is abandoned; otherwise the key goes on to
        ' menclear.
        If itemkey = "cancel" Then
            If check_file_save() Then
                Exit Sub
            End If
        End If

        ' edit_item_clicked gets the first chance at every key that reaches this point. When it
        ' handles the key, undo/redo state is refreshed and dispatch stops.
        If edit_item_clicked(db, ec, itemkey, statsql, comabort, abortbutton, Me) Then
            Call set_undoredo()
            Exit Sub
        End If

        ' Cases match the lowercased key, but the prefix tests in Case Else use the original
        ' itemkey and so are case-sensitive.
        Select Case itemkey.ToLower

            Case "viewg"
                mendata_Click(mendata, New System.EventArgs)

            Case "viewl"
                ' Cycles listboxpos through 0, 1, 2 and wraps, so 2 becomes 3 and then 0. While
                ' data is shown, position 0 is skipped and 1 is used, so 2 leads to 1.
                i = listboxpos + 1
                If i >= 3 Then i = 0
                If showdata And i = 0 Then i = 1
                menlistbox_Click(i)

            Case "help" : menhelp_Click(menhelp, New System.EventArgs)
            Case "conn" : menconn_Click(menconn, New System.EventArgs)
            Case "reconn" : menreconnect_Click(menreconnect, New System.EventArgs)

            Case "cancel" : menclear_Click(menclear, New System.EventArgs)

            Case "table"
                ' The item under this key must be a ToolStripSplitButton or the assignment fails
                ' into err_cat. Only a press on the button part runs the action; the arrow just
                ' opens its dropdown.
                buttonmenu = ts.Items(itemkey)
                If buttonmenu.ButtonPressed Then
                    mennewtab_Click(mennewtab, New System.EventArgs)
                End If

            Case "cut" : mencut_Click(mencut, New System.EventArgs)
            Case "paste" : menpastepos_Click(menpastepos, New System.EventArgs)

            Case "save" : mensave_Click(mensave, New System.EventArgs)
            Case "saveas" : mensaveas_Click(mensaveas, New System.EventArgs)

            Case "open"
                buttonmenu = ts.Items(itemkey)
                If buttonmenu.ButtonPressed Then
                    menget_Click(menget, New System.EventArgs)
                End If

            Case "history" : menhist_Click(menhist, New System.EventArgs)
            Case "run" : RunSQL()
            Case "explain" : menexpl_Click(Nothing, Nothing)
            Case "reset" : reset_sql()
            Case "sql" : menanother_Click(menanother, New System.EventArgs)
            Case "sum" : menrows_Click(menrows, New System.EventArgs)

            Case "distinct" : mendistinct_Click(mendistinct, New System.EventArgs)
            Case "analcol" : menanal_Click(menanal, New System.EventArgs)
            Case "dupcol" : mendup_Click(mendup, New System.EventArgs)

            Case "export" : menfile_Click(menfile, New System.EventArgs)
            Case "query" : mengui_Click(mengui, New System.EventArgs)

            Case "search"
                filter_table()
                Exit Sub

            Case "rownum" : menline_Click(menline, New System.EventArgs)

            Case "anal"
                buttonmenu = ts.Items(itemkey)
                If buttonmenu.ButtonPressed Then buttonmenu.ShowDropDown()
            Case "book" : menbook_Click(menbook, New System.EventArgs)
            Case "db2" : mendb2_Click(mendb2, New System.EventArgs)
            Case "selcurrent" : menrunc_Click(menrunc, New System.EventArgs)
            Case "abort"
                ' The abort button's Tag is tested as a truth value. If it is set, that tag goes
                ' to AbortQuery; otherwise comabort's tag is used. Either way the form is then
                ' flagged as paused.
                If abortbutton.Tag Then
                    Call AbortQuery(db, abortbutton.Tag)
                Else
                    Call AbortQuery(db, comabort.Tag)
                End If
                pause = True
            Case "pasteall" : menpasteall_Click(menpasteall, New System.EventArgs)
            Case "changefont" : mencf_Click(mencf, New System.EventArgs)
            Case "convertlf" : mencr_Click(mencr, New System.EventArgs)
            Case "dbslist"
                ' The dropdown's current text is taken as a database name and looked up before
                ' switching.
                Dim adb As AQTDatabase = Databases.GetDBWithName(ts.Items("dbslist").Text)
                Call set_database(adb)

            Case "chart"
                chart_sql()

            Case "summary"
                SummarizeData()

            Case "pause"
                PauseQuery(itemtag)

            Case "rewrite"
                ' Reformats the editor's SQL, then re-applies table and column highlighting when
                ' that option is on for this database.
                edit_format(db, ec)
                If opt.SQL_HighlightTableCols(db) Then
                    HighlightTableCols(True)
                End If

            Case "allcols"
                ' Same reformat, but with True as the fourth argument and no highlighting step.
                edit_format(db, ec, , True)

            Case "mrowsl" 'not used
            Case Else
                ' Handles keys built from a prefix. "open3" shows recent query 3 through
                ' Val(Mid(itemkey, 5)), and Val gives 0 when no number follows. A key starting
                ' "table" other than "table" itself switches to the table named in itemtag. An
                ' empty key is ignored, and other unknown keys are reported only when philc is
                ' set.
                If Mid(itemkey, 1, 4) = "open" Then
                    Call ShowRecentQuery(Val(Mid(itemkey, 5)))
                ElseIf Mid(itemkey, 1, 5) = "table" Then 'must be a table name
                    Call change_table(itemtag)
                ElseIf itemkey <> "" And philc Then
                    MsgBox("Unknown item: " & itemkey)
                End If
        End Select

        Exit Sub
err_cat:
        Call err_msg_simple("dbasql_new item_clicked", Err.Description, itemkey)
    End Sub

    Private Sub CustomizeColorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencust.Click
        Try
            ' Errors from the customization dialog are caught and shown rather than left to escape
            ' the click handler.
            ec.ShowFormatsCustomizationDialog()
        Catch ex As Exception
            MsgBox("Unable to start the configurator. " & ex.Message)
        End Try
    End Sub
    '
    ' menus on toolstrips, right clicks etc
    '
    Private Sub cmsql_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) Handles cmsql.ItemClicked
        ' The item's Tag object becomes the dispatch key.
        item_clicked(e.ClickedItem.Tag)
    End Sub

    Private Sub menw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menw.Click
        On Error GoTo err_menw
        ' The where dialog opens only when check_database succeeds.
        If Not check_database() Then Exit Sub
        show_where_dialog()
        Exit Sub
err_menw:
        Call err_msg_simple("menw_click", Err.Description, QB.QTabs.Count.ToString)
    End Sub

    Private Sub show_where_dialog()
        Try
            Dim lcount As Integer = ec.Lines.Length
            Dim errormsg As String = ""
            ' The editor's line count goes to parse_sql. If QB is still Nothing afterwards, no
            ' query was found and the dialog is not shown.
            Call parse_sql(lcount, errormsg)
            If QB Is Nothing Then
                MsgBox("Cannot find a query in your SQL", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Action "n" is set before the modal dialog opens; the dialog is given this form, the
            ' database and the parsed query and its options.
            pass_where_action = "n"

            With dbawhere
                .db = db
                ' Sorted-columns mode is on when cols_sorted is greater than zero.
                .optsql_sortcols = (cols_sorted > 0)
                .fgui = Nothing
                .fsql = Me
                .groupquery = QB.GroupBy
                .QB = QB
                .QOpt = QB.Qopt
                .ShowDialog()
            End With

            ' After the dialog closes, its SQL is inserted at the caret only when it signalled a
            ' result. The undo group makes the whole insert undo in one step.
            If pass_where_return Then
                ec.UndoGroupOpen()
                ec.InsertText(ec.CurrentLine, ec.CurrentColumn, pass_where_sql)
                ec.UndoGroupClose()
            End If

        Catch ex As Exception
            Call err_msg_simple("show_where", ex.Message)
        End Try
    End Sub

    Private Sub cmlstcol_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmlstcol.ItemClicked
        ' The LSTMENU item inserts the whole column list from get_tlist, prefixed according to
        ' chktabid. Any other item is a template filled by replace_colon with the formatted column
        ' name. For example, column NAME with txttabid "T" and the box checked gives "T." followed
        ' by the formatted name.
        If e.ClickedItem.Text = LSTMENU Then
            Call get_tlist(chktabid.Checked)
            Call addcolname_new(tlist)
        Else
            Dim cname As String
            cname = format_col_name(db, lstcol.Text)
            If txttabid.Text <> "" And chktabid.CheckState = CheckState.Checked Then
                cname = txttabid.Text & "." & cname
            End If
            Call addcolname_new(replace_colon(e.ClickedItem.Text, cname))
        End If
    End Sub

    Private Sub cmtabs_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cmtabs.ItemClicked
        ' Only items whose Tag is a QTab act. In display mode the table is shown; otherwise the
        ' table switches, using its correlation name, only if its columns load.
        If Not TypeOf (e.ClickedItem.Tag) Is QTab Then Exit Sub
        Dim tab As QTab = CType(e.ClickedItem.Tag, QTab)
        If display_table_mode Then
            Call display_tab(tab.TabName)
        Else
            If get_cols_for_table(tab) Then
                lsttab.Text = tab.TabName
                Call change_table(tab, tab.Correl)
            End If
        End If
    End Sub
    '
    Private Sub menedkeywords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menedkeywords.Click
        edit_file(sql_keywords_file)
    End Sub

    Private Sub menreloadkey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menreloadkey.Click
        ' Reloads the keywords, for example after the file has been edited through menedkeywords.
        Call load_keywords()
    End Sub
    '
    Private Sub menedit_DropDownItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menedit.DropDownItemClicked
        item_clicked(e.ClickedItem.Tag)
    End Sub
    '
    ' resize window when status bar at bottom changes heights
    Private Sub statsql_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles statsql.TextChanged
        ' The status bar is recoloured on every text change. The form is relaid out only when its
        ' height differs from the cached statsqlheight, which then takes the new value.
        set_toolstrip_color(statsql)
        If statsqlheight <> statsql.Height Then
            statsqlheight = statsql.Height
            form_resize()
        End If
    End Sub

    '
    ' the new connect to a DB command
    Private Sub menconn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menconn.Click
        Dim DB_list As DB_list_type = Nothing
        ' Connecting starts with an empty database list passed to the MDI parent.
        dbamdi.database_connect(DB_list)
    End Sub

    ' to preview print of grid or sql
    Private Sub menprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menprint.Click
        ec.PrintPreview()
    End Sub
    '
    ' edit control syntax colours decide on the font name size bold - this can change
    ' per database
    Public Sub apply_syntax_colors()
        ' Font name, size, bold and colours are applied for the current database, so they can
        ' differ from one database to another.
        Call init_ec_FontColours(ec, sql_fontname, sql_fontsize, sql_fontbold, db)
    End Sub

    '
    ' some pop up menus for the xg grids
    ' X to select everything in the sheet
    ' X to select one cell
    ' X to unhide a column previously hidden
    ' X to open the whole row in a dbarow type window
    '
    Private Sub ConGrid_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ConGrid.Opening

        Try

            ' With no current grid the menu does not open; the checks below are guarded for the
            ' same case.
            If current_xg Is Nothing Then
                e.Cancel = True
            Else
                ' whether we can reset grid
            End If

            If Not current_xg Is Nothing Then
                ' Every item is first enabled only if the grid has rows. The five items after the
                ' loop are then turned back on, so they stay usable on an empty grid; this order
                ' must be kept.
                Dim canreset As Boolean = (current_xg.DataRows.Count > 0)
                Dim cmi As ToolStripItem
                For Each cmi In ConGrid.Items
                    cmi.Enabled = canreset
                Next
                mennewrow.Enabled = True
                mencopygrid.Enabled = True
                menrevert.Enabled = True
                menrename.Enabled = True
                menref.Enabled = True
            End If

            ' whether we can reset hidden columns
            Dim canunhide As Boolean = False
            If Not current_xg Is Nothing Then
                ' Check marks mirror whether the row selector and the group-by box are visible.
                menrownum.Checked = current_xg.RowSelectorPane.Visible
                mengby.Checked = grid_get_groupby_box(current_xg).Visible
                ' The grid's Tag holds its info, and unhide is offered only when at least one
                ' column is recorded as hidden. Exceptions are swallowed so the menu still opens.
                Dim tuple As aqtsqlgridinfo = current_xg.Tag
                If Not tuple.hidden_cols Is Nothing Then canunhide = (tuple.hidden_cols.Count > 0)
            End If
            menunhidecol.Enabled = canunhide

        Catch ex As Exception
        End Try
    End Sub

    Private Sub open_dbarow(ByRef upmoden As Short)
        Dim tuple As aqtsqlgridinfo = current_xg.Tag
        ' The row window uses the database recorded on the grid itself, which can differ from the
        ' form's current db.
        Dim dbb As AQTDatabase = Databases.GetDBWithName(tuple.grid_dbname)

        OpenDbarowWindow(upmoden, dbb, current_xg, dbarow_Window_SQL, Me)

    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshowrow.Click
        ' The row menu items pass modes 0 to 4; the new-row item passes 4.
        Call open_dbarow(0)
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Call open_dbarow(1)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Call open_dbarow(2)
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Call open_dbarow(3)
    End Sub

    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mennewrow.Click
        Call open_dbarow(4)
    End Sub

    Private Sub conXgAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conXglAll.Click
        If Not current_grdSel Is Nothing Then
            ' Does nothing if no selection object exists for the current grid.
            current_grdSel.SelectAll()
        End If
    End Sub

    Private Sub conXgCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conXgCol.Click
        If Not current_xg.CurrentColumn Is Nothing Then
            current_grdSel.SelectColumn(current_xg.CurrentColumn)
        End If
    End Sub

    Private Sub conXgRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conXgRow.Click
        If Not current_xg.CurrentRow Is Nothing Then
            current_grdSel.SelectRow(current_xg.CurrentRow)
        End If
    End Sub

    Private Sub conXgCell_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles conXgCell.Click
        ' Same copy path as the "copy" key, but with the fourth argument left at its default.
        If opt.DisableExport(db) Then
            Call current_grdSel.SetSelectionCurrent()
        End If
        Call do_copy_new_xg(current_xg, statsql, dbamdi, , current_grdSel)
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        If Not current_xg.CurrentCell Is Nothing Then
            ' Shows the current cell's value in a message box tied to this grid.
            msg_box(current_xg.CurrentCell.Value, Me, "", True, True, False, True, current_xg)
        End If
    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Call Grid_Print(current_xg)
    End Sub
    '
    ' if current cell changes on a sheet
    '
    Private Sub xg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            ' Cell changes caused by column clicks or by grid loading are ignored, so the
            ' selection is not disturbed.
            If colClick Then
                Exit Sub
            End If
            Dim xg As GridControl = DirectCast(sender, GridControl)
            If GridLoading Then
                Exit Sub
            End If
            If xg.CurrentCell Is Nothing Then
                Exit Sub
            End If

            If Not current_grdSel Is Nothing Then
                ' Holding Shift extends the selection to the new cell; otherwise a new selection
                ' starts there. In both cases the selection info is then shown.
                If My.Computer.Keyboard.ShiftKeyDown Then
                    current_grdSel.EndSelection()
                Else
                    current_grdSel.StartSel()
                End If
            End If
            ShowSelectionInfo(xg, current_grdSel)
        Catch ex As Exception
            err_msg_simple("dbasql_new > xg_CurrentCellChanged: ", ex.Message)
        End Try

    End Sub

    Private Sub SumCellsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Sums the selected cells of the current grid.
        ColSumCells(current_xg, current_grdSel)
    End Sub

    Private Sub CopyCellValueToSQLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyCellValueToSQLToolStripMenuItem.Click
        Call CopyCellValuesToSQL()
    End Sub

End Class
