Option Explicit On
''' <summary>Tools > Environment Variables: the environment variables of the program's process, by name.</summary>
Friend Class dbaenv
    Inherits System.Windows.Forms.Form

    Private Sub dbaenv_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim names As New List(Of String)
        ' The keys are copied into a list so that they can be shown sorted by name, ignoring case.
        Dim vars As IDictionary = Environment.GetEnvironmentVariables()
        Dim item As ListViewItem
        For Each k As Object In vars.Keys
            names.Add(CStr(k))
        Next
        names.Sort(StringComparer.OrdinalIgnoreCase)
        lvenv.Items.Clear()
        For Each n As String In names
            item = lvenv.Items.Add(n)
            ' Each row shows the name with its value, looked up again by that name, in a second
            ' column.
            item.SubItems.Add(CStr(vars(n)))
        Next
        ' The count is the number of names listed.
        ToolStripStatusLabel1.Text = names.Count & " environment variables"
    End Sub

    Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click
        Me.Close()
    End Sub
End Class
