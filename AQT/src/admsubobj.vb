''' <summary>
''' A part of an admin object that is an object of its own, such as a table's columns
''' ("subobj=(name,(p1,p2),show,mand,compare,showif)" in the cfg): the name of its object entry,
''' up to four parameter sources that identify it within its owner (o(1) to o(4)), and, once read,
''' its own definition.
''' </summary>
Friend Class admsubobj
    Public obj_name As String = ""
    Private mvarparms(4) As String
    Public showparm As String = ""
    Public mand As Boolean
    ''' <summary>"n" leaves it out of an object compare.</summary>
    Public compare_this As String = ""
    Public showif As String = ""
    ''' <summary>Its object entry's definition (Nothing until read).</summary>
    Public subobj As admobj
    ''' <summary>Its position among the sub-objects of the object compared with, 0 for none.</summary>
    Public compare_to_subobjno As Short

    ''' <summary>Reads the fields from the bracketed list of a "subobj=" entry.</summary>
    Public Sub New(ByVal entry As String)
        Dim f As Collection = admobj.split_entry(entry)
        Dim p As Collection = admobj.split_entry(admobj.entry_field(f, 2))
        obj_name = admobj.entry_field(f, 1)
        For i As Short = 1 To 4
            mvarparms(i) = admobj.entry_field(p, i)
        Next
        showparm = admobj.entry_field(f, 3)
        mand = is_yes(admobj.entry_field(f, 4))
        compare_this = admobj.entry_field(f, 5)
        showif = admobj.entry_field(f, 6)
    End Sub

    Default Public ReadOnly Property Item(ByVal i As Short) As String
        Get
            If i < 1 Or i > 4 Then Return ""
            Return mvarparms(i)
        End Get
    End Property
End Class
