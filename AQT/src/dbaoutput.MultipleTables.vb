' Holds the multi-table side of the export form, where every chosen table of one schema is
' exported in a single run. prompt_for_target_database gets a schema from the shared dbanewtab
' dialog. LoadTablesGrid then fills the xg grid with one row per table, holding the Select, Table,
' Comments and Rows Exported columns, and stores a resolved name in each row's Tag. Filter, select
' and show-selected controls change which rows are checked or visible. RunMultipleExports hands
' the checked, visible rows to Export_multiple_Tables while running_export blocks closing the
' form. SaveOptions_AllTables turns the grid selection into include or exclude lists on
' export_options, and ApplyIncludeExclude turns those lists back into check marks.
Imports Xceed.Grid

Partial Friend Class dbaoutput
    Inherits System.Windows.Forms.Form

#Region "Form events"

    Private Sub cmbfile_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbfile.TextChanged
        Try
            ' The handler does nothing until export_options exists, so text set before then is not
            ' recorded in the options.
            If export_options Is Nothing Then Exit Sub
            export_options.filename = cmbfile.Text
            ' InStrRev gives the 1-based position of the last dot, or 0 if there is none. For
            ' "out.csv" i is 4 and txtctl becomes "out_ctl.csv". The i > 1 test skips names with
            ' no dot and names like ".csv" whose only dot is the first character.
            Dim i As Short = InStrRev(export_options.filename, ".")
            If i > 1 Then
                txtctl.Text = Strings.Left(export_options.filename, i - 1) & "_ctl" & Mid(export_options.filename, i)
            End If

            txtxdtd.Text = file_name(file_fname(cmbfile.Text)) & ".dtd"
            ' Separate remembered names are kept for Excel output (delim "X") and for every other
            ' format, so one format does not overwrite the other's name. Nothing is remembered
            ' while doing_nodeclick is set.
            If Not doing_nodeclick Then
                Dim fname As String = file_fname(cmbfile.Text)
                If export_options.delim = "X" Then
                    export_options.filename_excel = fname
                Else
                    default_filename = fname
                End If
            End If

            ' When the option is off, the visibility of grpDL is left as it was.
            If opt.DLEnableInterface.value Then
                grpDL.Visible = IsDLFile(cmbfile.Text)
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the file and directory combos from inlist. The user's current text is saved first
    ''' and written back afterwards, so clearing the items does not lose what was typed.
    ''' </summary>
    Private Sub load_cmbfile(ByVal inlist As Collection)
        Dim curval As String
        Try
            curval = cmbfile.Text
            cmbfile.Items.Clear()
            For Each f As String In inlist
                cmbfile.Items.Add(f)
            Next

            ' Setting Text raises cmbfile_TextChanged again, which pushes the restored name back
            ' into export_options.
            cmbfile.Text = curval

            cmbdir.Items.Clear()
            For Each f As String In inlist
                cmbdir_AddOne(f)
            Next
            ' The directory combo is filled by cmbdir_AddOne for each entry, then set from
            ' file_ext of the saved text rather than from the first entry.
            cmbdir.Text = file_ext(curval)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbencoding_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbencoding.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.file_encoding = cmbencoding.Text
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Form controls"

    ''' <summary>
    ''' Maps an index to one of the separately named radio buttons, acting like a control array. Any
    ''' index outside the listed cases falls through to the last control, so opt_nul(7) returns
    ''' optnul2.
    ''' </summary>
    Private Function opt_nul(ByVal index As Short) As System.Windows.Forms.RadioButton
        Try
            Select Case index
                Case 0
                    opt_nul = optnul0
                Case 1
                    opt_nul = optnul1
                Case Else
                    opt_nul = optnul2
            End Select
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Same index-to-control mapping for the option group boxes. Both 4 and any other unlisted
    ''' value, such as -1, return _frmopt_4.
    ''' </summary>
    Private Function frmopt(ByVal index As Short) As System.Windows.Forms.GroupBox
        Try
            Select Case index
                Case 0
                    frmopt = _frmopt_0
                Case 1
                    frmopt = _frmopt_1
                Case 2
                    frmopt = _frmopt_2
                Case 3
                    frmopt = _frmopt_3
                Case Else
                    frmopt = _frmopt_4
            End Select
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Index 0 returns the first colour box, and every other index returns the second.
    ''' </summary>
    Private Function txthcolor(ByVal index As Short) As System.Windows.Forms.TextBox
        Try
            Select Case index
                Case 0
                    txthcolor = _txthcolor_0
                Case Else
                    txthcolor = _txthcolor_1
            End Select
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Indexes 0 and 1 map directly, and anything else returns _optstyle_2.
    ''' </summary>
    Private Function optstyle(ByVal index As Short) As System.Windows.Forms.RadioButton
        Try
            Select Case index
                Case 0
                    optstyle = _optstyle_0
                Case 1
                    optstyle = _optstyle_1
                Case Else
                    optstyle = _optstyle_2
            End Select
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Index 0 returns the first check box, and every other index returns the second.
    ''' </summary>
    Private Function chkrem(ByVal index As Short) As System.Windows.Forms.CheckBox
        Try
            Select Case index
                Case 0
                    chkrem = _chkrem_0
                Case Else
                    chkrem = _chkrem_1
            End Select
        Catch ex As Exception
        End Try
    End Function

    Private Sub chkmultfiles_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkmultfiles.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.write_to_mult_files = chkmultfiles.Checked
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtmaxrows_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmaxrows.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            ' CInt throws on empty or non-numeric text, and the swallowed exception leaves
            ' max_rows_per_file at its previous value. Decimal text is rounded, so "12.6" stores
            ' 13.
            export_options.max_rows_per_file = CInt(txtmaxrows.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnsel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnsel1.Click
        prompt_for_target_database()
    End Sub

    ''' <summary>
    ''' Configures the shared dbanewtab dialog through module-level variables before showing it.
    ''' tabonly is off and schemaonly is on, so the dialog returns a schema name in
    ''' dbanewtab_tabname.
    ''' </summary>
    Public Sub prompt_for_target_database()
        Try
            dbanewtab_tabonly = False
            dbanewtab_schemaonly = True
            dbanewtab_comfrom = "C"
            dbanewtab.db = db
            dbanewtab.showdblist = True
            dbanewtab.allow_diffdb = False
            If Not db Is Nothing Then
                dbanewtab.dbg = db.db_group
            End If
            dbanewtab.title = "Select Schema for Tables to Export"
            dbanewtab_type = ""
            dbanewtab.ShowDialog(Me)
            ' An empty result means no schema was chosen, and the current grid and caption stay as
            ' they are.
            If Len(dbanewtab_tabname) > 0 Then
                schema = dbanewtab_tabname.Trim
                txtschema1.Text = schema
                ' The grid is reloaded with whatever is in the filter box, so an existing filter
                ' is applied to the new schema.
                LoadTablesGrid(schema, txtfilter.Text)
                SetCaption()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub LoadTablesGrid(ByVal schemaname As String, ByVal filt As String)
        '----------------------------------------------------------------------------------------
        'load the Schemas grid
        '----------------------------------------------------------------------------------------
        Dim start_time As New aqttimer(1)
        Dim tablist As Collection = Nothing
        Try
            statmsg.Text = "Loading grid - please wait"
            ' Columns are created only on the first load, and later loads reuse them.
            If xg.Columns.Count = 0 Then setup_grid()
            tablist = GetTableCollection2(db, schemaname, False, False) 'can't use selected tablist because we won't check it
            Dim firstfilter As String = filt
            Cursor.Current = Cursors.WaitCursor
            DoEvents()
            xg.DataRows.Clear()
            Dim row As DataRow = Nothing
            ' The rows have already been cleared at this point, so a schema with no tables leaves
            ' an empty grid.
            If tablist Is Nothing Then
                MsgBox("Unable to find any tables")
                Exit Sub
            End If
            ' The grid is hidden while rows are added, and columns 2 and 3 (comments and rows
            ' exported) stay hidden until an export shows them.
            xg.Visible = False
            xg.Columns(2).Visible = False
            xg.Columns(3).Visible = False
            ' While loading_grid is set, txtfilter_TextChanged exits immediately, so filtering
            ' does not run against a half-filled grid.
            loading_grid = True
            For Each obj As String In tablist
                row = xg.DataRows.AddNew
                row.Cells(0).Value = True 'include
                row.Cells(1).Value = obj    'table
                row.Cells(2).Value = "" 'comment
                row.Cells(3).Value = Nothing
                '05Feb2009 row.tag holds the tabname, which for a view will be a created object in a workspace, hence the dbs need to be passed
                row.Tag = get_tabname(db, schema, obj, True, "", False, False, "")
                row.EndEdit()
            Next
            loading_grid = False
            SetRowSelectorWidth(xg)

            ' "Filter objects" is the placeholder text of the filter box and is treated as no
            ' filter.
            If Len(firstfilter) > 0 And firstfilter <> "Filter objects" Then
                do_filter_xg(firstfilter, xg, statmsg, 1, 0, "object", -1, -1, "")
            End If
            GridSetColWidth(xg, 1000, False, -1, False)
            statmsg.Text = ""
            Cursor.Current = Cursors.Default
            DoEvents()
        Catch ex As Exception
            ' On error the loading flag is cleared and the grid made visible again, so the form is
            ' not left with a hidden grid or a blocked filter.
            loading_grid = False
            xg.Visible = True
            err_msg_simple("LoadTablesGrid", ex, "")
        End Try
        ' Runs after both normal completion and a handled error. It makes sure the grid is shown
        ' and logs the load time and table count when dbug is on.
        Try
            xg.Visible = True
            If Not tablist Is Nothing Then
                If dbug Then mod_trace("dbaoutput>LoadTablesGrid", "Total " & start_time.GetElapsed, tablist.Count, "", "", "", "", "", "")
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Creates the four columns whose positions the rest of this code depends on: 0 Select
    ''' (boolean), 1 Table, 2 Comments or error text, and 3 Rows Exported. Their widths are 50, 250,
    ''' 350 and 50.
    ''' </summary>
    Private Sub setup_grid()
        '----------------------------------------------------------------------------------------
        'Setup grid
        '----------------------------------------------------------------------------------------
        Try
            Dim cm As Xceed.Grid.ColumnManagerRow
            grid_setup_xg(xg, True, True, "simple")
            grid_setcols_xg(xg, "Select,Table,Comments (double-click to see in full),Rows Exported", "50,250,350,50", False, "b,s,s,i", "t,t,f,f", "f,t,t,t", True, "", False, "")
            With xg
                .Columns(2).Trimming = StringTrimming.EllipsisCharacter
            End With
            ' A column manager row is added if the grid has none, so the header row exists before
            ' column resizing is allowed on it.
            cm = grid_get_column_manager_row(xg)
            If cm Is Nothing Then
                grid_add_column_manager_row(xg)
                cm = grid_get_column_manager_row(xg)
            End If
            If Not cm Is Nothing Then
                cm.AllowColumnResize = True
            End If
            GridApplyStyle(xg, "simple", "AQT1")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtfilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.TextChanged
        '----------------------------------------------------------------------------------------
        'filter text box
        '----------------------------------------------------------------------------------------
        Try
            If loading_grid Then Exit Sub
            ' The placeholder text is stored as an empty filter, so the saved options never hold
            ' the hint text.
            If Not export_options Is Nothing Then
                If txtfilter.Text = "Filter objects" Then
                    export_options.filter = ""
                Else
                    export_options.filter = txtfilter.Text
                End If
            End If
            SetFilterColour(txtfilter)
            do_filter_xg(txtfilter.Text, xg, statmsg, 1, 0, "object", -1, -1, "")
            ' Filtering can make unchecked rows visible again, so show-selected is applied once
            ' more to hide them.
            If chkshowsel.Checked Then ShowSelected(True)
            GridSelectedMsg()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnselall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselall.Click
        SelectItems(True)
    End Sub

    Private Sub btnselnone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselnone.Click
        SelectItems(False)
    End Sub

    Private Sub SelectItems(ByVal selected As Boolean)
        '----------------------------------------------------------------------------------------
        'select all tables in view
        '----------------------------------------------------------------------------------------
        Try
            GridSelectItems(xg, selected)
            GridSelectedMsg()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows the count from GridNumSelected in the status bar, formatted by format_word, for
    ''' example "3 tables will be exported".
    ''' </summary>
    Public Sub GridSelectedMsg()
        '----------------------------------------------------------------------------------------
        'display how many tables are selected
        '----------------------------------------------------------------------------------------
        Try
            statmsg.Text = (format_word("table", GridNumSelected(xg), False) & " will be exported")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' A row is visible only if it matches the filter text, and also, when showsel is True, if it
    ''' is checked. For example, an unchecked row that matches is shown when showsel is False and
    ''' hidden when it is True.
    ''' </summary>
    Private Sub ShowSelected(ByVal showsel As Boolean)
        '----------------------------------------------------------------------------------------
        'show only selected rows
        '----------------------------------------------------------------------------------------
        Dim thismatch As Boolean
        Try
            For Each dr As DataRow In xg.DataRows
                thismatch = matches_filter(txtfilter.Text, dr.Cells(1).Value)
                If showsel Then
                    dr.Visible = dr.Cells(0).Value And thismatch
                Else
                    dr.Visible = thismatch
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkshowsel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkshowsel.CheckedChanged
        ShowSelected(chkshowsel.Checked)
    End Sub

    ''' <summary>
    ''' run a sequence of exports
    ''' </summary>
    Private Sub RunMultipleExports(ByVal export_options As ModExport.export_options_type)
        Dim isview As Boolean
        Try
            outseq = 0
            ' The Close button is disabled and running_export is set so FormClosing refuses to
            ' close while tables are being exported. The second Try block below always restores
            ' them.
            comclose.Enabled = False
            btnabort.Enabled = True
            running_export = True
            DoEvents()
            xg.Columns(2).Visible = True   'errcode
            xg.Columns(3).Visible = True   'number of rows exported
            xg.Columns(2).Width = 350      'errcode
            xg.Columns(3).Width = 50       'number of rows exported
            ' abort is cleared at the start, so an Abort click from an earlier run does not stop
            ' the new one.
            abort = False

            'Fill in selected_tablelist
            selected_tablelist = New Collection
            ' Rows are taken in the grid's sorted order, so tables are exported in the order they
            ' are displayed. EndEdit commits a checkbox the user is still editing, so its value is
            ' read correctly.
            For Each dr As DataRow In xg.GetSortedDataRows(True)
                If dr.IsBeingEdited Then dr.EndEdit()
                ' A row is used only if it is both checked and visible, so checked tables hidden
                ' by the filter are skipped.
                If dr.Cells(0).Value And dr.Visible Then
                    Dim t As String = dr.Tag
                    ' Each entry carries the resolved name from Tag, the displayed table name and
                    ' the grid row itself.
                    selected_tablelist.Add(New Export_Table_Type(t, dr.Cells(1).Value, dr), Nothing, Nothing, Nothing)
                End If
            Next
            If selected_tablelist.Count = 0 Then
                statmsg.Text = "Warning: no tables to export"
            Else
                Export_multiple_Tables(db, export_options, selected_tablelist, statmsg, isview)
                GridSetColWidth(xg, 1000, False, -1, False)
            End If
        Catch ex As Exception
        End Try
        Try
            comclose.Enabled = True
            running_export = False
            btnabort.Enabled = False
        Catch ex As Exception
        End Try
    End Sub

    Private Sub dbaoutput_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim import_winopts As String
        Try
            ' Closing is cancelled, but the window position and settings below are still saved.
            If running_export Then
                MsgBox("Cannot close form while an export is running")
                e.Cancel = True
            End If

            window_savepos_simple(Me, 3, 42, False, 0, 0)

            import_winopts = export_save_settings(export_options, db, True)
            ' The setting key gets an "M" suffix in multi-table mode, so single-table and
            ' multi-table option sets are stored separately.
            Save_Setting("Settings", "Exportopts" & IIf(showtables, "M", ""), import_winopts, False, False, False)

        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnabort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnabort.Click
        abort = True
    End Sub

    ''' <summary>
    ''' Records the grid selection as schema-wide export options and keeps whichever name list is
    ''' shorter. Only visible rows are counted, so rows hidden by the filter are ignored.
    ''' </summary>
    Private Sub SaveOptions_AllTables()
        Dim total_count As Integer = 0
        Dim vis_count As Integer = 0
        Try
            If showtables Then
                With export_options
                    .export_all_tables_in_schema = True
                    .schema = txtschema1.Text
                    ' The placeholder or an empty box leaves any earlier filter value in the
                    ' options untouched.
                    If txtfilter.Text <> "" And txtfilter.Text <> "Filter objects" Then .filter = txtfilter.Text
                End With
                export_options.include_tables = Nothing
                export_options.exclude_tables = Nothing
                'Determine how many rows are selected and how many are visible
                For Each dr As DataRow In xg.DataRows
                    If dr.IsBeingEdited Then dr.EndEdit()
                    If dr.Visible Then
                        vis_count = vis_count + 1
                        If dr.Cells(0).Value Then
                            total_count = total_count + 1
                        End If
                    End If
                Next

                'If the number is the same, do nothing. Otherwise determine whether to include or exclude the ones that are selected.
                If total_count <> vis_count Then
                    ' For example, with 10 visible rows and 3 checked, 3 <= 5, so exc_bln is True
                    ' and the 3 checked names become include_tables. With 8 checked, exc_bln is
                    ' False and the 2 unchecked names become exclude_tables.
                    Dim exc_bln As Boolean = (total_count <= (vis_count / 2))
                    Dim tmp_col As New Collection
                    Dim tname As String
                    For Each dr As DataRow In xg.DataRows
                        If dr.Visible Then
                            ' Collects checked rows when exc_bln is True and unchecked rows when
                            ' it is False, which matches the list chosen below.
                            If (dr.Cells(0).Value And exc_bln) Or (Not dr.Cells(0).Value And Not exc_bln) Then
                                tname = dr.Cells(1).Value
                                tmp_col.Add(tname, Nothing, Nothing, Nothing)
                            End If
                        End If
                    Next
                    If exc_bln Then
                        export_options.include_tables = tmp_col
                    Else
                        export_options.exclude_tables = tmp_col
                    End If

                End If
            End If
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnreset_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnreset.Click
        '----------------------------------------------------------------------------------------
        'Reset the grid to the current values
        '----------------------------------------------------------------------------------------
        Dim tname As String
        Dim chk As Boolean
        Try
            ' Does nothing until an export has filled selected_tablelist. After that, exactly the
            ' tables from the last run are re-checked and their result cells cleared.
            If selected_tablelist Is Nothing Then Exit Sub
            For Each dr As DataRow In xg.DataRows
                tname = dr.Cells(1).Value
                chk = False
                ' Each grid row is compared against every exported entry by displayed name, so the
                ' work grows with rows times selected tables.
                For Each et As Export_Table_Type In selected_tablelist
                    If et.tname = tname Then chk = True
                Next
                dr.Cells(0).Value = chk
                dr.Cells(2).Value = ""
                dr.Cells(3).Value = Nothing
                dr.Cells(3).ResetBackColor()
            Next

            xg.Columns(2).Visible = False
            xg.Columns(3).Visible = False
            GridSetColWidth(xg, 1000, False, -1, False)

        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtschema1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtschema1.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.schema = txtschema1.Text
        Catch ex As Exception
        End Try
    End Sub

    Private Sub chkerr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkerr.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.stop_on_error = chkerr.Checked
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The default check state comes from which list is non-empty. It is False when only
    ''' include_tables has names and True when exclude_tables has names; when both have names, the
    ''' exclude test runs last and wins.
    ''' </summary>
    Private Sub ApplyIncludeExclude()
        Dim incl_flag As Boolean
        Dim tablename As String, tchk As Boolean
        Try
            If Not export_options.include_tables Is Nothing Then
                If export_options.include_tables.Count > 0 Then
                    incl_flag = False
                End If
            End If
            If Not export_options.exclude_tables Is Nothing Then
                If export_options.exclude_tables.Count > 0 Then
                    incl_flag = True
                End If
            End If
            For Each dr As DataRow In xg.DataRows
                ' If neither list has names, incl_flag keeps its initial False, so a row ends up
                ' checked only if the lookups below put it there.
                tchk = incl_flag
                tablename = dr.Cells(1).Value
                If collection_contains_value(export_options.include_tables, tablename, False) Then tchk = True
                ' The exclude test runs after the include test, so a name found in both lists ends
                ' unchecked. For example, with exclude_tables holding A, every row is checked
                ' except A.
                If collection_contains_value(export_options.exclude_tables, tablename, False) Then tchk = False

                dr.Cells(0).Value = tchk
                dr.Cells(2).Value = ""
                dr.Cells(3).Value = Nothing
                dr.Cells(3).ResetBackColor()
            Next

            xg.Columns(2).Visible = False
            xg.Columns(3).Visible = False
            GridSetColWidth(xg, 1000, False, -1, False)
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "Form utility functions"

    Private Sub statmsg_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles statmsg.TextChanged
        ' The status strip colour is updated on every text change, including the messages set
        ' during loading and exporting.
        set_toolstrip_color(statmsg)
    End Sub


    ''' <summary>
    ''' The caption changes only in multi-table mode. An empty schema gives "Export all tables "
    ''' with no schema part.
    ''' </summary>
    Private Sub SetCaption()
        If showtables Then
            Me.Text = "Export all tables " & IIf(schema <> "", " in schema " & schema, "")
        End If
    End Sub

#End Region

End Class
