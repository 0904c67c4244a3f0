' Event handlers for a data-load form. They set up the source-column grid, and they keep each
' row's sample value and field name in step with the load spec being typed. They build the
' source-type tree and react to checkboxes and combo boxes by updating the shared load_options,
' db, source_db and create-mode state, usually finishing with set_warning. The editor TextChanged
' hook is attached when a Load Spec cell editor activates and removed when it deactivates, so it
' only fires while that column is being edited. Primary-key lookup runs through get_primary_key
' and then the dbapk dialog.
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports Xceed.Grid
Imports Xceed.Grid.Commands
Imports Xceed.Grid.Editors
Imports Xceed.Editors

Partial Friend Class dbaload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses below can bind to these controls.
    ''' </summary>
    Public WithEvents tvsource As System.Windows.Forms.TreeView
    Public WithEvents chksametab1 As System.Windows.Forms.CheckBox
    Public WithEvents chksametab2 As System.Windows.Forms.CheckBox
    Public WithEvents chkscript As System.Windows.Forms.CheckBox
    Public WithEvents frmtab As System.Windows.Forms.GroupBox

    Private Sub setup_xgsource()


        Dim header_row_exists As Boolean
        Try

            ' Columns are created only on the first call. Later calls reuse them, so column
            ' indexes stay fixed: 0 Field Name, 1 Type, 2 Load Spec, 3 Sample of Data, 4 Sort, 5
            ' Nulls.
            If xgSource.Columns.Count = 0 Then
                ModGrid.grid_setup_xg(xgSource, True, True, "simple")
                ModGrid.grid_setcols_xg(xgSource, "Field Name,Type,Load Spec,Sample of Data,Sort, Nulls", "", False, "s,s,s,s,i,b", "t,t,t,t,f,f", "t,t,f,t,t", True, "", False, "")
                xgSource.RowSelectorPane.Visible = True
                xgSource.SelectionMode = SelectionMode.None


            End If
            ColumnManagerRow2.Font = New Font(ColumnManagerRow2.Font, FontStyle.Regular)

            ' Removing before adding keeps exactly one subscription even when setup runs
            ' repeatedly; otherwise each call would add another duplicate handler.
            RemoveHandler drtS.CellValueChanged, AddressOf drtS_CellValueChanged
            AddHandler drtS.CellValueChanged, AddressOf drtS_CellValueChanged

            ' Same remove-then-add pattern for the Load Spec column editor, whose
            ' activate/deactivate events attach and detach the live text-change hook.
            RemoveHandler xgSource.Columns(2).CellEditorManager.ActivatingControl, AddressOf CellEditorManager_ActivatingControl
            RemoveHandler xgSource.Columns(2).CellEditorManager.DeactivatingControl, AddressOf CellEditorManager_DeactivatingControl
            AddHandler xgSource.Columns(2).CellEditorManager.ActivatingControl, AddressOf CellEditorManager_ActivatingControl
            AddHandler xgSource.Columns(2).CellEditorManager.DeactivatingControl, AddressOf CellEditorManager_DeactivatingControl


            ' Looks for an existing TextRow among the fixed header rows so the "Columns in Source"
            ' header is only added once.
            For Each Rowx As Xceed.Grid.Row In xgSource.FixedHeaderRows
                If TypeOf (Rowx) Is Xceed.Grid.TextRow Then
                    header_row_exists = True
                End If
            Next

            If Not header_row_exists Then
                trSource = add_header_row(xgSource, "Columns in Source")
            Else
                header_row_exists = False
            End If

        Catch ex As Exception
            err_msg_simple("dbaload > setup_xgsource: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Hooks TextChanged only when the activated editor is a WinTextBox; other editor types get no
    ''' live update.
    ''' </summary>
    Private Sub CellEditorManager_ActivatingControl(ByVal sender As Object, _
      ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)

        Try


            If TypeOf e.Control Is Xceed.Editors.WinTextBox Then

                Dim Textbox As Xceed.Editors.WinTextBox = CType(e.Control, Xceed.Editors.WinTextBox)

                ' Attach event handlers where needed.
                AddHandler Textbox.TextBoxArea.TextChanged, AddressOf editor_TextChanged
            End If
        Catch ex As Exception
            err_msg_simple("dbaload > CellEditorManager_ActivatingControl: ", ex.Message, "")
        End Try

    End Sub

    Private Sub CellEditorManager_DeactivatingControl(ByVal sender As Object, _
     ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
        Try


            ' The cast is unconditional; if the control is not a WinTextBox, the exception is
            ' reported through err_msg_simple.
            Dim textbox As Xceed.Editors.WinTextBox = CType(e.Control, Xceed.Editors.WinTextBox)

            ' Detach event handlers where needed.
            RemoveHandler textbox.TextBoxArea.TextChanged, AddressOf editor_TextChanged
        Catch ex As Exception
            err_msg_simple("dbaload > CellEditorManager_DeactivatingControl: ", ex.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' Recomputes the current row's Sample cell from its Load Spec, and fills Field Name when the
    ''' spec refers to a numbered source heading.
    ''' </summary>
    Private Sub editor_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim cell_value As String
        Dim Textbox As Xceed.Editors.WinTextBoxBase
        Dim header_value, val_dummy As String
        Dim header_number As Integer
        Dim data_row As Xceed.Grid.DataRow


        Try

            data_row = xgSource.CurrentRow
            ' While editing, the typed text is read from the editor itself, because the cell value
            ' is not committed yet; otherwise the stored cell value is used.
            If xgSource.CurrentCell.IsBeingEdited = True Then
                Textbox = CType(xgSource.CurrentCell.CellEditorControl, Xceed.Editors.WinTextBox)
                cell_value = Textbox.TextBoxArea.Text
            Else
                cell_value = CStr(data_row.Cells(2).Value)
            End If

            ' The row number passed is 1-based (Index + 1), the same numbering source_setvalue_all
            ' uses.
            data_row.Cells(3).Value = load_setvalue(cell_value, source_data, source_data_size, data_row.Index + 1)

            ' Without headings, the sample is still refreshed but Field Name is left untouched.
            If source_headings Is Nothing Then
                Exit Sub
            End If
            header_value = ""
            val_dummy = cell_value
            ' Example: "<3>" becomes "3" after Mid drops the first and last characters, and the
            ' text before ":" is then taken. If 3 lies between 1 and UBound(source_headings),
            ' Field Name becomes source_headings(3); any other spec clears Field Name to "".
            If val_dummy.StartsWith("<") And val_dummy.EndsWith(">") Then

                val_dummy = VB.Mid(val_dummy, 2, Len(val_dummy) - 2)
                val_dummy = text_before(val_dummy, ":")
                If IsNumeric(val_dummy) Then
                    header_number = Val(val_dummy)
                    If header_number > 0 And header_number <= UBound(source_headings) Then
                        header_value = source_headings(header_number)
                    End If
                End If
            End If
            data_row.Cells(0).Value = header_value
        Catch ex As Exception
            err_msg_simple("dbaload > editor_TextChanged: ", ex.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' Builds the tree only once, since existing nodes cause an early exit.
    ''' </summary>
    Private Sub build_tv()
        Try
            If tvsource.Nodes.Count > 0 Then Exit Sub
            prevnode = Nothing
            Dim kNode As TreeNode
            Dim kk As String
            kk = "opt"

            tvsource.ImageList = dbamdi.imglAQT
            tvsource.ItemHeight = 25


            ' Root key "opt". The child keys F, X, T and Q are the values set_tv_selected matches,
            ' and X is also the source_type checked for Excel below.
            kNode = tvsource.Nodes.Add(kk, "Load data from", "load", "load")
            kNode = tvsource.Nodes.Find(kk, True)(0).Nodes.Add("F", "File", "csv2", "csv2")
            ' Making the first child visible expands the root so all four choices show.
            kNode.EnsureVisible()
            kNode = tvsource.Nodes.Find(kk, True)(0).Nodes.Add("X", "Excel Worksheet", "excel", "excel")
            kNode = tvsource.Nodes.Find(kk, True)(0).Nodes.Add("T", "Table", "table", "table")
            kNode = tvsource.Nodes.Find(kk, True)(0).Nodes.Add("Q", "Query", "sql", "sql")
        Catch ex As Exception
            err_msg_simple("dbaload > build_tv: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Searches only the direct children of the first root node by Name. If nothing matches, the
    ''' current selection is unchanged; if the tree is empty, the error goes to err_msg_simple.
    ''' </summary>
    Private Sub set_tv_selected(ByRef tvkey As String)
        Dim i As Short
        Try

            For i = 0 To tvsource.Nodes(0).Nodes.Count - 1
                If tvsource.Nodes(0).Nodes(i).Name = tvkey Then
                    tvsource.SelectedNode = tvsource.Nodes(0).Nodes(i)
                End If
            Next
        Catch ex As Exception
            err_msg_simple("dbaload > set_tv_selected: ", ex.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' Refreshes every row's Sample cell from its Load Spec column.
    ''' </summary>
    Private Sub source_setvalue_all()
        Dim i As Short
        Dim change_culture_xl As Boolean
        Try
            ' For Excel sources not read natively, CultureSet is applied around the whole loop.
            If load_options.source_type = "X" And Not chkxlnative.Checked Then
                CultureSet()
                change_culture_xl = True
            End If
            For i = 0 To xgSource.DataRows.Count - 1
                xgSource.DataRows(i).Cells(3).Value = load_setvalue(CStr(xgSource.DataRows(i).Cells(2).Value), source_data, source_data_size, i + 1)

            Next
        Catch ex As Exception

            err_msg_simple("dbaload > source_setvalue_all: ", ex.Message, "")
        End Try
        ' Placed after the Try so the culture is restored even when a row fails.
        If change_culture_xl Then
            CultureReset()
        End If

    End Sub

    ''' <summary>
    ''' Create-table mode enables the target frame and mapping text and makes the xgTab definition
    ''' columns editable. The scan button is shown only when the source is also a file.
    ''' </summary>
    Private Sub chkcreate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkcreate.CheckStateChanged
        Dim chk As Boolean = chkcreate.Checked
        frmtab.Enabled = chk
        create_table_mode = chk
        txtmapping.Enabled = chk
        xgtab_set_cols_visible(chk)
        btnscan.Visible = chk And load_options.source_isfile

        If chkcreate.Checked Then
            load_xgtarget_grid()
            ' Any error from the focus or status update is ignored from here on in this handler.
            On Error Resume Next
            _cmbtable_0.Focus()
            ToolStripStatusLabel1.Text = "See the Options tab for Create Table Options"

        Else
            ' Leaving create mode re-applies the target table name typed in the first table combo.
            change_table_name(0)

        End If
        set_warning()
    End Sub
    ''' <summary>
    ''' Columns 1 and 2 are read-only and column 3 is hidden unless in create mode.
    ''' </summary>
    Private Sub xgtab_set_cols_visible(ByVal createmode As Boolean)
        xgTab.Columns(1).ReadOnly = Not (createmode)
        xgTab.Columns(2).ReadOnly = Not (createmode)
        xgTab.Columns(3).Visible = (createmode)
    End Sub
    Private Sub chkdel_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkdel.CheckStateChanged

        set_warning()
    End Sub
    Private Sub chkdrop_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkdrop.CheckStateChanged
        set_warning()
    End Sub

    ''' <summary>
    ''' Bound without a Handles clause. Mode 0 enables the bulk options; either mode 0 or mode 1
    ''' enables the script checkbox.
    ''' </summary>
    Private Sub chkmode_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            chkscript.Enabled = chkmode(0).Checked Or chkmode(1).Checked
            txtbulk.Enabled = chkmode(0).Checked
            chkbulk.Enabled = chkmode(0).Checked
        Catch ex As Exception

            err_msg_simple("dbaload > chkmode_CheckStateChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub chksametab1_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chksametab1.CheckStateChanged
        Try
            ' Stores the flag and applies the same-schema naming only when it is checked;
            ' unchecking does not undo names already set.
            load_options.same_schema_name = chksametab1.CheckState = System.Windows.Forms.CheckState.Checked
            If load_options.same_schema_name Then
                set_source_same_schema_name()
            End If
        Catch ex As Exception

            err_msg_simple("dbaload > chksametab1_CheckStateChanged: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as chksametab1, for the same-name option.
    ''' </summary>
    Private Sub chksametab2_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chksametab2.CheckStateChanged
        Try
            load_options.same_name = chksametab2.CheckState = System.Windows.Forms.CheckState.Checked
            If load_options.same_name Then
                set_source_same_name()
            End If
        Catch ex As Exception

            err_msg_simple("dbaload > chksametab1_CheckStateChanged: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 selects the target database; indexes 1 and 2 select the source database. Index 2
    ''' also hides the Type column (column 1) of the source grid.
    ''' </summary>
    Private Sub cmbdbs_TextChanged(ByVal index As Short)
        Dim d As AQTDatabase
        Try
            d = Databases.GetComboItem(cmbdbs(index))

            Select Case index
                Case 0
                    db = d
                    set_dbs_color(db)
                Case 1
                    source_db = d
                Case 2
                    source_db = d
                    xgSource.Columns(1).Visible = False
            End Select
            ' A target change reloads xgTab for the current table name; a source change calls
            ' reset_source.
            Select Case index
                Case 0
                    load_xgtab(db, _cmbtable_0.Text)
                Case 1, 2
                    reset_source()
            End Select


            ' The date checkbox is shown only when the target database's aqt_type is "O", and it
            ' is checked whatever index changed.
            If db IsNot Nothing Then
                chktodate.Visible = (db.aqt_type = "O")
            End If

        Catch ex As Exception

            err_msg_simple("dbaload > cmbdbs_TextChanged: ", ex.Message, "")
        End Try
    End Sub


    ''' <summary>
    ''' Always treats the change as coming from source combo 1.
    ''' </summary>
    Private Sub cmbdbs_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Try
            cmbdbs_TextChanged(1)
        Catch ex As Exception

            err_msg_simple("dbaload > cmbdbs_SelectedIndexChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub cmbmode_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbmode.TextChanged
        set_warning()
    End Sub

    Private Sub cmbmode_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbmode.SelectedIndexChanged
        Try


            set_warning()
            change_load_mode()

            ' For any mode past the first, the primary key is fetched automatically, but only when
            ' no key has been typed yet.
            If cmbmode.SelectedIndex > 0 And txtkey.Text = "" Then
                get_pk_for_table()
            End If

        Catch ex As Exception
            err_msg_simple("dbaload > cmbmode_SelectedIndexChanged: ", ex.Message, "")
        End Try
    End Sub
    Private Sub cmbsheet_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbsheet.TextChanged

        ' The view button needs a sheet name.
        _comview_1.Enabled = cmbsheet.Text <> ""
    End Sub


    ''' <summary>
    ''' Bound without a Handles clause. It marks a manual name change only outside create mode; the
    ''' Leave handlers clear the flag after applying the name.
    ''' </summary>
    Private Sub cmbtable_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If chkcreate.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            table_name_changed = True
        End If


    End Sub


    Private Sub _cmbtable_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbtable_0.SelectedIndexChanged
        Try

            change_table_name(0)
        Catch ex As Exception

            err_msg_simple("dbaload > _cmbtable_0_SelectedIndexChanged: ", ex.Message, "")
        End Try
    End Sub
    Private Sub _cmbtable_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbtable_1.SelectedIndexChanged
        Try
            change_table_name(1)
        Catch ex As Exception

            err_msg_simple("dbaload > _cmbtable_1_SelectedIndexChanged: ", ex.Message, "")
        End Try
    End Sub
    Private Sub _cmbtable_0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbtable_0.Leave
        Try
            change_table_name(0)
            table_name_changed = False
        Catch ex As Exception

            err_msg_simple("dbaload > _cmbtable_0_Leave: ", ex.Message, "")
        End Try
    End Sub
    Private Sub _cmbtable_1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbtable_1.Leave
        Try
            change_table_name(1)
            table_name_changed = False
        Catch ex As Exception

            err_msg_simple("dbaload > _cmbtable_1_Leave: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        ' The abort flag is set before AbortQuery, which is passed the database and the Tag stored
        ' on the button.
        abort = True
        AbortQuery(db, comabort.Tag)

    End Sub

    Private Sub comact_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comact.Click
        Dim excel_warnings As String
        Try
            excel_warnings = ""
            ' Opens the local load file in Excel, read-only when chkro is checked, and shows the
            ' workbook only if opening produced no warnings.
            xs = excel_open_file(load_options.local_filename, "", xa, xw, excel_warnings, False, False, chkro.Checked)
            If excel_warnings = "" Then
                xw.Activate()
                xa.Visible = True
            End If
        Catch ex As Exception

            err_msg_simple("dbaload > comact_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A target table name is required before looking up its key.
    ''' </summary>
    Private Sub comkey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comkey.Click
        If _cmbtable_0.Text = "" Then
            MsgBox("Specify a target table first")
            On Error Resume Next
            _cmbtable_0.Focus()
        Else
            query_pk_for_table()

            set_pk_list()
        End If
    End Sub
    ''' <summary>
    ''' Loads primary-key information for the target table, then lets the user review it in the
    ''' dbapk dialog, with saving offered by prompt rather than done automatically.
    ''' </summary>
    Private Sub query_pk_for_table()

        Dim tname As String

        Try

            tname = _cmbtable_0.Text
            If dbug Then
                Call mod_trace("dbaloadPK", tname, "", "", "", "", "", "", "")
            End If
            get_primary_key(db, 3, "", "", "", ToolStripStatusLabel1, comabort, True, tname, Nothing)
            dbapk.db = db
            dbapk.Tname = tname
            dbapk.called_by_data = False
            dbapk.ask_to_save_pk = True
            dbapk.auto_save_pk = False
            dbapk.ShowDialog()
            ' When indnum(3) is 0 after the dialog, set_pk_list is skipped here.
            If indnum(3) = 0 Then Exit Sub
            set_pk_list()
        Catch ex As Exception

            err_msg_simple("dbaload > query_pk_for_table: ", ex.Message, "")
        End Try
    End Sub

End Class
