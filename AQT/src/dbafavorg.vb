' Lets the user organize one database's favourites as a folder tree and write them back to the
' favourites file. On load, read_favs keeps the file lines for this database or for no database,
' and show_tree turns them into nodes whose Tag holds each favobj, folders first. New, rename,
' delete, drag and drop, reorder, description and database edits act only on the tree and its
' tags, and most of them set changed_folders. Saving walks the tree depth first, rebuilds each
' entry's folder key from the node's position and replaces this database's lines in the file.
' Export and import use the same walk, with keys made relative to a chosen folder.
Option Strict Off
Option Explicit On

Friend Class dbafavorg
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Path of the favourites file, taken from db.fav_fname during Load; every read and save of the
	''' file uses it.
	''' </summary>
	Dim fav_fname As String
    ''' <summary>
    ''' Load reads db, so the caller must set it before the form is shown.
    ''' </summary>
    Public db As AQTDatabase
	''' <summary>
	''' Selects which lines read_favs keeps and is written into every saved folder entry; when
	''' empty, save_favourites replaces the whole file instead of only this database's lines.
	''' </summary>
	Public dbname As String

    ''' <summary>
    ''' favobj entries loaded by read_favs and appended by import_favs. show_tree builds the tree
    ''' from it, but saving reads the tree, not this collection.
    ''' </summary>
    Dim entries As Collection
    Dim FromNode As System.Windows.Forms.TreeNode
    Dim InDrag As Boolean
    ''' <summary>
    ''' Set by edits to the tree or to an entry; when True, save_favourites also calls
    ''' favourites_changed_folders on the file after writing it.
    ''' </summary>
    Dim changed_folders As Boolean
    ''' <summary>
    ''' Scratch favobj shared by read_favs and import_favs; after either runs it holds the last line
    ''' parsed.
    ''' </summary>
    Private fav As favobj
	''' <summary>
	''' True while Load or SelectNode fill the controls, so txtdesc_TextChanged and
	''' chkdbs_CheckedChanged don't write those values back into an entry.
	''' </summary>
	Private loading As Boolean
    ''' <summary>
    ''' Counts failures in add_entry; import_favs resets it, Load does not.
    ''' </summary>
    Dim numerr As Short

	''' <summary>
	''' Adds one favobj to the tree under the node whose Name is its parent key. The parent is found
	''' by Find(...)(0) across the whole tree, so it must already exist: an absent parent throws on
	''' the index, jumps to L0 and counts in numerr. This is why folders are added before objects
	''' and parents before their subfolders.
	''' </summary>
	Private Sub add_entry(ByRef numnotloaded As Short, ByVal f As favobj)
		On Error GoTo L0

		Dim par As System.Windows.Forms.TreeNode
		Dim parkey As String
		Dim ndkey As String
		Dim ndtext As String
		Dim lastcrit As Boolean
		Dim icon_Renamed As String


		' For a folder entry, the folder key is the node's own Name; file_dir and file_fname split
		' it into a parent key and the displayed text, with a trailing backslash stripped from the
		' parent part so it matches the parent's Name.
		If f.entry_type = "node" Then
            ' entry is a node
            parkey = file_dir(f.folder)
            parkey = remove_last_char(parkey, "\")
            ndtext = file_fname(f.folder)
            lastcrit = False
            ' The image key "closed" is what save_fav_entry, export_fav_entry and comnew_Click
            ' later test to recognize a folder.
            par = tv.Nodes.Find(parkey, True)(0).Nodes.Add(f.folder, ndtext, "closed", "closed")
			If lastcrit Then
				lastcrit = False

                par = tv.Nodes.Find("db", True)(0).Nodes.Add(f.folder, ndtext, "closed", "closed")

                If lastcrit Then
                    numnotloaded = numnotloaded + 1
                End If
            End If

            ' The Tag holds the favobj itself, the same object added to entries, so edits made
            ' through the tree change that object.
            par.Tag = f

        Else
            ' entry is a grid, chart, ssrs
            parkey = f.folder

            ' The icon comes from the grid's image lookup for the object type, lowercased, and is
            ' used as both the normal and the selected image.
            icon_Renamed = ModGrid.grid_get_cell_icon_xg(db.db_group, f.objtype).ToLower()
			' Objects with an empty folder sit directly under the root, whose Name is "db".
			If parkey = "" Then parkey = "db"
			' The "-1" suffix keeps an object's Name apart from a folder key with the same path,
			' e.g. folder db\Reports and object Sales give db\Reports\Sales-1.
			ndkey = f.folder & "\" & f.ObjName & "-1"
			ndtext = f.ObjName
			lastcrit = False

            par = tv.Nodes.Find(parkey, True)(0).Nodes.Add(ndkey, ndtext, icon_Renamed, icon_Renamed)
            If lastcrit Then
                par = tv.Nodes.Find("db", True)(0).Nodes.Add(ndkey, ndtext, icon_Renamed, icon_Renamed)
            End If

            par.Tag = f
        End If

        Exit Sub
L0: 
		' Every failure is counted, but only the first four (numerr 1 to 4) show a message.
		numerr = numerr + 1
		If numerr < 5 Then
			Err_msg_simple("add_entry obj=" & f.ObjName & " folder=" & ndkey & " parent=" & parkey, Err.Description, "")
		End If

	End Sub


	''' <summary>
	''' Renames the folder of every entry whose folder equals oname exactly; keys of deeper folders
	''' that merely start with oname are left as they are.
	''' </summary>
	Private Sub change_folder_name(ByRef oname As String, ByRef nname As String)
		Dim fav As favobj


        For Each fav In entries
            If fav.folder = oname Then fav.folder = nname
        Next fav

    End Sub

    ''' <summary>
    ''' Rewrites the file with only the lines of other databases. Blank lines, lines starting with
    ''' an apostrophe, lines for dbname (compared without case) and lines with an empty database are
    ''' all dropped. save_favourites then appends this database's entries and the shared entries
    ''' from the tree.
    ''' </summary>
    Private Sub fav_remove_dbs(ByRef fav_fname As String, ByRef dbname As String)
        Dim newfile, objline As String
        Dim f As favobj


        newfile = ""
        objline = ""
        For Each objline In read_file_lines(fav_fname)
            If objline <> "" And strLeft(objline, 1) <> "'" Then
                f = favourites_info(objline)
                If StrComp(f.database, dbname, vbTextCompare) <> 0 And f.database <> "" Then
                    newfile = concat(newfile, objline, vbCrLf)
                End If
            End If
        Next objline

        save_file(fav_fname, newfile, False, True, False, False, False, False)

    End Sub

    ''' <summary>
    ''' Counts all descendants of nd, not just its children: the direct children plus each child's
    ''' own count. A folder with two children, one of which holds three items, gives 2 + 3 + 0 = 5.
    ''' </summary>
    Private Function get_num_children(ByRef nd As System.Windows.Forms.TreeNode) As Short
        Dim n As Short
        Dim c As System.Windows.Forms.TreeNode

        Try
            n = nd.GetNodeCount(False)
            c = nd.FirstNode
            Do While Not c Is Nothing
                n = n + get_num_children(c)
                c = c.NextNode
            Loop

            get_num_children = n

        Catch ex As Exception
            Err_msg_simple("dbafavorg > get_num_children: ", ex.Message, "")
            get_num_children = Nothing
        End Try

    End Function

    ''' <summary>
    ''' A node without a favobj tag, such as the root, counts as a folder ("node"); otherwise the
    ''' entry's own entry_type is returned.
    ''' </summary>
    Private Function GetNodeType(ByRef nodetag As Object) As String

        GetNodeType = ""

        Try
            If nodetag Is Nothing Or Not TypeOf nodetag Is favobj Then
                GetNodeType = "node"
            Else
                Dim f As favobj = nodetag
                GetNodeType = f.entry_type
            End If
        Catch ex As Exception
            Err_msg_simple("dbafavorg > GetNodeType: ", ex.Message, "")
        End Try

    End Function

    ''' <summary>
    ''' Looks only at the tree's top-level collection, comparing Names; node_exists_net searches
    ''' every level.
    ''' </summary>
    Private Function node_exists(ByRef nodekey As String, Optional ByRef do_msg As Boolean = True) As Boolean
        Dim i As Short

        node_exists = False
        Try
            For i = 0 To tv.Nodes.Count - 1
                If tv.Nodes(i).Name = nodekey Then
                    node_exists = True
                    If do_msg Then MsgBox("A folder of this name already exists")
                    Exit Function
                End If
            Next
        Catch ex As Exception
            Err_msg_simple("dbafavorg > node_exists: ", ex.Message, "")
        End Try

    End Function

    ''' <summary>
    ''' Searches the whole tree by Name through RecurseNodes. It shows the duplicate message only
    ''' when do_msg is True: comnew_Click and comrenf_Click rely on that message, while import_favs
    ''' passes False and shows its own.
    ''' </summary>
    Private Function node_exists_net(ByRef nodekey As String, Optional ByRef do_msg As Boolean = True) As Boolean
        Dim i As Short
        Dim result As Boolean

        node_exists_net = False
        Try

            RecurseNodes(tv.Nodes, nodekey, result)

            If result Then
                If do_msg Then MsgBox("A folder of this name already exists")
                node_exists_net = True
                Exit Function
            End If

        Catch ex As Exception
            Err_msg_simple("dbafavorg > node_exists_net: ", ex.Message, "")
        End Try

    End Function

    ''' <summary>
    ''' Depth-first search that sets result to True on a Name match. result is only ever set, never
    ''' cleared, so once True it stays True through the rest of the recursion.
    ''' </summary>
    Private Sub RecurseNodes(ByVal col As TreeNodeCollection, ByVal nodekey As String, ByRef result As Boolean)

        Try
            For Each nd As TreeNode In col
                If nd.Name = nodekey Then
                    result = True
                    Exit For
                End If
                If nd.Nodes.Count > 0 Then
                    RecurseNodes(nd.Nodes, nodekey, result)
                End If
            Next
        Catch ex As Exception
            Err_msg_simple("dbafavorg > RecurseNodes: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Walks nd and the siblings after it, comparing displayed text with objname, and shows a
    ''' message on the first match.
    ''' </summary>
    Private Function object_exists_in_node(ByVal nd As System.Windows.Forms.TreeNode, ByRef objname As String) As Boolean
        Dim i As Short

        object_exists_in_node = False
        Try
            Do While Not nd Is Nothing
                If nd.Text = objname Then
                    object_exists_in_node = True
                    MsgBox("Object '" & objname & "' already exists in this folder")
                    Exit Function
                End If
                nd = nd.NextNode
            Loop
        Catch ex As Exception
            Err_msg_simple("dbafavorg > object_exists_in_node: ", ex.Message, "")
        End Try

    End Function

    ''' <summary>
    ''' Looks only at top-level nodes for an object entry with the same folder, name and type.
    ''' </summary>
    Private Function object_exists(ByVal objfolder As String, ByRef objname As String, ByRef objtype As String) As Boolean
        Dim nd As System.Windows.Forms.TreeNode
        Dim fav As favobj

        object_exists = False
        Try
            For Each nd In tv.Nodes
                If Not nd.Tag Is Nothing Then
                    fav = nd.Tag
                    If fav.entry_type = "obj" And fav.folder = objfolder And fav.ObjName = objname And fav.objtype = objtype Then
                        object_exists = True
                        Exit Function
                    End If
                End If
            Next
        Catch ex As Exception
            Err_msg_simple("dbafavorg > object_exists: ", ex.Message, "")
        End Try

    End Function

    ''' <summary>
    ''' Whole-tree form of object_exists, done through RecurseNodesObjects; import_favs uses it to
    ''' refuse duplicates.
    ''' </summary>
    Private Function object_exists_net(ByVal objfolder As String, ByRef objname As String, ByRef objtype As String) As Boolean
        Dim i As Short
        Dim result As Boolean

        object_exists_net = False
        Try

            RecurseNodesObjects(tv.Nodes, objfolder, objname, objtype, result)

            If result Then
                object_exists_net = True
                Exit Function
            End If

        Catch ex As Exception
            Err_msg_simple("dbafavorg > object_exists_net: ", ex.Message, "")
        End Try

    End Function

    ''' <summary>
    ''' Depth-first. A match needs entry_type "obj" and an equal folder, name and type, so a folder
    ''' entry with the same name doesn't count.
    ''' </summary>
    Private Sub RecurseNodesObjects(ByVal col As TreeNodeCollection, ByVal objfolder As String, ByRef objname As String, ByRef objtype As String, ByRef result As Boolean)
        Dim fav As favobj

        Try
            For Each nd As TreeNode In col
                If Not nd.Tag Is Nothing Then
                    fav = nd.Tag
                    If fav.entry_type = "obj" And fav.folder = objfolder And fav.ObjName = objname And fav.objtype = objtype Then
                        result = True
                        Exit Sub
                    End If
                End If
                If nd.Nodes.Count > 0 Then
                    RecurseNodesObjects(nd.Nodes, objfolder, objname, objtype, result)
                End If
            Next
        Catch ex As Exception
            Err_msg_simple("dbafavorg > RecurseNodesObjects: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Loads the favourites file into entries. It keeps each non-empty line whose database is empty
    ''' (shared) or equals dbname, compared without case. Lines are parsed by favourites_info, and
    ''' the tree is built afterwards by show_tree.
    ''' </summary>
    Private Sub read_favs()
        Dim objline As String
        Dim favlist As Collection

        Try

            ' called from load
            favlist = read_file_lines(fav_fname)

            entries = New Collection

            For Each objline In favlist
                If objline <> "" Then
                    fav = favourites_info(objline)
                    If fav.database = "" Or StrComp(dbname, fav.database, vbTextCompare) = 0 Then
                        entries.Add(fav)
                    End If
                End If
            Next objline


        Catch ex As Exception
            Err_msg_simple("dbafavorg > red_favs(): ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Adds entries from an exported file under the folder key startkey. Each line is parsed by
    ''' favourites_import with startkey, checked, then added to entries and the tree one at a time.
    ''' A folder line must therefore come before the lines that use it, which is the order
    ''' export_favs writes.
    ''' </summary>
    Private Sub import_favs(ByRef fname As String, ByRef startkey As String)
        Dim objline, nextcrit As String
        Dim lincount, numfavs_nottocopy As Integer
        Dim a As Boolean
        Dim favlist As Collection

        ' called from menu
        Dim numnotloaded As Short

        nextcrit = ""
        numnotloaded = 0

        favlist = read_file_lines(fname)

        lincount = 0
        ' numerr is reset here so the final message reports only this import's errors.
        numerr = 0
        For Each objline In favlist
            If objline <> "" And strLeft(objline, 1) <> "'" Then
                fav = favourites_import(objline, startkey)

                ' A folder that already exists, an object whose folder is absent, or an object
                ' already present stops the import at that line; entries added before it stay in
                ' the tree.
                If fav.entry_type = "node" Then
                    If node_exists_net(fav.folder, False) Then _
                         MsgBox("AQT cannot create folder " & fav.folder & ", as this folder already exists", MsgBoxStyle.Exclamation) : GoTo exit_for
                Else
                    If Not node_exists_net(fav.folder, False) Then _
                        MsgBox("AQT cannot import " & fav.ObjName & ", as folder " & fav.folder & " does not exist", MsgBoxStyle.Exclamation) : GoTo exit_for
                    If object_exists_net(fav.folder, fav.ObjName, fav.objtype) Then _
                        MsgBox("AQT cannot import " & fav.ObjName & ", as already exists in folder " & fav.folder, MsgBoxStyle.Exclamation) : GoTo exit_for
                End If

                ' lincount counts only lines that passed the checks; add_entry failures are
                ' counted separately in numerr.
                lincount = lincount + 1
                entries.Add(fav)

                ' add it to the tree
                add_entry(numnotloaded, fav)
            End If
        Next objline

        MsgBox(lincount & " entries imported")

        If numerr > 0 Then
            MsgBox("There were " & numerr & " errors loading the Favorites. This could indicate that the favorite file is corrupt", MsgBoxStyle.Exclamation)
        End If

        Exit Sub

' Reached only from the checks above; the count shows how many lines were added before the
' refusal.
exit_for:
        MsgBox("Import aborted after importing " & lincount & " entries")

    End Sub

    ''' <summary>
    ''' Writes the tree back to the favourites file. The text comes from save_favs starting at the
    ''' root's first child, so the root itself is never written.
    ''' </summary>
    Private Sub save_favourites()

        Try

            Dim newfile As String = save_favs(tv.Nodes(0).FirstNode, dbname)

            If dbname <> "" Then
                ' Need to take out this database's entries, and add the new ones to the end
                fav_remove_dbs(fav_fname, dbname)
                save_file(fav_fname, newfile, True, True, False, False, False, True)
            Else
                ' There were no dbs in the file, just write the new file
                save_file(fav_fname, newfile, False, True, False, False, False, True)
            End If

            ' favourites_changed_folders runs only when an edit flagged changed_folders, and only
            ' after the file has been written.
            If changed_folders Then favourites_changed_folders(fav_fname)

        Catch ex As Exception
            Err_msg_simple("dbafavorg > save_favourites(): ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Serializes nd and its following siblings depth first, writing each node's line before the
    ''' lines of its children. Root children A (a folder holding x) and B give A, x, B, which is the
    ''' order add_entry needs when the file is read again. A node without a favobj tag is skipped
    ''' together with its subtree.
    ''' </summary>
    Private Function save_favs(ByVal nd As System.Windows.Forms.TreeNode, ByRef dbname As String) As String
        Dim newentry, newfile As String

        save_favs = ""

        newfile = ""

        Try

            Do While Not nd Is Nothing
                If TypeOf nd.Tag Is favobj Then

                    Dim f As favobj = nd.Tag

                    newentry = save_fav_entry(nd, f, dbname)
                    newfile = concat(newfile, newentry, vbCrLf)

                    ' see if it has any children
                    If nd.GetNodeCount(False) > 0 Then
                        newentry = save_favs(nd.FirstNode, dbname)
                        newfile = concat(newfile, newentry, vbCrLf)
                    End If

                End If

                nd = nd.NextNode
            Loop

            save_favs = newfile

        Catch ex As Exception
            Err_msg_simple("dabfavorg > save_favs: ", ex.Message, "")
        End Try

    End Function

    ''' <summary>
    ''' Builds export text for a node, with folder keys relative to a parent key len_of_parentkey
    ''' characters long. Started at the root, it steps to the root's first child and clears
    ''' toplevelnode, so all of the root's children are exported. Started at any other node with
    ''' toplevelnode True, it writes only that node and its subtree, because the loop stops after
    ''' the first node.
    ''' </summary>
    Private Function export_favs(ByVal nd As System.Windows.Forms.TreeNode, ByRef toplevelnode As Boolean, ByRef len_of_parentkey As Short) As String
        Dim newentry, newfile As String

        newfile = ""
        export_favs = ""

        Try
            Do While Not nd Is Nothing

                If nd.Level = 0 Then
                    nd = nd.FirstNode
                    toplevelnode = False
                End If

                If TypeOf nd.Tag Is favobj Then

                    Dim f As favobj = nd.Tag

                    newentry = export_fav_entry(nd, f, len_of_parentkey)
                    newfile = concat(newfile, newentry, vbCrLf)

                    ' see if it has any children

                    If nd.GetNodeCount(False) > 0 Then
                        ' Passing False makes the recursive call walk the whole list of children,
                        ' not just the first.
                        newentry = export_favs(nd.FirstNode, False, len_of_parentkey)
                        newfile = concat(newfile, newentry, vbCrLf)
                    End If

                End If
                If toplevelnode Then Exit Do

                nd = nd.NextNode
            Loop

            export_favs = newfile

        Catch ex As Exception
            Err_msg_simple("dabfavorg > export_favs: ", ex.Message, "")
        End Try

    End Function

    ''' <summary>
    ''' Sets the entry's folder from the node's position in the tree, so renames, moves and drops
    ''' are reflected without updating tags as they happen. A node with image "closed" is a folder:
    ''' it becomes a "node" entry for dbname, keyed by its own path. Any other node is an object
    ''' keyed by its parent's path. The favobj in the tag is changed in place.
    ''' </summary>
    Private Function save_fav_entry(ByRef nd As System.Windows.Forms.TreeNode, ByRef fav As favobj, ByRef dbname As String) As String
        Dim s As String
        Dim cells() As String
        Dim x As Short

        save_fav_entry = ""

        Try


            If nd.ImageKey = "closed" Then
                fav.entry_type = "node"
                fav.database = dbname
                fav.folder = get_node_key(nd)
            Else
                fav.folder = get_node_key(nd.Parent)
            End If

            save_fav_entry = favourites_to_string(fav)

            Exit Function

        Catch ex As Exception
            Err_msg_simple("dabfavorg > save_fav_entry: ", ex.Message, "")
        End Try
    End Function

    ''' <summary>
    ''' Works like save_fav_entry, but cuts the key to the part after the parent key and its
    ''' backslash. With parent key db\Reports (length 10), folder db\Reports\Monthly gives Mid(key,
    ''' 12) = Monthly. From the root (length 2), db\A\B gives A\B, and an object directly in the
    ''' root gets an empty folder. The tag's favobj is changed in place and its database is left as
    ''' is.
    ''' </summary>
    Private Function export_fav_entry(ByRef nd As System.Windows.Forms.TreeNode, ByRef fav As favobj, ByRef len_of_parentkey As Short) As String
        On Error GoTo L0
        Dim key As String


        export_fav_entry = ""

        If fav Is Nothing Then Exit Function


        If nd.ImageKey = "closed" Then
            key = get_node_key(nd)
            If len_of_parentkey > 0 Then key = Mid(key, len_of_parentkey + 2)
            fav.entry_type = "node"
            fav.folder = key
        Else
            fav.entry_type = "obj"
            key = get_node_key(nd.Parent)
            If len_of_parentkey > 0 Then key = Mid(key, len_of_parentkey + 2)
            fav.folder = key
        End If

        export_fav_entry = favourites_to_string(fav)

        Exit Function


L0: 
		Err_msg_simple("export_fav_entry", Err.Description, "")


	End Function

	''' <summary>
	''' Turns a node's FullPath into a folder key by replacing the root's display text with "db",
	''' the root's Name. FullPath joins node texts with the TreeView's path separator, a backslash
	''' by default. Path Sales - prod\Reports\Monthly gives db\Reports\Monthly, and the root alone
	''' gives db. Keys therefore follow displayed texts, not node Names.
	''' </summary>
	Private Function get_node_key(ByRef nd As System.Windows.Forms.TreeNode) As String
		Dim nodekey As String
		Dim pos As Short

        Try

            nodekey = nd.FullPath
            pos = InStr(nodekey, "\")
            If pos = 0 Then
                get_node_key = "db"
            Else
                get_node_key = "db" & Mid(nodekey, pos)
            End If

        Catch ex As Exception
            Err_msg_simple("dabfavorg > get_node_key: ", ex.Message, "")
            get_node_key = ""
        End Try

    End Function

	''' <summary>
	''' Rebuilds the tree from entries. It adds a root keyed "db" and labelled with the database
	''' name (plus dbname if set), then every folder entry, then every object entry, so objects
	''' always find their folders. Folders are added in collection order, so a parent folder must
	''' come before its subfolders in the file.
	''' </summary>
	Private Sub show_tree()
		On Error GoTo L0

		Dim par As System.Windows.Forms.TreeNode
		Dim lab As String
		Dim item As favobj
		Dim numnotloaded As Integer

		Dim numnotloaded_Renamed As Short

        ' Image keys such as "closed", "fav" and the object icons come from the main window's
        ' image list.
        tv.ImageList = dbamdi.imagetab
        tv.Nodes.Clear()
        lab = db.Name
        If dbname <> "" Then lab = lab & " - " & dbname
        par = tv.Nodes.Add("db", lab, "fav", "fav")
		par.EnsureVisible()

		numnotloaded = 0
        For Each item In entries

            If item.entry_type = "node" Then
                ' add_entry takes its counter ByRef as a Short, so the Integer count is copied in
                ' and out around each call.
                numnotloaded_Renamed = numnotloaded
                add_entry(numnotloaded_Renamed, item)
                numnotloaded = numnotloaded_Renamed
            End If

        Next item

		For Each item In entries

            If item.entry_type = "obj" Then
                numnotloaded_Renamed = numnotloaded
                add_entry(numnotloaded_Renamed, item)
                numnotloaded = numnotloaded_Renamed
            End If

        Next item

		tv.Nodes(0).Expand()
		If tv.Nodes(0) Is Nothing = False Then tv.SelectedNode = tv.Nodes(0)

        If numnotloaded > 1 Then _
            MsgBox("Error loading Favourites - " & numnotloaded & " folders could not be loaded")
		
		Exit Sub
		
L0: 
		' An error skips to the next statement, so one failing step doesn't stop the rest of the
		' tree from loading.
		Resume Next
	End Sub


	''' <summary>
	''' Expands the node with the given Name, looking only at the top-level collection.
	''' </summary>
	Private Sub show_node(ByRef nodekey As String)
		On Error GoTo L0
		Dim nd As System.Windows.Forms.TreeNode
		
		
        For Each nd In tv.Nodes
			If nd.Name = nodekey Then
				nd.Expand()
				Exit Sub
			End If
        Next nd

        Exit Sub

L0:
		Err_msg_simple("show_node", Err.Description, "")
		
	End Sub

    ''' <summary>
    ''' Closes without saving; edits exist only in the tree until save_favourites runs.
    ''' </summary>
    Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Removes the selected node and its whole subtree from the tree; the file changes only on
    ''' save. The root can't be deleted. A node with descendants needs confirmation, which uses
    ''' get_num_children's full count.
    ''' </summary>
    Private Sub comdelf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdelf.Click
        Dim n As Short
        Dim nd, n_sel As System.Windows.Forms.TreeNode

        Try

            nd = tv.SelectedNode
            If nd Is Nothing Then Exit Sub

            If nd.Level = 0 Then
                MsgBox("Cannot delete the top-level entry")
                Exit Sub
            End If

            n = get_num_children(nd)

            If n > 0 Then
                If MsgBox("Delete this folder and " & format_word("item", n, False) & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
            End If

            ' select the previous node after deleting
            n_sel = nd.NextNode

            ' The next selection is chosen before removal: the next sibling, else the previous
            ' sibling, else the parent, which exists because the root is refused above.
            If n_sel Is Nothing Then n_sel = nd.PrevNode

            If n_sel Is Nothing Then n_sel = nd.Parent

            tv.Nodes.Remove(nd)

            tv.SelectedNode = n_sel

            ' Calls the click handler directly so the buttons and detail fields match the new
            ' selection.
            tv_NodeClick(tv, New System.Windows.Forms.TreeNodeMouseClickEventArgs(n_sel, System.Windows.Forms.MouseButtons.None, 0, 0, 0))

            changed_folders = True

        Catch ex As Exception
            Err_msg_simple("dbafavorg > comdelf: ", ex.Message, "")
        End Try

    End Sub

	''' <summary>
	''' Creates a subfolder under the selected folder or the root (image "closed" or "fav"); with an
	''' object selected, nothing happens. The key is the parent's path key plus the cleaned name,
	''' and it is refused with a message if any node in the tree already has that Name.
	''' </summary>
	Private Sub comnew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comnew.Click
		On Error GoTo L0
        Dim newname, nodekey As String
        Dim nd_new As System.Windows.Forms.TreeNode
        Dim f As favobj
        Dim nd As System.Windows.Forms.TreeNode

        nd = tv.SelectedNode()

        If nd Is Nothing Then nd = tv.Nodes(0)

        If nd.ImageKey <> "closed" And nd.ImageKey <> "fav" Then Exit Sub

		newname = InputBox("Enter new folder name")

        If newname = "" Then Exit Sub

        newname = clean_folder_name(newname)

        nodekey = get_node_key(nd) & "\" & newname

        If node_exists_net(nodekey) Then Exit Sub

        ' The new node gets a "node" favobj, so GetNodeType and saving treat it as a folder.
        nd_new = tv.Nodes.Find(nd.Name, True)(0).Nodes.Add(nodekey, newname, "closed", "closed")
        f = New favobj
        f.entry_type = "node"
        f.folder = nodekey
        nd_new.Tag = f

        nd_new.EnsureVisible()

        changed_folders = True
		
		Exit Sub
		
L0: 
		Err_msg_simple("Unable to create new folder ", Err.Description, "")
		
	End Sub

    ' A folder name holds no semicolon, which becomes a space, and no backslash, which becomes a forward slash.
    Private Function clean_folder_name(ByVal newname As String) As String
        Return Replace(Replace(newname, ";", " "), "\", "/")
    End Function

    ''' <summary>
    ''' Saves, then closes; save_favourites handles its own errors, so the form closes even when the
    ''' save fails.
    ''' </summary>
    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        Try

            save_favourites()
            Me.Close()
        Catch ex As Exception
            Err_msg_simple("dbafavorg > comok_Click: ", ex.Message, "")
        End Try
    End Sub


	''' <summary>
	''' Renames the selected node; the root can't be renamed. An empty answer, including Cancel, or
	''' an unchanged name does nothing.
	''' </summary>
	Private Sub comrenf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrenf.Click
		On Error GoTo L0
		
		Dim nd As System.Windows.Forms.TreeNode
		Dim objname, newname, nodekey As String


        nd = tv.SelectedNode
        If nd Is Nothing Then Exit Sub
        If nd.Level = 0 Then
            MsgBox("Cannot rename the top-level entry")
            Exit Sub
        End If

        objname = nd.Text

        newname = InputBox("Enter new name for folder " & objname)

        tv.SelectedNode = nd

        If newname = "" Then Exit Sub

        newname = clean_folder_name(newname)

        If newname = objname Or newname = "" Then Exit Sub

        ' The duplicate check uses the parent's Name plus the new text. Only this node's Text and
        ' Name change, but keys written on save come from FullPath, so its descendants follow the
        ' new text too.
        nodekey = nd.Parent.Name & "\" & newname

        If node_exists_net(nodekey) Then Exit Sub

        nd.Text = newname
        nd.Name = nodekey

        changed_folders = True
		
		Exit Sub
		
L0: 
		Err_msg_simple("Unable to rename folder ", Err.Description, "")
		
	End Sub


	''' <summary>
	''' The order matters: the file name comes from db, read_favs fills entries, show_tree builds
	''' the tree, and the root click sets up the panel, all with loading True so control events
	''' don't write back.
	''' </summary>
	Private Sub dbafavorg_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Try
            initialise_form(Me, False)

            loading = True

            fav_fname = db.fav_fname
            Me.Text = "Organize Favorites (" & fav_fname & ")"

            ' The shared-across-databases checkbox is offered only when the database has a
            ' dbsysowner value.
            chkdbs.Visible = (db.dbsysowner <> "")

            read_favs()

            show_tree()

            tv_NodeClick(tv, New System.Windows.Forms.TreeNodeMouseClickEventArgs(tv.Nodes(0), 0, 0, 0, 0))

            loading = False

        Catch ex As Exception
            Err_msg_simple("dbafavorg > dbafavorg_Load: ", ex.Message, "")
        End Try

    End Sub


    ''' <summary>
    ''' Behaves exactly like Cancel, without saving.
    ''' </summary>
    Public Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        comcan_Click(comcan, New System.EventArgs())
    End Sub

	''' <summary>
	''' Exports the selected folder, or the root, and its subtree to a text file in the default
	''' directory. Keys are made relative to the folder's parent, so import_favs can place them
	''' under another folder.
	''' </summary>
	Public Sub menexport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexport.Click
        Dim save_fname As String
        Dim export_string As String
        Dim len_of_parentkey As Short
        Dim filter As String
        Dim filterindex As Short
        Dim title As String

        Try

            save_fname = Module1.opt.defdir.value & "\favexport_" & db.basename & ".txt"
            filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
            filterindex = 1
            title = ""

            save_fname = get_save_file_name(save_fname, filter, filterindex, title, "", True)

            If save_fname = "" Then Exit Sub

            If tv.SelectedNode Is Nothing Then tv.SelectedNode = tv.Nodes(0)

            If tv.SelectedNode.Parent Is Nothing Then
                ' 2 is the length of the root key "db", so exported keys start below the root.
                len_of_parentkey = 2 ' export from the top-level node
            Else
                len_of_parentkey = Len(get_node_key(tv.SelectedNode.Parent))
            End If

            export_string = export_favs(tv.SelectedNode, True, len_of_parentkey)

            save_file(save_fname, export_string, False, True, False, False, False, False)

        Catch ex As Exception
            Err_msg_simple("dbafavorg > menexport_Click: ", ex.Message, "")
        End Try


    End Sub


	''' <summary>
	''' Imports an exported file under the selected folder; with an object selected, under that
	''' object's folder. changed_folders is set even when the import stops early.
	''' </summary>
	Public Sub menimport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menimport.Click
		On Error GoTo L0
        Dim filter As String
        Dim filterindex As Short
		Dim title, fname, startkey As String

		fname = Module1.opt.defdir.value & "\favexport_" & db.basename & ".txt"

        filter = "Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
        filterindex = 1
        title = ""

        fname = get_open_file_name(fname, filter, filterindex, title, Nothing, "")

        If fname = "" Then Exit Sub

        If tv.SelectedNode Is Nothing Then tv.SelectedNode = tv.Nodes(0)

		Select Case GetNodeType(tv.SelectedNode.Tag)
			Case "node" 'if it's a node, the folder name is the startkey
                startkey = get_node_key(tv.SelectedNode)
			Case Else  'if it's an object, the startkey is the same as the parent.
                startkey = get_node_key(tv.SelectedNode.Parent)
        End Select

        import_favs(fname, startkey)

        changed_folders = True

        Exit Sub

L0: 
		Err_msg_simple("menimport", Err.Description, "")
	End Sub

	''' <summary>
	''' Saves without closing the form.
	''' </summary>
	Public Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click

        Try

            save_favourites()
            MsgBox("Favorites saved to " & fav_fname)

        Catch ex As Exception
            Err_msg_simple("dbafavorg > mensave_Click: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Moves a dragged node under the folder it is dropped on. Only TreeNode data is accepted, and
    ''' the target must be a folder or the root, since GetNodeType gives "node" for both.
    ''' </summary>
    Private Sub tv_DragDrop1(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tv.DragDrop


        Dim clientpoint As Point
        Dim tvnode As TreeNode
        Dim newNode As TreeNode


        Try

            'Make sure that the type of object can be dragged and dropped. 
            If e.Data.GetDataPresent("System.Windows.Forms.TreeNode", False) Then

                ' Get the end point.Because the drawing coordinates of the TreeView control   
                'based on the client coordinates. 
                clientpoint = CType(sender, TreeView).PointToClient(New Point(e.X, e.Y))

                'Get the node at the target end of the drag and drop operation. 
                tvnode = CType(sender, TreeView).GetNodeAt(clientpoint)

                'If the destination is not the node, return a value. 
                If tvnode Is Nothing Then Exit Sub

                Select Case GetNodeType(tvnode.Tag)
                    Case "node" 'if it's a folder, add the object
                    Case Else
                        Exit Sub
                End Select

                ' Get the Nodes to be moved. 
                newNode = CType(e.Data.GetData("System.Windows.Forms.TreeNode"), TreeNode)

                'Prevent the recursive situation when the destination is the drag and drop operation node. 
                If Not tvnode.Level = 0 Then
                    ' The drop is also refused when the target's parent shows the same text as the
                    ' dragged node.
                    If tvnode.Parent.Text = newNode.Text Then Exit Sub
                    ' Refuse a drop onto any node inside the dragged node's own subtree.
                    Dim anc As TreeNode = tvnode.Parent
                    Do While anc IsNot Nothing
                        If anc Is newNode Then Exit Sub
                        anc = anc.Parent
                    Loop
                End If

                ' A drop onto the dragged node itself does nothing.
                If tvnode.Equals(newNode) = False Then

                    'Use the Clone method to copy the node to the destination. 
                    tvnode.Nodes.Add(CType(newNode.Clone, TreeNode))
                    tvnode.Expand()
                    'To delete a node that is in another location, use the move mode. 
                    If e.Effect = DragDropEffects.Move Then
                        ' With Move, the original is removed after the copy is added; tv_ItemDrag
                        ' always offers Move and tv_DragEnter accepts it. The copy keeps its old
                        ' Name, but saving rebuilds keys from its new position.
                        newNode.Remove()
                    End If

                    changed_folders = True

                End If
            End If

        Catch ex As Exception
            Err_msg_simple("dbafavorg > tv_DragDrop1: ", ex.Message, "")
            
        End Try

    End Sub


    ''' <summary>
    ''' Accepts whatever effect the source allows; tv_ItemDrag offers only Move.
    ''' </summary>
    Private Sub tv_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tv.DragEnter

        e.Effect = e.AllowedEffect

    End Sub


    ''' <summary>
    ''' Moves the selection to the node under the cursor while dragging, to show the drop target;
    ''' this also fires AfterSelect and refreshes the detail panel. Cursor.Position is in screen
    ''' coordinates, hence PointToClient.
    ''' </summary>
    Private Sub tv_DragOver1(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles tv.DragOver

        Dim pos As Point
        Dim tvnode As TreeNode

        Try
            ' Select the Nodes to be moved. 
            If tv.SelectedNode.Level = 0 Then Exit Sub


            ' Because the drawing coordinates of the TreeView control only reference to the client. Coordinates.must switch the screen coordinates into  
            ' client coordinates. 
            pos = tv.PointToClient(System.Windows.Forms.Cursor.Position)

            tvnode = tv.GetNodeAt(pos)

            ' If the objective for the drag-and-drop operation of Nodes is empty, return. 
            If tvnode Is Nothing Then Exit Sub

            'If the objective node is not empty, Then select the objective as Nodes. 
            If tvnode Is Nothing = False Then
                tv.SelectedNode = tvnode
            End If

        Catch ex As Exception
            Err_msg_simple("dbafavorg > tv_DragOver1: ", ex.Message, "")
        End Try

    End Sub


    ''' <summary>
    ''' Starts a drag carrying the TreeNode itself, which tv_DragDrop1 reads back by its type name.
    ''' </summary>
    Private Sub tv_ItemDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemDragEventArgs) Handles tv.ItemDrag
        DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Runs SelectNode for the clicked node; tv_AfterSelect also calls it once the selection has
    ''' changed.
    ''' </summary>
    Private Sub tv_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick

        Dim nd As TreeNode


        nd = eventArgs.Node

        SelectNode(nd)

    End Sub

    ''' <summary>
    ''' Fills the detail fields and sets the buttons for a node, with loading True so the fields'
    ''' change events don't write back into the entry.
    ''' </summary>
    Private Sub SelectNode(ByVal node As TreeNode)


        Dim nodetype As String
        Dim isfolder As Boolean

        Dim f As favobj
        Dim txtyp As String

        loading = True

        Try


            If Not node.Tag Is Nothing And TypeOf node.Tag Is favobj Then
                f = node.Tag
            Else
                f = Nothing
            End If

            nodetype = GetNodeType(node.Tag)

            ' Delete is disabled only for a node at index 0 of level 0, the root.
            comdelf.Enabled = node.Index >= 1 Or node.Level >= 1
            btnMoveUp.Enabled = node.PrevNode IsNot Nothing
            btnMoveDown.Enabled = node.NextNode IsNot Nothing

            Select Case nodetype
                Case "node"
                    txtname.Text = ""
                    txtdesc.Text = ""
                    txttype.Text = ""
                    txtquery.Text = ""
                    comdelf.Text = "Delete Folder"
                    isfolder = True
                Case "obj"

                    ' add the detail to the object info box
                    If Not f Is Nothing Then
                        txtname.Text = ""
                        txtdesc.Text = ""
                        txtname.Text = f.ObjName
                        txtdesc.Text = f.Desc
                        ' Built-in types have fixed labels (query is Query, grd is Saved Results,
                        ' xcf is Chart); other types are looked up for the database group.
                        If f.objtype = "query" Then
                            txtyp = "Query"
                        ElseIf f.objtype = "grd" Then
                            txtyp = "Saved Results"
                        ElseIf f.objtype = "xcf" Then
                            txtyp = "Chart"
                        Else
                            ' do a lookup for the object type from grd_odbc
                            txtyp = get_objdesc_from_type(db.db_group, f.objtype)
                        End If
                        txttype.Text = txtyp
                        txtquery.Text = ""
                        ' The query field shows tname_id only for query and grd entries.
                        If f.objtype = "query" Or f.objtype = "grd" Then txtquery.Text = f.tname_id
                        chkschema.Checked = f.IsSchemaEntry

                        txtq.Text = f.queryno

                        ' Schema entries keep their description read-only.
                        txtdesc.Enabled = Not f.IsSchemaEntry

                        ' Checked means the entry has no database, so read_favs loads it for every
                        ' database.
                        If chkdbs.Visible Then chkdbs.Checked = f.database = ""
                    End If
                    comdelf.Text = "Delete Entry"
                    isfolder = False
            End Select

            ' New folder, rename and export are enabled only for folders; any type other than
            ' "node" leaves isfolder False.
            comnew.Enabled = isfolder
            comrenf.Enabled = isfolder
            menexport.Enabled = isfolder

            loading = False

        Catch ex As Exception

            Err_msg_simple("dbafavorg > SelectNode: ", ex.Message, "")

        End Try
    End Sub


    ''' <summary>
    ''' Writes the edited description straight into the selected entry's favobj, with semicolons
    ''' removed, the same character clean_folder_name removes from folder names.
    ''' </summary>
    Private Sub txtdesc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtdesc.TextChanged

        Try


            If loading Then Exit Sub

            If Not tv.SelectedNode Is Nothing And TypeOf tv.SelectedNode.Tag Is favobj Then
                Dim f As favobj = tv.SelectedNode.Tag
                f.Desc = Replace(txtdesc.Text, ";", "")
                changed_folders = True
            End If
        Catch ex As Exception
            Err_msg_simple("dbafavorg > txtdesc_TextChanged: ", ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' Moves the selected node one place up among its siblings by removing it and inserting it at
    ''' the previous sibling's index. With A, B, C and C selected, B is at index 1; C is removed,
    ''' and inserting at 1 gives A, C, B. The new order is saved because save_favs walks the tree in
    ''' display order.
    ''' </summary>
    Private Sub _comup_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveUp.Click
        Try


            Dim CurrentNode As System.Windows.Forms.TreeNode = Me.tv.SelectedNode
            Dim CurrentName As String = CurrentNode.Name


            If CurrentNode.Level = 0 Then Exit Sub

            If CurrentNode IsNot Nothing Then
                Dim PreviousNode As TreeNode = CurrentNode.PrevNode
                If PreviousNode Is Nothing = False Then
                    CurrentNode.Remove()
                    If PreviousNode.Parent IsNot Nothing Then
                        PreviousNode.Parent.Nodes.Insert(PreviousNode.Index, CurrentNode)
                    Else
                        Me.tv.Nodes.Insert(PreviousNode.Index, CurrentNode)
                    End If
                    Me.tv.SelectedNode = CurrentNode
                    Me.tv.Focus()
                Else
                    Me.tv.Focus()
                End If

            End If
        Catch ex As Exception
            Err_msg_simple("dbafavorg > _comup_0: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selected node down by moving its next sibling in front of it. With A, B, C and A
    ''' selected, B is removed and inserted at A's index 0, giving B, A, C, and A stays selected.
    ''' </summary>
    Private Sub _comup_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveDown.Click
        Try
            Dim CurrentNode As System.Windows.Forms.TreeNode = Me.tv.SelectedNode
            Dim CurrentName As String = CurrentNode.Name


            If CurrentNode.Level = 0 Then Exit Sub

            If CurrentNode IsNot Nothing Then
                Dim NextNode As TreeNode = CurrentNode.NextNode
                If NextNode IsNot Nothing Then
                    NextNode.Remove()
                    If CurrentNode.Parent IsNot Nothing Then
                        CurrentNode.Parent.Nodes.Insert(CurrentNode.Index, NextNode)
                    Else
                        Me.tv.Nodes.Insert(CurrentNode.Index, NextNode)
                    End If
                    Me.tv.SelectedNode = CurrentNode
                    Me.tv.Focus()
                Else
                    Me.tv.Focus()
                End If

            End If
        Catch ex As Exception
            Err_msg_simple("dbafavorg > _comup_1_Click: ", ex.Message, "")
        End Try

    End Sub

    Private Sub tv_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        ' work around for the fact that TreeNodeMouseClickEventArgs is called before the node has been selected.
        If tv.SelectedNode Is Nothing = False Then SelectNode(tv.SelectedNode)
    End Sub

    ''' <summary>
    ''' Checked makes the selected entry shared, with an empty database; unchecked ties it to
    ''' dbname. Folder entries get dbname on save anyway, in save_fav_entry.
    ''' </summary>
    Private Sub chkdbs_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkdbs.CheckedChanged

        Try


            If loading Then Exit Sub

            If Not tv.SelectedNode Is Nothing And TypeOf tv.SelectedNode.Tag Is favobj Then
                Dim f As favobj = tv.SelectedNode.Tag
                If chkdbs.Checked Then
                    f.database = ""
                Else
                    f.database = dbname
                End If
                changed_folders = True
            End If

        Catch ex As Exception
            Err_msg_simple("dbafavorg > chkdbs: ", ex.Message, "")
        End Try

    End Sub

End Class
