''' <summary>
''' An object related to an admin object, a parent or a child, such as a table's indexes
''' ("relobj=(name,listq(p1,p2),(col1,col2),(passcols),compare,parent,removedups,inline)" in the
''' cfg): the name of its object entry; the query that lists the related objects of one owner, with
''' up to four parameter sources; the list's columns that name each related object; which of those
''' values are passed to it, in which order (r(1) to r(4), one digit each, "1234" when not given);
''' and, once read, its own definition. The gen fields hold the state of one DDL run.
''' </summary>
Friend Class admrelobj
    Public obj_name As String = ""
    Public get_list_queryno As Short
    Private mvarlistparms(4) As String
    Private mvardispcols(4) As String
    Private mvarpasscols(4) As Short
    Public compare_this As Boolean
    Public is_parent As Boolean
    Public remove_dups As Boolean
    Public gen_inline As Boolean
    ''' <summary>Its object entry's definition (Nothing until read).</summary>
    Public relobj As admobj
    ''' <summary>Its position among the related objects of the object compared with, 0 for none.</summary>
    Public compare_to_relno As Short

    Public gen_ddl_for_this As Boolean = True
    Public gen_at_end As Boolean
    Public must_gen As Boolean
    Public num_genned As Integer
    Public genned_sql As String = ""
    Public genned_object_list As New Collection

    ''' <summary>Reads the fields from the bracketed list of a "relobj=" entry.</summary>
    Public Sub New(ByVal entry As String)
        Dim f As Collection = admobj.split_entry(entry)
        Dim listq As String = admobj.entry_field(f, 2)
        Dim lparms As Collection = admobj.split_entry(Mid(listq, InStr(listq & "(", "(")))
        Dim dcols As Collection = admobj.split_entry(admobj.entry_field(f, 3))
        Dim pcols As String = Replace(Replace(removebrak(admobj.entry_field(f, 4)), ",", ""), " ", "")
        obj_name = admobj.entry_field(f, 1)
        get_list_queryno = CShort(Val(listq))
        For i As Short = 1 To 4
            mvarlistparms(i) = admobj.entry_field(lparms, i)
            mvardispcols(i) = admobj.entry_field(dcols, i)
            mvarpasscols(i) = IIf(Len(pcols) >= i, CShort(Val(Mid(pcols, i, 1))), i)
        Next
        compare_this = is_yes(admobj.entry_field(f, 5))
        is_parent = is_yes(admobj.entry_field(f, 6))
        remove_dups = is_yes(admobj.entry_field(f, 7))
        gen_inline = is_yes(admobj.entry_field(f, 8))
    End Sub

    ''' <summary>The source of the list query's parameter i (1 to 4).</summary>
    Public ReadOnly Property get_list_parm(ByVal i As Short) As String
        Get
            If i < 1 Or i > 4 Then Return ""
            Return mvarlistparms(i)
        End Get
    End Property

    ''' <summary>The list query's column that gives the related object's value i (1 to 4).</summary>
    Public ReadOnly Property disp_col(ByVal i As Short) As String
        Get
            If i < 1 Or i > 4 Then Return ""
            Return mvardispcols(i)
        End Get
    End Property

    ''' <summary>Which of the listed values is passed to the related object as its value i (1 to 4).</summary>
    Default Public ReadOnly Property Item(ByVal i As Short) As Short
        Get
            If i < 1 Or i > 4 Then Return 0
            Return mvarpasscols(i)
        End Get
    End Property
End Class
