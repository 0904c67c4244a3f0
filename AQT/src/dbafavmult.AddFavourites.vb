Imports Xceed.Grid

Partial Class dbafavmult

    ''' <summary>
    ''' Adds every ticked object shown in the grid to the chosen folder of the favourites, with the
    ''' description typed beside it; objects already in the folder are left as they are.
    ''' </summary>
    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            If cmbfolder.Text = "" Then
                MsgBox("Select a folder first")
                Exit Sub
            End If
            Dim added As Integer = 0
            ' Only rows still visible in the grid whose tick cell counts as yes are added; cells
            ' 1, 3, 5 and 6 give the name, description, tname_id and type.
            For Each dr As DataRow In xg.DataRows
                If Not dr.Visible Or Not is_yes(dr.Cells(0).Value) Then Continue For
                Dim fo As New favobj
                fo.entry_type = "obj"
                fo.database = dbname
                fo.folder = cmbfolder.Text
                fo.ObjName = CStr(dr.Cells(1).Value)
                fo.objtype = CStr(dr.Cells(6).Value)
                fo.Desc = CStr(dr.Cells(3).Value)
                fo.tname_id = CStr(dr.Cells(5).Value)
                fo.schema = creator
                fo.schema_id = creator_id
                ' An object of the same name and type already in the folder is skipped without a
                ' message and is not counted.
                If favourites_object_exists(db.fav_fname, dbname, "obj", fo.folder, fo.ObjName, fo.objtype) Then Continue For
                ' save_file returns a message on failure; the first failure is shown and the loop
                ' stops, leaving earlier rows saved and the window open.
                Dim m As String = save_file(db.fav_fname, favourites_to_string(fo), True, False, False, False, False, True)
                If m <> "" Then
                    MsgBox(m)
                    Exit Sub
                End If
                added = added + 1
            Next
            ' The folder trees are refreshed only when changed_folders is set.
            If changed_folders Then favourites_changed_folders(db.fav_fname)
            ' The count covers only objects actually written, so skipped duplicates are left out.
            ToolStripStatusLabel1.Text = format_word("object", added, False) & " added to " & cmbfolder.Text
            Me.Close()
        Catch ex As Exception
            err_msg_simple("dbafavmult > comok_Click: ", ex.Message, "")
        End Try
    End Sub

End Class
