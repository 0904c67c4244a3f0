' Loads the export-options dialog from the shared export_options record and keeps its controls
' consistent with the chosen export mode. set_options copies stored settings into the controls
' while setting_up is raised, decodes the stored delim into a mode key and passes it to nodeclick.
' nodeclick shows that mode's option frame, rewrites delim when not setting up, toggles dependent
' controls and the HTML tab, reloads the file list, and rebuilds the file name's directory, name
' and extension. check_info validates the name and delimiter before export, and changedsomething
' and doing_nodeclick are shared flags updated along the way.
Imports VB = Microsoft.VisualBasic

Partial Friend Class dbaoutput
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Mirrors export_options.xl_format_numbers_as_numeric and is loaded from it in set_options.
    ''' </summary>
    Public WithEvents chkxlnum As System.Windows.Forms.CheckBox

	''' <summary>
	''' Returns an empty string when the input is valid, otherwise the first problem found. The
	''' filename is checked before the delimiter, and the delimiter only matters while frmopt(0) is
	''' visible. With On Error Resume Next, a failing step is skipped and whatever errmsg holds is
	''' returned.
	''' </summary>
	Public Function check_info() As String
		On Error Resume Next
		Dim errmsg As String
		
		errmsg = ""
		If Len(export_options.filename) = 0 Then
			errmsg = "Enter a file name"
		Else
			If frmopt(0).Visible Then
				If export_options.delim = "" Then
					errmsg = "Enter a Delimiter"
					txtdelim.Focus()
				End If
			End If
		End If
		check_info = errmsg
		
	End Function
	
	'+++VBED macro 9/20/98
	Sub load_style_info(ByRef itemno As Short)
	
		' Keeps the index of the style entry on show in html_style_item, then fills the font,
		' colour and alignment controls from output_html_style_options and refreshes the preview.
		html_style_item = itemno
		txthfont.Text = output_html_style_options(itemno).fontname
		txthsize.Text = output_html_style_options(itemno).fontsize
		' IIf yields 1 or 0, which converts to CheckState Checked or Unchecked.
		chkhbold.CheckState = IIf(output_html_style_options(itemno).fontbold, 1, 0)
		chkhital.CheckState = IIf(output_html_style_options(itemno).fontitalic, 1, 0)
		txthcolor(0).Text = format_html_color(output_html_style_options(itemno).forecolor)
		txthcolor(1).Text = format_html_color(output_html_style_options(itemno).backcolor)
		cmbhalign.Text = output_html_style_options(itemno).alignment
		show_html_example()

	End Sub
	'--VBED
	
	
	Sub nodeclick(ByRef nodekey As String)
		On Error GoTo err_nodeclick
		
		
		Dim i As Short
		Dim ftype As String
		Dim loadflag As Boolean
		Dim tstring As String
		Dim fnamee As String
		Dim modechange As Boolean
		
		' The "opt" key returns at once and changes nothing.
		If nodekey = "opt" Then Exit Sub
		
		' Raised while controls are being rearranged and lowered again before the normal exit.
		doing_nodeclick = True
		modechange = False
		ftype = ""
		' Shows the frame whose Tag equals nodekey, placing it 5 units below frmgen and aligned
		' with its left edge, and hides every other frame.
		For i = 0 To 4
			If frmopt(i).Tag = nodekey Then
				If i = 5 Then
					frmopt(i).Enabled = True
				Else
					frmopt(i).Visible = True
					frmopt(i).Top = frmgen.Top + frmgen.Height + 5
					frmopt(i).Left = frmgen.Left
				End If
				If i = 6 Then
					frmopt(i).Top = frmgen.Top
					frmopt(i).Left = frmgen.Left
				End If
			Else
				If i = 5 Then
					frmopt(i).Enabled = False
				Else
					frmopt(i).Visible = False
				End If
			End If
		Next i
		
		' The extension defaults to the key, so html, xml and json use it directly. For excel, a
		' current file "report.xlsx" keeps "xlsx", while "report.csv" falls back to
		' LastExcelFileType.
		ftype = nodekey
		Select Case nodekey
			Case "del"
				'file extension based on delimiter
				ftype = "csv"
				modechange = True
			Case "fixed"
				ftype = "txt"
				modechange = True
			Case "excel"
				fnamee = file_extL(export_options.filename)
				If fnamee = "xls" Or fnamee = "xlsx" Then
					ftype = fnamee
				Else
					ftype = LastExcelFileType
				End If
			Case "insert"
				ftype = "sql"
				modechange = True
		End Select
		loadflag = False
		' During set_options the stored delim is kept, so a custom delimiter survives loading.
		' Otherwise delim becomes the mode code: H, X, I, M or J, a space for fixed, or the saved
		' csv_delim for delimited output.
		If Not setting_up Then
			tstring = export_options.delim
			
			Select Case nodekey
				Case "del"
					tstring = export_options.csv_delim
					' Trim reduces both " " and vbTab to "", so the extra test keeps a tab. " "
					' becomes "," and selects optdelim0, while vbTab stays and selects optdelim1.
					If tstring.Trim = "" And tstring <> vbTab Then tstring = ","
					Select Case tstring
						Case ","
							optdelim0.Checked = True
						Case vbTab
							optdelim1.Checked = True
						Case Else
							optdelim2.Checked = True
					End Select
				Case "html"
					tstring = "H"
					opt_nul(1).Checked = True
					chkfilemode.CheckState = System.Windows.Forms.CheckState.Unchecked
					loadflag = True
				Case "fixed"
					tstring = " "
				Case "excel"
					tstring = "X"
					opt_nul(1).Checked = True
					loadflag = True
				Case "insert"
					tstring = "I"
					opt_nul(2).Checked = True
					loadflag = True
					
				Case "xml"
					tstring = "M"
					opt_nul(1).Checked = True
					loadflag = True
					
				Case "json"
					tstring = "J"
					opt_nul(1).Checked = True
					loadflag = False
					
			End Select
			export_options.delim = tstring
		End If
		
		' This runs even while setting up, so loadflag ends up true for html, excel, insert, xml
		' and del, and false for json and fixed. That value decides whether the LOB frame is
		' shown.
		Select Case nodekey
			Case "html"
				loadflag = True
				Call load_cmbfile(export_html)
			Case "excel"
				loadflag = True
				Call load_cmbfile(export_excel)
			Case "insert"
				loadflag = True
				Call load_cmbfile(export_insert)
			Case "xml"
				loadflag = True
				Call load_cmbfile(export_xml)
			Case "json"
				loadflag = False
				Call load_cmbfile(export_json)
			Case "del"
				loadflag = True
				Call load_cmbfile(export_csv)
			Case "fixed"
				Call load_cmbfile(export_fixed)
		End Select
		
		' Unicode output applies only to delimited files, and encoding is locked for excel or
		' while Unicode is checked. Insert, XML and JSON output has no text qualifier or header
		' row.
		chktunicode.Enabled = (nodekey = "del")
		cmbencoding.Enabled = nodekey <> "excel" And chktunicode.Checked = False
		frmtext.Enabled = ftype <> "sql" And ftype <> "xml" And ftype <> "json"
		chkheader.Enabled = ftype <> "sql" And ftype <> "xml" And ftype <> "json"
		
		
		Dim contains As Boolean
		comhcol.Enabled = ftype <> "sql"
		'+++VBED macro 9/19/98
		
		contains = ss.TabPages.Contains(_ss_TabPage2)
		' The Contains test stops the HTML style tab from being added twice or removed when it is
		' absent.
		Select Case ftype
			Case "html"
				If Not contains Then
					ss.TabPages.Add(_ss_TabPage2)
				End If
			Case Else
				If contains Then
					ss.TabPages.Remove(_ss_TabPage2)
				End If
		End Select
		
		
		frmlobs.Visible = loadflag
		If loadflag Then
			If ftype = "xml" Then
				chklobs.Text = "Write BLOBs to files"
			Else
				chklobs.Text = "Write LOBs to files"
			End If
		End If
		Call set_filemode_enabled(ftype)
		'--VBED
		
		'---------------
		fnamee = file_dir(export_options.filename)
		If ftype = "xls" Or ftype = "xlsx" Then
			export_options.filename = fnamee & export_options.filename_excel
		Else
			export_options.filename = fnamee & default_filename
		End If
		
		' Save-at-end is offered only for excel output with native export checked.
		chksaveatend.Visible = nodekey = "excel" And chkxlnative.Checked
		Call SetFileName(export_options.filename)
		Call set_filetype(ftype)
		
		doing_nodeclick = False
		Exit Sub
		
err_nodeclick: 
		err_msg_simple("nodeclick", Err.Description, "")
		
	End Sub
	
	
	
	''' <summary>
	''' Enables or disables every LOB-to-file control together. When enabling, it fills a blank file
	''' type with "jpg" and a blank directory with "files". Any exception is swallowed.
	''' </summary>
	Sub set_blob_enabled(ByRef Checked As Boolean)
		
		Try
			Dim blob_flag As Boolean
			
			blob_flag = Checked
			
			Label19.Enabled = blob_flag
			Label20.Enabled = blob_flag
			txtblob.Enabled = blob_flag
			txtlobdir.Enabled = blob_flag
			Label21.Enabled = blob_flag
			txtlobprefix.Enabled = blob_flag
			chklobqual.Enabled = blob_flag
			
			If blob_flag Then
				If txtblob.Text = "" Then txtblob.Text = "jpg"
				If txtlobdir.Text = "" Then txtlobdir.Text = "files"
			End If
		Catch ex As Exception
		End Try
		
	End Sub
	
	''' <summary>
	''' Rewords the append, replace and new options for worksheets or files. For Excel, append and
	''' replace stay disabled until a sheet name is stored.
	''' </summary>
	Sub set_filemode_enabled(ByRef fType As String)
		Try
			Dim modeEnable As Boolean
			Dim txt As String
			
			If fType = "xls" Or fType = "xlsx" Then
				txt = "worksheet"
				modeEnable = export_options.sheetname <> ""
			Else
				txt = "file"
				modeEnable = True
			End If
			
			chkfilemode.Text = "Append data to " & txt
			chkreplace.Text = "Replace " & txt & " if exists"
			chkfilemode.Enabled = modeEnable
			chkreplace.Enabled = modeEnable
			chknew.Text = "Always create a new " & txt
		Catch ex As Exception
		End Try
		
	End Sub
	
	
	''' <summary>
	''' Replaces everything after the last dot in cmbfile.Text, or appends one when there is none.
	''' With "xlsx", "out\data.csv" becomes "out\data.xlsx" and "data" becomes "data.xlsx". Marks
	''' the options as changed.
	''' </summary>
	Sub set_filetype(ByRef fType As String)
		
		Try
			Dim i As Short
			
			'----------------
			i = InStrRev(cmbfile.Text, ".")
			If i > 0 Then
				cmbfile.Text = VB.Left(cmbfile.Text, i) & fType
			Else
				cmbfile.Text = cmbfile.Text & "." & fType
			End If
			changedsomething = True
		Catch ex As Exception
		End Try
		
	End Sub
	
	''' <summary>
	''' setting_up stays true throughout, so nodeclick keeps the stored delim. changedsomething is
	''' cleared at the end because set_filetype sets it during loading.
	''' </summary>
	Public Sub set_options()
		'------------------------------
		On Error GoTo err_set_options
		
		Dim y As String
		Dim X As String
		Dim curset As String
		
		setting_up = True
		
		
		chkheader.CheckState = IIf(export_options.inc_colheaders, 1, 0)
		chkdelim.CheckState = IIf(export_options.stringdelim, 1, 0)
		txtstring.Text = export_options.stringdelimval
		txtsheet.Text = export_options.sheetname
		chkfastmode.CheckState = IIf(export_options.xl_fastmode, 1, 0)
		chkfilemode.CheckState = IIf(export_options.append, 1, 0)
		chkreplace.CheckState = IIf(export_options.overwrite, 1, 0)
		chknew.Checked = export_options.newfile
		
		txtdelim.Text = export_options.csv_delim2
		
		Call SetFileName(export_options.filename)
		
		txtctl.Text = export_options.ctlfile_name
		chkcontrol.CheckState = IIf(export_options.gen_ctl_file, 1, 0)
		txtctl.Enabled = export_options.gen_ctl_file
		
		
		y = export_options.outnull
		' Any other outnull value leaves the null radio buttons unchanged.
		Select Case y
			Case "(null)"
				opt_nul(0).Checked = True
			Case ""
				opt_nul(1).Checked = True
			Case "NULL"
				opt_nul(2).Checked = True
		End Select
		'---
		chkfdelim.CheckState = IIf(export_options.include_blank, 1, 0)
		
		' Unless regtype is "R" or "X", the row limit is forced to 50 and cannot be edited.
		If regtype <> "R" And regtype <> "X" Then
			export_options.maxrows = 50 ' Trusted Mode
			txtlimit.Enabled = False
		End If
		txtlimit.Text = export_options.maxrows
		chkrem(0).CheckState = IIf(export_options.remdel, 1, 0)
		chkrem(1).CheckState = IIf(export_options.remlf, 1, 0)
		
		txtbefore.Text = export_options.start_text
		txtafter.Text = export_options.end_text
		
		' Zero or negative start positions are shown as a blank box.
		If export_options.startcol > 0 Then
			txtstartcol.Text = CStr(export_options.startcol)
		Else
			txtstartcol.Text = ""
		End If
		If export_options.startrow > 0 Then
			txtstartrow.Text = CStr(export_options.startrow)
		Else
			txtstartrow.Text = ""
		End If
		chkxstart.CheckState = IIf(export_options.startfrom, 1, 0)
		chkdate.CheckState = IIf(export_options.user_defined_dates, 1, 0)
		
		' Decodes the one-character delim into a tree key, defaulting to "del". Comma and tab
		' select their radio buttons, and any other character goes into txtdelim as a custom
		' delimiter.
		curset = "del"
		Select Case export_options.delim
			Case ","
				optdelim0.Checked = True
			Case vbTab
				optdelim1.Checked = True
			Case " "
				curset = "fixed"
			Case "H"
				curset = "html"
			Case "I"
				curset = "insert"
				opt_nul(2).Checked = True
			Case "X"
				curset = "excel"
			Case "M"
				curset = "xml"
			Case "J"
				curset = "json"
			Case Else
				txtdelim.Text = export_options.delim
				optdelim2.Checked = True
				txtdelim.Enabled = True
		End Select
		
		Call nodeclick(curset)
		
		'+++VBED macro 9/19/98
		Call set_tv_selected(curset)
		'--VBED
		
		X = export_options.insert_tabname
		' Lists the current table name first, then each non-empty saved name at indexes 1 through
		' Count.
		txttname.Items.Clear()
		txttname.Items.Add(X)
		Dim n As Integer = saveinsert_fname.Count
		For i As Integer = 1 To n
			If saveinsert_fname(i) <> "" Then txttname.Items.Add(saveinsert_fname(i))
		Next
		txttname.Text = X
		
		txtmaxlen.Text = export_options.insert_maxlen
		If Not db Is Nothing Then
			' The date option is shown only for connections whose aqt_type is "O", and is left
			' unchanged when there is no connection.
			chktdate.Visible = db.aqt_type = "O"
		End If
		
		' Checked only when the stored setting and the global Unicode option are both on.
		chktunicode.CheckState = IIf(export_options.write_as_unicode And opt.do_unicode.value, 1, 0)
		chktunicode.Enabled = opt.do_unicode.value
		
		'+++VBED macro 9/14/98
		txthborder.Text = output_html_options.cellborder
		txthpadding.Text = output_html_options.cellpadding
		txthspacing.Text = output_html_options.cellspacing
		txttitle.Text = output_html_options.title
		' Clamps the style type to 0 through 2 before it is used as an index into optstyle.
		If output_html_options.styletype < 0 Or output_html_options.styletype > 2 Then
			output_html_options.styletype = 0
		End If
		optstyle(output_html_options.styletype).Checked = True
		
		txthstyle.Text = output_html_options.stylefile
		If lsthstyle.Items.Count > 0 Then lsthstyle.SelectedIndex = 0
		' This only ever checks chkcol and never clears it.
		If export_options.insert_inc_cols Then chkcol.CheckState = System.Windows.Forms.CheckState.Checked
		
		cmbxmlf.Text = export_options.xml_format
		chkxgendtd.CheckState = IIf(export_options.xml_gen_dtd, 1, 0)
		txtxdtd.Text = export_options.xml_dtd_filename
		
		txtblob.Text = export_options.lob_filetype
		txtlobdir.Text = export_options.lob_subdir
		txtlobprefix.Text = export_options.lob_prefix
		chklobs.CheckState = IIf(export_options.show_blobs_as_files, 1, 0)
		
		' Runs after the LOB text boxes are filled, so the "jpg" and "files" defaults apply only
		' to stored blanks.
		Call set_blob_enabled(export_options.show_blobs_as_files)
		chklobqual.Checked = export_options.lob_use_qualified_filenames
		
		'REM 2.59
		txtxlpwd.Text = export_options.worksheet_password
		chkxlpwdo.Checked = export_options.open_with_worksheet_password
		chkxlnative.Checked = export_options.xl_native_export
		cmbxl.Text = export_options.xl_native_filetype
		chksaveatend.Checked = export_options.xl_only_save_at_end
		chkxlnum.Checked = export_options.xl_format_numbers_as_numeric
		chkhex00.Checked = export_options.replace_x00
		chkprompt.Checked = export_options.prompt
		txtmacro.Text = export_options.run_macro
		chkspace.Checked = export_options.export_nulls_as_space
		
		'end 2.59
		
		With export_options
			If opt.DLEnableInterface.value Then
				txtDLprof.Text = .DL_profile
				txtDLdesc.Text = .DL_desc
				txtDLkey.Text = .DL_keywords
				txtDLprop.Text = .DL_properties
				
				
				
				' The mode list is cleared before it is filled, so repeated loads do not duplicate
				' entries.
				With cmbDLmode
					.Items.Clear()
					.Items.Add("replace")
					.Items.Add("createversion")
					.Items.Add("createcopy")
					.Items.Add("autoinc")
					.Items.Add("default")
					.Items.Add("prompt")
					.Items.Add("skip")
					.Items.Add("cancel")
				End With
				cmbDLmode.Text = export_options.DL_mode
			End If
			
			cmbencoding.Text = .file_encoding
			
			'file splitting
			chkmultfiles.Checked = .write_to_mult_files
			txtmaxrows.Text = CStr(.max_rows_per_file)
			
			
			
			' transport mechanism
			txtdesc.Text = .desc
			
			
			
			'export by schema
			If showtables Then
				If .export_all_tables_in_schema Then
					' Reloads the tables grid and reapplies the include and exclude rules only
					' when the stored schema differs from the one already shown.
					If schema <> .schema Then
						schema = .schema
						filt = .filter
						txtschema1.Text = schema
						txtfilter.Text = filt
						LoadTablesGrid(schema, filt)
						ApplyIncludeExclude()
					End If
				Else
					.export_all_tables_in_schema = False
				End If
				SetCaption()
			End If
		End With
		changedsomething = False
		setting_up = False
		
		Exit Sub
' Lowers setting_up so that later nodeclick calls rewrite delim again.
err_set_options: 
		err_msg_simple("set_options", Err.Description, "")
		setting_up = False
		
	End Sub 'set_options
	
End Class
