''' <summary>The open databases (Databases), keyed by each one's key, in the order they were opened.</summary>
Public Class AQTDatabases
    Public Databases As New Collection

    Public Sub Add(ByVal db As AQTDatabase)
        Databases.Add(db, db.key)
    End Sub

    Public Sub Remove(ByVal db As AQTDatabase)
        If Databases.Contains(db.key) Then Databases.Remove(db.key)
    End Sub

    ''' <summary>The open database with this display name (in any case), or Nothing.</summary>
    Public Function GetDBWithName(ByVal dbname As String) As AQTDatabase
        For Each db As AQTDatabase In Databases
            If StrComp(db.Name, dbname, CompareMethod.Text) = 0 Then Return db
        Next
        Return Nothing
    End Function

    Public Function GetLastDB() As AQTDatabase
        If Databases.Count = 0 Then Return Nothing
        Return Databases(Databases.Count)
    End Function

    ''' <summary>Lists the open databases in the combo box, with db selected; add_blank puts an empty entry first.</summary>
    Public Sub LoadComboBox(ByVal cmb As ComboBox, ByVal db As AQTDatabase, Optional ByVal add_blank As Boolean = False)
        cmb.Items.Clear()
        If add_blank Then cmb.Items.Add("")
        For Each d As AQTDatabase In Databases
            If d.Name <> "" Then cmb.Items.Add(d)
        Next
        If db IsNot Nothing AndAlso cmb.Items.Contains(db) Then cmb.SelectedItem = db
    End Sub

    ''' <summary>The database selected in a combo box that LoadComboBox filled, or Nothing.</summary>
    Public Function GetComboItem(ByVal cmb As ComboBox) As AQTDatabase
        If TypeOf cmb.SelectedItem Is AQTDatabase Then Return cmb.SelectedItem
        Return GetDBWithName(cmb.Text)
    End Function
End Class
