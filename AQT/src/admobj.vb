''' <summary>
''' An admin object or action as the admin windows work on it, read by get_parms from the entries
''' of an action of the database's admin cfg (admactionobj.ActionParms): "tag=value" entries
''' (title, caption, objname, obj, objparms, passquery, mode, parms, parmsR, desc, copyfrom, crepl,
''' auth, authp, altsql, delsql, addsql (first and second), listq, filter, sel, fav, mquery, authb,
''' authf, nocomm, saveparms, and the lists query, sql, section, subobj, relobj, mon), and one entry
''' in brackets per parameter (admparm). An action that names an object entry ("obj=table") gets
''' that entry's definition, its own entries over it. Schema, Tname, fullname, the passed values
''' (adm(1), adm(2)...) and the parameters' values hold the object in hand.
''' </summary>
Friend Class admobj
    ''' <summary>How deep related and sub-objects' own definitions are read.</summary>
    Private Const max_level As Short = 4

    Public ActionNo As Short
    Public db_group As AQTDBGroup
    Public title As String = ""
    Public Caption As String = ""
    Public objname As String = ""
    Public obj As String = ""
    Public Obj_Pass_parms As String = ""
    Public passquery As String = ""
    Public Mode As String = ""
    Public ParmsProperty As String = ""
    Public ParmsR As String = ""
    Public Desc As String = ""
    Public CopyFrom As String = ""
    Public UseCreateReplace As Boolean
    Public Auth As String = ""
    Private mvarauthparms(4) As String
    Public AltSQL As String = ""
    Public DelSQL As String = ""
    Private mvaraddsql(2) As String
    Public List_Query As String = ""
    Public DoFilter As Boolean
    Public DoSelected As Boolean
    Public Fav_CopyList As Boolean
    Public Msg_Query As String = ""
    Public Auth_buttons As String = ""
    Public Auth_Flags As String = ""
    Public No_Comments As Boolean
    Public SaveParms As String = ""

    Public Parameters As New Collection
    Public queries As New Collection
    Public sql As New Collection
    Public sections As New Collection
    Public SubObjects As New Collection
    Public RelObjects As New Collection
    Public MonObjs As New Collection

    ''' <summary>The positions of the parameters with special type "s" (schema) and "n" (name), 0 for none.</summary>
    Public Schema_Parmno As Short
    Public Name_Parmno As Short

    Public Schema As String = ""
    Public Tname As String = ""
    Public fullname As String = ""
    Private mvarpassparms(10) As String
    Public Auth_Gen_DDL As Boolean
    Public compare_this As Boolean = True
    ''' <summary>The last compare: 0 equal, 1 different, 2 not found.</summary>
    Public Compare_OK As Short
    Public Compare_Result As String = ""

    Public Sub New()
        init_array(mvarauthparms)
        init_array(mvaraddsql)
        init_array(mvarpassparms)
    End Sub

    ''' <summary>The value passed to the object in position i (1: schema, 2: name, 3: full name...).</summary>
    Default Public Property Item(ByVal i As Short) As String
        Get
            If i < 1 Or i > UBound(mvarpassparms) Then Return ""
            Return mvarpassparms(i)
        End Get
        Set(ByVal value As String)
            If i < 1 Then Exit Property
            If i > UBound(mvarpassparms) Then ReDim Preserve mvarpassparms(i)
            mvarpassparms(i) = value
        End Set
    End Property

    ''' <summary>The authority parameters 1 to 4 ("authp=(a,b,c,d)").</summary>
    Public ReadOnly Property Auth_Parms(ByVal i As Short) As String
        Get
            If i < 1 Or i > 4 Then Return ""
            Return mvarauthparms(i)
        End Get
    End Property

    ''' <summary>The first and second "addsql=" entries.</summary>
    Public ReadOnly Property AddSQL(ByVal i As Short) As String
        Get
            If i < 1 Or i > 2 Then Return ""
            Return mvaraddsql(i)
        End Get
    End Property

    ''' <summary>Whether i is the position of a parameter (grid column i is parameter i).</summary>
    Public Function ParmOK(ByVal i As Short) As Boolean
        Return i >= 1 And i <= Parameters.Count
    End Function

    Public Function GetActTitle(ByVal db As AQTDatabase) As String
        Return title
    End Function

    ''' <summary>
    ''' Reads action actno of dbg. as_written reads the action's own entries only, as the config
    ''' window edits them (no object entry under them, no action title). load_children also reads the
    ''' definitions of the sub-objects (load_subobjs) and related objects (load_relobjs), each with
    ''' its own, down to max_level levels below level; a related object whose entry is missing is
    ''' left out. False when dbg has no action actno.
    ''' </summary>
    Public Function get_parms(ByVal dbg As AQTDBGroup, ByVal db As AQTDatabase, ByVal actno As Short, _
            Optional ByVal load_children As Boolean = False, Optional ByVal as_written As Boolean = False, _
            Optional ByVal load_subobjs As Boolean = True, Optional ByVal load_relobjs As Boolean = True, _
            Optional ByVal level As Short = 0, Optional ByVal full As Boolean = True) As Boolean
        Dim act As admactionobj = sysadmin.adm_get_action(dbg, actno)
        If act Is Nothing Then Return False
        ActionNo = actno
        db_group = dbg
        If Not as_written Then
            Dim objact As admactionobj = find_object_entry(dbg, sysadmin.adm_get_one_parm_obj(act, "obj"))
            If objact IsNot Nothing AndAlso objact IsNot act Then read_entries(objact)
            If act.title <> "" Then title = act.title
        End If
        read_entries(act)

        Dim i As Short = 0
        For Each p As admparm In Parameters
            i += 1
            If p.Special_Type = "s" And Schema_Parmno = 0 Then Schema_Parmno = i
            If p.Special_Type = "n" And Name_Parmno = 0 Then Name_Parmno = i
        Next

        If load_children Then
            If level >= max_level Then
                SubObjects.Clear()
                RelObjects.Clear()
            Else
                If load_subobjs Then
                    For Each s As admsubobj In SubObjects
                        s.subobj = read_definition(dbg, db, s.obj_name, load_subobjs, load_relobjs, level, full)
                    Next
                End If
                If load_relobjs Then
                    For i = CShort(RelObjects.Count) To 1 Step -1
                        Dim r As admrelobj = RelObjects(i)
                        r.relobj = read_definition(dbg, db, r.obj_name, load_subobjs, load_relobjs, level, full)
                        If r.relobj Is Nothing Then RelObjects.Remove(i)
                    Next
                End If
            End If
        End If
        Return True
    End Function

    ''' <summary>The definition of the object entry objname, with its own children; Nothing when there is none.</summary>
    Private Shared Function read_definition(ByVal dbg As AQTDBGroup, ByVal db As AQTDatabase, ByVal objname As String, _
            ByVal load_subobjs As Boolean, ByVal load_relobjs As Boolean, ByVal level As Short, ByVal full As Boolean) As admobj
        Dim objact As admactionobj = find_object_entry(dbg, objname)
        If objact Is Nothing Then Return Nothing
        Dim def As New admobj
        If Not def.get_parms(dbg, db, objact.actionno, True, False, load_subobjs, load_relobjs, CShort(level + 1), full) Then Return Nothing
        Return def
    End Function

    ''' <summary>The object entry ("objname=" entry) called objname; a user's entry before the cfg's.</summary>
    Private Shared Function find_object_entry(ByVal dbg As AQTDBGroup, ByVal objname As String) As admactionobj
        Dim found As admactionobj = Nothing
        If objname = "" Then Return Nothing
        For Each a As admactionobj In dbg.actions.admactions
            If StrComp(sysadmin.adm_get_one_parm_obj(a, "objname"), objname, CompareMethod.Text) = 0 Then
                If found Is Nothing OrElse a.user_entry Then found = a
            End If
        Next
        Return found
    End Function

    ''' <summary>
    ''' Reads the entries of one action over what this object holds: a tag overwrites its value, and
    ''' the first entry of a list replaces the list that an object entry gave.
    ''' </summary>
    Private Sub read_entries(ByVal act As admactionobj)
        Dim tag As String = "", value As String = ""
        Dim started As New Collection
        Dim addsqlno As Short = 0
        For Each o As Object In act.ActionParms
            Dim e As String = Trim(CStr(o))
            If Left(e, 1) = "(" Then
                start_list(started, "parm", Parameters)
                Parameters.Add(New admparm(e))
                Continue For
            End If
            split_two(e, "=", tag, value, True)
            Select Case LCase(tag)
                Case "title" : title = value
                Case "caption" : Caption = value
                Case "objname" : objname = value
                Case "obj" : obj = value
                Case "objparms" : Obj_Pass_parms = value
                Case "passquery" : passquery = value
                Case "mode" : Mode = value
                Case "parms" : ParmsProperty = value
                Case "parmsr" : ParmsR = value
                Case "desc" : Desc = value
                Case "copyfrom" : CopyFrom = value
                Case "crepl" : UseCreateReplace = is_yes(value)
                Case "auth" : Auth = value
                Case "authp"
                    Dim f As Collection = split_entry(value)
                    For i As Short = 1 To 4
                        mvarauthparms(i) = entry_field(f, i)
                    Next
                Case "altsql" : AltSQL = value
                Case "delsql" : DelSQL = value
                Case "addsql"
                    If addsqlno < 2 Then addsqlno += 1
                    mvaraddsql(addsqlno) = value
                Case "listq" : List_Query = value
                Case "filter" : DoFilter = is_yes(value)
                Case "sel" : DoSelected = is_yes(value)
                Case "fav" : Fav_CopyList = is_yes(value)
                Case "mquery" : Msg_Query = value
                Case "authb" : Auth_buttons = value
                Case "authf" : Auth_Flags = value
                Case "nocomm" : No_Comments = is_yes(value)
                Case "saveparms" : SaveParms = value
                Case "query"
                    start_list(started, "query", queries)
                    queries.Add(read_query(value))
                Case "sql"
                    start_list(started, "sql", sql)
                    sql.Add(read_sql(value))
                Case "section"
                    start_list(started, "section", sections)
                    Dim f As Collection = split_entry(value)
                    Dim sect As New admsection
                    sect.SectionName = entry_field(f, 1)
                    sect.style = entry_field(f, 2)
                    sect.showsection = entry_field(f, 3)
                    sections.Add(sect)
                Case "subobj"
                    start_list(started, "subobj", SubObjects)
                    SubObjects.Add(New admsubobj(value))
                Case "relobj"
                    start_list(started, "relobj", RelObjects)
                    RelObjects.Add(New admrelobj(value))
                Case "mon"
                    start_list(started, "mon", MonObjs)
                    Dim f As Collection = split_entry(value)
                    Dim m As New admmonobj
                    m.montype = entry_field(f, 1)
                    m.Caption = entry_field(f, 2)
                    m.objname = entry_field(f, 3)
                    m.Query = entry_field(f, 4)
                    m.Parms = removebrak(entry_field(f, 5))
                    m.Where = entry_field(f, 6)
                    m.ShowIf = entry_field(f, 7)
                    m.QueryPrompt = entry_field(f, 8)
                    MonObjs.Add(m)
            End Select
        Next
    End Sub

    Private Shared Sub start_list(ByVal started As Collection, ByVal kind As String, ByVal list As Collection)
        If started.Contains(kind) Then Exit Sub
        started.Add(kind, kind)
        list.Clear()
    End Sub

    ''' <summary>"5(p1,p2),concat(...),concatd(...),flag(...),runif(...)"</summary>
    Private Shared Function read_query(ByVal value As String) As admquery
        Dim q As New admquery
        Dim first As Boolean = True
        For Each o As Object In splitup_line_coll(value, ",", True, True, True)
            Dim piece As String = CStr(o)
            Dim inner As String = removebrak(Mid(piece, InStr(piece & "(", "(")))
            If first Then
                q.Query = CShort(Val(piece))
                Dim p As Collection = split_entry(inner)
                For i As Short = 1 To 4
                    q(i) = entry_field(p, i)
                Next
                first = False
            Else
                Select Case LCase(Trim(text_before(piece, "(")))
                    Case "concat" : q.concat = inner
                    Case "concatd" : q.concat_delim = inner
                    Case "flag" : q.query_flag = inner
                    Case "runif" : q.runif = inner
                End Select
            End If
        Next
        Return q
    End Function

    ''' <summary>"skeleton" or "(skeleton,ddl,redef[,genif])"; an empty ddl or redef form is the skeleton.</summary>
    Private Shared Function read_sql(ByVal value As String) As admsql
        Dim s As New admsql
        If Left(value, 1) = "(" And Right(value, 1) = ")" Then
            Dim f As Collection = split_entry(value)
            s.sql = entry_field(f, 1)
            s.sqlddl = entry_field(f, 2)
            s.sqlredef = entry_field(f, 3)
            s.GenIf = entry_field(f, 4)
        Else
            s.sql = value
        End If
        If s.sqlddl = "" Then s.sqlddl = s.sql
        If s.sqlredef = "" Then s.sqlredef = s.sql
        Return s
    End Function

    ''' <summary>The fields of a bracketed cfg list, split at the commas outside quotes and brackets.</summary>
    Friend Shared Function split_entry(ByVal s As String) As Collection
        Dim t As String = Trim(s)
        Dim l As Integer
        If Left(t, 1) = "(" AndAlso findstring(t, 2, l, ")", True) = Len(t) Then t = Mid(t, 2, Len(t) - 2)
        Return splitup_line_coll(t, ",", True, True, True)
    End Function

    ''' <summary>Field i of a split list, without the double quotes round it; "" past its end.</summary>
    Friend Shared Function entry_field(ByVal f As Collection, ByVal i As Integer) As String
        If i < 1 Or i > f.Count Then Return ""
        Dim v As String = Trim(CStr(f(i)))
        If Len(v) >= 2 AndAlso Left(v, 1) = """" AndAlso Right(v, 1) = """" Then v = Mid(v, 2, Len(v) - 2)
        Return v
    End Function
End Class
