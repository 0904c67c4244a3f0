' Button handlers that drive a data load from a CSV/text file, another table or an Excel workbook
' into a target table. The main load handler records recent choices, validates and saves options,
' and waits for any grid query to finish. It then runs load_data as a preview or a real load and
' reports the outcome through the status bar, a detail dialog or a message. The other handlers
' fill default source values, rebuild or refresh the mapping grid, show the generated script, and
' pick tables and files through dialogs. The flags doing_xgtab, do_not_load_tab_cols and
' reloading_combo, plus the fields db, source_db and scriptfile, are shared form state that links
' these steps.
Imports Xceed.Grid
Imports Syncfusion.XlsIO

Partial Friend Class dbaload
	Inherits System.Windows.Forms.Form
    Public WithEvents comscript As System.Windows.Forms.Button
    Public WithEvents _cmbdbs_0 As System.Windows.Forms.ComboBox
    Public WithEvents _cmbdbs_1 As System.Windows.Forms.ComboBox

	''' <summary>
	''' Serves both preview and real load; PreviewMode decides whether the old report file is
	''' deleted and whether the result is shown in a dialog or through load_show_msg.
	''' </summary>
	Private Sub comload_Click(ByVal PreviewMode As Boolean)
		Dim abortflag As Boolean
		Dim err_level As Integer
		
		Dim msg1 As String
        
        Dim scripterr As String
		
        Try
            abortflag = False
            err_level = 0
            load_options.preview_mode = PreviewMode ' a query source is read only for a preview

            ' A load is refused outright while a grid query runs, because load_data reads the row
            ' count of xgTab.
            If doing_xgtab = True Then
                MsgBox("Cannot run the load now as query in currently in process. Please try again.", MsgBoxStyle.Information)
                Exit Sub
            End If

            'remember this table name for next time
            reloading_combo = True
            do_not_load_tab_cols = True

            ' Each list is first updated with the current text, using a limit argument of 10, and
            ' then the combo is refilled with that text kept selected; only the list for the
            ' active source type (F, T or X) is touched.
            Call set_list_value(_cmbtable_0.Text, load_tables, 10)
            Call load_file_list(_cmbtable_0, load_tables, _cmbtable_0.Text)

            If load_options.source_type = "F" Then
                Call set_list_value(_cmbfile_0.Text, load_files, 10)
                Call load_file_list(_cmbfile_0, load_files, _cmbfile_0.Text)
            ElseIf load_options.source_type = "T" Then
                Call set_list_value(_cmbtable_1.Text, load_tables_source, 10)
                Call load_file_list(_cmbtable_1, load_tables_source, _cmbtable_1.Text)
            ElseIf load_options.source_type = "X" Then
                Call set_list_value(_cmbfile_1.Text, load_files_excel, 10)
                Call load_file_list(_cmbfile_1, load_files_excel, _cmbfile_1.Text)
            End If

            reloading_combo = False
            do_not_load_tab_cols = False

            'set the options and store them
            If set_options(True) = False Then
                Exit Sub
            End If

            ' The scan-row count is saved only when it differs from the default: 1000 for files
            ' and 100 for Excel, with -1 also treated as default. For example, 500 is saved, while
            ' 1000 deletes the stored setting.
            If load_options.source_type = "F" Then
                If load_options.create_scan_rows <> 1000 And load_options.create_scan_rows <> -1 Then
                    Call Save_Setting("Settings", "LoadFileScan", load_options.create_scan_rows, False, False, False)
                Else
                    Call Delete_Setting("Zalvitra", "Settings", "LoadFileScan", False)
                End If
            End If

            If load_options.source_type = "X" Then
                If load_options.create_scan_rows <> 100 And load_options.create_scan_rows <> -1 Then
                    Call Save_Setting("Settings", "LoadXLScan", load_options.create_scan_rows, False, False, False)
                Else
                    Call Delete_Setting("Zalvitra", "Settings", "LoadXLScan", False)
                End If
            End If

            SetRunButtons(True)

            ' The script file is deleted before the load so that the later read sees only this
            ' run's output.
            scriptfile = opt.defdir.value & "\loadscript.sql"
            Call DeleteFile(scriptfile)

            If PreviewMode = False Then
                Call DeleteFile(load_options.reportfile)
            End If

            ' Polls every 100 ms, with DoEvents keeping the UI alive, until the grid query clears
            ' doing_xgtab.
            While doing_xgtab = True
                ToolStripStatusLabel1.Text = "Waiting for query to complete"
                Sleep(100)
                System.Windows.Forms.Application.DoEvents()
            End While

            ' Returns the status text; afterwards the code reads abortflag and err_level to choose
            ' how to report the outcome.
            msg1 = load_data(ToolStripStatusLabel1, comabort, PreviewMode, full_typelist, null_list,
                             abortflag, err_level, xa, xw, xs, xgTab.DataRows.Count, scriptfile,
                             excelEngine, excelFile, Nothing)

            SetRunButtons(False)

            ToolStripStatusLabel1.Text = msg1

            ' In preview, a raised abortflag leads to the detail dialog, with its table references
            ' cleared so that only xgDetail shows the preview. Otherwise err_level is used as the
            ' message-box style.
            If PreviewMode = True Then
                If abortflag = True Then
                    dbadetail.f = Nothing
                    dbadetail.db = Nothing
                    dbadetail.dbg = Nothing
                    dbadetail.ec.Visible = False
                    dbadetail.xgDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
                    dbadetail.xgDetail.Visible = True
                    dbadetail.button_id = ""
                    dbadetail.ToolStripStatusLabel1.Text = msg1

                    dbadetail.Text = "Preview of data that will be loaded into your table"
                    dbadetail.ShowDialog(Me)
                Else
                    MsgBox(msg1, err_level)
                End If
            End If

            ' The script button reappears only when insert or update mode generated a script and
            ' reading that file returned text.
            comscript.Visible = False
            If (load_options.insert_mode = True Or load_options.update_mode = True) And
                load_options.gen_script = True Then
                scripterr = read_file(scriptfile, 10, False, True, False, True, True, "")
                If scripterr <> "" Then
                    comscript.Visible = True
                End If
            End If

            If PreviewMode = False Then
                load_show_msg(msg1, err_level)
            End If

        Catch ex As Exception
            ' Resetting the run buttons here keeps the form from staying in its running state
            ' after an exception.
            SetRunButtons(False)
            Call err_msg_simple("dabload > comload_Click: ", ex.Message, "")
        End Try
	End Sub
	''' <summary>
	''' Pads the source grid to the target column count, then fills empty values in rows from the
	''' old row count onward with a default for each column type.
	''' </summary>
	Private Sub comdef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Comdef.Click
		Dim source_row As Short
		Dim def_value As String
		Dim src_total As Short
		
		Try
            src_total = xgSource.DataRows.Count
            mapping_changed = True
            Call set_row_number()

            If xgSource.DataRows.Count < xgTab.DataRows.Count Then
                ' Each new row gets cell 4 set to its 1-based position plus 9999; for example, a
                ' sixth row gets 10005.
                For source_row = xgSource.DataRows.Count + 1 To xgTab.DataRows.Count
                    Dim dr As Xceed.Grid.DataRow = xgSource.DataRows.AddNew
                    dr.Cells(4).Value = source_row + 9999
                    dr.EndEdit()
                    dr = Nothing
                Next source_row
            End If

            ' src_total holds the row count before padding, so as a zero-based index it points at
            ' the first added row; earlier rows are left alone.
            For source_row = src_total To xgTab.DataRows.Count - 1
                If Len(xgSource.DataRows(source_row).Cells(2).Value) = 0 Then
                    def_value = ""

                    Dim basetype As String = ""
                    Dim datatype As String = ""
                    Dim maxsize, scale As Integer

                    Call unformat_column_type(db, xgTab.DataRows(source_row).Cells(2).Value, basetype, datatype, maxsize, scale)

                    ' N and Y columns get "0", D and T get the current time in the database's date
                    ' or time format, and S gets a timestamp built from now. Any other type stays
                    ' empty, and the same value goes into cells 2 and 3.
                    Select Case datatype
                        Case "N"
                            def_value = "0"
                        Case "D"
                            def_value = VB6Format(Now(), db.dformat)
                        Case "T"
                            def_value = VB6Format(Now(), db.tformat)
                        Case "S"
                            Dim ts As Database.timestamp_type
                            ts = New Database.timestamp_type
                            ts.yy = Year(Now())
                            ts.mm = Month(Now())
                            ts.dd = DateAndTime.Day(Now())
                            ts.hh = Hour(Now())
                            ts.nn = Minute(Now())
                            ts.ss = Second(Now())

                            def_value = ODBCCode.format_timestamp(ts, True, 0, 0, 0, db, False)
                        Case "Y"
                            def_value = "0"
                    End Select
                    xgSource.DataRows(source_row).Cells(2).Value = def_value
                    xgSource.DataRows(source_row).Cells(3).Value = def_value
                End If
            Next source_row

            Call source_setvalue_all()

        Catch ex As Exception
            Call err_msg_simple("dabload > comdef_Click: ", ex.Message, "")
        End Try
	End Sub
	Private Sub comrefresh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrefresh.Click
        change_table_name(0)
	End Sub
	Private Sub comreset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comreset.Click
		' Zeroing mapping_items before the rebuild makes the grid load without prior mappings.
		mapping_items = 0
		
		Call load_xgsource_grid(num_source_cols, True)
		Call source_setvalue_all()
	End Sub
	Private Sub comscript_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comscript.Click
		Dim str As String
		If scriptfile <> "" Then
			' Reads the script with a size argument of 100000; the dialog title gives the text
			' length once it exceeds 49000 characters.
			str = read_file(scriptfile, 100000, False, True, False, True, True, "")
		Else
			str = ""
		End If
		
        msg_box(str, Me, scriptfile & IIf(Len(str) > 49000, " (first " & CStr(Len(str)) & " bytes)", ""), False, True, False, False, Nothing, True, db, False, 0, False, False, "", False)
		
	End Sub
	''' <summary>
	''' Index 0 picks the target table from db, and index 1 picks the source table from source_db,
	''' which may be Nothing.
	''' </summary>
	Private Sub comselClick(ByVal index As Integer)
		On Error GoTo err_comsel
		
		dbanewtab_tabonly = True
		dbanewtab_schemaonly = False
		dbanewtab_comfrom = "T"
		
		If index = 0 Then
			dbanewtab.db = db
			dbanewtab.dbg = db.db_group
			dbanewtab.set_table_list(_cmbtable_1.Text)
		Else
			dbanewtab.db = source_db
			If source_db Is Nothing Then
				dbanewtab.dbg = Nothing
			Else
				dbanewtab.dbg = source_db.db_group
			End If
			dbanewtab.set_table_list(_cmbtable_0.Text)
		End If
		
		If index = 0 Then
			dbanewtab.title = "Select table to be loaded"
		Else
			dbanewtab.title = "Select table to load into " & _cmbtable_0.Text
		End If
		
		dbanewtab.showdblist = True
		dbanewtab.allow_diffdb = True
		dbanewtab.showcopy = False
		
		dbanewtab_type = ""
		dbanewtab.ShowDialog()
		
		' A seltabsnum of zero means nothing was chosen, so the combos and databases stay as they
		' were.
		If seltabsnum = 0 Then
			Exit Sub
		End If
		
		' The first selected table and its database replace the combo text and the db or source_db
		' field. Column loading is suppressed while the combos change, so change_table_name then
		' loads them once for that index.
		do_not_load_tab_cols = True
		
		If index = 0 Then
			_cmbtable_0.Text = seltabs(1).tabname_quoted
			_cmbdbs_0.Text = dbanewtab_db.Name
			db = dbanewtab_db
		Else
			_cmbtable_1.Text = seltabs(1).tabname_quoted
			_cmbdbs_1.Text = dbanewtab_db.Name
			source_db = dbanewtab_db
		End If
		
		do_not_load_tab_cols = False
		Call change_table_name(index)
		
		Exit Sub
		
err_comsel: 
        Call err_msg_simple("dbaload > comsel: ", Err.Description, "")
    End Sub
	''' <summary>
	''' Index 0 opens CSV/text files with the last filter index from filetype; index 1 opens Excel
	''' with filter 2 unless the last Excel type was xls.
	''' </summary>
	Private Sub comselfile_click(ByVal index As Integer)
		On Error GoTo err_comsel_file
		
		Dim extension, InitDir As String
		Dim newfile As String
		
		Dim luft As Integer
		If LastExcelFileTypeLoad = "" Then
			LastExcelFileTypeLoad = GetSetting("Zalvitra", "Settings", "ExcelFileTypeLoad", "xls")
		End If
		
		luft = 1
		
		If index = 0 Then
			extension = "csv Files (*.csv)|*.csv|Text Files (*.txt)|*.txt|All Files (*.*)|*.*"
			luft = filetype
			InitDir = _cmbfile_0.Text
		Else
			extension = "Excel Files (*.xls)|*.xls|Excel 2007 Files (*.xlsx,*.xlsm,*.xlsb)|*.xlsx;*.xlsm;*.xlsb"
			InitDir = _cmbfile_1.Text
			If LastExcelFileTypeLoad <> "xls" Then
				luft = 2
			End If
		End If
		
		newfile = get_open_file_name(InitDir, extension, luft, "", Nothing, "")
		If newfile = "" Then
			Exit Sub
		End If
		
		' After the dialog, luft is read as the chosen filter: for CSV it is kept in filetype, and
		' for Excel 1 means xls and anything else xlsx. The Excel type is saved only when it
		' changes.
		If index = 0 Then
			_cmbfile_0.Text = newfile
			filetype = CShort(luft)
		Else
			_cmbfile_1.Text = newfile
			Dim t As String
			If luft = 1 Then
				t = "xls"
			Else
				t = "xlsx"
			End If
			If LastExcelFileTypeLoad <> t Then
				LastExcelFileTypeLoad = t
				Call Save_Setting("Settings", "ExcelFileTypeLoad", LastExcelFileTypeLoad, False, False, False)
			End If
		End If
		
		Exit Sub
err_comsel_file: 
	End Sub
	''' <summary>
	''' Index 2 offers a text-file filter and any other index a CSV filter; an empty result leaves
	''' the text box unchanged, and errors end the handler silently.
	''' </summary>
	Private Sub comseloutfile_Click(ByVal index As Integer)
		On Error GoTo err_comselout

		Dim extension As String
		Dim newfile As String

		If index = 2 Then
			extension = "All Files (*.*)|*.*|Text Files (*.txt)|*.txt"
		Else
			extension = "All Files (*.*)|*.*|CSV Files (*.csv)|*.csv"
		End If
		
		newfile = get_save_file_name(txtoutfile(index).Text, extension, 2, "", "", False)
		If newfile <> "" Then
			txtoutfile(index).Text = newfile
		End If
		
		Exit Sub
err_comselout: 
	End Sub
End Class
