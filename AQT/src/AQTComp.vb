''' <summary>
''' A compare of two table definitions (comp), which the compare window (dbacomp) carries out.
''' </summary>
Friend Class AQTComp
    Public mode As Short
    Public db1 As AQTDatabase
    Public db2 As AQTDatabase
    Public schema1 As String = ""
    Public schema2 As String = ""
    Public tabname1 As String = ""
    Public tabname2 As String = ""
    Public dbname2 As String = ""
    Public compareby As Short ' 0 by column number, 1 by column name
    Public xg As Xceed.Grid.GridControl ' the grid the comparison is shown in, if any
End Class

''' <summary>
''' A compare of the object lists of two schemas (complist), from the compare list window or the
''' "--aqt compschema" command.
''' </summary>
Friend Class AQTCompList
    Public db1 As AQTDatabase
    Public db2 As AQTDatabase
    Public schema1 As String = ""
    Public schema2 As String = ""
    Public query1 As String = "" ' the object list of each side
    Public query2 As String = ""
    Public dbname2 As String = ""
    Public filter_Renamed As String = ""
    Public file As String = "" ' the report file
    Public compcols As Boolean ' compare the columns of tables found on both sides
    Public compbycol As Boolean
    Public filerep As Boolean
    Public reportall As Boolean
End Class
