' Implements the union part of the query builder form, along with several option handlers that
' each store a setting and call gensql to regenerate the SQL. xgunion lists every query in
' QBall.qblist with its union operator, bracket text and a short SQL preview. xgunioncols shows
' each query's select columns side by side so that mismatches in count or type can be highlighted.
' Both grids keep the matching aqtQB_one in each row's Tag, and the handlers read it back from
' there. QBAll_current is the 1-based position of the query shown in the designer. Code that
' changes which query is current first calls ClearTabsFromDisplay, then setgui, then rebuilds the
' grids; xgunion_loading stays set during a rebuild so that cell-change handlers ignore those
' edits.
Imports System.Collections.ObjectModel
Imports Syncfusion
Imports Syncfusion.Diagram.Base
Imports Syncfusion.Utils
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Drawing
Imports Syncfusion.Drawing.ColorExtensions
Imports aqt_get_db_schema 'defined as project settings for aqt_get_db_schema.exe
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.Windows.Forms.Grid.Grouping
Imports Syncfusion.Windows.Forms.Tools
Imports Syncfusion.Windows.Forms.Diagram
Imports Syncfusion.Diagram


Partial Friend Class dbagui
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Detaches checkBox_CheckedChanged from the checkbox editor as the cell editor deactivates, so
    ''' later toggles of that same control no longer rewrite the where condition of whichever row is
    ''' current.
    ''' </summary>
    Private Sub checkbox_Deactivating(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)

        Dim cb As Xceed.Editors.WinCheckBox = CType(e.Control, Xceed.Editors.WinCheckBox)
        RemoveHandler cb.CheckedChanged, AddressOf checkBox_CheckedChanged

    End Sub
    Private Sub checkBox_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'handles cb.CheckedChanged

        Try
            'called when the comment checkbox is clicked or unclicked
            Dim qw As QWhere

            ' The QWhere comes from the current where-grid row's Tag, so that row must have been
            ' tagged with its QWhere. If the tag is missing, qw stays Nothing, the assignment
            ' below throws, and the Catch ends the call with nothing changed.
            qw = CType(CType(xgwhere.CurrentRow, Xceed.Grid.GridElement).Tag, QWhere)

            ' The where text is regenerated before gensql so that both the where box and the full
            ' SQL reflect the new commented-out state.
            If TypeOf sender Is Xceed.Editors.WinCheckBox Then
                qw.CommentedOut = CType(sender, Xceed.Editors.WinCheckBox).Checked
                txtwhere.Text = QB.GenWhereText(db, chkwnum.Checked)
                gensql(db)
            End If


        Catch ex As Exception

        End Try
    End Sub
    Private Sub mengby_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mengby.Click
        Dim gb As Xceed.Grid.GroupByRow
        Try
            If current_xg Is Nothing Then
                Exit Sub
            End If
            ' Acts on the grid in current_xg; if there is no current grid, or no group-by row is
            ' found for it, nothing is toggled.
            gb = grid_get_groupby_box(current_xg)
            If Not gb Is Nothing Then
                gb.Visible = Not gb.Visible()
            End If
            Exit Sub
        Catch ex As Exception

        End Try
    End Sub

    Private Sub mencleargrids_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mencleargrids.Click

        Try
            ClearAllTabs()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub ClearAllTabs()
        Dim tp As TabPage
        Try
            ' Each page's grid is emptied and detached before the page collection is cleared, so
            ' no page still holds its grid when the pages are dropped.
            For Each tp In tc.TabPages
                ClearOneTab(tp)
            Next
            tc.TabPages.Clear()
            GC.Collect()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub ClearOneTab(ByVal tp As TabPage)
        Dim xg As Xceed.Grid.GridControl
        Try
            ' Only pages whose Tag holds a GridControl are touched. The Tag is set to Nothing and
            ' the grid is removed from the page's controls, so the page no longer refers to it;
            ' pages with any other Tag are left as they are.
            If TypeOf tp.Tag Is Xceed.Grid.GridControl Then
                xg = CType(tp.Tag, Xceed.Grid.GridControl)
                xg.Clear()
                tp.Tag = Nothing
                tp.Controls.Remove(xg)
            End If
        Catch ex As Exception

        End Try

    End Sub


    Private Sub Load_type_collection()

        ' A new Collection is built on every call. Items keep the order in which they are added,
        ' and Collection indexes start at 1, so chk_type_sel is item 1 and chk_use_with is item 5.
        stmt_type_chkboxes = New Collection
        stmt_type_chkboxes.Add(chk_type_sel)
        stmt_type_chkboxes.Add(chk_type_selinto)
        stmt_type_chkboxes.Add(chk_type_view)
        stmt_type_chkboxes.Add(chk_type_other)
        stmt_type_chkboxes.Add(chk_use_with)
    End Sub

    Private Sub opt_stype_CheckedChanged(ByVal sender As Object, _
                                         ByVal e As System.EventArgs)

        ' Does the same work as chk_type_sel_CheckedChanged, but has no Handles clause, so it runs
        ' only if it is attached with AddHandler.
        opt_stmt_type(CType(sender, System.Windows.Forms.CheckBox))
    End Sub

    Private Sub chkwith_collist_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkwith_collist.CheckedChanged
        ' The option is stored before gensql so that the regenerated SQL reads the new value.
        Qopt.WithGenCols = chkwith_collist.Checked
        gensql(db)
    End Sub

    Private Sub menunsql_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles menunsql.CheckedChanged
        gensql(db)
    End Sub

    Private Sub ClearTabsFromDisplay()
        Dim qt As QTab
        Try

            ' Join lines are removed before the table windows close. DoNotClearQTab is set on each
            ' window before Close and is what that close path sees; callers run this before
            ' switching the current query.
            QB.RemoveAllJoinLines()
            For Each qt In QB.QTabs
                qt.guitab.DoNotClearQTab = True
                qt.guitab.Close()

            Next
        Catch ex As Exception

        End Try

    End Sub
    Private Sub SaveTablePositions()
        Try
            ' Records the table positions of the current query in QBall. btnungoto_Click calls
            ' this before moving, so the layout of the query being left is kept.
            Call QBall.SetTablePositions(QBAll_current, get_tabpos(True))

        Catch ex As Exception

        End Try
    End Sub
    Private Sub initialize_window()

        Dim Value As Boolean

        init_window = True

        Call Load_type_collection()
        Call load_options()
        Call set_caption()
        mensave.Enabled = True

        gui_setting_up = True

        dbsactive = True

        menreopen.Enabled = (queryname <> "")

        ' Value is True only when the stored setting is exactly "y". A missing setting defaults to
        ' "y", so the grid is shown by default.
        Value = (Module2.Get_Setting("Settings", "QBShowGrid", "y") = "y")
        set_viewgrid_checked(Value)
    End Sub
    Private Sub btnUnLBrakI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnLBrakI.Click
        ' The four bracket buttons map to modes 0 to 3 of ChangeUnionInc: left increase, left
        ' decrease, right increase, right decrease.
        ChangeUnionInc(0)
    End Sub
    Private Sub btnUnLBrakD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnLBrakD.Click
        ChangeUnionInc(1)
    End Sub
    Private Sub btnUnRBrak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnRBrak.Click
        ChangeUnionInc(2)
    End Sub
    Private Sub btnUnRBrakD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnRBrakD.Click
        ChangeUnionInc(3)
    End Sub
    ''' <summary>
    ''' Changes the bracket count of the selected union row and rewrites that row's display cell
    ''' from qbo.lb (cell 1) or qbo.rb (cell 3). Decreases stop at zero: with left_brak 2, mode 1
    ''' gives 1; with left_brak 0, it stays 0 but the cell is still rewritten. gensql then rebuilds
    ''' the SQL with the new brackets.
    ''' </summary>
    Private Sub ChangeUnionInc(ByVal mode As Integer)
        Dim dr As Xceed.Grid.DataRow
        Dim qbo As aqtQBall.aqtQB_one
        Try
            dr = CType(xgunion.CurrentRow, Xceed.Grid.DataRow)
            If dr Is Nothing Then
                Exit Sub
            End If

            qbo = CType(CType(dr, Xceed.Grid.GridElement).Tag, aqtQBall.aqtQB_one)
            '0 = left increase
            '1 = left decrease
            '2 = right increase
            '3 = right decrease
            Select Case mode
                Case 0
                    ' Increases have no upper check; going past Short.MaxValue makes CShort throw,
                    ' and the Catch leaves the count unchanged.
                    qbo.left_brak = CShort(qbo.left_brak + 1)
                    CType(dr, Xceed.Grid.CellRow).Cells(1).Value = qbo.lb
                Case 1
                    If qbo.left_brak > 0 Then qbo.left_brak = CShort(qbo.left_brak - 1)
                    CType(dr, Xceed.Grid.CellRow).Cells(1).Value = qbo.lb
                Case 2
                    qbo.right_brak = CShort(qbo.right_brak + 1)
                    CType(dr, Xceed.Grid.CellRow).Cells(3).Value = qbo.rb
                Case 3
                    If qbo.right_brak > 0 Then qbo.right_brak = CShort(qbo.right_brak - 1)
                    CType(dr, Xceed.Grid.CellRow).Cells(3).Value = qbo.rb

            End Select
            gensql(db)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnUnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnAdd.Click
        Union_New("")

    End Sub

    ''' <summary>
    ''' Adds a union member from sql; btnUnAdd passes "" and btnUnAddFile passes the text read from
    ''' a file. Steps: clear the displayed tables, drop the first query that has no tables, let
    ''' splitsql_union add to QBall, make the last query current and show it. If that query has no
    ''' tables, it is removed and the previous current index is restored.
    ''' </summary>
    Private Sub Union_New(ByVal sql As String)
        Dim qb0 As aqtQB
        Dim qbo As aqtQBall.aqtQB_one
        Dim n_qb As Short
        Dim i0 As Integer
        Dim current0 As Short

        Try
            i0 = 0
            ClearTabsFromDisplay()
            n_qb = 0
            ' n_qb counts positions from 1. For example, with three queries where the second has
            ' no tables, i0 becomes 2 and RemoveQB(2) leaves two queries before the new one is
            ' added.
            For Each qbo In QBall.qblist
                n_qb = CShort(n_qb + 1)
                If qbo.qb.QTabs.Count = 0 Then
                    i0 = n_qb
                    Exit For
                End If
            Next
            ' RemoveQB is called here with a 1-based index, and in btnUnDel_Click with the
            ' aqtQB_one itself.
            If i0 > 0 Then QBall.RemoveQB(CShort(i0))

            Call splitsql_union(sql, db, QBall, Qopt, "", False)

            current0 = QBAll_current
            ' The last query in QBall is taken as the new one; after the example above, NumQBs is
            ' 3, so QBAll_current becomes 3.
            QBAll_current = QBall.NumQBs()
            qb0 = GetQB(QBAll_current)
            setgui(qb0)
            If qb0.QTabs.Count = 0 Then
                MsgBox("No table selected, Union statement will not be created")
                QBall.RemoveQB(QBAll_current)
                QBAll_current = current0
                Exit Sub
            End If

            ' The union grid is rebuilt before the columns grid, and only when the new query was
            ' kept.
            build_uniongrid()
            build_unioncolsgrid()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnUnDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnDel.Click
        Dim dr As Xceed.Grid.DataRow
        Dim qbo As aqtQBall.aqtQB_one
        Dim qb0 As aqtQB

        Try
            dr = CType(xgunion.CurrentRow, Xceed.Grid.DataRow)
            If dr Is Nothing Then
                Exit Sub
            End If
            qbo = CType(CType(dr, Xceed.Grid.GridElement).Tag, aqtQBall.aqtQB_one)
            ' At least one query must always remain in QBall, so deleting the only row is refused.
            If QBall.NumQBs = 1 Then
                MsgBox("Cannot remove last query")
                Exit Sub
            End If

            ClearTabsFromDisplay()
            QBall.RemoveQB(qbo)
            ' Only the deleted row is taken out of xgunion; the other rows stay, together with
            ' their aqtQB_one tags.
            xgunion.DataRows.Remove(dr)

            ' Keeps the current index within range. With three queries and current 3, any delete
            ' leaves current 2. With current 1 and row 1 deleted, current stays 1, which is now
            ' the query that was second.
            If QBAll_current > QBall.NumQBs Then QBAll_current = CShort(QBAll_current - 1)
            qb0 = GetQB(QBAll_current)
            Call setgui(qb0)
            ' The columns grid is rebuilt so that check_union_cols re-checks consistency without
            ' the deleted query.
            Call build_unioncolsgrid()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub btnUnAddFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnAddFile.Click
        Dim msg As String
        Dim readfile As Boolean
        Dim title As String

        Try

            msg = ""

            title = "SQL Files (*.sql)|*.sql|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"

            ' Every branch ends with the chosen name in dbasave_fname. An empty name from the
            ' first dialog, or a non-OK result from the others, ends the call.
            If opt.DLEnableInterface.value Then
                dbasave_fname = DLShowOpenDialog(title, 1, False, errmsg)

                If errmsg <> "" Then MsgBox(errmsg)
                If dbasave_fname = "" Then Exit Sub

            Else
                If opt.dialog(db) Then
                    With dlgOpen
                        .Filter = title
                        .FileName = dbasave_fname
                        .FilterIndex = 1


                        If .ShowDialog() <> DialogResult.OK Then
                            Exit Sub
                        End If
                        dlgSave.FileName = .FileName
                        dbasave_fname = .FileName
                    End With
                Else
                    ' The dbasave form is opened in mode "R" with the current db; dbasave_ok tells
                    ' whether the user confirmed a file.
                    dbasave.smode = "R"
                    dbasave.db = db
                    dbasave.ShowDialog()
                    If Not dbasave_ok Then Exit Sub
                End If
            End If
            ' When readfile comes back True, msg holds the text that is handed to Union_New as the
            ' SQL of the new union member.
            query_read(dbasave_fname, True, msg, readfile)
            If readfile Then

                Union_New(msg)
            End If
        Catch ex As Exception

        End Try

    End Sub

    Sub build_uniongrid()
        Dim n_qb As Short
        Dim drt As Xceed.Grid.DataRow
        Dim s_sql As String
        Dim dr As Xceed.Grid.DataRow
        Dim qbo As aqtQBall.aqtQB_one
        Dim szout As Short
        Dim errmsg As String


        Try
            ' The rebuild writes cells 0 to 3, so it is skipped while the grid's columns are not
            ' yet set up.
            If xgunion.Columns.Count < 3 Then Exit Sub
            'update grid for uniongrid 

            xgunion_loading = True

            ' xgunion_loading is set before any row is added and cleared after the Try, on both
            ' the success and the error path, so xgunion_drt_CellValueChanged ignores the cell
            ' writes made here.
            CType(xgunion.DataRowTemplate, Xceed.Grid.CellRow).FitHeightToEditors = True

            xgunion.DataRows.Clear()

            ' One row per query, in qblist order. The Tag is the aqtQB_one that ChangeUnionInc,
            ' btnUnDel_Click and the cell-change handler read back.
            For Each qbo In QBall.qblist
                n_qb = CShort(n_qb + 1)
                dr = xgunion.DataRows.AddNew
                CType(dr, Xceed.Grid.GridElement).Tag = qbo
                s_sql = qbo.qb.GenSQL(db, "")
                ' clean_text receives the SQL with szout set to 100 for the preview cell.
                szout = 100
                s_sql = clean_text(s_sql, szout)
                ' The first query has no preceding operator, so its operator cell is blank; every
                ' later row shows its own union_operator.
                If n_qb = 1 Then
                    CType(dr, Xceed.Grid.CellRow).Cells(0).Value = ""
                Else
                    CType(dr, Xceed.Grid.CellRow).Cells(0).Value = qbo.union_operator
                End If
                CType(dr, Xceed.Grid.CellRow).Cells(1).Value = qbo.lb
                CType(dr, Xceed.Grid.CellRow).Cells(2).Value = s_sql
                CType(dr, Xceed.Grid.CellRow).Cells(3).Value = qbo.rb

                CType(dr, Xceed.Grid.CellRow).EndEdit()
                dr = Nothing
            Next

            ' QBAll_current is 1-based and DataRows is 0-based, so current 2 selects DataRows(1).
            ' Out-of-range values leave the selection unchanged.
            If QBAll_current > 0 And QBAll_current <= xgunion.DataRows.Count Then
                drt = xgunion.DataRows(QBAll_current - 1)
                xgunion.CurrentRow = CType(drt, Xceed.Grid.Row)
                xgunion.CurrentRow.BringIntoView()
            End If
            Call col_union_updown()
            grid_set_rowheights_xg(xgunioncols, True, opt.minheight(db), opt.maxheight(db))
            GridSetColWidth(xgunion, 0, False)
        Catch ex As Exception
            errmsg = "build_uniongrid"

            err_msg_simple(errmsg, ex.Message)
        End Try
        xgunion_loading = False
        ' Runs after the loading flag is cleared, because UnionEnableUpDown does nothing while it
        ' is set.
        UnionEnableUpDown()
    End Sub

    ''' <summary>
    ''' Builds one row per query and one grid column per select-column position. Each cell shows the
    ''' column name, a line break and the raw type. The cell Tag holds col_type2_string of the type,
    ''' or Nothing when there is no type. The first non-Nothing type at a position becomes that
    ''' column's Tag, which check_union_cols compares every row against.
    ''' </summary>
    Private Sub build_unioncolsgrid()
        Dim n_col As Short
        Dim cn, cti, ctis As String
        Dim dr As Xceed.Grid.DataRow
        Dim c As QCol
        Dim qbo As aqtQBall.aqtQB_one
        Dim qb0 As aqtQB
        Dim errmsg As String
        '-----------------------
        Try


            CType(xgunioncols.DataRowTemplate, Xceed.Grid.CellRow).FitHeightToEditors = True

            xgunioncols.DataRows.Clear()
            ' Columns are cleared as well, so column tags start as Nothing and the grid grows only
            ' as wide as the widest query.
            xgunioncols.Columns.Clear()

            For Each qbo In QBall.qblist
                dr = xgunioncols.DataRows.AddNew
                CType(dr, Xceed.Grid.GridElement).Tag = qbo
                qb0 = qbo.qb
                n_col = 0
                For Each c In qb0.QCols
                    cn = ""
                    cti = ""
                    If Not c.TabCol Is Nothing Then
                        cti = c.TabCol.coltype
                        cn = c.TabCol.Colname
                    Else
                        ' Columns without a TabCol show their Expression, or their Func when the
                        ' Expression is empty; these have no type, so their Tag stays Nothing.
                        cn = c.Expression
                        If cn = "" Then cn = c.Func
                    End If
                    n_col = CShort(n_col + 1)
                    ' Columns are added on demand. If query 1 has two columns and query 2 has
                    ' three, a third column is added while row 2 is filled, and row 1's third cell
                    ' stays Nothing.
                    If n_col > xgunioncols.Columns.Count Then
                        grid_setcols_xg(xgunioncols, "Column" & n_col, "80", append:=True)
                    End If
                    CType(dr, Xceed.Grid.CellRow).Cells(n_col - 1).Value = cn & Chr(13) & Chr(10) & cti
                    ctis = Nothing
                    If cti <> "" Then ctis = col_type2_string(cti)
                    CType(CType(dr, Xceed.Grid.CellRow).Cells(n_col - 1), Xceed.Grid.GridElement).Tag = ctis

                    If CType(xgunioncols.Columns(n_col - 1), Xceed.Grid.GridElement).Tag Is Nothing Then
                        CType(xgunioncols.Columns(n_col - 1), Xceed.Grid.GridElement).Tag = ctis
                    End If
                Next

                CType(dr, Xceed.Grid.CellRow).EndEdit()
                dr = Nothing

            Next

            GridSetColWidth(xgunioncols, 0, False)
            check_union_cols()
        Catch ex As Exception
            errmsg = "build_unioncolgrid"

            err_msg_simple(errmsg, ex.Message)
        End Try
        xgunion_loading = False
    End Sub
    Sub col_union_updown()

    End Sub

    ''' <summary>
    ''' Compares every cell with its column's type tag and colours mismatches yellow. An empty cell
    ''' (a query with fewer columns) sets code 1. A type that differs sets code 2 unless code 1 is
    ''' already set, so a count mismatch takes precedence in the label. Matching cells get their
    ''' default colour back, which clears highlights left by an earlier check.
    ''' </summary>
    Private Sub check_union_cols()
        Dim check_opt_cols As Short
        Dim ic, nc As Short
        Dim type0 As String
        Try
            check_opt_cols = 0

            nc = CShort(xgunioncols.Columns.Count)
            For ic = 1 To nc
                type0 = CType(CType(xgunioncols.Columns(ic - 1), Xceed.Grid.GridElement).Tag, String)
                For Each dr As Xceed.Grid.DataRow In xgunioncols.DataRows

                    If CType(dr, Xceed.Grid.CellRow).Cells(ic - 1).Value Is Nothing Then
                        CType(CType(dr, Xceed.Grid.CellRow).Cells(ic - 1), Xceed.Grid.GridElement).BackColor = Color.Yellow
                        check_opt_cols = 1

                    ElseIf CType(CType(dr, Xceed.Grid.CellRow).Cells(ic - 1), Xceed.Grid.GridElement).Tag <> type0 Then
                        CType(CType(dr, Xceed.Grid.CellRow).Cells(ic - 1), Xceed.Grid.GridElement).BackColor = Color.Yellow
                        If check_opt_cols <> 1 Then check_opt_cols = 2
                    Else
                        CType(CType(dr, Xceed.Grid.CellRow).Cells(ic - 1), Xceed.Grid.GridElement).ResetBackColor()
                    End If
                Next
            Next

            Select Case check_opt_cols
                Case 0
                    lblunioncols.Text = "Columns are consistent"
                    lblunioncols.ForeColor = Color.Black
                Case 1
                    lblunioncols.Text = "Statements have different number of columns"
                    lblunioncols.ForeColor = Color.Red
                Case 2
                    lblunioncols.Text = "Statements have different column types"
                    lblunioncols.ForeColor = Color.Red
            End Select


        Catch ex As Exception

        End Try

    End Sub
    Private Sub xgunion_drt_CellValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        'change union operator

        On Error GoTo L0
        ' Edits made while the grid is being rebuilt are ignored, so only user edits reach
        ' union_operator.
        If QB Is Nothing Or xgunion_loading Then Exit Sub
        Dim drt As Xceed.Grid.DataRow = CType(sender, Xceed.Grid.DataRow)
        Dim qb1 As aqtQBall.aqtQB_one = CType(CType(drt, Xceed.Grid.GridElement).Tag, aqtQBall.aqtQB_one)

        ' Cell 0 is the operator column, so the text chosen there becomes the operator placed
        ' before this query.
        qb1.union_operator = CType(CType(drt, Xceed.Grid.CellRow).Cells(0).Value, String)

        gensql(db)


Exit_Here:
        Exit Sub
L0:
        err_msg_simple("xgu_drt_cvc", Err.Description)
    End Sub

    Private Sub ts_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles ts.Paint

        Call DrawComboBorder(ts, e)
    End Sub
    Private Sub load_dbs_list()

        'load list of dbs in forms
        Dim cmb As ComboBox

        On Error GoTo L0
        ' If the toolstrip has no "runag" item, there is no database combo to fill and rundb is
        ' left alone.
        If ts.Items("runag") Is Nothing Then Exit Sub
        Dim cmb2 As ToolStripComboBox = CType(ts.Items("runag"), ToolStripComboBox)
        cmb = cmb2.ComboBox

        Call Databases.LoadComboBox(cmb, rundb, False)


        ' With no selection in the list, rundb is cleared.
        If cmb.SelectedItem Is Nothing Then rundb = Nothing

        ' dbs_clicked is attached after the list is filled and selected, so filling the list does
        ' not run SetRunDB through this handler.
        AddHandler cmb.SelectedIndexChanged, AddressOf dbs_clicked

        Call Set_CMB_Width(cmb)

        Exit Sub
L0:
        err_msg_simple("ld_dbs", Err.Description)
    End Sub
    ''' <summary>
    ''' Picks the database that queries run against and shows its name in statdb. rundb falls back
    ''' to db, and when the runag combo is visible its text selects the database by name. statdb is
    ''' green when rundb differs from db; for example, db "A" with "B" chosen shows "B" on green.
    ''' </summary>
    Private Sub SetRunDB()
        Dim s As String

        If rundb Is Nothing Then rundb = db

        If db Is Nothing Then Exit Sub
        s = db.Name

        Try
            If butt_isvis(ts, "runag") Then
                s = ts.Items("runag").Text
                rundb = Databases.GetDBWithName(s)
            End If

        Catch ex As Exception

        End Try

        Try

            statdb.Text = s

            ' Shared Object.Equals treats two Nothing values as equal and otherwise uses the
            ' objects' Equals, so the colour reflects whether the two settings match.
            If Equals(rundb, db) Then
                statdb.BackColor = Color.Transparent
            Else
                statdb.BackColor = Color.LightGreen
            End If
        Catch ex As Exception

        End Try


    End Sub
    Private Sub dbs_clicked(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            SetRunDB()
        Catch ex As Exception

        End Try

    End Sub
    Private Sub btnungoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnungoto.Click

        Dim dr As Xceed.Grid.DataRow

        Try
            SaveTablePositions()
            dr = CType(xgunion.CurrentRow, Xceed.Grid.DataRow)
            If dr Is Nothing Then Exit Sub
            ' The grid's 0-based row index plus 1 gives QBall's 1-based query number, so the
            ' second row opens query 2.
            UnionMoveLeftRight(CShort(dr.Index + 1))

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnunup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnunup.Click
        UnionMoveGridItemUpDown(False)
    End Sub

    Private Sub btnundown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnundown.Click
        UnionMoveGridItemUpDown(True)
    End Sub
    ''' <summary>
    ''' Moves the selected query and sets the current index. When moveup is True (btnundown),
    ''' QBall.MoveUp runs and QBAll_current becomes qbnum+1 if qbnum is below the count. Otherwise
    ''' QBall.MoveDown runs and QBAll_current becomes qbnum-1 if qbnum is above 1. With three
    ''' queries and row 2 selected, btnundown gives current 3; in the edge cases the current index
    ''' is not changed.
    ''' </summary>
    Private Sub UnionMoveGridItemUpDown(ByVal moveup As Boolean)
        Dim dr As Xceed.Grid.DataRow
        Dim qbnum As Short

        Try
            dr = CType(xgunion.CurrentRow, Xceed.Grid.DataRow)
            If dr Is Nothing Then Exit Sub
            qbnum = CShort(dr.Index + 1)
            If moveup Then
                QBall.MoveUp(qbnum)
                If qbnum < QBall.NumQBs Then QBAll_current = CShort(qbnum + 1)

            Else
                QBall.MoveDown(CShort(qbnum))
                If qbnum > 1 Then QBAll_current = CShort(qbnum - 1)
            End If
            ClearTabsFromDisplay()
            Dim qb0 As aqtQB = GetQB(QBAll_current)
            setgui(qb0)

            ' Re-runs the tab-change handler with Nothing arguments, so that handler must accept
            ' Nothing for both sender and e.
            Call SSTab_SelectedIndexChanged(Nothing, Nothing)
            UnionEnableUpDown()
        Catch ex As Exception
            If dbug Then
                mod_trace("UnionMoveGridItemUpDown", ex.Message)

            End If
        End Try

    End Sub
    Private Sub UnionEnableUpDown()

        Dim dr As Xceed.Grid.DataRow
        Try
            ' Skipped during a rebuild; build_uniongrid calls this again once loading ends.
            If xgunion_loading Then Exit Sub
            dr = CType(xgunion.CurrentRow, Xceed.Grid.DataRow)
            If dr Is Nothing Then Exit Sub

            ' With three rows and the third selected (index 2), up is enabled and down is
            ' disabled.
            btnunup.Enabled = dr.Index > 0
            btnundown.Enabled = dr.Index < xgunion.DataRows.Count - 1
        Catch ex As Exception

        End Try

    End Sub
    Private Sub chktop_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chktop.CheckedChanged
        QB.UseTopClause = chktop.Checked
        gensql(db)

    End Sub
    ''' <summary>
    ''' This handler also runs when txtinitial changes, but it only reads txttop.Text.
    ''' </summary>
    Private Sub txttop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttop.TextChanged, txtinitial.TextChanged
        QB.TopClauseText = txttop.Text
        gensql(db)
    End Sub
    Private Sub chk_type_sel_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_use_with.CheckedChanged, chk_type_selinto.CheckedChanged, chk_type_view.CheckedChanged, chk_type_other.CheckedChanged, chk_type_sel.CheckedChanged
        opt_stmt_type(CType(sender, System.Windows.Forms.CheckBox))
    End Sub

    Private Sub xgunion_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgunion.CurrentRowChanged
        UnionEnableUpDown()
    End Sub
    Private Sub txtcomm_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcomm.TextChanged
        ChangeComments()

    End Sub
    Private Sub chkcomm_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkcomm.CheckedChanged
        ChangeComments()
    End Sub
    Private Sub ChangeComments()
        ' A checked chkcomm empties the comments. Otherwise they are built from txtcomm through
        ' get_start_comments, before gensql and SetComments(False) run.
        If Not chkcomm.Checked Then
            QB.Comments = get_start_comments(db, txtcomm.Text)
        Else
            QB.Comments = ""
        End If
        gensql(db)
        SetComments(False)

    End Sub
    Private Sub chkformcase_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkformcase.CheckedChanged
        Qopt.format_case = chkformcase.Checked
        gensql(db)
    End Sub

    ''' <summary>
    ''' Maps an index to its radio button: 0 and 1 return those buttons, and any other value returns
    ''' _optordname_2. The three handlers below pass fixed indices 0 to 2.
    ''' </summary>
    Private Function optordname(ByVal index As Short) As System.Windows.Forms.RadioButton
        optordname = Me._optordname_2
        Select Case index
            Case 0
                optordname = _optordname_0
            Case 1
                optordname = _optordname_1
        End Select
    End Function
    Private Sub _optordname_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optordname_0.CheckedChanged
        optordname_CheckedChanged(_optordname_0, 0)
    End Sub
    Private Sub _optordname_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optordname_1.CheckedChanged
        optordname_CheckedChanged(_optordname_1, 1)
    End Sub
    Private Sub _optordname_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optordname_2.CheckedChanged
        optordname_CheckedChanged(_optordname_2, 2)
    End Sub

    ''' <summary>
    ''' Index 0 returns _optouterjoin_0, and any other value returns _optouterjoin_1.
    ''' </summary>
    Private Function optouterjoin(ByVal index As Short) As System.Windows.Forms.RadioButton
        optouterjoin = Me._optouterjoin_1
        Select Case index
            Case 0
                optouterjoin = _optouterjoin_0
        End Select
    End Function
    Private Sub _optouterjoin_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optouterjoin_0.CheckedChanged
        optouterjoin_CheckedChanged(_optouterjoin_0, 0)
    End Sub
    Private Sub _optouterjoin_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optouterjoin_1.CheckedChanged
        optouterjoin_CheckedChanged(_optouterjoin_1, 1)
    End Sub

    ''' <summary>
    ''' Index 0 returns _opthaving_0, and any other value returns _opthaving_1. It is Friend, unlike
    ''' the similar lookups here, so other code in the assembly can reach it.
    ''' </summary>
    Friend Function opthaving(ByVal index As Short) As System.Windows.Forms.RadioButton
        opthaving = Me._opthaving_1
        Select Case index
            Case 0
                opthaving = _opthaving_0
        End Select
    End Function
    Private Sub _opthaving_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _opthaving_0.CheckedChanged
        opthaving_CheckedChanged(_opthaving_0, 0)
    End Sub
    Private Sub _opthaving_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _opthaving_1.CheckedChanged
        opthaving_CheckedChanged(_opthaving_1, 1)
    End Sub

    ''' <summary>
    ''' Index 0 returns _optinnerjoin_0, and any other value returns _optinnerjoin_1.
    ''' </summary>
    Private Function optinnerjoin(ByVal index As Short) As System.Windows.Forms.RadioButton
        optinnerjoin = Me._optinnerjoin_1
        Select Case index
            Case 0
                optinnerjoin = _optinnerjoin_0
        End Select
    End Function
    Private Sub _optinnerjoin_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optinnerjoin_0.CheckedChanged
        optinnerjoin_CheckedChanged(_optinnerjoin_0, 0)
    End Sub
    Private Sub _optinnerjoin_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optinnerjoin_1.CheckedChanged
        optinnerjoin_CheckedChanged(_optinnerjoin_1, 1)
    End Sub

    ''' <summary>
    ''' Indices 0 and 1 return those buttons, and any other value returns _optkeycase_2.
    ''' </summary>
    Private Function optkeycase(ByVal index As Short) As System.Windows.Forms.RadioButton
        optkeycase = Me._optkeycase_2
        Select Case index
            Case 0
                optkeycase = _optkeycase_0
            Case 1
                optkeycase = _optkeycase_1
        End Select
    End Function
End Class
