' The database explorer's menus as a database group's cfg file gives them (Module1.LoadSystemInfo.vb,
' Module1.LoadSystemInfoNew.vb): menu1 the object tree, menu2 the object lists, menu3 the object details, and
' the "obj", "objxref" and "objsearch" lines.

''' <summary>
''' A menu1 entry: an object type of the explorer's tree and the list (showmenu) it opens.
''' </summary>
Public Class AQTCfgObjTree
    Public key As Short ' 1 to n in the order of the file
    Public title As String = ""
    Public query As Short
    Public type As String = ""
    Public Schema As String = "Y" ' N where the objects have no schema
    Public ShowIf As String = ""
    Public showmenu As Short
    Public LastObjListEntry As AQTCfgObjListEntry ' the list entry the user chose last
End Class

''' <summary>
''' A menu2 list of object lists, with its entries.
''' </summary>
Public Class AQTCfgObjList
    Public menunum As Short
    Public header As String = ""
    Public ObjListEntry As New Collection ' of AQTCfgObjListEntry
End Class

Public Class AQTCfgObjListEntry
    Public title As String = ""
    Public query As Short
    Public objtype As String = ""
    Public ShowIf As String = ""
    Public chartname As String = ""
    Public queryflag As String = ""
    Public cmbtab_index As Short ' its position in the explorer's list box
    Public LastObjDetailEntry As AQTCfgObjDetailEntry
End Class

''' <summary>
''' A menu3 set of details shown for up to five object types, with its entries.
''' </summary>
Public Class AQTCfjObjDetail
    Public header As String = ""
    Public obj_type(5) As String ' 1 to 5
    Public flag As String = "" ' "*" or "@"
    Public ObjDetailEntry As New Collection ' of AQTCfgObjDetailEntry
    Public LastObjectDetailEntry As AQTCfgObjDetailEntry ' the entry the user chose last

    ''' <summary>
    ''' The entry to show first: the one chosen last, else the first with a query whose ShowIf
    ''' holds for the connection.
    ''' </summary>
    Public Function GetDefaultEntry(ByVal db As AQTDatabase) As AQTCfgObjDetailEntry
        If LastObjectDetailEntry IsNot Nothing Then Return LastObjectDetailEntry
        For Each e As AQTCfgObjDetailEntry In ObjDetailEntry
            If e.query > 0 Then
                If e.ShowIf = "" OrElse adm_showif(db, e.ShowIf, Nothing) Then Return e
            End If
        Next
        Return Nothing
    End Function
End Class

Public Class AQTCfgObjDetailEntry
    Public title As String = ""
    Public query As Short
    Public popmenu As Short
    Public entry_obj_type As String = ""
    Public ShowIf As String = ""
    Public chartname As String = ""
End Class

''' <summary>
''' An "obj" line: the description of an object type.
''' </summary>
Public Class AQTCfgObjectTypes
    Public Desc As String = ""
    Public type As String = ""
End Class

''' <summary>
''' An "objxref" line: the object type of a row is found by testing the start of column colno
''' against testval(1 to 12), which give objtype(1 to 12).
''' </summary>
Public Class AQTCfgObjectXref
    Public xrefno As Short
    Public colno As Short
    Public testval(12) As String
    Public objtype(12) As String
End Class

''' <summary>
''' An "objsearch" line: a search for objects of a type through a system query.
''' </summary>
Public Class AQTCfgObjectSearch
    Public Title As String = ""
    Public Query As Integer
    Public ObjType As String = ""
    Public RightGridQuery As Short
End Class

