''' <summary>
''' What the runs over several tables share (AQTCompOptionsM, AQTLoadOptionsMult): the filter, the
''' mask matching each table to its partner, the tables picked in or left out, and the report file.
''' </summary>
Public Class AQTMultObjects
    Public Const default_match_tables As String = "<name>" ' each table matches the one of the same name
    Public actiontype As String = ""
    Public filter As String = ""
    Public match_tables As String = default_match_tables
    Public include_tables As Collection ' Nothing, or the only tables to run
    Public exclude_tables As Collection ' Nothing, or the tables not to run
    Public report_filename As String = ""

    ''' <summary>One table of a run, with its row in the window's grid when the window runs it.</summary>
    Public Class objlist
        Public objname As String = ""
        Public dr As Xceed.Grid.DataRow
    End Class

    Public Function ShowTable(ByVal tname As String) As Boolean
        If include_tables IsNot Nothing Then Return collection_contains_value(include_tables, tname)
        If exclude_tables IsNot Nothing Then Return Not collection_contains_value(exclude_tables, tname)
        Return True
    End Function
End Class
