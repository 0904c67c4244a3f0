''' <summary>
''' One SQL entry of an admin action ("sql=" in the cfg): the statement skeleton, its forms for DDL
''' generation and for a redefine (the same as sql unless the entry gives others), and the
''' condition under which it is generated.
''' </summary>
Friend Class admsql
    Public sql As String = ""
    Public sqlddl As String = ""
    Public sqlredef As String = ""
    Public GenIf As String = ""
End Class
