Partial Class admauth

    ''' <summary>
    ''' Fills the grid when the object has no query of its own: one row holding the values of its
    ''' parameters (those passed in, or their sources), to which the user adds the rows wanted in the
    ''' insertion row. With show_error the status tells that nothing could be read.
    ''' </summary>
    Private Sub xgload(ByVal show_error As Boolean)
        Dim m1, m2 As Boolean
        Try
            xg.DataRows.Clear()
            Dim dr As Xceed.Grid.DataRow = xg.DataRows.AddNew
            For x As Short = 1 To xg.Columns.Count
                If adm.ParmOK(x) Then
                    Dim p As admparm = adm.Parameters.Item(x)
                    Dim v As String = adm(x)
                    If v = "" Then v = sysadmin.adm_gen_sql_obj(db, p.source, adm, m1, m2)
                    If xg.Columns(x - 1).DataType Is GetType(Boolean) Then
                        dr.Cells(x - 1).Value = is_yes(v)
                    Else
                        dr.Cells(x - 1).Value = v
                    End If
                End If
            Next
            dr.EndEdit()
            If show_error Then ToolStripStatusLabel1.Text = "The authorities could not be read"
        Catch ex As Exception
            err_msg_simple("admauth > xgload: ", ex.Message, "")
        End Try
    End Sub

End Class
