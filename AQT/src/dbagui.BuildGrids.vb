' Fills the query-builder form's grids and column checklist from the query model QB, which holds
' the tables, joins, selected columns and WHERE entries, and also handles the form's closing,
' resizing, column-check and helper-toggle events. build_grids creates the grid columns, cell
' editors and footers once. The build_* methods then clear and refill one grid each from QB
' whenever the model changes. Each rebuild raises its own loading flag (xgjoins_loading,
' xgtabs_loading, xgcols_loading, lstcols_loading) while it adds rows; lstcols_ItemCheck shows the
' pattern by returning early while its flag is set. build_grids must run before build_colgrid,
' which does nothing until xgcols has its columns.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Math
Imports Xceed.Grid
Imports Xceed.Grid.Collections
Imports Xceed.Editors
Imports Xceed.Utils.Win32
Imports Syncfusion.Edit
Imports Syncfusion.Windows.Tools
Partial Friend Class dbagui
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the joins grid with one row per QJoin, keeping the join in the row Tag. Cells are 0
    ''' from-table id, 1 from-columns, 2 to-table id, 3 to-columns, 4 join type and 5 operator. A
    ''' missing table leaves an empty id.
    ''' </summary>
    Private Sub build_joinlist()
        Dim join As QJoin
        Dim ttable1, ttable2 As String
        Dim t1, t2 As String
        Dim tripod As Xceed.Grid.DataRow
        Dim c1, c2 As String
        Dim joincol As QJoinCol

        On Error GoTo err_
        xgjoins_loading = True
        ' The old selection belongs to a row that is about to be cleared, so it is dropped and
        ' setjbut runs with no join selected.
        selectedjoin = Nothing
        setjbut()
        With xgjoins
            .DataRows.Clear()
            For Each join In QB.QJoins
                tripod = .DataRows.AddNew
                tripod.Tag = join
                ttable1 = ""
                If Not join.Table1 Is Nothing Then
                    ttable1 = join.Table1.Correl
                End If
                tripod.Cells(0).Value = ttable1
                ttable2 = ""
                If Not join.Table2 Is Nothing Then
                    ttable2 = join.Table2.Correl
                End If
                tripod.Cells(2).Value = ttable2
                t1 = ""
                t2 = ""
                ' Each side's column texts are joined with a trailing space, so two join columns
                ' "id" and "code" give "id code ". When a function is set, replace_colon combines
                ' it with the column name. With no table column, the function text alone is shown.
                For Each joincol In join.JoinCols
                    c1 = ""
                    If Not joincol.TabCol1 Is Nothing Then
                        c1 = joincol.TabCol1.Colname
                        If Len(joincol.Func1) > 0 Then c1 = replace_colon(joincol.Func1, c1)
                    Else
                        c1 = joincol.Func1
                    End If
                    t1 = t1 & c1 & " "
                    c2 = ""
                    If Not joincol.TabCol2 Is Nothing Then
                        c2 = joincol.TabCol2.Colname
                        If Len(joincol.Func2) > 0 Then c2 = replace_colon(joincol.Func2, c2)
                    Else
                        c2 = joincol.Func2
                    End If
                    t2 = t2 & c2 & " "
                Next joincol
                tripod.Cells(1).Value = t1
                tripod.Cells(3).Value = t2
                tripod.Cells(4).Value = join.jointypefull
                ' Only the operator of the first join column (item 1 of the collection) is shown.
                ' A join with no columns leaves cell 5 empty.
                If join.JoinCols.Count > 0 Then
                    joincol = CType(join.JoinCols.Item(1), QJoinCol)
                    tripod.Cells(5).Value = joincol.JoinOp
                End If
                tripod.EndEdit()
            Next join
            If .DataRows.Count > 0 Then .CurrentRow = .DataRows(0)
        End With
        xgjoins_loading = False
        Exit Sub
' The flag is reset on failure too; a row that was only part built stays in the grid.
err_:
        err_msg_simple("build_joinlist", Err.Description, "")
        xgjoins_loading = False
    End Sub
    ''' <summary>
    ''' Lists each QTab with its name, its correlation id and its WITH column list, keeping the QTab
    ''' in the row Tag. Only the id cell (1) can be edited.
    ''' </summary>
    Private Sub build_tablist()

        Dim qtabx As QTab
        Dim tripod As Xceed.Grid.DataRow

        On Error GoTo err_

        xgtabs_loading = True
        xgtabs.DataRows.Clear()
        For Each qtabx In QB.QTabs
            tripod = xgtabs.DataRows.AddNew
            tripod.Cells(0).Value = qtabx.TabName
            tripod.Cells(0).ReadOnly = True
            tripod.Cells(1).Value = qtabx.Correl
            tripod.Cells(1).ReadOnly = False
            tripod.Cells(2).Value = qtabx.WithColList
            tripod.Cells(2).ReadOnly = True
            tripod.Tag = qtabx
            tripod.EndEdit()
        Next qtabx
        xgtabs_loading = False
        ' The WITH buttons and column 2 are shown only for a WITH query. A new join needs at least
        ' two tables.
        comexpr.Enabled = False
        btneditwith.Visible = QB.IsWith
        btnresetwith.Visible = QB.IsWith
        xgtabs.Columns(2).Visible = QB.IsWith
        comnewjoin.Enabled = QB.QTabs.Count > 1
        ' Clearing the current row before picking the first one leaves no row current when the
        ' grid is empty.
        xgtabs.CurrentRow = Nothing
        If xgtabs.DataRows.Count > 0 Then xgtabs.CurrentRow = xgtabs.DataRows(0)
        Exit Sub
err_:
        err_msg_simple("build_tablist", Err.Description, "")
        xgtabs_loading = False
    End Sub
    ''' <summary>
    ''' Finds the furthest right and bottom edges among the tables' windows and moves bscroll to
    ''' that corner, so it marks the extent of the area the tables occupy. For example, windows at
    ''' Left 10 Width 200 and Left 300 Width 150 give tabs_right 450. Tables without a window are
    ''' skipped; if none have one, bscroll goes to 0,0.
    ''' </summary>
    Public Sub SetCanvasSize()
        Dim tabs_right, tabs_bottom, canvas_right, canvas_bottom As Integer
        Dim gui_tab As dbaguitab
        Dim qtabfrom As QTab

        On Error GoTo err_

        tabs_right = 0 : tabs_bottom = 0
        For Each qtabfrom In QB.QTabs
            gui_tab = qtabfrom.guitab
            If Not gui_tab Is Nothing Then
                ' canvas_right and canvas_bottom only hold the current window's edges here; the
                ' maxima build up in tabs_right and tabs_bottom.
                canvas_right = gui_tab.Left + gui_tab.Width
                canvas_bottom = gui_tab.Top + gui_tab.Height
                If canvas_right > tabs_right Then tabs_right = canvas_right
                If canvas_bottom > tabs_bottom Then tabs_bottom = canvas_bottom
            End If
        Next qtabfrom
        bscroll.Left = tabs_right
        bscroll.Top = tabs_bottom
        Exit Sub
err_:
        err_msg_simple("SetCanvasSize", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Rebuilds the selected-columns grid from QB.QColsSorted, one row per QCol kept in the row
    ''' Tag. It fills table id, name, type, description, function, display name, sort, group, show
    ''' flag, sequence and any WHERE condition for the column. Afterwards it reselects the row of
    ''' the QCol that was current before the rebuild.
    ''' </summary>
    Public Sub build_colgrid()
        Dim tripod As Xceed.Grid.DataRow
        Dim qtabcolx As QTabCol
        Dim colofigs As QCol
        Dim colofigx As QCol
        Dim strtabname As String
        Dim wherex As QWhere
        Dim icol As Short
        Dim seq As Short
        Dim tabn As String

        On Error GoTo errh

        colofigx = Nothing

        ' Until build_grids has created the thirteen columns, the cell indexes below would not
        ' exist.
        If xgcols.Columns.Count < 4 Then Exit Sub
        xgcols_loading = True

        chkdistinct.Checked = QB.HasDistinctClause
        chkallclause.Checked = QB.HasAllClause

        seq = 0
        ' The current QCol is remembered by reference and matched against the new row Tags after
        ' the rebuild.
        If xgcols.DataRows.Count > 0 And Not xgcols.CurrentRow Is Nothing Then
            colofigx = xgcols.CurrentRow.Tag
        End If
        xgcols.DataRowTemplate.FitHeightToEditors = True
        xgcols.DataRows.Clear()
        For Each colofigs In QB.QColsSorted
            seq = seq + 1
            qtabcolx = colofigs.TabCol
            tripod = xgcols.DataRows.AddNew
            tripod.Tag = colofigs
            If Not qtabcolx Is Nothing Then
                tripod.Cells(2).Value = qtabcolx.coltypefull
                tripod.Cells(3).Value = qtabcolx.coldesc
            Else
                tripod.Cells(2).Value = ""
                tripod.Cells(3).Value = ""
            End If
            tripod.Cells(5).Value = colofigs.asname
            If Not qtabcolx Is Nothing Then
                ' The table id falls back to the table name when the correlation is empty and more
                ' than one table is in the query. With a single table it stays empty.
                tabn = qtabcolx.Tab.Correl
                If tabn = "" And QB.QTabs.Count > 1 Then tabn = qtabcolx.Tab.TabName
                tripod.Cells(0).Value = tabn
                tripod.Cells(1).Value = LCase(qtabcolx.Colname)
                ' The display name is blanked when it equals the column name, ignoring case, and
                ' there is no function. Only a real alias or an expression column keeps it.
                If StrComp(qtabcolx.Colname, colofigs.asname, CompareMethod.Text) = 0 And Len(colofigs.Func) = 0 Then
                    tripod.Cells(5).Value = ""
                End If
            Else
                tripod.Cells(0).Value = ""
                tripod.Cells(1).Value = ""
            End If
            tripod.Cells(4).Value = colofigs.Func
            ' A SortOrder of zero or less means the column is not in ORDER BY, so both sort cells
            ' are emptied.
            If colofigs.SortOrder > 0 Then
                tripod.Cells(6).Value = CInt(colofigs.SortOrder)
                If colofigs.SortAsc Then
                    tripod.Cells(7).Value = "Asc"
                Else
                    tripod.Cells(7).Value = "Desc"
                End If
            Else
                tripod.Cells(6).Value = Nothing
                tripod.Cells(7).Value = Nothing
            End If
            If QB.GroupBy Then
                If colofigs.GroupOrder > 0 Then
                    tripod.Cells(8).Value = CInt(colofigs.GroupOrder)
                Else
                    tripod.Cells(8).Value = Nothing
                End If
            End If
            tripod.Cells(9).Value = colofigs.ShowCol
            ' The running count in seq is replaced by the column's own ColOrder. The hidden Seq
            ' column therefore holds ColOrder, and the grid is sorted on it below.
            seq = colofigs.ColOrder
            tripod.Cells(10).Value = CInt(seq)
            wherex = QB.GetWhere(qtabcolx)
            If Not wherex Is Nothing Then
                tripod.Cells(11).Value = wherex.op
                ' The QWhere object is kept in the operator cell's Tag, next to its operator and
                ' the value text from value1U.
                tripod.Cells(11).Tag = wherex
                strtabname = wherex.value1U(db, False)
                tripod.Cells(12).Value = strtabname
            End If
            ' Handlers are attached per row because every rebuild creates new rows. Mouse-down
            ' covers the read-only sort and group cells 6 to 8; enter and leave cover cells 1 to
            ' 8.
            AddHandler tripod.Cells(6).MouseDown, AddressOf xgcols_cell_mousedown
            AddHandler tripod.Cells(7).MouseDown, AddressOf xgcols_cell_mousedown
            AddHandler tripod.Cells(8).MouseDown, AddressOf xgcols_cell_mousedown
            For icol = 1 To 8
                AddHandler tripod.Cells(icol).MouseEnter, AddressOf xgcols_cell_mouseenter
                AddHandler tripod.Cells(icol).MouseLeave, AddressOf xgcols_cell_mouseleave
            Next icol
            tripod.EndEdit()
        Next colofigs
' Reached both after the loop and from errh, so sorting, reselection and the reset of
' xgcols_loading also happen after a failure.
errxit_:
        xgcols.SortedColumns.Clear()
        xgcols.SortedColumns.Add("Seq")
        If Not colofigx Is Nothing Then
            For Each tripod In xgcols.DataRows
                If (tripod.Tag Is colofigx) Then
                    xgcols.CurrentRow = tripod
                    xgcols.CurrentRow.BringIntoView()
                    Exit For
                End If
            Next tripod
        End If
        coledit = True
        col_set_updown()
        GridSetColWidth(xgcols, 0, False, -1, False)
        xgcols_loading = False
        Exit Sub

errh:
        err_msg_simple("build_collist", Err.Description, "")
        GoTo errxit_
    End Sub
    ''' <summary>
    ''' Fills the lstcols checklist with the columns of one table whose names pass matches_filter.
    ''' Each item carries its QTabCol and starts checked when the column is already in the SQL.
    ''' </summary>
    Public Sub build_tabcols_list(ByVal tab As QTab, Optional ByVal filter As String = "")
        Dim c As QTabCol
        Dim li As ListItemObj

        On Error GoTo err_

        ' While this flag is set, lstcols_ItemCheck returns at once, so check events raised during
        ' the fill do not change the query.
        lstcols_loading = True
        lstcols.Items.Clear()
        For Each c In tab.Cols
            If matches_filter(filter, c.Colname) Then
                li = New ListItemObj(c.Colname, c)
                lstcols.Items.Add(li, c.insql)
            End If
        Next c
        lstcols_loading = False
        Exit Sub
err_:
        err_msg_simple("btl", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Sets up the columns, editors and footers of the tables, joins, columns, WHERE and UNION
    ''' grids. Column titles are passed as comma-separated lists, and the cell indexes used by the
    ''' build_* methods follow their order.
    ''' </summary>
    Private Sub build_grids()
        Dim ic As Short
        Dim combex As WinComboBox
        Dim verb As String

        On Error GoTo err_

        ' Once xgtabs has its columns the setup has already run, so a repeat call changes nothing.
        If xgtabs.Columns.Count > 1 Then Exit Sub

        grid_setup_xg(xgtabs, True, True, "simple")
        grid_setcols_xg(xgtabs, "Table Name,Table Id (click to amend),WITH column aliases", _
          "300,50,200", False, "s,s,s", "", "t,f,t", True, "", False, "")
        With xgtabs
            .Columns(0).Trimming = StringTrimming.EllipsisCharacter
            .ReadOnly = False
            .RowSelectorPane.Visible = True
            .SingleClickEdit = True
        End With
        With ColumnManagerRow1
            .AllowSort = False
            .AllowColumnReorder = False
        End With
        'xgjoins
        grid_setup_xg(xgjoins, True, True, "simple")
        grid_setcols_xg(xgjoins, "From Table,From Cols,To Table,To Cols,Join Type,Op", _
          "60,100,60,100,80,40", False, "", "", "t,t,t,t,f", True, "", False, "")
        With xgjoins
            .RowSelectorPane.Visible = True
            .Trimming = StringTrimming.EllipsisCharacter
        End With

        ' The join type cell offers four fixed choices with no free text, and a selection change
        ' is handled by xgjoins_cmb_click.
        comb2 = New WinComboBox
        comb2.Width = 100
        comb2.AllowFreeText = False
        With xgjoin_drt
            .Trimming = StringTrimming.EllipsisCharacter
            .Cells(4).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(comb2)
            comb2.Items.Clear()
            comb2.Items.Add(New Object() {"Inner"})
            comb2.Items.Add(New Object() {"Left Outer"})
            comb2.Items.Add(New Object() {"Right Outer"})
            comb2.Items.Add(New Object() {"Full Outer"})
        End With
        With ColumnManagerRow2
            .AllowSort = False
            .AllowColumnReorder = False
        End With
        AddHandler comb2.SelectedIndexChanged, AddressOf xgjoins_cmb_click

        grid_setup_xg(xgcols, True, True, "simple")
        grid_setcols_xg(xgcols, "Table Id,Column,Type,Desc,Function,Display Name,Order By,Asc/Desc,Group By,Show?,Seq,Where Op,Where Value", _
          "80,200,100,150,120,120,80,80,120,80", False, "s,s,s,s,s,s,i,s,i,b,i", "", "", True, "", False, "")
        With xgcols
            ' Group By visibility is decided only here at setup; build_colgrid fills cell 8 only
            ' when QB.GroupBy is set.
            If Not QB.GroupBy Then .Columns(8).Visible = False
            .RowSelectorPane.Visible = True
            .ReadOnly = False
            .SelectionMode = System.Windows.Forms.SelectionMode.None
            For ic = 0 To 3
                .Columns(ic).ReadOnly = True
            Next ic
            .Columns(2).Visible = False
            .Columns(3).Visible = False
            .Columns(10).Visible = False
            .Columns(11).ReadOnly = False
            .Columns(12).ReadOnly = False
            ' Columns 6 to 8 are read-only in the grid; build_colgrid attaches mouse-down handlers
            ' to these cells.
            For ic = 6 To 8
                .Columns(ic).ReadOnly = True
            Next ic
            .AllowCellNavigation = True
            .ScrollBars = 0
            .SingleClickEdit = True
        End With
        Dim drt As Xceed.Grid.Editors.ComboBoxEditor
        drt = New Xceed.Grid.Editors.ComboBoxEditor()
        With xgcols_drt
            .Cells(7).CellEditorManager = drt
            drt.Items.Clear()
            drt.Items.Add(New Object() {"Asc"})
            drt.Items.Add(New Object() {"Desc"})
            drt.Items.Add(New Object() {"None"})
        End With
        With ColumnManagerRow3
            .AllowSort = False
            .AllowColumnReorder = False
        End With
        ' Free text is allowed, so a WHERE operator outside the listed ones can also be typed.
        combex = New WinComboBox
        combex.AllowFreeText = True
        With xgcols_drt
            .Cells(11).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(combex)
            combex.Items.Clear()
            combex.Items.Add(New Object() {"="})
            combex.Items.Add(New Object() {"<>"})
            combex.Items.Add(New Object() {"Contains"})
            combex.Items.Add(New Object() {"Starts with"})
            combex.Items.Add(New Object() {"Like"})
            combex.Items.Add(New Object() {">"})
            combex.Items.Add(New Object() {">="})
            combex.Items.Add(New Object() {"<"})
            combex.Items.Add(New Object() {"<="})
        End With
        ' An existing footer row is reused rather than added a second time.
        If xgcols.FixedFooterRows.Count = 0 Then
            xgcols_footer = New TextRow
            xgcols.FixedFooterRows.Add(xgcols_footer)
            xgcols_footer.BackColor = Color.LightCyan
            xgcols_footer.ForeColor = Color.DarkBlue
            xgcols_footer.CanBeCurrent = False
        Else
            xgcols_footer = xgcols.FixedFooterRows(0)
        End If
        xgcols_footer.Visible = True
        'xgwhere
        grid_setup_xg(xgwhere, True, True, "simple")
        grid_setcols_xg(xgwhere, "Operator,(,Text,),Having,Seq,Disabled", "80,30,400,30,30,30", False, "s,s,s,s,b,i,b", "", "", True, "", False, "")
        Grid_Add_Numbers(xgwhere)
        With xgwhere
            .Columns(5).Visible = False
            .ReadOnly = False
            ' Only the Disabled column (6) stays editable in the WHERE grid.
            For ic = 0 To 5
                .Columns(ic).ReadOnly = True
            Next ic
            .Columns(6).ReadOnly = False 'disabled
            .SingleClickEdit = True
            .RowSelectorPane.Visible = True
            .AllowCellNavigation = True
            .ScrollBars = 2
            .SelectionMode = System.Windows.Forms.SelectionMode.None
        End With
        With xgw_cmr
            .AllowSort = False
            .AllowColumnReorder = False
        End With
        If xgwhere.FixedFooterRows.Count = 0 Then
            xgwhere_footer = New TextRow
            xgwhere.FixedFooterRows.Add(xgwhere_footer)
            xgwhere_footer.BackColor = Color.LightCyan
            xgwhere_footer.ForeColor = Color.DarkBlue
            xgwhere_footer.CanBeCurrent = False
        Else
            xgwhere_footer = xgcols.FixedFooterRows(0)
        End If
        xgwhere_footer.Visible = True
        'xgunion
        grid_setup_xg(xgunion, True, True, "simple")
        grid_setcols_xg(xgunion, "Operator,(,Text,)", "80,30,400,30", False, "s,s,s,s", "", "", True, "", False, "")
        Grid_Add_Numbers(xgunion)
        With xgunion
            .ReadOnly = False
            For ic = 1 To 3
                .Columns(ic).ReadOnly = True
            Next ic
            .RowSelectorPane.Visible = True
            .AllowCellNavigation = True
            .ScrollBars = 2
            .SelectionMode = System.Windows.Forms.SelectionMode.None
        End With
        With cmrunion
            .AllowSort = False
            .AllowColumnReorder = False
        End With
        combex = New WinComboBox
        With xgunion.DataRowTemplate
            .Cells(0).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(combex)
            combex.Items.Clear()
            ' The UNION operator list comes from the database group's union verbs, each passed
            ' through docase.
            For Each verb In db.db_group.unionverbs
                combex.Items.Add(New Object() {docase(verb, 3, False)})
            Next verb
        End With
        AddHandler xgunion.DataRowTemplate.CellValueChanged, AddressOf xgunion_drt_CellValueChanged
        'xgunioncols
        grid_setup_xg(xgunioncols, True, True, "simple")
        Grid_Add_Numbers(xgunioncols)
        With xgunioncols
            .RowSelectorPane.Visible = True
            .AllowCellNavigation = True
            .SelectionMode = System.Windows.Forms.SelectionMode.None
        End With
        Exit Sub
err_:
        err_msg_simple("build_headers", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Closing is cancelled when check_file_save returns True; otherwise the incoming Cancel value
    ''' is kept.
    ''' </summary>
    Private Sub dbagui_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        If check_file_save() Then Cancel = True
        eventArgs.Cancel = Cancel
    End Sub

    ''' <summary>
    ''' Only the active MDI child lays itself out again; errors during layout are ignored.
    ''' </summary>
    Private Sub dbagui_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next
        If Not (dbamdi.ActiveMdiChild Is Me) Then Exit Sub
        resize_gui()
    End Sub

    ''' <summary>
    ''' Resume Next lets every teardown step run even if an earlier one fails. sql_gui_closing is
    ''' set before the table windows are cleared and closed.
    ''' </summary>
    Private Sub dbagui_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        On Error Resume Next
        sql_gui_closing = True
        ClearAllTabs()
        Dim qtabfrom As QTab
        Dim gui_tab As dbaguitab
        For Each qtabfrom In QB.QTabs
            gui_tab = qtabfrom.guitab
            If Not gui_tab Is Nothing Then gui_tab.Close()
        Next qtabfrom
        ' Back-references from the data form and from the parent table are cleared so they no
        ' longer point at this closed form.
        If Not dbadata_form Is Nothing Then dbadata_form.dbadata_dbagui = Nothing
        ' The window position is saved only when the form is taller than 100, together with the
        ' height of txtsql.
        If Me.Height > 100 Then window_savepos_simple(Me, 2, 7, False, txtsql.Height, 0)
        If Not parent_QTab Is Nothing Then parent_QTab.QBWindow = Nothing
        dbamdi.do_unload(Me)
        dbattip.Hide()
    End Sub
    ''' <summary>
    ''' ItemCheck fires before the check state changes, so GetItemChecked gives the old state.
    ''' Checking a column that is not yet in the SQL adds it, rebuilds the column grid and
    ''' regenerates the SQL text. Unchecking a column that is in the SQL calls set_col_exclude. When
    ''' list and model already disagree, nothing is done.
    ''' </summary>
    Private Sub lstcols_ItemCheck(ByVal sender As CheckedListBox, ByVal e As ItemCheckEventArgs) Handles lstcols.ItemCheck
        Dim Index As Integer
        Dim qtabcolx As QTabCol
        Dim lstitemx As ListItemObj

        On Error GoTo err_

        If gui_setting_up Or lstcols_loading Then Exit Sub
        Index = e.Index
        If Index < 0 Then Exit Sub
        lstitemx = sender.Items(Index)
        qtabcolx = CType(lstitemx.Data, QTabCol)
        statmsg.Text = set_col_msg(qtabcolx, " ")
        If lstcols.GetItemChecked(Index) = False And qtabcolx.insql = False Then
            addto_colexpressions(db, qtabcolx)
            build_colgrid()
            gensql(db)
            Me.txtsql.Text = sql_newsql
        End If
        If lstcols.GetItemChecked(Index) = True And qtabcolx.insql = True Then
            set_col_exclude(qtabcolx)
        End If
        Exit Sub
err_:
        err_msg_simple("lstcols", Err.Description, "")
    End Sub


    ''' <summary>
    ''' Toggles showhelper. Turning it on clears the static tooltips on pictgui and xgwhere, and
    ''' turning it off hides dbattip. old_screen_msgid is cleared on every toggle.
    ''' </summary>
    Public Sub menassist_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menassist.Click
        On Error Resume Next
        showhelper = Not showhelper
        If showhelper Then
            ToolTip1.SetToolTip(pictgui, "")
            ToolTip1.SetToolTip(xgwhere, "")
        Else
            dbattip.Hide()
        End If
        old_screen_msgid = ""
    End Sub

End Class
