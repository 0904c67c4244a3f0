''' <summary>
''' Dialog for choosing a destination folder from the query tree to move or copy a file to, with
''' results returned through public fields. The caller sets filename before showing it. On OK,
''' newfolder holds the chosen folder and ismove tells whether Move was selected. On cancel,
''' newfolder stays empty.
''' </summary>
Public Class dbamovecopy
    Public newfolder As String
    Public ismove As Boolean
    Public filename As String
    Dim fname As String

    Private Sub dbamovecopy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        newfolder = ""
        ' filename must be set before Load, because the name part taken from it feeds both the
        ' caption and the existence check.
        fname = file_fname(filename)
        SetCaption()
        ShowQueryTree(tv, opt.AllowChangeSharedQueries.value <> 0)
    End Sub

    Private Sub SetCaption()
        Try
            Dim a As String
            a = IIf(rbmove.Checked, "Move ", "Copy ") & " file "
            ' Chr(34) wraps the name in quotes, so a.sql shows as "a.sql".
            Label1.Text = a & Chr(34) & fname & Chr(34) & " to...."
            Me.Text = a
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btncan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncan.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub rbmove_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbmove.CheckedChanged
        SetCaption()
    End Sub

    Private Sub rbcopy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbcopy.CheckedChanged
        SetCaption()
    End Sub

    Private Sub comok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comok.Click
        Try
            If tv.SelectedNode Is Nothing Then
                MsgBox("Select a folder")
                Exit Sub
            End If
            Dim r As String, p As String
            r = tv.SelectedNode.Name
            ' The node's Name is used as the folder path, so r = "C:\q" and fname = "a.sql" check
            ' "C:\q\a.sql".
            p = r & "\" & fname
            ' A clash keeps the dialog open so that the user can pick another folder.
            If fileexists(p, True) Then
                MsgBox("File " & Chr(34) & fname & Chr(34) & " already exists at " & r)
                Exit Sub
            End If
            Me.DialogResult = Windows.Forms.DialogResult.OK
            newfolder = r
            ismove = rbmove.Checked
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub
End Class
