''' <summary>
''' What a node of the database explorer's tree holds: the schema it stands for, the object tree
''' entry (objkey) of its object type, and its filter.
''' </summary>
Public Class aqt_objtree
    Public creator As String = ""
    Public creatorid As String = ""
    Public is_parentitem As Boolean
    Public objkey As Short
    Public imagekey As String = ""
    Public nodefilter As String = ""
    Public tag As Object ' a favourite's favobj
End Class
