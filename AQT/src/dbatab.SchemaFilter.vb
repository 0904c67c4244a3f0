' Part of the dbatab form that filters the schema list in the object tree and handles several menu
' commands. Typing in txtfilters stores the text on the selected object-type node's tag, then
' do_filter_schema clears and repopulates that node through get_system_info_xg. It then reselects
' the schema matching creator and records the filter with db. The shared flags changing_filterS
' and donotgetdata keep programmatic changes from acting like user edits. The rest of the file
' exposes the two grids, opens other dialogs, moves or copies query files, and rewraps editor text
' to 72 characters.
#Region " Imports "
Imports Xceed.Grid
Imports Xceed.Grid.Collections
Imports Xceed.Grid.Editors
Imports Xceed.Grid.Printing
Imports System.io
Imports System.Threading
Imports System.text
Imports System.Management
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Syncfusion.Windows.Forms.Edit
Imports Xceed.Chart.Core
Imports Xceed.Chart.Utilities
Imports System.net
Imports Xceed.GraphicsCore.Bitmap
#End Region
Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

#Region "for monitor"

#End Region

    Private Sub txtfilters_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfilters.TextChanged

        Try
            ' The colour is updated before the guards, so it follows the text even when no refresh
            ' happens.
            Module1.SetFilterColour(txtfilters)
            
            ' With an empty tree there is no node to filter, and while changing_filterS is set the
            ' text is being changed by code, so the reload is skipped.
            If tv.Nodes.Count = 0 Then Exit Sub
            If changing_filterS Then Exit Sub

            Dim n As TreeNode = selectedobjtype_node
            If n Is Nothing Then
                ' With no object-type node selected, the second root node is used; with fewer than
                ' two roots this access throws and the Catch ends the handler without effect.
                n = tv.Nodes(1)
            End If


            Dim ot As aqt_objtree = CType(n.Tag, aqt_objtree)
            ' Storing the text on the node's tag keeps each object-type node's own filter.
            ot.nodefilter = txtfilters.Text

            do_filter_schema(txtfilters.Text, n, creator)

        Catch ex As Exception

        End Try
    End Sub
    Private Sub do_filter_schema(ByVal filter As String, ByVal node As TreeNode, ByVal creator As String)

        Try


            Dim err_txt As String = ""
            ' The children are removed first so that the call below rebuilds the node with only
            ' the schemas matching the filter.
            node.Nodes.Clear()
            Dim donodes As Boolean
            get_system_info_xg(xgtab, 1, ObjTree.query, db, err_txt, "", "", "", showpref, ToolStripStatusLabel1, Nothing, Nothing, "", "", ObjTree.type, node, filter, abortbutton, Nothing, False, "T", True, True, donodes, "", True)

            ToolStripStatusLabel1.Text = err_txt
            ' donodes is passed into the call and read here to choose between the call's error
            ' text and a count of the schemas now under the node.
            If donodes Then
                ToolStripStatusLabel1.Text = Module1.format_word("schema", node.Nodes.Count, False) & " displayed"
            End If
            For Each n As TreeNode In node.Nodes
                If n.Text = creator Then
                    ' donotgetdata is True only while the selection changes, so code that checks
                    ' it can tell this selection comes from here.
                    donotgetdata = True
                    Me.tv.SelectedNode = n

                    donotgetdata = False
                End If
            Next
            ' The filter is recorded against the node's text after the tree has been rebuilt.
            db.SetSchemaFilter(node.Text, filter)

            
        Catch ex As Exception

        End Try

    End Sub

    Public Function getxgtab() As Xceed.Grid.GridControl
        Return xgtab
    End Function
    Public Function getxgdata() As Xceed.Grid.GridControl
        Return xgdata
    End Function

    Private Sub menenv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menenv.Click
        dbaenv.ShowDialog()
    End Sub

    Private Sub MoveCopyQuery(ByVal fullname As String)
        Try
            Dim existingpath As String = file_dir(fullname)
            Dim filename As String = file_fname(fullname)
            Dim objform As dbamovecopy
            Dim newfolder As String


            objform = New dbamovecopy
            objform.filename = fullname
            objform.ShowDialog()
            If objform.DialogResult = DialogResult.OK Then
                ' The permission check is given "move" or "copy" according to the dialog's choice,
                ' and a refusal cancels the action.
                If CanChangeQuery(fullname, IIf(objform.ismove, "move", "copy"), True) = False Then Exit Sub
                newfolder = objform.newfolder
                If newfolder = "" Then Exit Sub
                ' Choosing the same folder is reported rather than treated as a copy or move onto
                ' itself.
                If newfolder = existingpath Then
                    MsgBox("File location has not changed")
                    Exit Sub
                End If
                Dim txt As String
                If objform.ismove Then
                    movefile(filename, existingpath, newfolder, True)
                    txt = "moved"
                    ' Only a move runs the refresh menu handler, because it removes the file from
                    ' its old folder.
                    menrefm_Click(menrefm, New System.EventArgs())
                Else
                    CopyFile(fullname, newfolder & "\" & filename, True)
                    txt = "copied"
                End If

                
                statmsg.Text = "File " & filename & " " & txt & " from " & existingpath & " to " & newfolder
            End If
        Catch ex As Exception

        End Try
    End Sub
#Region "divpos splitter"
    Private Sub sc1_SplitterMoved(ByVal sender As Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles sc1.SplitterMoved
        ' The splitter position is traced only when both dbug and philc are set.
        If dbug And philc Then
            mod_trace("---->divpos move", Me.Text, "splitter1=" & sc1.SplitterDistance, " winstate=" & Me.WindowState.ToString, "", "", "", "", "")
        End If


    End Sub
#End Region


    Private Sub menxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menxl.Click
        dbaxl.ShowDialog()
    End Sub

    Private Sub men72_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles men72.Click


        'resplit the file in editor
        Try
            Dim s As String
            s = ec.Text
            If s Is Nothing Then Exit Sub
            ' Carriage returns and line feeds are stripped so the whole text becomes one line
            ' before split_to_len_simpler cuts it into 72-character pieces.
            If InStr(s, vbCr) > 0 Then
                s = Replace(s, vbCr, "")
            End If
            If InStr(s, vbLf) > 0 Then
                s = Replace(s, vbLf, "")
            End If
            ec.Text = split_to_len_simpler(s, 72)
            ec.MoveToBeginning()

        Catch ex As Exception

        End Try
    end sub

    Private Sub menexphist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menexphist.Click
        Try
            ' Show opens the export history window without blocking this form, unlike the
            ' ShowDialog calls above.
            dbaexporthist.Show()

        Catch ex As Exception

        End Try
    End Sub

    Private Sub menbatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menbatch.Click
        Try
            dbajobs.Show()

        Catch ex As Exception

        End Try

    End Sub

End Class
