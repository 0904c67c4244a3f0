' Previews and configures a data load from a delimited text file or an Excel sheet, and saves or
' restores load specifications. Form controls are copied into ModLoad.load_options by set_options,
' and get_options copies them back after a spec file is parsed. comview_Click reads the chosen
' source into the grid of the dbadetail form, either through Office interop or through the XlsIO
' engine that OpenNativeExcel creates on demand and CloseNativeExcel releases when the form
' closes. A long load can be stopped because the loops regularly pump window messages and check
' the shared abort flag. Switching tabs rebuilds the source grid or saves mapping changes, driven
' by shared change flags.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports Syncfusion.XlsIO
Partial Friend Class dbaload
	Inherits System.Windows.Forms.Form
#Region "R_Load_Data"
	''' <summary>
	''' Fills dbadetail.xgDetail and shows it modally: index 0 reads a delimited text file line by
	''' line, and index 1 reads a cell range from an Excel sheet. Every exit path, whether normal,
	''' message or runtime error, ends at exit_label, which clears abort, closes the reader, calls
	''' SetRunButtons(False) and restores the culture if it was changed.
	''' </summary>
	Private Sub comview_Click(ByVal index As Integer)
		Dim select_stmt As String
		Dim dg As Xceed.Grid.GridControl
		Dim linenum As Integer
		Dim colnum As Short
		Dim Col1 As Integer
		Dim col2 As Integer
		Dim rowa As Integer
		Dim rowb As Integer
		Dim wksheet As Microsoft.Office.Interop.Excel.Worksheet
		Dim nativesheet As Syncfusion.XlsIO.IWorksheet
		wksheet = Nothing
		nativesheet = Nothing
		On Error GoTo err_label
		select_stmt = ""
		Dim break As Boolean
		break = False
		
		Dim counter As Long
		counter = 0
		Dim file As System.IO.StreamReader
		Dim col As Xceed.Grid.Column
		
		Dim maxnumcols As Short
		Dim flag100 As Boolean
		Dim culture_reset As Boolean
		culture_reset = False
		maxnumcols = 0
		flag100 = False
		
		Dim fname As String
		Dim maxrows As Integer
		Dim row As Xceed.Grid.DataRow
		Dim errmsg As String
		
		Dim use_standard_scan As Boolean
		use_standard_scan = False
		' Options are taken from the form first; if that fails, the method leaves before the grid
		' is touched.
		If Not set_options(use_standard_scan) Then Exit Sub
		
		dg = dbadetail.xgDetail

		' The flag is forced to True after set_options, so the grid is always set up with it True
		' whatever set_options returned.
		use_standard_scan = True
		grid_setup_xg(dg, use_standard_scan, True, "simple")
		dg.Visible = False
		dg.DataRows.Clear()
		
		' Every row added later copies this template, so each one gets a NumberedRowSelector in
		' the visible selector pane.
		row = New Xceed.Grid.DataRow(New NumberedRowSelector)
		dg.DataRowTemplate = row
		dg.RowSelectorPane.Visible = True
		
		
		errmsg = ""
		fname = ModLoad.load_options.local_filename
		If index = 1 Then
			' On the native path, the engine is created only if missing, then the workbook is
			' opened, then the sheet. Both errors are caught by the errmsg checks here and after
			' the If.
			If chkxlnative.Checked = True Then
				Call OpenNativeExcel()
				excelFile = ModLoad.excel_open_workbook(fname, excelEngine.Excel, excelFile, errmsg, Me.xa, Me.ToolStripStatusLabel1, chkro.Checked)
				If errmsg <> "" Then GoTo errmsg_label
				nativesheet = ModLoad.excel_open_sheet(excelFile, ModLoad.load_options.sheetname, errmsg)
			Else
				' Recorded so that exit_label calls CultureReset only when CultureSet ran, which
				' is on the interop path alone.
				culture_reset = True
				Call CultureSet()
				wksheet = ModLoad.excel_open_file(fname, ModLoad.load_options.sheetname, Me.xa, Me.xw, errmsg, False, False, chkro.Checked)
			End If
			
			If errmsg <> "" Then GoTo errmsg_label
		End If
		
		
		Call SetRunButtons(True)
		maxrows = 0
		If index = 0 Then
			Dim encode As System.Text.Encoding
			encode = ModLoad.load_options.GetEncoding
			If Not encode Is Nothing Then
				file = New System.IO.StreamReader(fname, encode)
			Else
				file = New System.IO.StreamReader(fname)
			End If
			
			numparms = 0
			colnum = 0
			Do While Not break
				If file.EndOfStream Then
					Exit Do
				End If
				
				select_stmt = file.ReadLine
				' With a space delimiter the line is trimmed first, so spaces at either end never
				' reach the splitter.
				If load_delim_decode(ModLoad.load_options.delim) = " " Then select_stmt = Trim(select_stmt)
				' Splits into the 1-based words array, with at most 500 fields; words_count is the
				' number of fields found.
				words_count = splitup_line_simple(select_stmt, load_delim_decode(ModLoad.load_options.delim), 500, words, False, False, False, False, ModLoad.load_options.sdelim, False, False, False)
				maxrows = maxrows + 1
				' Columns grow as wider lines appear. If the first line has 3 fields, Column 1 to
				' Column 3 are made; a later 5-field line adds Column 4 and Column 5. Shorter
				' lines leave their trailing cells empty.
				If words_count > maxnumcols Then
					For col1 = maxnumcols + 1 To words_count
						col = New Xceed.Grid.Column("Column " & col1.ToString)
						dg.Columns.Add(col)
					Next 
					maxnumcols = words_count
				End If

				row = dg.DataRows.AddNew

				For colnum = 1 To words_count

					' prevent error 1034 (hexadecimal value?)

					words(colnum) = removechar(words(colnum), ModLoad.load_options.sdelim, False)

					' Grid cells are 0-based while words is 1-based, hence colnum - 1.
					row.Cells(colnum - 1).Value = words(colnum)
					
				Next 
				row.EndEdit()
				row = Nothing
				
				' Every 10th row the status is updated and DoEvents lets a click on Abort run,
				' which sets the abort flag tested at the end of the loop.
				If maxrows Mod 10 = 0 Then
					Me.ToolStripStatusLabel1.Text = "Note: " & maxrows & " rows loaded. Click on Abort to stop loading."
					System.Windows.Forms.Application.DoEvents()
				End If
				
				' Widths are sized once, at exactly row 100, from the rows read so far. flag100
				' then skips the final sizing; files with fewer rows are sized after the loop.
				If maxrows = 100 Then
					' set column widths if more than 100 rows are being displayed
					Call GridSetColWidth(dg, opt.maxwidth.value, False, -1, False)
					flag100 = True
				End If
				
				
				If abort Then Exit Do
			Loop 
			file.Close()
		Else
			' Fills the start and end row and column in load_options from the opened sheet before
			' they are read below.
			Call excel_check_startend_rowcol(ModLoad.load_options, wksheet, nativesheet)
			rowa = ModLoad.load_options.xl_start_row
			Col1 = ModLoad.load_options.xl_start_col
			rowb = ModLoad.load_options.xl_end_row
			col2 = ModLoad.load_options.xl_end_col
			' Only the columns are checked. If the start row is past the end row, the row loop
			' runs zero times and an empty grid is shown.
			If Col1 > col2 Then
				MsgBox("End cell less than start cell")
				GoTo exit_label
			End If
			
			' The grid gets col2 - Col1 + 1 columns. For start column 3 and end column 5 there are
			' 3 columns, and grid column c reads sheet column c + Col1, that is 3, 4 and 5.
			For colnum = 1 To col2 - Col1 + 1
				col = New Xceed.Grid.Column("Column " & colnum.ToString)
				dg.Columns.Add(col)
			Next 
			
			For linenum = rowa To rowb
				maxrows = maxrows + 1
				row = dg.DataRows.AddNew

				
				For colnum = 0 To dg.Columns.Count - 1
					' The native branch takes the formatted DisplayText. The interop branch writes
					' Text only when the cell's Value is not Nothing, so empty cells stay blank.
					If ModLoad.load_options.xl_use_native = True Then
						If Not nativesheet.Range(linenum, colnum + 1 + Col1 - 1).DisplayText Is Nothing Then
							row.Cells(colnum).Value = nativesheet.Range(linenum, colnum + 1 + Col1 - 1).DisplayText
						End If
					Else
						Dim cell As Microsoft.Office.Interop.Excel.Range
						cell = wksheet.Cells.Item(linenum, colnum + 1 + Col1 - 1)
						If Not cell.Value Is Nothing Then
							row.Cells(colnum).Value = cell.Text
						End If
					End If
					
				Next 
				row.EndEdit()
				row = Nothing
				
				If maxrows Mod 10 = 0 Then
					Me.ToolStripStatusLabel1.Text = "Note: " & maxrows & " rows loaded. Click on Abort to stop loading."
					System.Windows.Forms.Application.DoEvents()
				End If
				
				If maxrows = 100 Then
					' set column widths if more than 100 rows are being displayed
					Call GridSetColWidth(dg, opt.maxwidth.value, False, -1, False)
					flag100 = True
				End If
				
				If abort Then Exit For
			Next 
		End If

		' Widths are sized here only when the loop stopped before row 100 had set them.
		Call xg_set_rowselector_width(dg)
		If Not flag100 Then Call GridSetColWidth(dg, opt.maxwidth.value, False, -1, False)
		
		dg.Visible = True
		
		ToolStripStatusLabel1.Text = ""
		' Clears the detail form's other references and hides ec, so the form acts as a plain file
		' viewer. ShowDialog blocks until it closes, then control falls into the cleanup at
		' exit_label.
		dbadetail.f = Nothing
		dbadetail.db = Nothing
		dbadetail.dbg = Nothing
		dbadetail.ec.Visible = False
		dbadetail.xgDetail.BorderStyle = System.Windows.Forms.BorderStyle.None
		dbadetail.ToolStripStatusLabel1.Text = ""
		dbadetail.Text = "View File " & ModLoad.load_options.local_filename
		dbadetail.button_id = ""
		dbadetail.ShowDialog(Me)
		
exit_label: 
		abort = False
		If Not file Is Nothing Then file.Close()
		Call SetRunButtons(False)
		If culture_reset Then Call CultureReset()
		Exit Sub

errmsg_label: 
		MsgBox(errmsg)
		GoTo exit_label
		
' The grid was hidden during loading, so it is made visible again before the error is reported and
' cleanup runs.
err_label: 
		dg.Visible = True
		
		Call err_msg_simple("comview", Err.Description, "")
		GoTo exit_label
	End Sub
	''' <summary>
	''' Resolves the text file name through DLGetFile and, if the file exists, opens it with the
	''' external edit command.
	''' </summary>
	Private Sub comviewf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comviewf.Click
		Dim reply As String
        Dim fname As String
        Dim errmsg As String
		
        fname = _cmbfile_0.Text
        errmsg = ""
		reply = DLGetFile(fname, errmsg)
		
		If fileexists(reply, True) Then
			Shell(Get_EditFile_Command(reply), AppWinStyle.NormalFocus)
		Else
			MsgBox("File does not exist")
		End If
	End Sub
#End Region
#Region "R_Output_File"
	''' <summary>
	''' Same as comviewf_Click for an output file box, except that an empty resolved name shows the
	''' message from DLGetFile and stops.
	''' </summary>
	Private Sub comviewoutfile_Click(ByVal index As Integer)
		Dim fname As String

		Try
			fname = txtoutfile(index).Text
			
			fname = DLGetFile(fname, errmsg)
			If fname = "" Then
				Call MsgBox(errmsg)
				Exit Sub
			End If
			
			If fileexists(fname, True) Then
				Shell(Get_EditFile_Command(fname), AppWinStyle.NormalFocus)
			Else
				MsgBox("File does not exist")
			End If
			
			Exit Sub
		Catch ex As Exception
			Call err_msg_simple("dbaload > comviewoutfile_Click: ", ex.Message, "")
		End Try
	End Sub
#End Region
#Region "T_Main_Interface"
	''' <summary>
	''' Shows the options panel for source type k, placed 5 pixels to the right of tvsource, and
	''' stores k in load_options.source_type. k is ByRef, so a caller passing "opt" gets "F" back.
	''' An unknown key leaves t Nothing, so t.Visible throws. The Catch then reports it, with all
	''' panels hidden and source_type unchanged.
	''' </summary>
	Private Sub nodeclick(ByRef k As String)
		Dim t As System.Windows.Forms.GroupBox

		Try
			If k = "opt" Then
                k = "F"
            End If
			
			_frm_4.Visible = False
            _frm_5.Visible = False
			_frm_2.Visible = False
            _frm_3.Visible = False
			
			Select Case k
				Case "F"
                    t = _frm_4
                    ' Each file type restores its own saved scan row count, defaulting to 1000 for
                    ' text files and 100 for Excel.
                    txtnumrows.Text = Get_Setting("Settings", "LoadFileScan", "1000", False, False)
                Case "X"
                    t = _frm_5
                    txtnumrows.Text = Get_Setting("Settings", "LoadXLScan", "100", False, False)
                Case "T"
                    t = _frm_2
                Case "Q"
                    t = _frm_3
                Case Else
                    t = Nothing
			End Select
			
			t.Visible = True
			t.Top = tvsource.Top
			t.Left = tvsource.Left + tvsource.Width + 5
            ModLoad.load_options.source_type = k

            ' The scan button is shown only when chkcreate is checked and the source is a file.
            btnscan.Visible = chkcreate.Checked And load_options.source_isfile
            reset_source()
            Exit Sub

        Catch ex As Exception
            Call err_msg_simple("dbaload > nodeclick: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Sets up the form, restores its position and opens the first tab. From On Error Resume Next
    ''' onward, a failure in directory checking or menu setup does not stop the rest of the setup.
    ''' </summary>
    Private Sub dbaload_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Call initialise_form(Me, False)
        mapping_items = 0
        Call window_setpos_simple(Me, 3, 20, "DataLoader", True, False, 0, 0, 0, 0, False)
        Me.ss.SelectedTab = Me._ss_TabPage0

        On Error Resume Next
        Call check_dir(lobfiledir)


        Call init_menubar(Me.MainMenu1)
        Call set_menu_image(Me.menopen, "open")
        Call set_menu_image(Me.mensave, "save")
        Call set_menu_image(Me.menhelp, "help")

        cmbmode.Items.Clear()
        cmbmode.Items.Add("load")
        cmbmode.Items.Add("load-update")
        cmbmode.Items.Add("update")
        Call doresize()
    End Sub
    ''' <summary>
    ''' An empty table name only clears the key box. Otherwise the primary key is fetched for the
    ''' table and set_pk_list fills the list from it.
    ''' </summary>
    Private Sub get_pk_for_table()
        Dim table_name As String

        Try
            table_name = _cmbtable_0.Text
            If table_name = "" Then
                txtkey.Text = ""
            Else
                Call get_primary_key(db, 3, "", "", "", ToolStripStatusLabel1, comabort, False, table_name, Nothing)
                Call set_pk_list()
            End If
            Exit Sub

        Catch ex As Exception
            Call err_msg_simple("dbaload > get_pk_for_table: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Releases the interop workbook and the native engine, saves the window position, and saves
    ''' the four recent-item collections, each joined with "+". Errors from activating the main
    ''' window are ignored.
    ''' </summary>
    Private Sub dbaload_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        If Not xa Is Nothing Then
            Call excel_close_file(xa, xw, False, False)
        End If
        Call CloseNativeExcel()

        Call window_savepos_simple(Me, 3, 20, False, 0, 0)
        Call Save_Setting("Settings", "LoadTables", collection_tostring(load_tables, "+", False, False, False), False, False, False)
        Call Save_Setting("Settings", "LoadFiles", collection_tostring(load_files, "+", False, False, False), False, False, False)
        Call Save_Setting("Settings", "LoadExcelFiles", collection_tostring(load_files_excel, "+", False, False, False), False, False, False)
        Call Save_Setting("Settings", "LoadSourceTables", collection_tostring(load_tables_source, "+", False, False, False), False, False, False)

        On Error Resume Next
        dbamdi.Activate()
    End Sub
    ''' <summary>
    ''' The workbook is closed before its engine is disposed. Both are set to Nothing so that
    ''' OpenNativeExcel builds a fresh engine next time.
    ''' </summary>
    Private Sub CloseNativeExcel()
        If Not excelFile Is Nothing Then
            excelFile.Close()
            excelFile = Nothing
        End If

        If Not excelEngine Is Nothing Then
            excelEngine.Dispose()
            excelEngine = Nothing
        End If
    End Sub
    ''' <summary>
    ''' excelFile is cleared only when a new engine is made; an existing engine keeps its open
    ''' workbook.
    ''' </summary>
    Private Sub OpenNativeExcel()
        If excelEngine Is Nothing Then
            excelEngine = New ExcelEngine()
            excelFile = Nothing
        End If
    End Sub
#End Region
#Region "R_Options"
	Private Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
		Me.Close()
    End Sub
    Private Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
        Call show_help(505)
    End Sub
    ''' <summary>
    ''' Reads a saved spec file, parses it into load_options with FromString, then pushes the values
    ''' to the controls with get_options. Any runtime error on the way is reported as an invalid
    ''' format.
    ''' </summary>
    Private Sub menopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopen.Click
        On Error GoTo err_label
        Dim errmsg, f As String
        Dim filename As String

        errmsg = ""
        filename = get_open_file_name(load_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt|csv Files (*.csv)|*.csv", 2, "", Nothing, "")
        If filename = "" Then Exit Sub
        load_filename = filename
        f = get_file_text(filename, errmsg)
        If errmsg <> "" Then
            MsgBox(errmsg)
            Exit Sub
        End If
        errmsg = load_options.FromString(f, True)
        If errmsg <> "" Then
            MsgBox(errmsg)
            Exit Sub
        End If

        Call get_options(True)
        ToolStripStatusLabel1.Text = "Load spec retrieved OK"
        Exit Sub
err_label: 
        MsgBox("Note: file in invalid format. Will not be loaded.")
    End Sub

    ''' <summary>
    ''' set_options copies and checks the controls before anything is written. The ToString output
    ''' is the text that menopen_Click reads back with FromString.
    ''' </summary>
    Private Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
        On Error GoTo err_label
        Dim filename As String
        Dim st As String

        If Not set_options(True) Then Exit Sub
        filename = get_save_file_name(load_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt|csv Files (*.csv)|*.csv", 2, "", "", True)
        If filename = "" Then Exit Sub
        load_filename = filename
        st = load_options.ToString
        Call save_to_file(filename, st, True, True, False)
        Exit Sub
err_label: 
        Call err_msg_simple("mensave", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Shows the current options in the same serialized form used for saving, after set_options has
    ''' refreshed them.
    ''' </summary>
    Private Sub menviewload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menviewload.Click
        Dim st As String

        If Not set_options(True) Then Exit Sub

        st = load_options.ToString
        Call msg_box(st, Me, "Load Options", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
    End Sub
    ''' <summary>
    ''' Reacts only to the button that becomes checked. Index 0 disables both duplicate and
    ''' other-error choices, and any higher index enables them.
    ''' </summary>
    Private Sub optcommit_CheckedChanged(ByVal eventSender As System.Windows.Forms.RadioButton, ByVal index As Short)
        Try
            If eventSender.Checked Then
                Dim t As Boolean
                t = (index > 0)
                optdup(0).Enabled = t
                optdup(1).Enabled = t
                optother(0).Enabled = t
                optother(1).Enabled = t
            End If
            Exit Sub

        Catch ex As Exception
            Call err_msg_simple("dbaload > optcommit_CheckedChanged: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Index 1 enables the two duplicate-handling buttons; any other index disables them.
    ''' </summary>
    Private Sub optdupstop_CheckedChanged(ByVal eventSender As System.Windows.Forms.RadioButton, ByVal index As Short)
        Try
            If eventSender.Checked Then
                optdup(0).Enabled = (index = 1)
                optdup(1).Enabled = (index = 1)
            End If
            Exit Sub

        Catch ex As Exception
            Call err_msg_simple("dbaload > optdupstop_CheckedChanged: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Same rule as optdupstop_CheckedChanged, applied to the other-error buttons.
    ''' </summary>
    Private Sub optotherstop_CheckedChanged(ByVal eventSender As System.Windows.Forms.RadioButton, ByVal index As Short)
        Try
            If eventSender.Checked Then
                optother(0).Enabled = (index = 1)
                optother(1).Enabled = (index = 1)
            End If
            Exit Sub

        Catch ex As Exception
            Call err_msg_simple("dbaload > optotherstop_CheckedChanged: ", ex.Message, "")
        End Try
    End Sub
#End Region
#Region "R_Display"
    ''' <summary>
    ''' prev_tab keeps its value between calls. Entering tab 1 rebuilds the source grid fully when
    ''' something_changed is set, or with a False first argument when only redo_source_data is set.
    ''' Leaving tab 1 saves the mappings if they changed.
    ''' </summary>
    Private Sub ss_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ss.SelectedIndexChanged
        Try
            Static prev_tab As Short = CShort(ss.SelectedIndex)

            If ss.SelectedIndex = 1 Then
                ' they have selected the mappings tab

                If something_changed Then
                    Call load_xgsource(load_options.source_type, True, True)
                ElseIf redo_source_data Then
                    ' re-done as colheadings have been checked or unchecked, or the position of the header has changed
                    Call load_xgsource(load_options.source_type, False, True)
                End If

            ElseIf prev_tab = 1 Then
                ' they have left the mappings tab, so save
                If mapping_changed Then Call save_mapping_info()
            End If

            prev_tab = CShort(ss.SelectedIndex)
            Exit Sub

        Catch ex As Exception
            Call err_msg_simple("dabload > ss_SelectedIndexChanged: ", ex.Message, "")
        End Try
    End Sub
    Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.Click
        ' The full status text pops up only when it is longer than 30 characters.
        If Len(ToolStripStatusLabel1.Text) > 30 Then Call msg_box((ToolStripStatusLabel1.Text), Me, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)

    End Sub
#End Region
#Region "Unused"
	Private Sub cmbdelim_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
	End Sub
#End Region
#Region "R_File_Load"
    ''' <summary>
    ''' Does nothing while reloading_combo is set, so filling the combo from code does not trigger
    ''' it. Both successful branches end in reset_source; the early exits skip it.
    ''' </summary>
    Private Sub cmbfile_TextChanged(ByVal index As Integer)
		
        On Error GoTo err_label
		' if the user changes the text, reset the selection
		' which fires the _Change event and calls reset_source
		Dim filename As String
		Dim errmsg As String
		
		errmsg = ""
		
		If reloading_combo Then Exit Sub
		
		
		If index = 0 Then
			Dim ext As String
			ext = file_ext(Me._cmbfile_0.Text)
            ' Any extension containing "xls" (xls, xlsx, xlsm) is refused here and the box is
            ' cleared, which sends the user to the Excel option.
            If InStr(ext, "xls", CompareMethod.Text) > 0 Then
                MsgBox("Use Excel File option")
                Me._cmbfile_0.Text = ""
                Exit Sub
            Else
                Me.comviewf.Enabled = True
                Me._comview_0.Enabled = True
            End If
        Else
            ' For the Excel box, the sheet choice is cleared, the name is resolved, and the sheet
            ' list is loaded only if the file exists. The Excel view button is disabled at that
            ' point.
            cmbsheet.Text = ""
            filename = Me._cmbfile_1.Text
            filename = DLGetFile(filename, errmsg)
            If errmsg <> "" Then
                Me.ToolStripStatusLabel1.Text = errmsg
                Exit Sub
            End If
            If fileexists(filename, True) Then
                Call excel_load_sheets(filename, chkxlnative.Checked)
                _comview_1.Enabled = False
            Else
                Me.ToolStripStatusLabel1.Text = "File " & filename & " does not exist"
            End If
        End If

        Call reset_source()
        Exit Sub

err_label: 
        Call err_msg_simple("cmbfile_Change", Err.Description, "")
    End Sub
#End Region
#Region "R_Mapping"
    ''' <summary>
    ''' Reads the column names and the first data row, starting at the row typed in txtsrow;
    ''' non-numeric text gives Val 0. The source arrays are sized to the column count and used from
    ''' index 1. Columns beyond a shorter first row get "" as data.
    ''' </summary>
    Private Sub load_xgsource_fromfile(ByVal fname As String, ByRef delim As String, ByRef sdelim As String, ByRef colheadings As Boolean)
        Dim colnum As Integer
        Dim colnames As Collection = Nothing
        Dim firstrow As Collection = Nothing

        Try
            Call Load_Colnames_Fromfile(fname, CInt(Val(txtsrow.Text)), delim, sdelim, colheadings, colnames, firstrow)
            num_source_cols = CShort(colnames.Count)
            source_data_size = num_source_cols

            ReDim Preserve source_data(source_data_size)
            ReDim Preserve source_headings(source_data_size)
            ReDim Preserve source_coltype(source_data_size)
            ' source_nulls is ReDim'd without Preserve, so every flag starts fresh before the loop
            ' sets each one to True.
            ReDim source_nulls(source_data_size)
            For colnum = 1 To colnames.Count
                source_headings(colnum) = colnames.Item(colnum)
                If colnum <= firstrow.Count Then
                    source_data(colnum) = firstrow.Item(colnum)
                Else
                    source_data(colnum) = ""
                End If
                source_coltype(colnum) = ""
                source_nulls(colnum) = True
            Next colnum

            ' Column 1 of xgSource is hidden before the headings are loaded into the grid.
            xgSource.Columns.Item(1).Visible = False
            Call load_xgsource_headings()

            Exit Sub

        Catch ex As Exception
            Call err_msg_simple("load_fromfile", ex, "")
        End Try
    End Sub
#End Region
End Class
