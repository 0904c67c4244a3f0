''' <summary>
''' Adds an object, a query file or a schema to a folder of the connection's favourites file
''' (db.fav_fname), or, when no object is given, a new folder. The caller sets the fields below
''' before ShowDialog.
''' </summary>
Partial Friend Class dbafavadd

    Public db As AQTDatabase
    Public dbname As String = ""
    Public objname As String = ""
    Public objtype As String = ""
    Public creator_id As String = ""
    Public tname_id As String = ""
    Public tname_id2 As String = ""
    Public schema As String = ""
    Public queryno As Short
    Public showpref As Boolean
    Public AddSchema As Boolean
    Public cannot_change_query As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub dbafavadd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
    End Sub

    '--Filled from the fields at each showing: the default instance is shown again and again.
    Private Sub dbafavadd_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Not Visible Or db Is Nothing Then Exit Sub
        Try
            favourites_show_nodes(db, cmbfolder, dbname)
            ' A query is shown by its file's name; the file itself is kept as its tname_id.
            txtname.Text = IIf(objtype = "query", file_fname(objname), objname)
            txtname.ReadOnly = cannot_change_query
            txtdesc.Text = ""
            txtdesc.Enabled = objname <> ""
            lblname.Text = IIf(objname = "", "New folder", "Name")
            comnewfolder.Visible = objname <> ""
        Catch ex As Exception
            err_msg_simple("dbafavadd > show: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comnewfolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comnewfolder.Click
        Try
            Dim t As String = InputBox("Enter folder name. This will be a subfolder of folder """ & cmbfolder.Text & """", "", "", -1, -1)
            If t = "" Then Exit Sub
            If add_folder(t) Then favourites_changed_folders(db.fav_fname)
        Catch ex As Exception
            err_msg_simple("dbafavadd > comnewfolder_Click: ", ex.Message, "")
        End Try
    End Sub

    '--A folder named t under the chosen folder; it is then the chosen folder.
    Private Function add_folder(ByVal t As String) As Boolean
        Dim f As New favobj
        f.entry_type = "node"
        f.database = dbname
        f.folder = cmbfolder.Text & "\" & Replace(t, "\", " ")
        If favourites_object_exists(db.fav_fname, dbname, "node", f.folder, "", "") Then
            MsgBox("A folder with this name already exists")
            Return False
        End If
        save_file(db.fav_fname, favourites_to_string(f), True, False, False, False, False, True)
        favourites_show_nodes(db, cmbfolder, dbname)
        cmbfolder.Text = f.folder
        Return True
    End Function

    Private Sub comok_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comok.Click
        Try
            If Trim(txtname.Text) = "" Then
                MsgBox("Enter a name first")
                Exit Sub
            End If
            If objname = "" Then
                If Not add_folder(Trim(txtname.Text)) Then Exit Sub
                favourites_changed_folders(db.fav_fname)
                Me.Close()
                Exit Sub
            End If
            Dim f As New favobj
            f.entry_type = "obj"
            f.database = dbname
            f.folder = cmbfolder.Text
            f.ObjName = Trim(txtname.Text)
            f.objtype = objtype
            f.Desc = txtdesc.Text
            f.tname_id = IIf(objtype = "query" And tname_id = "", objname, tname_id)
            f.schema = schema
            f.schema_id = creator_id
            f.queryno = queryno
            f.showpref = showpref
            f.IsSchemaEntry = AddSchema
            If favourites_object_exists(db.fav_fname, dbname, "obj", f.folder, f.ObjName, f.objtype) Then
                MsgBox(f.ObjName & " is already in folder " & f.folder)
                Exit Sub
            End If
            Dim m As String = save_file(db.fav_fname, favourites_to_string(f), True, False, False, False, False, True)
            If m <> "" Then
                MsgBox(m)
                Exit Sub
            End If
            ' A schema entry stands in the favourites tree, which the explorers then rebuild.
            If AddSchema Then favourites_changed_folders(db.fav_fname)
            Me.Close()
        Catch ex As Exception
            err_msg_simple("dbafavadd > comok_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comcan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub
End Class
