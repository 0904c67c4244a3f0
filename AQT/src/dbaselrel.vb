Option Explicit On
''' <summary>Select Related Table: the relationships of a table (the caller fills xgrel, each row's
''' Tag its QTabJoin); the one chosen is handed back in dbaselrel_return.</summary>
Friend Class dbaselrel
    Inherits System.Windows.Forms.Form

    Private Sub select_current()
        If TypeOf xgrel.CurrentRow Is Xceed.Grid.DataRow Then
            dbaselrel_return = CType(xgrel.CurrentRow, Xceed.Grid.DataRow).Tag
            Me.Close()
        End If
    End Sub

    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        select_current()
    End Sub

    Private Sub xgrel_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles xgrel.MouseDoubleClick
        select_current()
    End Sub

    Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub
End Class
