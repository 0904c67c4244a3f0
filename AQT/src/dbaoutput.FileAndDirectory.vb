' Manages the export form's file-path and directory controls and copies the description and option
' checkboxes into export_options. SetFileName records a chosen path's directory in the
' recent-directory list, and picking a directory there puts that folder in front of the current
' file name. Two buttons show and hide the directory panel, and double-clicking a long grid cell
' opens its full text in a message box.
Imports Xceed.Grid

Partial Friend Class dbaoutput
    Inherits System.Windows.Forms.Form

    Private Sub xg_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles xg.MouseDoubleClick
        Dim smayhavenl As String
        Try
            If xg.CurrentCell Is Nothing Then Exit Sub
            If xg.CurrentCell.Value Is Nothing Then Exit Sub
            smayhavenl = xg.CurrentCell.Value.ToString
            ' Only values over 30 characters open the box: a 31-character value does, a
            ' 30-character one does nothing.
            If Len(smayhavenl) > 30 Then msg_box(smayhavenl, Me, "", True, False, False, False, xg, False, Nothing, False, 0, False, False, "", False)
            Exit Sub
        Catch ex As Exception
            err_msg_simple("xg_dblclick", ex.Message, "")
        End Try
    End Sub
    Private Sub chksaveatend_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chksaveatend.CheckedChanged
        Try
            ' Until export_options exists, changes are not stored.
            If export_options Is Nothing Then Exit Sub
            export_options.xl_only_save_at_end = chksaveatend.Checked
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Tab is checked after comma, then custom text. Blank or whitespace-only text falls back to a
    ''' comma, but other text is returned untrimmed, so " ;" keeps its space.
    ''' </summary>
    Private Function get_csv_delim() As String
        If optdelim0.Checked Then
            Return ","
        End If
        If (optdelim1.Checked) Then
            Return vbTab
        End If
        Dim delim = txtdelim.Text
        If delim.Trim = "" Then
            delim = ","
        End If
        Return delim
    End Function
    Private Sub txtdesc_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdesc.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.desc = txtdesc.Text
        Catch ex As Exception
        End Try
    End Sub
    Private Function GetFileName_unused() As String
        Dim result As String = Nothing
        Return result
    End Function
    Private Sub SetFileName(ByVal fullfilename As String)
        cmbfile.Text = fullfilename
        ' The directory is added to the list before cmbdir.Text is set, so the list always
        ' contains the shown directory.
        cmbdir_AddOne(fullfilename)
        cmbdir.Text = file_dir(fullfilename)
    End Sub
    Private Sub btnrecdir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrecdir.Click
        Try
            pnldir.Visible = Not pnldir.Visible
            ' Places the panel 5 pixels below the file box, at the same width.
            pnldir.Left = cmbfile.Left
            pnldir.Top = cmbfile.Top + cmbfile.Height + 5
            pnldir.Width = cmbfile.Width
            pnldir.Height = 150
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbdir_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbdir.SelectedIndexChanged
        Try
            ' No separator is inserted between the directory and the file name.
            cmbfile.Text = cmbdir.Text + file_fname(cmbfile.Text)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmbdir_AddOne(ByVal fname As String)
        Dim DirName = file_dir(fname)
        Dim bfound = False
        ' The search uses an exact string match and keeps looping after a match, so each directory
        ' is listed once.
        For Each itm As String In cmbdir.Items
            If itm = DirName Then
                bfound = True
            End If
        Next
        If bfound = False Then
            cmbdir.Items.Add(DirName)
        End If
    End Sub
    Private Sub btncmbdirx_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncmbdirx.Click
        pnldir.Visible = False
    End Sub
    Private Sub chkxlnum_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkxlnum.CheckedChanged
        Try
            If export_options IsNot Nothing Then
                export_options.xl_format_numbers_as_numeric = chkxlnum.Checked
            End If
        Catch ex As Exception

        End Try
    End Sub

End Class
