Partial Class admmult

    ''' <summary>
    ''' Fills the grid when the object has no query of its own (or favourites are shown): a row for
    ''' each object listed in the window it was opened from (pass_xg), each column the value of its
    ''' parameter's source for that row (a &lt;column title&gt; or &lt;n&gt; of the listed row, or a
    ''' passed parameter). With show_selected_item, the rows of the selected objects are ticked.
    ''' </summary>
    Private Sub xgload(ByVal show_selected_item As Boolean)
        Dim m1, m2 As Boolean
        Try
            xg.DataRows.Clear()
            If pass_xg Is Nothing Then Exit Sub
            Dim ncols As Integer = pass_xg.Columns.Count
            Dim titles(ncols) As String
            For j As Integer = 1 To ncols
                titles(j) = pass_xg.Columns(j - 1).Title
            Next
            For Each src As Xceed.Grid.DataRow In pass_xg.DataRows
                If Not src.Visible Then Continue For
                Dim vals(ncols) As String
                For j As Integer = 1 To ncols
                    vals(j) = IIf(src.Cells(j - 1).Value Is Nothing, "", CStr(src.Cells(j - 1).Value))
                Next
                Dim dr As Xceed.Grid.DataRow = xg.DataRows.AddNew
                For x As Short = 2 To xg.Columns.Count
                    If adm.ParmOK(x) Then
                        Dim p As admparm = adm.Parameters.Item(x)
                        dr.Cells(x - 1).Value = sysadmin.adm_gen_sql_obj(db, p.source, adm, m1, m2, 0, Nothing, Nothing, False, False, 1, vals, titles, ncols)
                    End If
                Next
                dr.Cells(0).Value = show_selected_item And pass_selected_item IsNot Nothing AndAlso
                    collection_contains_value(pass_selected_item, vals(1), False)
                dr.EndEdit()
            Next
        Catch ex As Exception
            err_msg_simple("admmult > xgload: ", ex.Message, "")
        End Try
    End Sub

End Class
