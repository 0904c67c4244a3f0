Partial Module Module1

    '-- A connection's favourites (its fav*.txt file): folders ("node") and the objects, queries
    '-- and schemas in them ("obj"), one a line, fields separated by ";":
    '--   node;database;folder;
    '--   obj;database;folder;name;objtype;description;tname_id;schema;schema_id;queryno;showpref;schema entry;
    '-- A folder is its key from the root, as "db\Reports\Daily". An empty database means every one.

    Private Function fav_field(ByVal s As String) As String
        Return Replace(s, ";", " ")
    End Function

    Public Function favourites_to_string(ByVal f As favobj) As String
        Dim s As String = f.entry_type & ";" & fav_field(f.database) & ";" & fav_field(f.folder) & ";"
        If f.entry_type = "node" Then Return s
        Return s & fav_field(f.ObjName) & ";" & fav_field(f.objtype) & ";" & fav_field(f.Desc) & ";" & fav_field(f.tname_id) & ";" &
            fav_field(f.schema) & ";" & fav_field(f.schema_id) & ";" & f.queryno & ";" & set_yn(f.showpref) & ";" & set_yn(f.IsSchemaEntry) & ";"
    End Function

    Public Function favourites_info(ByVal line As String) As favobj
        Dim p() As String = Split(line, ";")
        ReDim Preserve p(Math.Max(UBound(p), 11))
        For i As Integer = 0 To UBound(p)
            If p(i) Is Nothing Then p(i) = ""
        Next
        Dim f As New favobj
        f.entry_type = LCase(Trim(p(0)))
        f.database = p(1)
        f.folder = p(2)
        f.ObjName = p(3)
        f.objtype = p(4)
        f.Desc = p(5)
        f.tname_id = p(6)
        f.schema = p(7)
        f.schema_id = p(8)
        f.queryno = CShort(Val(p(9)))
        f.showpref = is_yes(p(10))
        f.IsSchemaEntry = is_yes(p(11))
        Return f
    End Function

    '--An exported entry taken in under the folder startkey (its folder was written relative).
    Public Function favourites_import(ByVal line As String, ByVal startkey As String) As favobj
        Dim f As favobj = favourites_info(line)
        f.folder = IIf(f.folder = "", startkey, startkey & "\" & f.folder)
        Return f
    End Function

    Private Function favourites_read(ByVal fav_fname As String, ByVal dbname As String) As List(Of favobj)
        Dim l As New List(Of favobj)
        For Each line As String In read_file_lines(fav_fname)
            If Trim(line) = "" Or Left(line, 1) = "'" Then Continue For
            Dim f As favobj = favourites_info(line)
            If f.database = "" Or StrComp(f.database, dbname, CompareMethod.Text) = 0 Then l.Add(f)
        Next
        Return l
    End Function

    Private Sub favourites_write(ByVal fav_fname As String, ByVal keep As Func(Of favobj, Boolean), Optional ByVal change As Action(Of favobj) = Nothing)
        Dim newfile As String = ""
        For Each line As String In read_file_lines(fav_fname)
            If Trim(line) <> "" And Left(line, 1) <> "'" Then
                Dim f As favobj = favourites_info(line)
                If Not keep(f) Then Continue For
                If change IsNot Nothing Then
                    change(f)
                    line = favourites_to_string(f)
                End If
            End If
            newfile = concat(newfile, line, vbCrLf)
        Next
        save_file(fav_fname, newfile, False, True, False, False, False, False)
    End Sub

    Public Function favourites_object_exists(ByVal fav_fname As String, ByVal dbname As String, ByVal entry_type As String, ByVal folder As String,
                                             ByVal objname As String, ByVal objtype As String) As Boolean
        For Each f As favobj In favourites_read(fav_fname, dbname)
            If f.entry_type = entry_type And StrComp(f.folder, folder, CompareMethod.Text) = 0 And
                StrComp(f.ObjName, objname, CompareMethod.Text) = 0 And StrComp(f.objtype, objtype, CompareMethod.Text) = 0 Then Return True
        Next
        Return False
    End Function

    '--The folders of the database's favourites in a combo box, the root ("db") first.
    Public Sub favourites_show_nodes(ByRef db As AQTDatabase, ByVal cmb As ComboBox, ByVal dbname As String)
        cmb.Items.Clear()
        cmb.Items.Add("db")
        For Each f As favobj In favourites_read(db.fav_fname, dbname)
            If f.entry_type = "node" Then cmb.Items.Add(f.folder)
        Next
        cmb.SelectedIndex = 0
    End Sub

    '--The favourites' folders, and the schemas kept in them (of objtype, "%" for all), as a tree
    '--under a root named "db"; each node is named by its key and tagged with an aqt_objtree
    '--holding its favobj.
    Public Sub favourites_show_tree(ByRef db As AQTDatabase, ByVal tv As TreeView, ByVal dbname As String, ByVal expand As Boolean, ByVal objtype As String)
        tv.BeginUpdate()
        tv.ImageList = dbamdi.imagetab
        tv.Nodes.Clear()
        Dim root As TreeNode = tv.Nodes.Add("db", db.Name & IIf(dbname <> "", " - " & dbname, ""), "fav", "fav")
        Dim favs As List(Of favobj) = favourites_read(db.fav_fname, dbname)
        For Each f As favobj In favs
            If f.entry_type <> "node" Then Continue For
            Dim par() As TreeNode = tv.Nodes.Find(remove_last_char(file_dir(f.folder), "\"), True)
            If par.Length = 0 Then Continue For
            par(0).Nodes.Add(f.folder, file_fname(f.folder), "closed", "closed").Tag = New aqt_objtree With {.tag = f}
        Next
        For Each f As favobj In favs
            If f.entry_type <> "obj" Or Not f.IsSchemaEntry Then Continue For
            If objtype <> "%" And objtype <> "" And StrComp(f.objtype, objtype, CompareMethod.Text) <> 0 Then Continue For
            Dim par() As TreeNode = tv.Nodes.Find(IIf(f.folder = "", "db", f.folder), True)
            If par.Length = 0 Then Continue For
            Dim img As String = "schema"
            par(0).Nodes.Add(f.folder & "\" & f.ObjName & "-1", f.ObjName, img, img).Tag =
                New aqt_objtree With {.tag = f, .creator = f.schema, .creatorid = f.schema_id, .imagekey = img}
        Next
        If expand Then root.Expand()
        tv.EndUpdate()
    End Sub

    '--The favourites list: name (after four blanks, as the explorer's lists hold it), type,
    '--description, and the hidden schema and file ids.
    Public Sub favorites_setup_xg(ByVal xg As Xceed.Grid.GridControl, ByVal stylesheet As String)
        grid_setup_xg(xg, True, True, stylesheet)
        grid_setcols_xg(xg, "Name,Type,Description,SchemaId,TnameId", "250,100,250,10,10", False, "s,s,s,s,s", "t,t,t,f,f", "t,t,t,t,t", True, "", False, "")
    End Sub

    '--The objects of one favourites folder (of objtype, "%" for all) into the favourites list;
    '--each row's Tag is the object's type.
    Public Sub favourites_show_objects_in_node_xg(ByRef db As AQTDatabase, ByVal nodekey As String, ByVal xg As Xceed.Grid.GridControl,
                                                  ByVal objtype As String, ByVal dbname As String)
        xg.DataRows.Clear()
        For Each f As favobj In favourites_read(db.fav_fname, dbname)
            If f.entry_type <> "obj" Or f.IsSchemaEntry Then Continue For
            If StrComp(IIf(f.folder = "", "db", f.folder), nodekey, CompareMethod.Text) <> 0 Then Continue For
            If objtype <> "%" And objtype <> "" And StrComp(f.objtype, objtype, CompareMethod.Text) <> 0 Then Continue For
            Dim r As Xceed.Grid.DataRow = xg.DataRows.AddNew()
            r.Cells(0).Value = Space(4) & f.ObjName
            r.Cells(1).Value = get_objdesc_from_type(db.db_group, f.objtype)
            r.Cells(2).Value = f.Desc
            r.Cells(3).Value = f.schema_id
            r.Cells(4).Value = f.tname_id
            r.Tag = f.objtype
            r.EndEdit()
        Next
    End Sub

    '--After a query file is renamed (newfile, shown as newname) or deleted (newfile ""), its
    '--favourites follow it.
    Public Sub favourites_rename_delete_file(ByVal fav_fname As String, ByVal oldfile As String, ByVal newfile As String, ByVal newname As String)
        If Not fileexists(fav_fname, False) Then Exit Sub
        Dim same As Func(Of favobj, Boolean) = Function(f) f.entry_type = "obj" And StrComp(f.tname_id, oldfile, CompareMethod.Text) = 0
        If newfile = "" Then
            favourites_write(fav_fname, Function(f) Not same(f))
        Else
            favourites_write(fav_fname, Function(f) True,
                             Sub(f)
                                 If same(f) Then
                                     f.tname_id = newfile
                                     If newname <> "" Then f.ObjName = newname
                                 End If
                             End Sub)
        End If
    End Sub

    '--Takes an object (fullname of objtype) out of the favourites folder folderkey.
    Public Sub favourites_delete_entry(ByVal fav_fname As String, ByVal entry_type As String, ByRef folderkey As String, ByVal fullname As String, ByVal objtype As String)
        Dim key As String = folderkey
        favourites_write(fav_fname, Function(f) Not (f.entry_type = entry_type And StrComp(IIf(f.folder = "", "db", f.folder), key, CompareMethod.Text) = 0 And
                                                     StrComp(f.ObjName, fullname, CompareMethod.Text) = 0 And StrComp(f.objtype, objtype, CompareMethod.Text) = 0))
    End Sub

    '--Tells the explorers that show this favourites file that its folders changed.
    Public Sub favourites_changed_folders(ByVal fav_fname As String)
        For Each frm As Form In My.Application.OpenForms
            If TypeOf frm Is dbatab Then
                Dim t As dbatab = CType(frm, dbatab)
                If t.db IsNot Nothing AndAlso StrComp(t.db.fav_fname, fav_fname, CompareMethod.Text) = 0 Then t.fav_folder_changed()
            End If
        Next
    End Sub

End Module
