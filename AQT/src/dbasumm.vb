' Builds a GROUP BY summary query from an existing query and lets the user run, chart, copy or
' return it. setvars must be called first: it stores the database, the source SQL and the calling
' window, parses the SQL into qb, and then fills the two grids through ChangeQueryType. In the
' grids the user picks grouping columns (xgsumm) and aggregate functions (xgstat), and each pick
' is added to lstsumm or lststat. Every change to those lists calls gensql, which rebuilds qb's
' columns from the lists and writes the SQL to txtsql; the TextChanged handler on txtsql then
' enables or disables the action buttons. GridLoading stops the row-change handlers from firing
' while the grids are being filled.
Imports Xceed.Editors
Imports xc = Xceed.Chart.Core
Imports Xceed.Chart.GraphicsCore
Imports Xceed.Chart.Standard
Imports Xceed.Chart
Imports Xceed.Grid

Friend Class dbasumm
    '=== form to invoke "group by" aggregate options
    Dim db As AQTDatabase
    ''' <summary>
    ''' Parsed form of the current query; ChangeQueryType replaces it and gensql rewrites its column
    ''' lists.
    ''' </summary>
    Dim qb As aqtQB
    ''' <summary>
    ''' Source SQL as supplied by setvars; ChangeQueryType re-parses it each time, so later edits
    ''' never build on earlier ones.
    ''' </summary>
    Dim querysql As String
    Dim tabname As String
    Dim summtype As String
    ''' <summary>
    ''' Shared drop-down for the grouping grid's Function cells; xgsumm_CurrentRowChanged refills it
    ''' for the current row's column type.
    ''' </summary>
    Dim combsumm As Xceed.Editors.WinComboBox
    ''' <summary>
    ''' Shared drop-down for the aggregate grid's Function cells, refilled per row by
    ''' xgstat_CurrentRowChanged.
    ''' </summary>
    Dim combstat As Xceed.Editors.WinComboBox

    ''' <summary>
    ''' Calling SQL window; btnrun uses it first, and btnreturn fetches one when it is Nothing.
    ''' </summary>
    Dim fsql As dbasql
    ''' <summary>
    ''' Calling table window; btnrun uses it only when fsql is Nothing.
    ''' </summary>
    Dim ftab As dbatab

    ''' <summary>
    ''' Passed to the chart form when it is created.
    ''' </summary>
    Public button_id As String
    ''' <summary>
    ''' True while rows are added programmatically, so the CurrentRowChanged handlers do nothing
    ''' during that time.
    ''' </summary>
    Dim GridLoading As Boolean = False
    Private abortbutton As ToolStripButton

    ''' <summary>
    ''' Chart window, kept and reused until it is disposed.
    ''' </summary>
    Dim ch As dbachart
    ''' <summary>
    ''' Set by gensql when at least one aggregate column can be charted.
    ''' </summary>
    Dim ok_to_chart As Boolean = False


    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ok_to_chart = False

    End Sub

    Private Sub dbasumm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            initialise_form(Me, False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Every action except Close needs generated SQL, so all of them follow whether txtsql is
    ''' empty.
    ''' </summary>
    Private Sub Set_Buttons()
        Try
            If txtsql.Text = "" Then
                btnrun.Enabled = False
                btnchart.Enabled = False
                btnreturn.Enabled = False
                btncopy.Enabled = False
            Else
                btnrun.Enabled = True
                btnchart.Enabled = True
                btnreturn.Enabled = True
                btncopy.Enabled = True
            End If
            btnclose.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Labels depend on whether the source query already groups; rb2 is hidden for a simple,
    ''' non-grouped query.
    ''' </summary>
    Private Sub build_cmbsumm()
        Try

            If qb.GroupBy Then
                rb1.Text = "Modify your Summary Query"
                rb2.Text = "Summarize the results of your Summary Query"
            Else
                rb1.Text = "Build Summary Query"
                rb2.Text = "Summarize the results of your Query"
                rb2.Visible = Not qb.IsSimpleQuery
            End If

            ' Setting rb1.Checked fires rb1_CheckedChanged, which calls ChangeQueryType; if rb1 is
            ' already checked no event fires, so the call is made directly.
            If rb1.Checked Then
                ChangeQueryType()
            Else
                rb1.Checked = True
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Both grids use columns 0 Column (read-only name), 1 Coltype (hidden type used to choose
    ''' functions), 2 Function (combo editor) and 3 Name (editable alias).
    ''' </summary>
    Private Sub setup_grids()

        Try
            GridLoading = True
            combsumm = New Xceed.Editors.WinComboBox()
            combstat = New Xceed.Editors.WinComboBox()
            grid_setup_xg(xgsumm, True, True, "simple")
            grid_setup_xg(xgstat, True, True, "simple")

            grid_setcols_xg(xgsumm, "Column,Coltype,Function,Name", , False, , , , True)
            grid_setcols_xg(xgstat, "Column,Coltype,Function,Name", , False, , , , True)

            With xgsumm
                .ReadOnly = False
                .Columns(0).ReadOnly = True
                .SingleClickEdit = True
                .Columns(1).Visible = False
            End With

            With xgsumm.DataRowTemplate
                .Cells(2).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(combsumm)
            End With

            With xgstat
                .ReadOnly = False
                .Columns(0).ReadOnly = True
                .SingleClickEdit = True
                .Columns(1).Visible = False
            End With

            With xgstat.DataRowTemplate
                .Cells(2).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(combstat)
            End With
            GridLoading = False
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Hooked to the Function cell of the current aggregate row. It opens the list at once when no
    ''' function is chosen yet, and attaches editor_TextChanged only while the editor is active.
    ''' </summary>
    Private Sub CellEditorManager_ActivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Try
            If TypeOf e.Control Is Xceed.Editors.WinComboBox Then
                Dim cmb As Xceed.Editors.WinComboBox = e.Control
                If cmb.TextBoxArea.Text = "" Then
                    CType(cmb, Xceed.Editors.WinTextBox).OpenDropDown()
                End If
                AddHandler cmb.SelectedValueChanged, AddressOf editor_TextChanged
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Detaches the naming handler hooked on activation, so a combo reused across rows does not
    ''' keep stacking handlers.
    ''' </summary>
    Private Sub CellEditorManager_DeactivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Try
            If TypeOf e.Control Is Xceed.Editors.WinComboBox Then
                Dim cmb As Xceed.Editors.WinComboBox = e.Control
                RemoveHandler cmb.SelectedValueChanged, AddressOf editor_TextChanged
            End If
            ' Drops the editor assigned to this cell; xgstat_CurrentRowChanged assigns a fresh one
            ' the next time the row becomes current.
            e.Cell.ResetCellEditorManager()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fills the Name cell from the chosen function: the function text is cut before the first
    ''' parenthesis, cased by docase, and joined to the column, giving
    ''' &lt;function&gt;_Of_&lt;column&gt;.
    ''' </summary>
    Private Sub editor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim dr As Xceed.Grid.DataRow = CType(xgstat.CurrentRow, Xceed.Grid.DataRow)
            If dr Is Nothing Then Return
            Dim fn_text As String = CType(sender, Xceed.Editors.WinComboBox).TextBoxArea.Text
            fn_text = text_before(fn_text, "(")
            dr.Cells(3).Value = docase(fn_text, 3) & "_Of_" & dr.Cells(0).Value
            ' Lets the Name column take the remaining grid width, minus 5 pixels.
            xgstat.Columns("Name").Width = xgstat.Width - xgstat.Columns(0).Width - xgstat.Columns(2).Width - 5
        Catch ex As Exception
            err_msg_simple("dbasumm > editor_TextChanged: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Empties both grids and both lists, so every earlier choice is lost when the mode changes.
    ''' </summary>
    Private Sub ChangeQueryType()
        'changequerytype rebuilds the query as a simple or summary query
        Try
            xgsumm.DataRows.Clear()
            xgstat.DataRows.Clear()
            lstsumm.Items.Clear()
            lststat.Items.Clear()
            Dim sql As String
            ' rb1 groups the query itself. rb2 wraps it as a derived table, so "select x from t"
            ' becomes "select * from (select x from t) as a" and the aggregates apply to its
            ' result rows.
            If rb1.Checked Then
                sql = querysql
            ElseIf rb2.Checked Then
                sql = "select * from (" + querysql + ") as a"
            Else
                Exit Sub
            End If

            qb = New aqtQB
            qb.InterpretSQL(db, sql, False)
            ' The fixed count row is always at index 0 of xgstat; chknum_CheckedChanged and
            ' xgstat_CurrentRowChanged rely on that position. Its Tag is never set, so it yields
            ' an AQTSummCol with no table column.
            GridLoading = True
            'add the "row count" option to grid for stats
            With xgstat.DataRows.AddNew()
                'add new option to show count of rows in table
                .Cells(0).Value = "Number of Rows"
                .Cells(2).Value = "count(*)"
                .Cells(3).Value = "Row_Count"
                .Cells(2).ReadOnly = True
                .FitHeightToEditors = True
                .EndEdit()

            End With
            'add cols to grid
            For Each qt As QTab In qb.QTabs
                Dim prefix As String
                ' Column names are prefixed with the table correlation only when the query has
                ' more than one table, to tell same-named columns apart.
                If qb.QTabs.Count > 1 Then prefix = qt.Correl_formatted() + "." Else prefix = ""
                For Each tc As QTabCol In qt.Cols
                    Dim col As String = prefix & tc.Colname
                    With xgsumm.DataRows.AddNew()
                        .Cells(0).Value = col
                        .Cells(1).Value = tc.coltype
                        ' The QTabCol kept in Tag is what btnadd1 and btnadd2 later turn into an
                        ' AQTSummCol.
                        .Tag = tc
                        .FitHeightToEditors = True
                        .EndEdit()
                    End With
                    With xgstat.DataRows.AddNew()
                        .Cells(0).Value = col
                        .Cells(1).Value = tc.coltype
                        .Tag = tc
                        .FitHeightToEditors = True
                        .EndEdit()
                    End With
                Next
            Next
            GridSetColWidth(xgsumm, 500, False, -1, False)
            GridSetColWidth(xgstat, 500, False, -1, False)

            ' When the source query already groups, its grouping columns and its non-grouping
            ' columns (GroupOrder 0) are reloaded into the two lists so they can be edited.
            If qb.GroupBy Then
                For Each qc As QCol In qb.GroupCols
                    Dim ts As New AQTSummCol(db, qc.TabCol)
                    ts.func = qc.Func
                    ts.aliasname = qc.asname
                    Dim li As New ListItemObj(qc.Expression, ts)
                    lstsumm.Items.Add(li)
                Next
                For Each qc As QCol In qb.QCols
                    If qc.GroupOrder = 0 Then
                        Dim ts As New AQTSummCol(db, qc.TabCol)
                        ts.func = qc.Func
                        ts.aliasname = qc.asname
                        Dim li As New ListItemObj(qc.Expression, ts)
                        lststat.Items.Add(li)
                    End If
                Next
            End If
            GridLoading = False
            gensql()
        Catch
        End Try
    End Sub

    Private Sub btncopy_Click(sender As Object, e As EventArgs) Handles btncopy.Click
        Try
            Clipboard.Clear()
            clipboard_copy(txtsql.Text)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds qb.QCols from the two lists and regenerates txtsql. Both lists must have at least
    ''' one entry, otherwise the SQL is cleared, which disables the buttons.
    ''' </summary>
    Private Sub gensql()
        Try
            ok_to_chart = False
            If lstsumm.Items.Count = 0 Or lststat.Items.Count = 0 Then
                txtsql.Text = ""
                Exit Sub
            End If
            qb.QCols.Clear()
            qb.Qopt.qual = True
            'create qcols for group entries
            Dim order As Short = 0
            ' GroupOrder counts from 1 in list order, so the order of lstsumm sets the order of
            ' the grouping columns.
            For Each li As ListItemObj In lstsumm.Items
                order += 1
                Dim asc As AQTSummCol = CType(li.Data, AQTSummCol)
                Dim qc As New QCol(qb)
                qc.TabCol = asc.tabcol
                qc.Func = asc.func
                qc.asname = asc.aliasname
                qc.GroupOrder = order
                qb.QCols.Add(qc)
            Next
            'now add summary cols
            For Each li As ListItemObj In lststat.Items
                Dim qc As New QCol(qb)
                ' Entries added from the grid hold an AQTSummCol; any other data is a function
                ' text taken as-is with no table column.
                If TypeOf li.Data Is AQTSummCol Then
                    Dim asc As AQTSummCol = CType(li.Data, AQTSummCol)
                    qc.TabCol = asc.tabcol
                    qc.Func = asc.func
                    qc.asname = asc.aliasname
                    If asc.tabcol IsNot Nothing Then
                        ' An aggregate over a column whose type col_type2 reports as "N" allows
                        ' charting. The count row has no table column, and its "count(*)" passes
                        ' the StartsWith test.
                        If col_type2(db.db_group, asc.tabcol.coltype) = "N" Then ok_to_chart = True
                    Else
                        If asc.func.StartsWith("count") Then ok_to_chart = True
                    End If
                Else
                    'added for R1.2 - summary of summary on "calculated" column
                    qc.TabCol = Nothing
                    qc.Func = li.Data.ToString
                    ok_to_chart = True
                End If
                qb.QCols.Add(qc)
                qb.GroupCols.Add(qc)
            Next
            ' Marks qb as grouped even when the source query was not, so GenSQL emits a summary
            ' query.
            qb.GroupBy = True
            txtsql.Text = qb.GenSQL(db, "")
        Catch ex As Exception
            err_msg_simple("gensql", ex.Message)
        End Try
    End Sub

    Private Sub btnclose_Click(sender As Object, e As EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When opened from a table window there is no SQL form yet, so one is fetched. It receives the
    ''' SQL and database, rebuilds its table list, and takes focus before this form closes.
    ''' </summary>
    Private Sub btnreturn_Click(sender As Object, e As EventArgs) Handles btnreturn.Click
        If fsql Is Nothing Then
            fsql = dbamdi.getsqlform(False, True)
        End If
        fsql.setvars(txtsql.Text, db, , , , , , , False, True)
        fsql.build_table_list(True)
        fsql.Focus()
        Me.Close()

    End Sub

    ''' <summary>
    ''' A grouping column may be added with or without a function or alias.
    ''' </summary>
    Private Sub btnadd1_Click(sender As Object, e As EventArgs) Handles btnadd1.Click
        '--- next is "add". adds one column or col/function to the summ list
        Try
            Dim colexpr As String = ""
            Dim dr As Xceed.Grid.DataRow = CType(xgsumm.CurrentRow, DataRow)
            If dr Is Nothing Then Exit Sub
            Dim col As String = get_colexpression_from_grid(dr, colexpr)
            Dim ts As New AQTSummCol(db, CType(dr.Tag, QTabCol))
            ts.func = dr.Cells(2).Value
            ts.aliasname = dr.Cells(3).Value
            Dim li As New ListItemObj(col, ts)
            lstsumm.Items.Add(li)
            gensql()
        Catch ex As Exception
            err_msg_simple("btnadd1", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the list-item text: the column (raw for QCol rows, otherwise through
    ''' format_col_name), combined with the function by replace_colon when one is set, and followed
    ''' by " as &lt;alias&gt;" when Name is filled. colexpr receives the text without the alias.
    ''' </summary>
    Private Function get_colexpression_from_grid(ByVal dr As Xceed.Grid.DataRow, ByRef colexpr As String) As String
        Dim fn As String = dr.Cells(2).Value
        If fn Is Nothing Then fn = ""
        Dim col As String
        If TypeOf dr.Tag Is QCol Then
            col = dr.Cells(0).Value
            If fn <> "" Then col = replace_colon(fn, col)
        Else
            Dim s As String = dr.Cells(0).Value.ToString
            col = format_col_name(db, s)
            If fn <> "" Then col = replace_colon(fn, col)
        End If
        colexpr = col

        If dr.Cells.Count > 3 Then
            ' A Nothing cell compares equal to "" in VB, so an empty Name adds no alias.
            If dr.Cells(3).Value <> "" Then
                col = col + " as " & format_col_name(db, dr.Cells(3).Value, True)
            End If
        End If
        Return col
    End Function

    ''' <summary>
    ''' Unlike a grouping column, an aggregate column must have a function; a Nothing cell also
    ''' counts as "" here and is rejected.
    ''' </summary>
    Private Sub btnadd2_Click(sender As Object, e As EventArgs) Handles btnadd2.Click
        '--- next is "add". adds one column or col/function to the summ list
        Try
            Dim colexpr As String = ""
            Dim dr As Xceed.Grid.DataRow = CType(xgstat.CurrentRow, Xceed.Grid.DataRow)
            If dr Is Nothing Then Exit Sub
            If dr.Cells(2).Value = "" Then
                MsgBox("You need to specify a Function for the column", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim col As String = get_colexpression_from_grid(dr, colexpr)
            Dim ts As New AQTSummCol(db, CType(dr.Tag, QTabCol))
            ts.func = dr.Cells(2).Value
            ts.aliasname = dr.Cells(3).Value
            Dim li As New ListItemObj(col, ts)
            lststat.Items.Add(li)
            gensql()
        Catch ex As Exception
            err_msg_simple("btnadd2", ex.Message)
        End Try
    End Sub

    Private Sub btndel1_Click(sender As Object, e As EventArgs) Handles btndel1.Click
        Try
            lstsumm.Items.Remove(lstsumm.SelectedItem)
            gensql()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub btndel2_Click(sender As Object, e As EventArgs) Handles btndel2.Click
        Try
            lststat.Items.Remove(lststat.SelectedItem)
            gensql()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub xgsumm_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles xgsumm.MouseDoubleClick
        btnadd1_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Repeats the editor hookup from xgstat_CurrentRowChanged, because focus can return to the
    ''' grid without the current row changing.
    ''' </summary>
    Private Sub xgstat_GotFocus(sender As Object, e As EventArgs) Handles xgstat.GotFocus
        If xgstat.CurrentRow IsNot Nothing Then
            AddHandler CType(xgstat.DataRows(xgstat.DataRows.IndexOf(CType(xgstat.CurrentRow, Xceed.Grid.DataRow))), Xceed.Grid.CellRow).Cells("Function").CellEditorManager.ActivatingControl, AddressOf CellEditorManager_ActivatingControl
            AddHandler CType(xgstat.DataRows(xgstat.DataRows.IndexOf(CType(xgstat.CurrentRow, Xceed.Grid.DataRow))), Xceed.Grid.CellRow).Cells("Function").CellEditorManager.DeactivatingControl, AddressOf CellEditorManager_DeactivatingControl
        End If
    End Sub

    Private Sub xgstat_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles xgstat.MouseDoubleClick
        btnadd2_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' When checked, only rows whose column type col_type2 reports as "N" stay visible. Row 0, the
    ''' count row, is skipped in the loop and shown again afterwards, since it applies to any table.
    ''' </summary>
    Private Sub chknum_CheckedChanged(sender As Object, e As EventArgs) Handles chknum.CheckedChanged
        Try
            Dim nums As Boolean = chknum.Checked
            For Each dr As Xceed.Grid.DataRow In xgstat.DataRows
                If dr.Index = 0 Then Continue For
                If nums Then
                    Select Case col_type2(db.db_group, dr.Cells(1).Value)
                        Case "N"
                            CType(dr, Xceed.Grid.GridElement).Visible = True
                        Case Else
                            CType(dr, Xceed.Grid.GridElement).Visible = False
                    End Select
                Else
                    CType(dr, Xceed.Grid.GridElement).Visible = True
                End If
            Next
            If xgstat.DataRows.Count > 0 Then xgstat.DataRows(0).Visible = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub combstat_SelectedItemChanged()
        Try
            Dim dr As Xceed.Grid.DataRow = CType(xgsumm.CurrentRow, DataRow)
            If dr Is Nothing Then Exit Sub
            Dim fn_text As String = dr.Cells(2).Value
            fn_text = text_before(fn_text, "(")
            dr.Cells(3).Value = docase(fn_text, 3) & "Of" & dr.Cells(1).Value
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs the generated SQL through do_sql_new, either in the context of the SQL window (its
    ''' status label, abort command and a request tied to it) or in the table window. The status
    ''' text is copied to the caller's label and to this form's stat label.
    ''' </summary>
    Private Sub btnrun_Click(sender As Object, e As EventArgs) Handles btnrun.Click
        '--- run aggregate
        Try
            Dim success As Boolean = False
            Dim statdisplay As String = ""
            Dim fetchtime As Integer = 0
            Dim totalrows As Integer = 0
            If fsql IsNot Nothing Then
                Dim req As New AQTQueryReq
                req.sql_window = fsql

                do_sql_new(db, txtsql.Text, opt.maxrows(db), opt.maxcol(db), Nothing, "S", success, statdisplay, fetchtime,
                    False, fsql.statsql, fsql.comabort, Nothing, False, False, True, False, True, fsql, Nothing, False, False, 1, False, 1, False, False,
                    False, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, abortbutton, Nothing, req, "", Nothing)
                fsql.statsql.Text = statdisplay
            ElseIf ftab IsNot Nothing Then
                do_sql_new(db, txtsql.Text, opt.maxrows(db), opt.maxcol(db), Nothing, "S", success, statdisplay, fetchtime,
                    False, ftab.ToolStripStatusLabel1, Nothing, Nothing, False, False, True, False, True, fsql, Nothing, False, False, 1, False, 1, False, False,
                    False, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, abortbutton, Nothing, Nothing, "", Nothing)
                ftab.ToolStripStatusLabel1.Text = statdisplay
            End If
            stat.Text = statdisplay
        Catch ex As Exception
        End Try

    End Sub


    Private Sub btnup1_Click(sender As Object, e As EventArgs) Handles btnup1.Click
        Try
            ListItemMoveUp(lstsumm)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnd1_Click(sender As Object, e As EventArgs) Handles btnd1.Click
        Try
            ListItemMoveDown(lstsumm)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnup2_Click(sender As Object, e As EventArgs) Handles btnup2.Click
        Try
            ListItemMoveUp(lststat)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnd2_Click(sender As Object, e As EventArgs) Handles btnd2.Click
        Try
            ListItemMoveDown(lststat)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Example: with A,B,C and C selected (x=2, y=1), B is inserted at index 3, giving A,B,C,B, and
    ''' index 1 is removed, giving A,C,B. Nothing happens when the first item is selected or nothing
    ''' is.
    ''' </summary>
    Private Sub ListItemMoveUp(ByVal lst As ListBox)
        'moved item one place up
        Try
            If lst.SelectedIndex <= 0 Then Exit Sub
            Dim x As Integer = lst.SelectedIndex
            Dim y As Integer = x - 1
            lst.Items.Insert(x + 1, lst.Items(y))
            lst.Items.RemoveAt(y)
        Catch ex As Exception
            err_msg_simple("dbasumm > ListItemMoveUp: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Example: with A,B,C and A selected (x=0, y=1), B is inserted at 0, giving B,A,B,C, and index
    ''' 2 is removed, giving B,A,C.
    ''' </summary>
    Private Sub ListItemMoveDown(ByVal lst As ListBox)
        'moves slected item one place down
        Try
            If lst.SelectedIndex = -1 Then Exit Sub
            If lst.SelectedIndex = lst.Items.Count - 1 Then Exit Sub    'will not move down if item already at bottom
            Dim x As Integer = lst.SelectedIndex
            Dim y As Integer = x + 1
            lst.Items.Insert(x, lst.Items(y))
            lst.Items.RemoveAt(y + 1)
        Catch ex As Exception
            err_msg_simple("dbasumm > ListItemMoveDown: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The height is kept at 450 or more. After 240 pixels of fixed content, the rest is split
    ''' between the two group boxes: a height of 640 gives 200 each. The grid is 50 pixels shorter
    ''' than its box, and the checkbox sits 25 pixels above the box bottom.
    ''' </summary>
    Private Sub dbasumm_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        '=== form resize
        Try
            If Me.Height < 450 Then Me.Height = 450
            Dim ght As Integer = (Me.Height - 240) / 2
            With gbyGroupCols
                .Height = ght
            End With

            With gpbStats
                .Top = gbyGroupCols.Top + gbyGroupCols.Height + 10
                .Height = ght
                xgstat.Height = ght - 50
                chknum.Top = ght - 25
            End With


            ' The layout is redone only when the usable width exceeds 200. Example: a box 645 wide
            ' gives wd 500, grids 300 wide, add buttons 10 pixels right of the grids, and lists
            ' 200 wide.
            Dim wd As Integer
            wd = gpbStats.Width - 145
            If wd > 200 Then
                Dim g3Wd As Integer = wd * 0.6
                xgsumm.Width = g3Wd
                xgstat.Width = g3Wd
                Dim nwLft As Integer = xgsumm.Left + g3Wd + 10
                btnadd1.Left = nwLft
                btnadd2.Left = nwLft
                nwLft = nwLft + btnadd1.Width + 10
                lstsumm.Left = nwLft
                lststat.Left = nwLft
                lstsumm.Width = wd * 0.4
                lststat.Width = wd * 0.4
            End If

            lststat.Height = xgstat.Height
            lstsumm.Height = xgsumm.Height


        Catch Ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The first table name comes from splitting the SQL. An open chart window is reused and only
    ''' the column layout is refreshed, using the number of grouping columns.
    ''' </summary>
    Private Sub btnchart_Click(sender As Object, e As EventArgs) Handles btnchart.Click
        Try
            If Not ok_to_chart Then
                MsgBox("Your Summary Query cannot be charted as it does not contain a numeric column")
                Exit Sub
            End If
            Dim query_sql As String = txtsql.Text
            Dim tab1 As String
            Dim qinfo As query_info = Nothing
            init_query_info_type(qinfo)
            splitsql_queryinfo(db, query_sql, qinfo)
            tab1 = qinfo.tab1
            Dim flg As Boolean = False
            If ch Is Nothing Then
                flg = True
            Else
                If ch.IsDisposed Then flg = True
            End If
            If flg Then
                'start form of type chart
                ch = New dbachart
                ch.db = db
                ch.xg = Nothing
                ch.setvars(tab1, "", query_sql, True, db, "", button_id)
            End If

            ch.Show()
            ch.setcols(query_sql, lstsumm.Items.Count)
            Me.BringToFront()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Skipped during loading and on the count row, so that row's fixed count(*) keeps its
    ''' read-only cell. Otherwise the combo is refilled with functions suited to the row's column
    ''' type, a new editor is assigned, and the activation handlers are attached.
    ''' </summary>
    Private Sub xgstat_CurrentRowChanged(sender As Object, e As EventArgs) Handles xgstat.CurrentRowChanged

        Try
            If GridLoading Then Exit Sub
            If xgstat.CurrentRow Is Nothing Then Exit Sub
            If xgstat.DataRows.IndexOf(CType(xgstat.CurrentRow, Xceed.Grid.DataRow)) = 0 Then Exit Sub 'exit if we are on "count" row

            Dim dr As Xceed.Grid.DataRow = CType(xgstat.CurrentRow, DataRow)
            If dr Is Nothing Then Exit Sub
            Dim coltype As String = dr.Cells(1).Value
            build_func_xg(db, combstat, coltype, True, "")
            dr.Cells(2).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(combstat)
            AddHandler CType(xgstat.DataRows(xgstat.DataRows.IndexOf(CType(xgstat.CurrentRow, Xceed.Grid.DataRow))), Xceed.Grid.CellRow).Cells("Function").CellEditorManager.ActivatingControl, AddressOf CellEditorManager_ActivatingControl
            AddHandler CType(xgstat.DataRows(xgstat.DataRows.IndexOf(CType(xgstat.CurrentRow, Xceed.Grid.DataRow))), Xceed.Grid.CellRow).Cells("Function").CellEditorManager.DeactivatingControl, AddressOf CellEditorManager_DeactivatingControl

        Catch ex As Exception
            err_msg_simple("dbasumm > xgstat_CurrentRowChanged: ", ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the aggregate grid, but with combsumm. The attached handlers only open the
    ''' list and reset the editor, so choosing a function does not fill the Name cell here.
    ''' </summary>
    Private Sub xgsumm_CurrentRowChanged(sender As Object, e As EventArgs) Handles xgsumm.CurrentRowChanged
        Try
            If GridLoading Then Exit Sub
            Dim dr As Xceed.Grid.DataRow = CType(xgsumm.CurrentRow, DataRow)
            If dr Is Nothing Then Exit Sub
            Dim coltype As String = dr.Cells(1).Value
            build_func_xg(db, combsumm, coltype, False, "", True)
            dr.Cells(2).CellEditorManager = New Xceed.Grid.Editors.ComboBoxEditor(combsumm)
            AddHandler CType(xgsumm.DataRows(xgsumm.DataRows.IndexOf(CType(xgsumm.CurrentRow, Xceed.Grid.DataRow))), Xceed.Grid.CellRow).Cells("Function").CellEditorManager.ActivatingControl, AddressOf OpenDropDown
            AddHandler CType(xgsumm.DataRows(xgsumm.DataRows.IndexOf(CType(xgsumm.CurrentRow, Xceed.Grid.DataRow))), Xceed.Grid.CellRow).Cells("Function").CellEditorManager.DeactivatingControl, AddressOf xgsumm_CellEditorManager_DeactivatingControl
        Catch ex As Exception
            err_msg_simple("dbasumm > xgsumm_CurrentRowChanged: ", ex.Message)
        End Try
    End Sub

    Private Sub OpenDropDown(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Try
            If TypeOf e.Control Is Xceed.Editors.WinComboBox Then
                Dim cmb As Xceed.Editors.WinComboBox = e.Control
                If cmb.TextBoxArea.Text = "" Then
                    CType(cmb, Xceed.Editors.WinTextBox).OpenDropDown()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub xgsumm_CellEditorManager_DeactivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Try
            e.Cell.ResetCellEditorManager()
        Catch ex As Exception

        End Try
    End Sub


    Private Sub txtsql_TextChanged(sender As Object, e As EventArgs) Handles txtsql.TextChanged
        Try
            Set_Buttons()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub rb1_CheckedChanged(sender As Object, e As EventArgs) Handles rb1.CheckedChanged
        ChangeQueryType()
    End Sub

    Private Sub rb2_CheckedChanged(sender As Object, e As EventArgs) Handles rb2.CheckedChanged
        ChangeQueryType()
    End Sub

    ''' <summary>
    ''' The order matters. qb must be parsed before build_cmbsumm reads GroupBy and IsSimpleQuery;
    ''' the grids must exist before ChangeQueryType fills them; and the numeric filter and buttons
    ''' are applied only once the rows and SQL are in place.
    ''' </summary>
    Public Sub setvars(ByVal indb As AQTDatabase, ByVal query_sql As String, ByVal sqlform As dbasql, ByVal dbatabform As dbatab, ByVal abort_button As ToolStripButton)
        Try
            db = indb
            querysql = query_sql
            fsql = sqlform
            ftab = dbatabform
            abortbutton = abort_button
            qb = New aqtQB
            qb.InterpretSQL(db, querysql, False)
            setup_grids()
            build_cmbsumm()
            chknum_CheckedChanged(Nothing, Nothing)
            Set_Buttons()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnhelp_Click(sender As Object, e As EventArgs) Handles btnhelp.Click
        show_help(1413)
    End Sub
End Class
