''' <summary>
''' One parameter of an admin object: a field of its property window or a column of its grid.
''' In the action's cfg entries it is the one entry in brackets, its fields in the order of
''' sysadmin.adm_save_parm: "(name,id,source,type,datavals,default,mand,readonly,datatype,section,
''' desc,format,altsql,showparm,special,showif,enabled,altenabled,compare,warn,crit,save)"; a field
''' that holds a comma is in double quotes or brackets.
''' </summary>
Friend Class admparm
    Public parmname As String = ""
    Public id As String = ""
    ''' <summary>Where the value comes from, e.g. "&lt;schema&gt;" or a query column "&lt;Q1.cpu:max&gt;".</summary>
    Public source As String = ""
    ''' <summary>"" text, "c" check box, "l" list, "xl" extended list, "ed" large text.</summary>
    Public ParmType As String = ""
    ''' <summary>The values a list offers, e.g. "(Yes=Y,Grant=G,No=N)": display text, then the value.</summary>
    Public DataVals As String = ""
    Public DefaultVal As String = ""
    Public mand As Boolean
    Public ReadOnly_Renamed As Boolean
    ''' <summary>"c" char, "n" num, "p" perc.</summary>
    Public DataType As String = ""
    Public SectionNo As Short
    Public Desc As String = ""
    Public Format_Parm As String = ""
    Public Alter_SQL As String = ""
    ''' <summary>One y/n flag per mode: properties, new, alter, redefine ("nnnn" hides it).</summary>
    Public showparm As String = ""
    ''' <summary>"s" schema, "n" name, "p" parent, "f" fk, "e" enabler, "a" auth, "an" auth-name, "u" auth-user, "t" auth-usertype.</summary>
    Public Special_Type As String = ""
    Public showif As String = ""
    Public Enabled As String = ""
    Public Alt_Enabled As String = ""
    ''' <summary>"" or "y" compared, "n" not, "c" compared and kept so, "h" hidden from the compare.</summary>
    Public Do_Compare As String = ""
    Public warn As String = ""
    Public crit As String = ""
    Public SaveParm As Boolean
    ''' <summary>The value in use: a grid cell's or a field's.</summary>
    Public Value As String = ""
    ''' <summary>The position of the matching parameter in the object compared with, 0 for none.</summary>
    Public compare_to_parmno As Short

    ''' <summary>Reads the fields from one bracketed cfg entry (none for an empty one).</summary>
    Public Sub New(Optional ByVal entry As String = "")
        Dim f As Collection = admobj.split_entry(entry)
        parmname = admobj.entry_field(f, 1)
        id = admobj.entry_field(f, 2)
        source = admobj.entry_field(f, 3)
        ParmType = admobj.entry_field(f, 4)
        DataVals = admobj.entry_field(f, 5)
        DefaultVal = admobj.entry_field(f, 6)
        mand = is_yes(admobj.entry_field(f, 7))
        ReadOnly_Renamed = is_yes(admobj.entry_field(f, 8))
        DataType = admobj.entry_field(f, 9)
        SectionNo = CShort(Val(admobj.entry_field(f, 10)))
        Desc = admobj.entry_field(f, 11)
        Format_Parm = admobj.entry_field(f, 12)
        Alter_SQL = admobj.entry_field(f, 13)
        showparm = admobj.entry_field(f, 14)
        Special_Type = admobj.entry_field(f, 15)
        showif = admobj.entry_field(f, 16)
        Enabled = admobj.entry_field(f, 17)
        Alt_Enabled = admobj.entry_field(f, 18)
        Do_Compare = admobj.entry_field(f, 19)
        warn = admobj.entry_field(f, 20)
        crit = admobj.entry_field(f, 21)
        SaveParm = is_yes(admobj.entry_field(f, 22))
        If id = "" Then id = parmname
    End Sub

    Public ReadOnly Property num_datavals() As Short
        Get
            Return CShort(datavals_list.Count)
        End Get
    End Property

    ''' <summary>The display text of list value i (1-based): the text before "=", or the whole item.</summary>
    Public Function get_dataval_array_dispval(ByVal i As Short) As String
        Dim items As Collection = datavals_list()
        If i < 1 Or i > items.Count Then Return ""
        Dim disp As String = "", val As String = ""
        split_two(items(i), "=", disp, val, True)
        Return disp
    End Function

    Private Function datavals_list() As Collection
        Return admobj.split_entry(DataVals)
    End Function
End Class
