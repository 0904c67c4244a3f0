' Keeps the query builder's column grid, where-clause list and option tree in step with the
' generated SQL. Most handlers end with gensql(db), so the SQL text is rebuilt after each column
' or where change. Where changes first rebuild the where list, then refresh txtwhere through
' QB.GenWhereText. check_file_save offers to save a modified named query and returns True only
' when the user cancels.
Option Strict Off
Option Explicit On

Imports Xceed.Grid
Imports Xceed.Grid.Collections
Imports aqt.AQTUtil
Imports Xceed
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Windows.Forms.Edit.Enums

Partial Friend Class dbagui
    Inherits System.Windows.Forms.Form

    Public Sub build_options_tv()
        On Error Resume Next

        Dim ndp As TreeNode
        Dim nd As TreeNode = tvopt.Nodes.Add("opt", "Options")
        ndp = nd.Nodes.Add("brk", "Line Breaks")
        ' Line Breaks becomes the selected node, so the tvopt_clicked call at the end shows that
        ' page first.
        tvopt.SelectedNode = ndp
        ndp = nd.Nodes.Add("case", "Case")
        ndp = nd.Nodes.Add("join", "Join Syntax")
        ndp = nd.Nodes.Add("tabid", "Table Id")
        ndp = nd.Nodes.Add("group", "Column References")
        ndp = nd.Nodes.Add("other", "Other")

        nd.Expand()
        ' ndp now holds the last child added (Other), so the whole expanded list scrolls into
        ' view.
        ndp.EnsureVisible()

        tvopt_clicked(tvopt.SelectedNode)

    End Sub
    Public Sub change_colexpression()
        build_colgrid()
        set_tabcols_sel()
        gensql(db)
    End Sub
    Public Sub add_where()
        build_wherelist()
        ' After the rebuild, the last data row is taken to be the condition just added and is made
        ' current.
        xgwhere.CurrentRow = xgwhere.DataRows(xgwhere.DataRows.Count - 1)
        xgwhere.CurrentRow.BringIntoView()
        txtwhere.Text = QB.GenWhereText(db,
                                        (chkwnum.CheckState = CheckState.Checked),
                                        0, "",
                                        opthaving(1).Checked)
        gensql(db)
    End Sub
    Public Sub change_where()
        build_wherelist()
        txtwhere.Text = QB.GenWhereText(db, (chkwnum.CheckState = CheckState.Checked), 0, "", opthaving(1).Checked)
        gensql(db)
    End Sub
    Public Function check_file_save() As Boolean
        On Error GoTo oops

        check_file_save = False

        If sql_modified = True And queryname <> "" Then
            ' OkCancel (1) Or AbortRetryIgnore (2) gives 3, the Yes/No/Cancel style; No falls
            ' through, leaving the result False and the changes unsaved.
            Dim response As Short = MsgBox("Do you want to save your changes to query " & get_short_queryname(queryname) & "?", MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
            If response = MsgBoxResult.Cancel Then
                check_file_save = True
                Exit Function
            ElseIf response = MsgBoxResult.Yes Then
                ' The saved text is the tab position prefix followed by the SQL.
                Dim editv As String = get_tabpos(False) & txtsql.Text
                ' If the save fails, the function returns False and sql_modified stays set.
                If Not query_save(queryname, querytime, editv, True, False, True, False) Then
                    Exit Function
                End If
                query_sql = txtsql.Text
                sql_modified = False
            End If
        End If

        Exit Function

oops:
        err_msg_simple("check_file_save", Err.Description, "")
    End Function
    Private Sub col_move(ByVal moveup As Boolean)
        On Error GoTo oops

        Dim tocolr As QCol
        Dim fromcolr As QCol
        Dim icolr As Xceed.Grid.DataRow = Nothing
        Dim itemp As Short

        If xgcols.CurrentRow Is Nothing Then Exit Sub

        ' xg_MoveRow sets icolr to the row swapped with the current one; Nothing means no move
        ' happened.
        xg_MoveRow(xgcols, moveup, "Seq", icolr)
        If icolr Is Nothing Then Exit Sub

        tocolr = xgcols.CurrentRow.Tag
        fromcolr = icolr.Tag

        ' Swapping ColOrder on the two QCol tags makes the generated column order match the grid.
        itemp = tocolr.ColOrder
        tocolr.ColOrder = fromcolr.ColOrder
        fromcolr.ColOrder = itemp

        col_set_updown()
        gensql(db)

        Exit Sub
oops:
        err_msg_simple("col_move", Err.Description, "")

    End Sub
    Public Sub col_set_updown()
        On Error Resume Next

        If xgcols.DataRows.Count = 0 Or xgcols.CurrentRow Is Nothing Or TypeOf xgcols.CurrentRow Is Xceed.Grid.DataRow = False Then
            comcolup.Enabled = False
            comcoldown.Enabled = False

        Else
            ' Position is taken in sorted order; with 3 rows, pos 0 disables up and pos 2 disables
            ' down.
            Dim pos As Short = xgcols.GetSortedDataRows(False).IndexOf(xgcols.CurrentRow)
            comcolup.Enabled = pos > 0
            comcoldown.Enabled = pos < xgcols.DataRows.Count - 1
        End If
    End Sub
    Private Sub where_move(ByVal moveup As Boolean)
        On Error GoTo oops
        where_move_old(moveup)

        Exit Sub
oops:
        err_msg_simple("where_move", Err.Description, "")
    End Sub
End Class
