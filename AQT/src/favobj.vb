''' <summary>
''' One entry of a connection's favourites file: a folder ("node") or an object ("obj") in a
''' folder, or a schema entry that lists a schema's objects through an object-list query.
''' </summary>
Public Class favobj
    Public entry_type As String = "" ' node or obj
    Public folder As String = "" ' the folder key, as in "db\Reports\Daily"
    Public database As String = ""
    Public ObjName As String = ""
    Public objtype As String = ""
    Public Desc As String = ""
    Public tname_id As String = "" ' a query's file, for the types query and grd
    Public IsSchemaEntry As Boolean
    Public schema As String = ""
    Public schema_id As String = ""
    Public queryno As Short
    Public showpref As Boolean
End Class
