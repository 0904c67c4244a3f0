' Routes toolbar commands and the designer's mouse, grid and tab-strip events into the query
' builder model QB, and most changes end by calling gensql(db) to regenerate the SQL. Each of the
' tables, joins, columns and where grids maps fixed column indexes onto fields of the QTab, QJoin,
' QCol or QWhere object stored in the row's Tag. The *_loading flags make the cell handlers return
' at once, so edits are not taken from the grids while they are being filled. get_display_grid and
' setup_new_grid create a result grid on a new tab page, and tc_MouseClick closes or copies those
' tabs through hot zones on the tab header.
Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Xceed.Editors
Imports AQTAPIDTO
Imports Xceed.Utils
Imports Xceed.Grid.Reporting

Partial Friend Class dbagui
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Dispatches a toolbar command by its tag string; any runtime error is reported once through
    ''' err_msg_simple under "dbagui_toolclick" and the command stops there.
    ''' </summary>
    Public Sub toolbar_item_clicked(ByVal itemtag As String)

        On Error GoTo err

        Select Case itemtag
            Case "open"
                menopen_Click(menopen, New EventArgs())
            Case "save"
                mensave_Click(mensave, New EventArgs())
            Case "saveas"
                mensaveas_Click(Nothing, Nothing)

            Case "run"
                ' The run and export commands send the same SQL text, database and query name to
                ' RunQuery and differ only in the mode argument, "S" or "FP".
                RunQuery(txtsql.Text, rundb, "S", queryname, querytime, Nothing)

            Case "stop"
                ' The abort request goes out only when an abort button exists, using its Tag as
                ' the identifier, but the abort flag is set in either case.
                If abortbutton IsNot Nothing Then
                    AbortQuery(rundb, CStr(abortbutton.Tag))
                End If
                abort = True

            Case "sqla"
                ' When query_source is "P" the SQL assistant command is ignored.
                If query_source = "P" Then Exit Sub
                mensql_Click(mensql, New EventArgs())

            Case "cancel"
                Me.Close()

            Case "export"
                RunQuery(txtsql.Text, rundb, "FP", queryname, querytime, Nothing)
            Case "newtab"
                ' The current query tab number is stored in newtab_querytabnum before add_table
                ' runs.
                newtab_querytabnum = querytabnum
                add_table("I", False)
            Case "newtabs"
                add_related_tables()
            Case "key"
                ' The wait cursor and status message stay up while primary keys load; each table's
                ' GUI tab then reloads its text with loadtxt(False) so the keys can show.
                Cursor.Current = Cursors.WaitCursor
                statmsg.Text = "Getting primary keys for tables"
                sql_getpks(db)

                For Each QT As QTab In QB.QTabs
                    Dim gtab As dbaguitab = QT.guitab
                    gtab.loadtxt(False)
                Next
                Cursor.Current = Cursors.Default
                statmsg.Text = ""
            Case "assistant"
                menassist_Click(menassist, New EventArgs())
            Case "help"
                menhelp_Click(menhelp, New EventArgs())
            Case "place"
            Case "refresh"
                ' The selected tab index is taken before check_file_save, which cancels the
                ' refresh when it returns True; setgui then rebuilds from passed_sql and gets that
                ' index back.
                Dim tabnum As Short = CShort(sstab.SelectedIndex)
                If check_file_save() Then Exit Sub
                setgui(db, passed_sql, tabnum)
            Case "viewg"
                set_viewgrid_checked(Not DisplayQueryResultsOnThisWindow)

            Case "left"
                ' QBAll_current counts query blocks from 1, so "left" works only above 1 and
                ' "right" only below NumQBs(). With 3 blocks and the current one at 3, "right"
                ' does nothing. Table positions are saved before the index changes, so the block
                ' being left keeps its layout.
                If QBAll_current > 1 Then
                    SaveTablePositions()
                    QBAll_current = CShort(QBAll_current - 1)
                    UnionMoveLeftRight(QBAll_current)
                End If
            Case "right"
                If QBAll_current < QBall.NumQBs() Then
                    SaveTablePositions()
                    QBAll_current = CShort(QBAll_current + 1)
                    UnionMoveLeftRight(QBAll_current)
                Else
                End If
            Case "mrowsl"
            Case "union"
                ' Switches between showing the whole union SQL and showing one block, syncs the
                ' button's checked state, and regenerates the SQL.
                union_show_full_sql = Not union_show_full_sql
                butt_setchecked(ts, "union", union_show_full_sql)
                gensql(db)


        End Select
        Exit Sub

err:
        err_msg_simple("dbagui_toolclick", Err.Description, "")
        Exit Sub
        Resume Next

    End Sub

    ''' <summary>
    ''' Hit-tests the click against each join line. The first join whose line is less than 10 pixels
    ''' from the click becomes selectedjoin, is highlighted, and gets the join context menu. If no
    ''' line is that close, the join selection is reset.
    ''' </summary>
    Private Sub pictgui_MouseDown_1(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        On Error GoTo err

        Dim i As Short
        For Each j As QJoin In QB.QJoins
            Dim l As aqtline = j.JoinLine
            If l IsNot Nothing Then

                If l.DistanceFromLine(e.Location) < 10 Then
                    reset_selected_cols()
                    hightlight_join(j, Color.Blue, Color.Yellow)
                    statmsg.Text = "Note: right-click to modify or delete the join"
                    pictgui.ContextMenuStrip = menj
                    selectedjoin = j
                    menremem.Visible = True
                    menjdelim.Visible = True
                    ' set the current join type in the menu
                    For i = 0 To 3
                        ' jtype_toint turns the join type into an index from 0 to 3, so only the
                        ' matching join-type menu item is checked.
                        menjt(i).Checked = jtype_toint(j.jointype) = i
                    Next
                    Exit Sub
                End If

            End If
        Next
        reset_selected_join()
        Exit Sub
err:
        err_msg_simple("p_md", Err.Description, "")

    End Sub

    Private Sub ts_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ts.ItemClicked
  
        ' The clicked item's Name is used as the command tag, so toolstrip item names must match
        ' the Case strings in toolbar_item_clicked.
        toolbar_item_clicked(e.ClickedItem.Name)

    End Sub

    Private Sub pictgui_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictgui.MouseUp
        ' A set sql_startjoin_form means a join drag is in progress; releasing the mouse on the
        ' diagram ends it.
        If sql_startjoin_form IsNot Nothing Then
            reset_doing_join()
        End If

    End Sub

    Private Sub pictgui_Paint1(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictgui.Paint
        Me.do_repaint()

    End Sub

    Private Sub xgtabs_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgtabs.CurrentRowChanged
        On Error GoTo err

        ' The buttons are disabled first, so they stay disabled when the grid is empty or the current
        ' row is not a data row.
        comexpr.Enabled = False
        comexpedqb.Enabled = False
        ' An empty grid returns here, with both expression buttons already disabled.
        If xgtabs.DataRows.Count = 0 Then Exit Sub
        If TypeOf xgtabs.CurrentRow Is DataRow Then

            Dim dr As DataRow = DirectCast(xgtabs.CurrentRow, DataRow)
            Dim is_sub_query_table As Boolean
            ' A row tagged with a QTab uses its IsExpression flag. Any other row counts as a
            ' subquery when its first cell's text starts with "(", for example "(select ...) t".
            If TypeOf dr.Tag Is QTab Then
                is_sub_query_table = DirectCast(dr.Tag, QTab).IsExpression
            Else
                is_sub_query_table = strLeft(CStr(dr.Cells(0).Value), 1) = "("
            End If

            comexpr.Enabled = is_sub_query_table
            comexpedqb.Enabled = is_sub_query_table
        End If

        Exit Sub
err:
        err_msg_simple("xt_crc", Err.Description, "")

    End Sub

    Private Sub xgtabs_DataRowsChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgtabs.DataRowsChanged

    End Sub


    Private Sub xgjoins_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgjoins.CurrentCellChanged
        ' Errors are ignored here and in the other handlers that use Resume Next, so a failure
        ' skips the step and is not reported.
        On Error Resume Next

        ' Column 4 holds the join type, and its cell gets a combo box editor built on comb2
        ' whenever it becomes current.
        If xgjoins_loading Then Exit Sub

        If xgjoins.CurrentColumn.Index = 4 Then
            xgjoins.CurrentCell.CellEditorManager = New ComboBoxEditor(comb2)
        End If

    End Sub



    Private Sub xgjoins_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgjoins.CurrentRowChanged
        On Error Resume Next
        ' selectedjoin is cleared first, so it stays Nothing when the current row is missing or is
        ' not tagged with a QJoin.
        selectedjoin = Nothing
        If xgjoins.CurrentRow Is Nothing Then Exit Sub
        If Not TypeOf xgjoins.CurrentRow.Tag Is QJoin Then Exit Sub
        selectedjoin = DirectCast(xgjoins.CurrentRow.Tag, QJoin)
        setjbut()

    End Sub

    Private Sub xgjoins_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgjoins.MouseDoubleClick
        On Error Resume Next

        commodjoin_Click(sender, e)

    End Sub

    Private Sub xgjoin_drt_CellValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgjoin_drt.CellValueChanged
        On Error GoTo err
        If QB Is Nothing Or xgjoins_loading Then Exit Sub

        ' The sender is the edited data row, and its Tag holds the QJoin whose type is copied from
        ' cell 4.
        Dim dr As Xceed.Grid.DataRow = DirectCast(sender, Xceed.Grid.DataRow)

        Dim qj As QJoin = DirectCast(dr.Tag, QJoin)
        qj.jointype = CStr(dr.Cells(4).Value)
        gensql(db)
        Exit Sub

err:
        err_msg_simple("xj_drt_cvc", Err.Description, "")

    End Sub

    Private Sub xgcols_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcols.CurrentRowChanged
        On Error GoTo err
        If xgcols_loading Or xgcols.CurrentRow Is Nothing Then Exit Sub


        Dim qc As QCol
        ' Rows whose Tag is not a QCol stop here, before any editor is attached.
        qc = DirectCast(xgcols.CurrentRow.Tag, QCol)
        If qc Is Nothing Then Exit Sub
     
        statmsg.Text = set_col_msg(qc.TabCol, " ")

      
        Dim grouporder_free As Boolean = False
        Dim current_column As Short = CShort(xgcols.CurrentColumn.Index)
        Dim dr As DataRow = DirectCast(xgcols.CurrentRow, DataRow)
        Dim tc As QTabCol = qc.TabCol
        Dim comb As New Xceed.Editors.WinComboBox
        ' Each row change gets a fresh combo box as the editor for column 4, the function column,
        ' filled for the row's column type or with constants.
        dr.Cells(4).CellEditorManager = New ComboBoxEditor(comb)

        If tc IsNot Nothing Then

            ' With grouping on, the function list is built in free mode only for a column outside
            ' the GROUP BY (GroupOrder = 0). With grouping off it is never free.
            If QB.GroupBy Then
                grouporder_free = qc.GroupOrder = 0
            Else
                grouporder_free = False
            End If
            build_func_xg(db, comb, tc.coltype, grouporder_free, "", True)
        Else
            ' A row without a table column, such as an expression, gets the constants list instead
            ' of functions.
            build_constants_xg(db, comb, "all", QB.GroupBy)
        End If

        col_set_updown()

        Exit Sub
err:
        err_msg_simple("cols_crc", Err.Description, "")

    End Sub

    Private Sub xgcols_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgcols.MouseDoubleClick
        On Error Resume Next
        commodcol_Click(commodcol, New EventArgs)

    End Sub

    ''' <summary>
    ''' Column indexes map to the QCol as follows: 4 function, 5 alias, 9 show flag, 11 and 12 the
    ''' operator and value of a where condition tied to this row.
    ''' </summary>
    Private Sub xgcols_drt_CellValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcols_drt.CellValueChanged
        On Error GoTo err
        If xgcols_loading Or xgcols.CurrentRow Is Nothing Then Exit Sub

        Dim dr As Xceed.Grid.DataRow = DirectCast(sender, Xceed.Grid.DataRow)
        Dim col As Short = CShort(xgcols.CurrentColumn.Index)
        Dim qc As QCol
        Dim formatchanged As Boolean

        If TypeOf dr.Tag Is QCol Then
            qc = DirectCast(dr.Tag, QCol)

            Select Case col
                Case 4
                    qc.Func = CStr(dr.Cells(4).Value)
                    formatchanged = True
                Case 5
                    qc.asname = CStr(dr.Cells(5).Value)
                    formatchanged = True
                Case 9
                    qc.ShowCol = CBool(dr.Cells(9).Value)
                    formatchanged = True
                Case 11, 12
                    Dim qw As QWhere = Nothing

                    ' Cell 11's Tag keeps the QWhere that this row created, so later edits update
                    ' that condition and do not add a second one.
                    If dr.Cells(11).Tag IsNot Nothing Then
                        If TypeOf dr.Cells(11).Tag Is QWhere Then
                            qw = DirectCast(dr.Cells(11).Tag, QWhere)
                        End If
                    End If
                    ' When the operator or the value is empty, the row's condition is deleted from
                    ' QB. When both are set, a condition is created on first use and then updated.
                    If dr.Cells(11).Value Is Nothing Or dr.Cells(12).Value Is Nothing Then
                        If qw IsNot Nothing Then
                            QB.DeleteWhere(qw)
                            dr.Cells(11).Tag = Nothing
                            formatchanged = True
                        End If
                    Else
                        If qw Is Nothing Then
                            qw = QB.AddWhere()
                            dr.Cells(11).Tag = qw
                            qw.tabcol = qc.TabCol
                        End If
                        qw.op = CStr(dr.Cells(11).Value)
                        Dim temps As String = CStr(dr.Cells(12).Value)

                        ' For CONTAINS, LIKE and STARTS WITH the value is kept as typed. Any other
                        ' operator formats it as a literal for the column's type when the row has
                        ' a table column.
                        Select Case qw.op.ToUpper
                            Case "CONTAINS", "LIKE", "STARTS WITH"
                            Case Else
                                If qc.TabCol IsNot Nothing Then
                                    temps = format_literal_string(db, temps, qc.TabCol.coltype, False, False, True)
                                End If
                        End Select

                        qw.value1 = temps

                        formatchanged = True
                    End If
            End Select


            ' SQL is regenerated only when a field changed. Clearing operator or value on a row
            ' with no condition changes nothing.
            If formatchanged Then
                gensql(db)
            End If

        End If

        Exit Sub

err:
        err_msg_simple("cols_cvc", Err.Description, "")


    End Sub

    Private Sub xgcols_drt_EditEnded(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcols_drt.EditEnded

    End Sub

    Private Sub xgcols_drt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles xgcols_drt.KeyDown
        On Error GoTo err
        If xgcols.CurrentRow Is Nothing Then Exit Sub
        Dim qc As QCol = DirectCast(xgcols.CurrentRow.Tag, QCol)
        Dim col As Short = CShort(xgcols.CurrentColumn.Index)
        Dim changed As Boolean = False
        ' Delete in column 6 removes the sort order. DecreaseSortorder gets the old position while
        ' qc still holds it, and only then is the column's order set to 0.
        If e.KeyCode = Keys.Delete And col = 6 Then
            If qc.SortOrder > 0 Then
                QB.DecreaseSortorder(qc.SortOrder)
                qc.SortOrder = 0
                changed = True
            End If
        End If
        ' Delete in column 8 does the same for the group order.
        If e.KeyCode = Keys.Delete And col = 8 Then
            If qc.GroupOrder > 0 Then
                QB.DecreaseGrouporder(qc.GroupOrder)
                qc.GroupOrder = 0
                changed = True
            End If
        End If
        If changed Then
            ' The row's position in sorted order is saved before build_colgrid rebuilds the grid.
            ' The current row is then restored by that index, which assumes the rebuild gives the
            ' same row order.
            Dim row_pos As Integer = xgcols.GetSortedDataRows(False).IndexOf(DirectCast(xgcols.CurrentRow, DataRow))
            build_colgrid()
            xgcols.CurrentRow = xgcols.GetSortedDataRows(False)(row_pos)
            gensql(db)
        End If
        Exit Sub

err:
        err_msg_simple("cols_kd", Err.Description, "")

    End Sub

    Private Sub xgcols_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgcols.MouseDown


    End Sub

    Private Sub xgcols_drt_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgcols_drt.MouseDown

    End Sub

    Private Sub xgcols_drt_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcols_drt.MouseEnter

    End Sub

    Private Sub comcolup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcolup.Click
        ' Both buttons call col_move, with True for up and False for down.
        col_move(True)

    End Sub

    Private Sub comcoldown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcoldown.Click
        col_move(False)

    End Sub


    Private Sub xgtabs_drt_CellValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgtabs_drt.CellValueChanged
        On Error GoTo err
        If QB Is Nothing Or xgtabs_loading Then Exit Sub
        Dim dr As Xceed.Grid.DataRow = DirectCast(sender, Xceed.Grid.DataRow)
        Dim c As Cell = xgtabs.CurrentCell
        Dim qt As QTab
        ' Only edits to column 1, the correlation name, are applied. The column grid and join list
        ' are rebuilt because they show that name, and the SQL box is refreshed from sql_newsql.
        If TypeOf dr.Tag Is QTab And c.ParentColumn.Index = 1 Then
            qt = DirectCast(dr.Tag, QTab)
            qt.Correl = CStr(c.Value)
            build_colgrid()
            build_joinlist()
            gensql(db)
            txtsql.Text = sql_newsql
        End If
        Exit Sub

err:
        err_msg_simple("xt_cvc", Err.Description, "")

    End Sub

    Private Sub chksumm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksumm.CheckedChanged
        On Error Resume Next
        QB.GroupBy = chksumm.Checked
        ' Column 8, the group order, is shown only while grouping is on.
        xgcols.Columns(8).Visible = QB.GroupBy
        gensql(db)


    End Sub

    Private Sub xgwhere_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgwhere.CurrentRowChanged
        On Error Resume Next
        If xgwhere.CurrentRow Is Nothing Then Exit Sub
        If Not TypeOf xgwhere.CurrentRow.Tag Is QWhere Then Exit Sub
        set_where_buttons()
        xgwhere_set_updown()

    End Sub

    Private Sub xgwhere_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xgwhere.MouseDoubleClick
        On Error Resume Next
        ' A double-click opens the where modify dialog only from column 2.
        If xgwhere.CurrentColumn.Index = 2 Then
            comwmod_Click(comwmod, New EventArgs())
        End If


    End Sub

    Private Sub comwup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comwup.Click
        ' Both buttons call where_move, with True for up and False for down.
        where_move(True)

    End Sub

    Private Sub comwdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comwdown.Click
        where_move(False)

    End Sub


    Private Sub xgwhere_drt_CellValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgwhere_drt.CellValueChanged
        On Error GoTo err
        If xgwhere_loading Or xgwhere.CurrentRow Is Nothing Then Exit Sub
        Dim dr As Xceed.Grid.DataRow = DirectCast(sender, Xceed.Grid.DataRow)
        Dim qw As QWhere
        If TypeOf dr.Tag Is QWhere Then
            qw = DirectCast(dr.Tag, QWhere)
            ' Column 4 toggles HAVING, which changes the where text, so that text is regenerated
            ' as well as the SQL. Column 6 toggles commenting the condition out and regenerates
            ' only the SQL.
            If xgwhere.CurrentColumn.Index = 4 Then
                qw.having = CBool(dr.Cells(4).Value)
                txtwhere.Text = QB.GenWhereText(db, chkwnum.Checked, 0, "", False)
                gensql(db)
            End If

            If xgwhere.CurrentColumn.Index = 6 Then
                qw.CommentedOut = CBool(dr.Cells(6).Value)
                gensql(db)
            End If
        End If
        Exit Sub

err:
        err_msg_simple("where_cvc", Err.Description, "")

    End Sub

    Private Sub txtsqlheight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsqlheight.TextChanged
        ' Val reads the leading number, so "250px" gives 250 and non-numeric text gives 0. The
        ' width box below works the same way.
        optsql_gui_height = CInt(Val(txtsqlheight.Text))

    End Sub

    Private Sub txtsqlwidth_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsqlwidth.TextChanged
        optsql_gui_width = CInt(Val(txtsqlwidth.Text))

    End Sub


    Private Sub Panel1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Panel1.MouseMove

    End Sub


    Private Sub statmsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles statmsg.TextChanged
        ' Every status text change recolors the status strip and reruns the form layout.
        set_toolstrip_color(statmsg)

        resize_gui()

    End Sub

    ''' <summary>
    ''' When results are shown on this window, the request's existing grid is reused if it has one.
    ''' Otherwise a new tab page with a new grid is created and fdata is set to Nothing. When
    ''' results go elsewhere, Nothing is returned.
    ''' </summary>
    Public Function get_display_grid(ByVal getnew As Boolean, ByVal query_caption As String, ByVal button_caption As String,
                       ByRef fdata As dbadata, ByVal qr As AQTQueryReq) As GridControl
        Dim xg As GridControl

        If DisplayQueryResultsOnThisWindow Then
            If qr IsNot Nothing AndAlso qr.DisplayGrid IsNot Nothing Then
                Return qr.DisplayGrid
            End If
            fdata = Nothing
            Dim ttp As New TabPage
            ttp.Text = set_tabcontrol_button_name(button_caption)
            tc.TabPages.Add(ttp)

            Dim dxg = New Xceed.Grid.GridControl
            ttp.Controls.Add(dxg)
            ' The tab page's Tag holds its grid, and tc_MouseClick reads it back from there for
            ' the copy action.
            ttp.Tag = dxg
            ttp.ToolTipText = query_caption

            ttp.BorderStyle = BorderStyle.FixedSingle
            setup_new_grid(dxg)

            tc.SelectedTab = ttp
            xg = dxg
            Grid_Add_Numbers(dxg)

            dxg.RowSelectorPane.Visible = False

        Else
            xg = Nothing
        End If
        Return xg

    End Function
    ''' <summary>
    ''' Gives a result grid its header rows, with the group-by row added but hidden. The grid's Tag
    ''' gets an aqtsqlgridinfo holding a GridSelection bound to the grid, and the sort, cell and
    ''' double-click handlers are attached.
    ''' </summary>
    Private Sub setup_new_grid(ByVal xg As Xceed.Grid.GridControl)
        Dim cm As Xceed.Grid.ColumnManagerRow = New Xceed.Grid.ColumnManagerRow
        Dim gb As Xceed.Grid.GroupByRow = New Xceed.Grid.GroupByRow

        grid_setup_xg(xg, True, True, "simple")

        With xg
            .ContextMenuStrip = ConGrid
            .Dock = DockStyle.Fill
            .BorderStyle = BorderStyle.None
            .FixedHeaderRows.Add(gb)
            .FixedHeaderRows.Add(cm)
        End With
        gb.Visible = False

        Dim gs As New GridSelection(False)
        Dim gi As New aqtsqlgridinfo
        gs.SetGrid(xg)
        gi.grdsel = gs
        DirectCast(xg, Xceed.Grid.GridControl).Tag = gi

        AddHandler xg.SortedColumnsChanged, AddressOf xg_SortedColumnsChanged
        AddHandler xg.CurrentCellChanged, AddressOf xg_CurrentCellChanged
        AddHandler xg.MouseDoubleClick, AddressOf xg_MouseDoubleClick

        ' When the new tab is the only tab, the selection handler is called directly.
        If tc.TabCount = 1 Then
            tc_SelectedIndexChanged(Nothing, Nothing)
        End If


    End Sub
    Private Sub tc_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tc.MouseClick

        Dim mp As Point = e.Location
        ' guessed height and width of the close x

        Dim csize As New Point(13, 2)
        ' exclude clicks within 5 of bottom
        Dim ext As New Point(15, 5)

        ' Tab 0 is never closed or copied by these clicks.
        If tc.SelectedIndex = 0 Then Exit Sub

        If e.Button = Windows.Forms.MouseButtons.Middle Then
            Dim ttp As TabPage = tc.TabPages.Item(tc.SelectedIndex)
            ' A middle click clears, removes and disposes the selected tab.
            ClearOneTab(ttp)
            tc.TabPages.Remove(ttp)
            ttp.Dispose()
        Else
            If e.Button = Windows.Forms.MouseButtons.Right Then
                Exit Sub
            End If
            ' The action depends on how far the click is from the tab's right edge. With the edge
            ' at 300, a click at 290 gives 10 and closes the tab. A click at 270 gives 30 and
            ' copies the grid when the display-button option is on. A right-click does neither.
            Dim r As Rectangle = tc.GetTabRect(tc.SelectedIndex)
            Dim dist As Short = CShort((r.Left + r.Width) - e.X)

            If dist < 20 Then
                'X
                Dim ttp As TabPage = tc.TabPages.Item(tc.SelectedIndex)
                ClearOneTab(ttp)
                tc.TabPages.Remove(ttp)
                ' Unlike the middle-click path, this close does not dispose the page and forces a
                ' garbage collection instead.
                GC.Collect()
            ElseIf dist < 40 Then
                'C
                If opt.SQLShowDisplayButton.value Then
                    ' current_xg is set to the clicked tab's grid so that CopyToDataDisplayWindow
                    ' works on that grid.
                    current_xg = DirectCast(tc.TabPages.Item(tc.SelectedIndex).Tag, GridControl)
                    CopyToDataDisplayWindow(Nothing, Nothing)
                End If
            End If
        End If

    End Sub

End Class
