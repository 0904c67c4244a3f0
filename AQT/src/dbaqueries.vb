Option Explicit On
''' <summary>Tools > Display Active Queries: the queries open on each connected database, with their state and SQL.</summary>
Friend Class dbaqueries
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the list from scratch on every call, one line per query held by a connection's
    ''' dbobj: the connection name, query id, status and the SQL as clean_text returns it with a
    ''' limit of 500.
    ''' </summary>
    Private Sub load_queries()
        Dim db As AQTDatabase
        Dim q As aqtdbinterface.aqtquery
        Dim item As ListViewItem
        lvq.Items.Clear()
        ' With no Databases collection the list is left empty and the status label keeps its
        ' previous text.
        If Databases Is Nothing Then Exit Sub
        For Each db In Databases.Databases
            ' A connection without a dbobj has no queries to show and is skipped.
            If db.dbobj Is Nothing Then Continue For
            For Each q In db.dbobj.Queries
                item = lvq.Items.Add(db.Name)
                item.SubItems.Add(q.query_id)
                item.SubItems.Add(q.GetStatus())
                item.SubItems.Add(clean_text(q.sql, 500))
            Next
        Next
        ' The count covers the queries of all connections.
        ToolStripStatusLabel1.Text = lvq.Items.Count & " active queries"
    End Sub

    Private Sub dbaqueries_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        load_queries()
    End Sub

    ''' <summary>
    ''' Refresh runs the same load again, so the list shows the queries open at that moment.
    ''' </summary>
    Private Sub comref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comref.Click
        load_queries()
    End Sub

    Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click
        Me.Close()
    End Sub
End Class
