' Keeps the query builder's grids and its query objects in step, and regenerates the SQL text
' after each edit. Each grid row carries its query object (QCol, QWhere or QJoin) in its Tag, so
' every mouse handler updates both the visible cell and that object before calling gensql.
' setup_form must run first: it ensures QB exists and points Qopt at QB's options, which gensql
' copies back into QB before generating. gensql writes the result to txtsql and, when this window
' feeds another builder, hands the SQL to that parent window. build_options copies the same Qopt
' values and QB text parts into the option controls.
Imports System.Windows.Forms
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Tools
Imports System.Drawing
Imports Xceed.Grid

Partial Friend Class dbagui
    Inherits System.Windows.Forms.Form
#Region "Form Setup"
    ''' <summary>
    ''' Registers a "query" button with dbamdi and builds the options tree, menu and toolbar, then
    ''' makes sure a QB exists. Qopt is read only after QB is guaranteed, so that step must stay
    ''' last. Any error jumps to one message, and the remaining setup steps are skipped.
    ''' </summary>
    Public Sub setup_form()
        On Error GoTo gi_err

        Dim flabel As String = "Build Query"
        dbaqb_seq = dbaqb_seq + 1
        button_id = dbamdi.add_button(Me, "query", flabel, "D", dbaqb_seq, sbutt, "")

        build_options_tv()

        init_menu()
        Call init_ts(ts)
        toolbar_id = "gui"
        default_toollist = "open,save,saveas:d:0,run,stop,export:d,viewg,sqla,,newtab,newtabs,,key,refresh,,help"
        toollist = get_toolbar_info(toolbar_id, default_toollist, showcaption, 1)
        show_toolbar()

        ' An existing QB assigned before this call is reused; otherwise a new one is created.
        ' Either way, Qopt then refers to that builder's options.
        If QB Is Nothing Then
            QB = New aqtQB
        End If

        Qopt = QB.Qopt

        Exit Sub

gi_err:
        err_msg_simple("setup_form", Err.Description, "")

    End Sub

#End Region

    ''' <summary>
    ''' The row Tag holds the QJoin, and the value in cell 4 becomes its jointype before the SQL is
    ''' regenerated. The handler does nothing while xgjoins_loading is true or when no QB exists, so
    ''' filling the grid does not trigger regeneration.
    ''' </summary>
    Public Sub xgjoins_cmb_click(ByVal sender As Object, ByVal e As EventArgs)
        On Error GoTo xj_drt_cvc

        Dim joinrow As Xceed.Grid.DataRow
        If QB Is Nothing Or xgjoins_loading = True Then Exit Sub
        joinrow = CType(sender, Xceed.Grid.DataRow)
        Dim j As QJoin
        j = CType(joinrow.Tag, QJoin)

        j.jointype = joinrow.Cells(4).Value
        Call gensql(db)
        Exit Sub

xj_drt_cvc:
        err_msg_simple("xj_drt_cvc", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Handles clicks on the columns grid. Cell 6 holds sort order, cell 7 holds sort direction,
    ''' and cell 8 holds group order. A left click on an empty order gives the next free number, and
    ''' a left click on a numbered order swaps it with the row holding the next number. A right
    ''' click on 1 removes it and closes the gap, and a right click on a higher number swaps it with
    ''' the previous row's number.
    ''' </summary>
    Public Sub xgcols_cell_mousedown(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs)

        On Error GoTo xgcols_MouseDown

        Dim cell As Xceed.Grid.Cell
        Dim row As Xceed.Grid.DataRow
        Dim x As Short
        Dim col As Short
        Dim c As QCol
        Dim c2 As QCol
        Dim col0 As QCol
        Dim changed As Boolean


        cell = CType(sender, Xceed.Grid.Cell)
        row = CType(cell.ParentRow, Xceed.Grid.DataRow)
        col = cell.ParentColumn.Index
        col0 = CType(row.Tag, QCol)
        Select Case col
            Case 6
                ' Val of an empty cell is 0, so a column that is not sorted is treated as order 0.
                x = Val(cell.Value)
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ' Example: if other columns hold sort orders 1 and 2, the loop finds 2 and x
                    ' becomes 3. This column then gets 3, with Asc as its default direction.
                    If x = 0 Then
                        row.Cells(7).Value = "Asc"
                        col0.SortAsc = True
                        For Each c In QB.QCols
                            If c.SortOrder > x Then
                                x = c.SortOrder
                            End If
                        Next
                        x = x + 1
                        cell.Value = CInt(x)
                        col0.SortOrder = x
                    Else
                        ' Example: clicking order 2 finds the row at 3, which becomes 2, and the
                        ' clicked row becomes 3. If no row holds x+1, the clicked column is
                        ' already last and nothing moves.
                        For Each row2 As Xceed.Grid.DataRow In xgcols.DataRows
                            If Val(row2.Cells(6).Value) = x + 1 Then
                                row2.Cells(6).Value = CInt(x)
                                c2 = CType(row2.Tag, QCol)
                                c2.SortOrder = x
                                cell.Value = x + 1
                                col0.SortOrder = x + 1
                                Exit For
                            End If
                        Next
                    End If
                    changed = True
                    Call set_xgcols_msg(cell)
                Else
                    ' Only order 1 can be removed with a right click. The clicked row is cleared
                    ' first, so its Val becomes 0 and the loop skips it. Every other sorted row
                    ' then drops by one, e.g. 2 and 3 become 1 and 2.
                    If x = 1 Then
                        row.Cells(6).Value = Nothing
                        row.Cells(7).Value = Nothing
                        ' Assigning Nothing stores the property type's default value.
                        col0.SortOrder = Nothing
                        For Each row2 As Xceed.Grid.DataRow In xgcols.DataRows
                            x = Val(row2.Cells(6).Value)
                            If x > 0 Then
                                row2.Cells(6).Value = x - 1
                                c2 = CType(row2.Tag, QCol)
                                c2.SortOrder = CShort(x - 1)
                            End If
                        Next
                    ElseIf x > 1 Then
                        For Each row2 As Xceed.Grid.DataRow In xgcols.DataRows
                            If Val(row2.Cells(6).Value) = x - 1 Then
                                row2.Cells(6).Value = CInt(x)
                                c2 = CType(row2.Tag, QCol)
                                c2.SortOrder = x
                                cell.Value = x - 1
                                col0.SortOrder = CShort(x - 1)
                                Exit For
                            End If
                        Next
                    End If
                    changed = True
                    Call set_xgcols_msg(cell)
                End If
            ' The direction toggles only when the cell already holds Asc or Desc. An empty
            ' direction cell on an unsorted column is left unchanged and does not mark a change.
            Case 7
                If cell.Value = "Asc" Then
                    cell.Value = "Desc"
                    col0.SortAsc = False
                    changed = True
                ElseIf cell.Value = "Desc" Then
                    cell.Value = "Asc"
                    col0.SortAsc = True
                    changed = True
                End If
            Case 8
                ' Group order uses the same numbering scheme as sort order, but it is stored in
                ' GroupOrder and has no direction cell.
                x = CType(cell.Value, Short)
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    If x = 0 Then
                        For Each c In QB.QCols
                            If c.GroupOrder > x Then
                                x = c.GroupOrder
                            End If
                        Next
                        x = x + 1
                        cell.Value = CInt(x)
                        col0.GroupOrder = x
                    Else
                        For Each row2 As Xceed.Grid.DataRow In xgcols.DataRows
                            If Val(row2.Cells(8).Value) = x + 1 Then
                                row2.Cells(8).Value = CInt(x)
                                c2 = CType(row2.Tag, QCol)
                                c2.GroupOrder = x
                                cell.Value = x + 1
                                col0.GroupOrder = x + 1
                                Exit For
                            End If
                        Next
                    End If
                    Call set_xgcols_msg(cell)
                    changed = True
                Else
                    ' Removing group 1 clears only this cell and sets GroupOrder to 0. Every other
                    ' grouped row then drops by one.
                    If x = 1 Then
                        cell.Value = Nothing
                        col0.GroupOrder = 0
                        For Each row2 As Xceed.Grid.DataRow In xgcols.DataRows
                            x = Val(row2.Cells(8).Value)
                            If x > 0 Then
                                row2.Cells(8).Value = x - 1
                                c2 = CType(row2.Tag, QCol)
                                c2.GroupOrder = CShort(x - 1)
                            End If
                        Next
                    ElseIf x > 1 Then
                        ' Here the clicked cell and GroupOrder are set to x-1 after the loop. This
                        ' happens whether or not a row holding x-1 was found.
                        For Each row2 As Xceed.Grid.DataRow In xgcols.DataRows
                            If Val(row2.Cells(8).Value) = x - 1 Then
                                row2.Cells(8).Value = CInt(x)
                                c2 = CType(row2.Tag, QCol)
                                c2.GroupOrder = x
                                Exit For
                            End If
                        Next
                        cell.Value = x - 1
                        col0.GroupOrder = CShort(x - 1)
                    End If
                    changed = True
                End If

        End Select

        ' The SQL is rebuilt only when a branch set changed, so a click on a cell with no handling
        ' leaves txtsql as it was.
        If changed Then gensql(db)
        Exit Sub

xgcols_MouseDown:
        err_msg_simple("xgcols_MouseDown", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Shows the help text for the cell under the mouse. Errors are ignored because this runs on
    ''' every hover.
    ''' </summary>
    Public Sub xgcols_cell_mouseenter(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next

        Dim cell As Xceed.Grid.Cell
        cell = CType(sender, Xceed.Grid.Cell)
        set_xgcols_msg(cell)

    End Sub

    ''' <summary>
    ''' get_cols_msg picks the text from the column index and the row. An empty message leaves the
    ''' footer unchanged. With showhelper on, the screen message goes to location 3 for column 2 and
    ''' location 1 for every other column.
    ''' </summary>
    Private Sub set_xgcols_msg(ByVal c As Xceed.Grid.Cell)
        On Error GoTo csm

        Dim msg As String
        Dim screen_loc As Short
        msg = get_cols_msg(c.ParentColumn.Index, c.ParentRow)
        If msg <> "" Then
            xgcols_footer.Text = msg
            If showhelper Then
                If c.ParentColumn.Index = 2 Then
                    screen_loc = 3
                Else
                    screen_loc = 1
                End If
                do_screen_msg(msg, Me, Len(msg), screen_loc, "")
            End If
        End If
        Exit Sub

csm:
        err_msg_simple("colmsg", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Clears the footer, and with showhelper on also clears the screen message, using location 0.
    ''' </summary>
    Public Sub xgcols_cell_mouseleave(ByVal sender As Object, ByVal e As EventArgs)
        On Error Resume Next

        Dim footer As String

        footer = ""
        xgcols_footer.Text = footer
        If showhelper Then do_screen_msg(footer, Me, Len(footer), 0, "")

    End Sub

    ''' <summary>
    ''' Handles clicks on the where grid. Column 0 toggles the AND/OR joining a condition to the one
    ''' before it. Columns 1 and 3 count opening and closing brackets: a left click adds one, and a
    ''' right click removes one. Any change rebuilds txtwhere through QB.GenWhereText and then
    ''' regenerates the full SQL.
    ''' </summary>
    Public Sub xgwhere_cell_mousedown(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs)

        On Error GoTo xgw_md

        Dim cell As Xceed.Grid.DataCell
        Dim row As Xceed.Grid.DataRow
        Dim c16 As Boolean
        Dim msg As String
        Dim j As Integer
        Dim colnum As Integer
        Dim changed As Boolean


        cell = CType(sender, Xceed.Grid.DataCell)
        If cell Is Nothing Then Exit Sub
        row = CType(cell.ParentRow, Xceed.Grid.DataRow)
        ' Rows whose Tag is not a QWhere are ignored.
        If TypeOf row.Tag IsNot QWhere Then Exit Sub

        Dim where As QWhere = CType(row.Tag, QWhere)
        colnum = cell.ParentColumn.Index
        ' j is the row's position in display order. The first row (0) has no preceding condition,
        ' so its operator cell cannot be toggled.
        j = xgwhere.GetSortedDataRows(False).IndexOf(row)

        changed = False
        c16 = False
        Dim ww As QWhere
        ww = CType(row.Tag, QWhere)

        Select Case colnum
            Case 0
                If j > 0 Then
                    ' If the cell holds neither AND nor OR, prevop keeps its value and is written
                    ' back to the cell.
                    If CType(cell.Value, String) = "AND" Then
                        ww.prevop = "OR"
                    ElseIf CType(cell.Value, String) = "OR" Then
                        ww.prevop = "AND"
                    End If
                    cell.Value = ww.prevop
                    changed = True
                End If
            Case 1
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ww.leftbrak = ww.leftbrak + 1
                    c16 = True
                Else
                    ' A right click with no brackets exits before changed is set, so nothing is
                    ' regenerated.
                    If ww.leftbrak = 0 Then Exit Sub
                    ww.leftbrak = ww.leftbrak - 1
                End If
                ' The cell shows one character per bracket, e.g. leftbrak 3 displays "(((".
                cell.Value = New String("("c, CInt(Val(CStr(ww.leftbrak))))
                changed = True
            Case 3
                If e.Button = Windows.Forms.MouseButtons.Left Then
                    ww.rightbrak = ww.rightbrak + 1
                    c16 = True
                Else
                    If ww.rightbrak = 0 Then Exit Sub
                    ww.rightbrak = ww.rightbrak - 1
                End If
                cell.Value = New String(")"c, CInt(Val(CStr(ww.rightbrak))))
                changed = True
        End Select

        If changed Then
            txtwhere.Text = QB.GenWhereText(db, chkwnum.Checked, 0, "", False)
            Call gensql(db)
        End If

        ' Only a left click raises c16, and the hint text always comes from column 1's Tag, for
        ' closing brackets as well as opening ones. The hint is shown with a fixed length of 60.
        If c16 Then
            msg = xgwhere.Columns.Item(1).Tag

            do_screen_msg(msg, Me, 60, 1, "")
        End If

        Exit Sub

xgw_md:
        err_msg_simple("xgw_md", Err.Description, "")

    End Sub
    ''' <summary>
    ''' The footer text is chosen by the column index and the cell's current text. The helper pop-up
    ''' is shown only when that text is not empty.
    ''' </summary>
    Public Sub xgwhere_cell_mouseenter(ByVal sender As Object, ByVal e As EventArgs)

        On Error GoTo wme

        Dim cell As Xceed.Grid.Cell
        Dim msg As String
        Dim col As Integer

        cell = CType(sender, Xceed.Grid.Cell)
        col = cell.ParentColumn.Index
        msg = get_where_msg(col, CType(cell.Value, String))
        xgwhere_footer.Text = msg

        If showhelper And msg <> "" Then
            do_screen_msg(msg, Me, Len(msg), 1, "")
        End If

        Exit Sub

wme:
        err_msg_simple("wme", Err.Description, "")

    End Sub

    ''' <summary>
    ''' On leave, the footer is set to get_where_msg for column 5 with empty text rather than
    ''' blanked. The helper message is cleared with location 0.
    ''' </summary>
    Public Sub xgwhere_cell_mouseleave(ByVal sender As Object, ByVal e As EventArgs)
        Dim msg As String
        On Error Resume Next

        msg = ""
        xgwhere_footer.Text = get_where_msg(5, "")
        If showhelper Then
            do_screen_msg(msg, Me, Len(msg), 0, "")
        End If

    End Sub

    ''' <summary>
    ''' Enables the up and down buttons from the current row's position in display order. Example:
    ''' with 3 rows and the current row at index 2, up is enabled and down is disabled. Both are
    ''' disabled when there are no rows or the current row is not a data row.
    ''' </summary>
    Public Sub xgwhere_set_updown()

        On Error Resume Next

        Dim Ord As Short

        If xgwhere.DataRows.Count = 0 Or xgwhere.CurrentRow Is Nothing Or TypeOf xgwhere.CurrentRow IsNot Xceed.Grid.DataRow Then
            comwup.Enabled = False
            comwdown.Enabled = False
            Exit Sub
        End If
        Ord = CShort(xgwhere.GetSortedDataRows(False).IndexOf(CType(xgwhere.CurrentRow, Xceed.Grid.DataRow)))
        comwup.Enabled = Ord > 0

        comwdown.Enabled = Ord < xgwhere.DataRows.Count - 1

    End Sub

#Region "Gen SQL Stuff"

    ''' <summary>
    ''' Adds a QCol to QB for tabcol. Its Expression is the formatted column name, prefixed with the
    ''' table's correlation name and a dot when one exists. When db2type is "4" and
    ''' as400_show_headers is set, the AS name comes from DisplayName, or else from coldesc cleaned
    ''' and limited through clean_text3 with 30. Setting insql marks the column as selected, so
    ''' colselall will not add it twice.
    ''' </summary>
    Private Sub addto_colexpressions(ByRef db As AQTDatabase, tabcol As QTabCol)

        On Error GoTo addcolx

        Dim t As QTab
        Dim c As QCol

        c = QB.AddCol
        c.TabCol = tabcol
        t = tabcol.Tab
        If Len(t.Correl) > 0 Then c.Expression = format_col_name(db, t.Correl, True, False) & "."
        c.Expression = c.Expression & format_col_name(db, c.colname, False, False)
        If db.db2type = "4" And opt.as400_show_headers(db) Then
            c.asname = tabcol.DisplayName
            If c.asname = "" Then c.asname = clean_text3(tabcol.coldesc, 30, False)
        End If

        tabcol.insql = True

        Exit Sub

addcolx:
        err_msg_simple("addcolx", Err.Description, "")

    End Sub

    ''' <summary>
    ''' When QBall holds more than one query, a warning comment is prepended if Check_ColNums
    ''' returns 1 (different column counts) or 2 (different column types). Then either the whole
    ''' union or only the current QB is generated. In the second case Qopt is first copied into QB,
    ''' so option edits take effect.
    ''' </summary>
    Public Sub gensql(ByRef db As AQTDatabase)

        Dim sql As String
        Dim txt As String
        Dim sel_row As Integer = -1
        Dim sel_col As Integer = -1

        On Error GoTo gensql_err

        xdb_join.xdb_join = False

        sql = ""

        ' A single query skips the union check entirely, so no warning comment is ever added for
        ' it.
        If QBall.NumQBs > 1 Then
            Select Case QBall.Check_ColNums
                Case 1
                    sql = "--Your Union query is invalid as your statements have different number of columns" + vbCrLf
                Case 2
                    sql = "--Your Union query is invalid as your statements have different column types" + vbCrLf
            End Select
        End If

        If union_show_full_sql Then  'you want the complete SQL in the window
            sql = sql & QBall.GenSQL(db, Qopt, QBAll_current, sel_row, sel_col)
        Else  'you just want the current SQL in the window
            QB.Qopt = Qopt
            sql = sql & QB.GenSQL(db, "")
            If QBall.NumQBs > 1 Then
                sql = "--Click on 'Full SQL' in the toolbar to see/run the SQL for the complete query" + vbCrLf + sql
            End If
        End If
        If parent_window IsNot Nothing Then
            ' When the parent form is closed, the user is told once and the link is dropped. Later
            ' calls then neither warn again nor reach the disposed form.
            If parent_window.IsDisposed Then
                MsgBox("Note: parent Query Builder window has been closed")
                parent_window = Nothing
            End If
        End If
        If parent_window IsNot Nothing Then
            txt = "--Note: this is a Table Expression for another Query Builder window" + vbCrLf
        Else
            txt = ""
        End If

        txtsql.Text = txt & sql

        ' sql_newsql keeps any union comments but not the table-expression note. The same text is
        ' what the parent window receives.
        sql_newsql = sql  'saves last trip

        If parent_window IsNot Nothing Then
            parent_window.child_sql_changed(sql, parent_QTab, Me)
        End If

        Exit Sub

gensql_err:
        err_msg_simple("gensql", Err.Description, "")


    End Sub

    ''' <summary>
    ''' Creates a QJoin between tab1 and tab2 with TabJoin's type and source, then copies each
    ''' column pair. Column names are looked up in their own table. If a name is not a column there
    ''' and no function was given, the name itself is stored as the function, so the pair still
    ''' carries its text.
    ''' </summary>
    Public Sub sql_addjoin(ByRef TabJoin As QTabJoin, ByRef tab1 As QTab, ByVal tab2 As QTab)

        On Error GoTo sql_addjoin

        Dim join As QJoin
        Dim joinpair As QJoinCol

        If tab1 Is Nothing Or tab2 Is Nothing Then
            emsg("sqladdjoin1")
            Exit Sub
        End If

        join = QB.AddJoin(tab1, tab2, TabJoin.join_type, TabJoin.join_source)
        join.JoinWhere = Nothing

        'This puts the current join columns in the join
        For Each pr As QTabJoinCol In TabJoin.JoinCols
            joinpair = join.AddJoinCol
            joinpair.TabCol1 = tab1.FindCol(pr.colname)
            joinpair.TabCol2 = tab2.FindCol(pr.rel_colname)
            joinpair.Func1 = pr.func
            joinpair.Func2 = pr.relfunc
            'what if column names are not in the tabs - just expressions?
            If joinpair.TabCol1 Is Nothing And joinpair.Func1 = "" Then joinpair.Func1 = pr.colname
            If joinpair.TabCol2 Is Nothing And joinpair.Func2 = "" Then joinpair.Func2 = pr.rel_colname
            joinpair.JoinOp = pr.joinop
        Next pr

        Exit Sub

sql_addjoin:
        err_msg_simple("sql_addjoin", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Calls SetCanvasSize before removing the table from QB. It also raises opt_chgtabs and clears
    ''' old_screen_msgid. It does not regenerate the SQL itself.
    ''' </summary>
    Public Sub sql_delete_table(ByRef tab As QTab)

        On Error GoTo sql_dt_err

        SetCanvasSize()
        QB.DeleteTab(tab)

        opt_chgtabs = True
        old_screen_msgid = ""

        Exit Sub

sql_dt_err:
        err_msg_simple("sql_delete_table", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Removes every QB column for the table, then rebuilds the column grid and the selection marks
    ''' before regenerating. There is no error handler here, so errors reach the caller.
    ''' </summary>
    Public Sub sql_colselnone(ByRef tab As QTab)

        QB.DeleteAllColsForTable(tab)

        'unselect the columns
        Call build_colgrid()
        set_tabcols_sel()
        Call gensql(db)

    End Sub

    ''' <summary>
    ''' Only columns not already marked insql are added, so repeated calls do not duplicate columns.
    ''' After that it follows the same rebuild, reselect and regenerate order as sql_colselnone.
    ''' </summary>
    Public Sub colselall(ByRef db As AQTDatabase, ByRef tab As QTab)

        'sub select all columns (or all of sortcol type sort) in the specified tabx by setting "insql" = 1
        On Error GoTo sel_all_ex

        ' A missing table exits before any grid rebuild or regeneration.
        if tab is nothing then exit sub
        For Each tabcol As QTabCol In tab.Cols
            If Not tabcol.insql Then
                addto_colexpressions(db, tabcol)
            End If
        Next

        build_colgrid()

        set_tabcols_sel()

        Call gensql(db)

        Exit Sub
sel_all_ex:
        err_msg_simple("colselall", Err.Description, "")

    End Sub

#End Region

#Region "Set up GUI info"  'stuff to set up the form controls

    ''' <summary>
    ''' Copies Qopt into the option controls. The radio button arrays are indexed directly by Qopt
    ''' values, so each stored value must be a valid index. formload is saved, held True while the
    ''' controls are set, and then restored to its prior value.
    ''' </summary>
    Public Sub build_options()

        On Error GoTo build_options_err

        Dim old_formload As Boolean

        old_formload = formload
        formload = True

        optcolcase(Qopt.colnames_case).Checked = True  'set the radio buttons
        opttabcase(Qopt.tabnames).Checked = True
        optkeycase(Qopt.keywords_case).Checked = True
        optinnerjoin(Qopt.inner_jtype).Checked = True
        optouterjoin(Qopt.outer_jtype).Checked = True  'not sure about this, but for now
        chkbtab.CheckState = Qopt.tabb
        chkbon.CheckState = Qopt.onb
        chkbkey.CheckState = Qopt.keyb
        chkbwhere.CheckState = Qopt.whereb
        chkqual.CheckState = IIf(Qopt.qual, vbChecked, vbUnchecked)
        chkqualcase.CheckState = IIf(Qopt.qualcase, vbChecked, vbUnchecked)
        optbcol(Qopt.colb).Checked = True
        optordname(Qopt.ordnames).Checked = True
        optgroupname(Qopt.groupnames).Checked = True
        chkselast.CheckState = IIf(Qopt.selast, vbChecked, vbUnchecked)

        ' The outer-join option 1 label depends on db.aqt_type, and the option is hidden for other
        ' types. For "I", outer option 1 and inner option 0 are forced on and inner option 1 is
        ' hidden, overriding the Qopt choices set above. For types not listed, outer option 0 is
        ' forced on.
        Select Case db.aqt_type
            Case "O", "B" 'Oracle, Borland
                optouterjoin(1).Text = "Tab1 = Tab2(+)"
                optouterjoin(1).Visible = True
            Case "E", "M"
                optouterjoin(1).Text = "Tab1 *= Tab2"
                optouterjoin(1).Visible = True
            Case "I" 'informix
                optouterjoin(1).Text = "Tab1, OUTER Tab2"
                optouterjoin(1).Visible = True
                optouterjoin(1).Checked = True
                optinnerjoin(1).Visible = False
                optinnerjoin(0).Checked = True
            Case Else
                optouterjoin(1).Visible = False
                optouterjoin(0).Checked = True
        End Select
        ' Each of the four table-id counts is shown twice: once in a numeric control and once as
        ' text.
        opttabid(Qopt.tabid_opt).Checked = True
        vstabid0.Value = CShort(Qopt.tabid_numchars)
        vstabid1.Value = CShort(Qopt.tabid_numchars_end)
        vsoff0.Value = CShort(Qopt.tabid_numchars_off)
        vsoff1.Value = CShort(Qopt.tabid_numchars_end_off)
        txttabid0.Text = CStr(Qopt.tabid_numchars)
        txttabid1.Text = CStr(Qopt.tabid_numchars_end)
        txtoff0.Text = CStr(Qopt.tabid_numchars_off)
        txtoff1.Text = CStr(Qopt.tabid_numchars_end_off)
        chksavepos.CheckState = IIf(Qopt.savepos, vbChecked, vbUnchecked)
        chknewcols.CheckState = IIf(Qopt.newcols, vbChecked, vbUnchecked)
        chksortcol.CheckState = IIf(Qopt.sortcols, vbChecked, vbUnchecked)
        chkAS.Checked = Qopt.useAS
        chkQualCol.Checked = Qopt.QualCol
        chkformcase.Checked = Qopt.format_case
        chkshowcorrelfirst.Checked = Qopt.show_correl_first
        chkcommacols.Checked = Qopt.comma_before_colname
        txtsqlheight.Text = CStr(optsql_gui_height)
        txtsqlwidth.Text = CStr(optsql_gui_width)

        ' The comment, ending and leading SQL texts come from QB itself rather than from Qopt.
        txtcomm.Text = QB.Comments
        txtfetch.Text = QB.EndBit
        txtinitial.Text = QB.SelBit
        chkwith_collist.Checked = Qopt.WithGenCols

        formload = old_formload

        Exit Sub

build_options_err:
        err_msg_simple("build_options", Err.Description, "")

    End Sub

#End Region


End Class
