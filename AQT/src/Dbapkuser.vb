' Lets the user keep a list of unique keys per table in the text file named by db.pk_filename,
' shown in the xgpk grid as table, database and column rows. On load, each line of that file
' becomes a grid row. The database column is hidden. Adding a row picks a table through the modal
' dbanewtab dialog and its columns through the modal dbapk dialog, each read back through shared
' variables; the "..." button in a Cols cell reopens dbapk for the current row. Adding, deleting,
' sorting or using that button enables OK, which rewrites the whole file from the grid and
' disables OK again.
Partial Friend Class dbapkuser
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Must be set before the form loads, because Load reads db.pk_filename and db.Name, and adding
    ''' rows reads db.logon_database.
    ''' </summary>
    Public db As AQTDatabase
    Public Tname As String

    Private m_previousCurrentCell As Xceed.Grid.Cell
    Private m_cellvalue As String
    Private m_colFlag As Boolean

    ''' <summary>
    ''' Hands the table and its current column list to pk_splitcols with 3, then shows dbapk
    ''' modally. If dbapk_return is True afterwards, the result is pk_setcols(3); otherwise it is an
    ''' empty string, which every caller treats as a cancel.
    ''' </summary>
    Private Function get_pks(ByRef Tname As String, ByRef cols As String) As String
        Call pk_splitcols(cols, 3, db, Tname)

        ' dbapk is configured through its fields, so these assignments must come before
        ' ShowDialog.
        dbapk.db = db
        dbapk.Tname = Tname
        dbapk.called_by_data = False
        dbapk.ask_to_save_pk = False
        dbapk.auto_save_pk = False
        dbapk.ShowDialog()

        If dbapk_return = True Then
            get_pks = pk_setcols(3)
        Else
            get_pks = ""
        End If
    End Function

    ''' <summary>
    ''' Sets dbanewtab's shared flags and fields so it picks a single table, with no database list,
    ''' other databases or copy option. After the modal dialog closes, the chosen name is returned,
    ''' or "" if none was chosen.
    ''' </summary>
    Private Function get_table() As String
        dbanewtab_tabonly = True
        dbanewtab_schemaonly = False
        dbanewtab_comfrom = "S"
        dbanewtab.db = db
        dbanewtab.dbg = db.db_group
        dbanewtab.title = "Select Table"
        dbanewtab.set_table_list("")
        dbanewtab.showdblist = False
        dbanewtab.allow_diffdb = False
        dbanewtab.showcopy = False
        dbanewtab_type = ""
        dbanewtab.ShowDialog()

        ' Len returns 0 for Nothing as well as for an empty name, so both give "".
        If Len(dbanewtab_tabname) > 0 Then
            get_table = dbanewtab_tabname
        Else
            get_table = ""
        End If
    End Function

    ''' <summary>
    ''' Each line is parsed into the one reused pk_type, and lines whose Tname comes out empty are
    ''' skipped. An error reports and stops the loop, keeping the rows already added.
    ''' </summary>
    Private Sub load_pks()
        On Error GoTo err_handler

        Dim pk As New pk_type

        Dim clines As Collection = read_file_lines(db.pk_filename)
        Dim line As String
        Dim r As Xceed.Grid.DataRow

        For Each line In clines
            pk.FromString(line)
            If pk.Tname <> "" Then
                r = xgpk.DataRows.AddNew
                r.Cells(0).Value = pk.Tname
                r.Cells(1).Value = pk.dbname
                r.Cells(2).Value = removebrak(pk.cols)
                r.EndEdit()
                r = Nothing

            End If
        Next

        xgpk.Columns(0).Width = 200
        Exit Sub

err_handler:
        Call err_msg_simple("load_pks", Err.Description)
    End Sub

    ''' <summary>
    ''' Cols starts empty, so pk_splitcols gets no preselected columns for a new entry.
    ''' </summary>
    Private Sub comadd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comadd.Click
        On Error GoTo err_handler
        Dim tn As String
        Dim r As Integer
        Dim pk As String
        Dim cols As String

        tn = get_table()
        If tn = "" Then Exit Sub

        ' A duplicate needs both table and database to match. For example, with a row ("ORDERS",
        ' "SALES"), picking ORDERS while logged on to SALES is refused, but under HR it is added.
        For r = 0 To xgpk.DataRows.Count - 1
            If xgpk.DataRows(r).Cells(0).Value = tn And xgpk.DataRows(r).Cells(1).Value = db.logon_database Then
                MsgBox("An entry for this table already exists", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
        Next

        cols = ""
        pk = get_pks(tn, cols)
        If pk = "" Then Exit Sub

        Dim nr As Xceed.Grid.DataRow
        nr = xgpk.DataRows.AddNew
        nr.Cells(0).Value = tn
        nr.Cells(1).Value = db.logon_database
        nr.Cells(2).Value = pk
        nr.EndEdit()
        nr = Nothing

        Call resize_grid_xg(xgpk, 1.4)

        comok.Enabled = True
        Exit Sub
err_handler:
        Call err_msg_simple("comadd", Err.Description)
    End Sub

    Private Sub comcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcancel.Click
        Me.Close()
    End Sub

    Private Sub comdelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdelete.Click

        ' On an empty grid nothing is removed and OK stays as it was.
        If xgpk.DataRows.Count < 1 Then Exit Sub

        xgpk.DataRows.Remove(CType(xgpk.CurrentRow, Xceed.Grid.DataRow))

        comok.Enabled = True
    End Sub

    Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
        show_help(29)
    End Sub

    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        pk_write_from_grid()
        comok.Enabled = False
    End Sub

    ''' <summary>
    ''' OpenMode.Output truncates the file, so the grid becomes its entire contents, written in grid
    ''' row order; rows lacking a table or columns are dropped.
    ''' </summary>
    Private Sub pk_write_from_grid()
        On Error GoTo err_handler
        Dim r As Short
        Dim t As String
        Dim fn As Short = 0
        Dim pk As New pk_type


        fn = FreeFile()
        FileOpen(fn, db.pk_filename, OpenMode.Output)

        For r = 0 To xgpk.DataRows.Count - 1
            pk.Tname = xgpk.DataRows(CInt(r)).Cells(0).Value
            pk.dbname = xgpk.DataRows(CInt(r)).Cells(1).Value
            pk.cols = xgpk.DataRows(CInt(r)).Cells(2).Value
            If pk.Tname <> "" And pk.cols <> "" Then
                t = pk_to_string(pk)
                PrintLine(fn, t)
            End If
        Next

        FileClose(fn)
        ' Follows the grid's row count, not the number of lines written, so rows dropped above
        ' still count.
        db.has_pkfile = xgpk.DataRows.Count > 0

        Exit Sub

err_handler:
        Call err_msg_simple("pk_write", Err.Description)
    End Sub


    ''' <summary>
    ''' The three columns must exist before load_pks fills cells by index 0 to 2, and column 2 is
    ''' made editable and given the custom editor only after loading.
    ''' </summary>
    Private Sub dbapkuser_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_handler
        Call initialise_form(Me, False)

        Me.Text = "User-Defined Keys for " & db.Name & " (" & db.pk_filename & ")"
        Me.lblmsg.Text = "You can use this window to define Unique Keys for your tables and views. This is useful in cases when these keys cannot be defined to the database."

        Call grid_setup_xg(xgpk, True, True, "simple")
        Me.GroupByRow1.Visible = False
        Call grid_setcols_xg(xgpk, "Table,Database,Cols", "", False, "", "", "", True, "", False, "")

        xgpk.Columns.Item(1).Visible = False
        xgpk.Columns(2).Width = 200
        xgpk.Columns(2).ReadOnly = False

        Me.ColumnManagerRow1.Font = New Font(Me.ColumnManagerRow1.Font.Name, Me.ColumnManagerRow1.Font.Size, FontStyle.Bold)

        Call load_pks()

        ' The handlers below find this button at the editor's Controls index 1, after the text
        ' area that ButtonClick reads at index 0. It stays hidden until a cell edit starts.
        Dim editor As New Xceed.Editors.WinTextBox
        Dim dropbutton As New System.Windows.Forms.Button()
        dropbutton.Visible = False
        dropbutton.Text = "..."
        dropbutton.Width = 20
        dropbutton.BackColor = System.Drawing.Color.LightGray
        editor.Controls.Add(dropbutton)

        xgpk.Columns(2).CellEditorManager = New Xceed.Grid.Editors.TextEditor(editor)
        AddHandler xgpk.Columns(2).CellEditorManager.ActivatingControl, AddressOf CellEditorManager_ActivatingControl
        AddHandler xgpk.Columns(2).CellEditorManager.DeactivatingControl, AddressOf CellEditorManager_DeactivatingControl

        xgpk.Columns(2).CellViewerManager = New Xceed.Grid.Viewers.TextViewer(editor)

        Exit Sub

err_handler:
        Call err_msg_simple("Form_Load", Err.Description)
    End Sub

    Private Sub dbapkuser_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        'Xceed: This functionality is not needed, thanks to the new grid's auto-sizing abilities.
        Exit Sub
    End Sub


    ''' <summary>
    ''' Sorting changes the order in which rows are written, so it counts as an unsaved change.
    ''' </summary>
    Private Sub xgpk_Sorted(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgpk.Sorted
        comok.Enabled = True

    End Sub

    ''' <summary>
    ''' Shows the button and attaches its click handler for this edit. The deactivating handler
    ''' hides it and detaches the handler again, so repeated edits do not stack handlers.
    ''' </summary>
    Private Sub CellEditorManager_ActivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        CType(CType(e.Control, Xceed.Editors.WinTextBox).Controls.Item(1), Button).Visible = True
        AddHandler CType(CType(e.Control, Xceed.Editors.WinTextBox).Controls.Item(1), Button).Click, AddressOf ButtonClick
    End Sub

    Private Sub CellEditorManager_DeactivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Dim nButton As Button = CType(CType(e.Control, Xceed.Editors.WinTextBox).Controls.Item(1), Button)
        nButton.Visible = False
        RemoveHandler nButton.Click, AddressOf ButtonClick
    End Sub

    ''' <summary>
    ''' Reopens dbapk with the current row's table and columns. On a non-empty result, it writes the
    ''' new list both to the open editor's text area and to the cell value, so the two agree, and it
    ''' marks the change for saving.
    ''' </summary>
    Private Sub ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Pk As String
        Dim selectedIndex As Int32 = xgpk.DataRows.IndexOf(xgpk.CurrentRow)
        Dim tn As String = xgpk.DataRows(selectedIndex).Cells(0).Value.ToString()
        Dim cols As String = xgpk.DataRows(selectedIndex).Cells(2).Value.ToString()

        Pk = get_pks(tn, cols)
        If Pk <> "" Then
            CType(xgpk.CurrentCell.CellEditorControl.Controls.Item(0), Xceed.Editors.TextBoxArea).Text = Pk
            xgpk.DataRows(selectedIndex).Cells(2).Value = Pk
            comok.Enabled = True
        End If

    End Sub

End Class
