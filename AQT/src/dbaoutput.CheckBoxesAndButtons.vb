' Event handlers for the export dialog copy the state of its check boxes, combo boxes and buttons
' into the shared export_options and output_html_style_options objects, and enable or disable the
' controls that depend on them. HTML style edits all end in show_html_example, which repaints the
' preview text box from the style entry selected by html_style_item. Most handlers do nothing
' while export_options is Nothing, and every handler drops its errors by jumping to an empty
' label. The column-list buttons pass a comma-separated list to the dbainsertc dialog through
' dbainsertc_colnames and read it back after the modal ShowDialog returns.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Partial Friend Class dbaoutput
	Inherits System.Windows.Forms.Form
	
	
	
	
	''' <summary>
	''' Applies the colours, font and alignment of the current style entry to txthexample so the
	''' user sees the effect of each style edit at once; every style handler below calls it after
	''' changing the entry.
	''' </summary>
	Public Sub show_html_example()
        ' h_align starts at 0, so an alignment string matching none of the cases previews as left
        ' aligned.
        Dim h_align As Short, br As FontStyle
		
		' On any failure, for example a font size of zero or less making the Font constructor
		' throw, the remaining properties are left as they were and the preview stays partly
		' updated.
		On Error GoTo show_html_example_error
		
		
		'backcolor => overall example background (any margin imposed by table cell padding is ignored)
		txthexample.ForeColor = System.Drawing.ColorTranslator.FromOle(output_html_style_options(html_style_item).forecolor)
		txthexample.BackColor = System.Drawing.ColorTranslator.FromOle(output_html_style_options(html_style_item).backcolor)
		' With no font name the current preview font is kept, so the bold and italic flags have no
		' visible effect.
		If output_html_style_options(html_style_item).fontname <> "" Then
			br = FontStyle.Regular
			If output_html_style_options(html_style_item).fontbold Then br = FontStyle.Bold
            ' Regular, Bold and Italic are separate flag values, so adding works as a combination:
            ' Regular plus Italic gives Italic, Bold plus Italic gives Bold Italic.
            If output_html_style_options(html_style_item).fontitalic Then br = br + FontStyle.Italic
			txthexample.Font = New System.Drawing.Font(output_html_style_options(html_style_item).fontname, output_html_style_options(html_style_item).fontsize, br)
		End If
		' The match is exact on the text stored from cmbhalign, and the values 0, 1 and 2 line up
		' with HorizontalAlignment Left, Right and Center.
		Select Case output_html_style_options(html_style_item).alignment
			Case "Left"
				h_align = 0
			Case "Right"
				h_align = 1
			Case "Center"
                h_align = 2
        End Select
        txthexample.TextAlign = h_align
		
		Exit Sub
		
show_html_example_error: 
	End Sub
	
	' ***************************************************************
	' ***************************************************************
	' Forms Events
	' ***************************************************************
	' ***************************************************************
	Private Sub chkcol_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkcol.CheckStateChanged
        Dim ct As Short
        Dim c As aqtcolinfo

        On Error GoTo chkcol_error

        If export_options Is Nothing Then Exit Sub

        export_options.insert_inc_cols = chkcol.CheckState = System.Windows.Forms.CheckState.Checked
        ' The column button is only usable when column names are included and showtables is off.
        comcol.Enabled = export_options.insert_inc_cols And Not showtables

        If chkcol.CheckState = System.Windows.Forms.CheckState.Checked Then
            ' A default column list is built only when none exists yet, so a list the user has
            ' edited survives toggling the box; querycols is read from index 1 to numcols, so
            ' three columns a, b, c become "a,b,c" after each passes through format_col_name.
            If export_options.insert_colname = "" Then
                For ct = 1 To numcols
                    c = querycols.Item(ct)
                    export_options.insert_colname = export_options.insert_colname & IIf(ct = 1, "", ",") & format_col_name(db, c.colname, False, False)
                Next ct
            End If
        End If

        Exit Sub

chkcol_error:

    End Sub

    Private Sub chkcontrol_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkcontrol.CheckStateChanged

        On Error GoTo chkcontrol_error

        If export_options Is Nothing Then Exit Sub

        ' The control file name box and the gen_ctl_file flag always follow the same check state.
        txtctl.Enabled = chkcontrol.CheckState = System.Windows.Forms.CheckState.Checked
        export_options.gen_ctl_file = chkcontrol.CheckState = System.Windows.Forms.CheckState.Checked

        Exit Sub

chkcontrol_error:

    End Sub

    Private Sub chkdate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkdate.CheckStateChanged

        On Error GoTo chkdate_error

        If export_options Is Nothing Then Exit Sub

        export_options.user_defined_dates = chkdate.CheckState = System.Windows.Forms.CheckState.Checked
        ' changedsomething records that an option affecting the output was altered; only some
        ' handlers set it.
        changedsomething = True

        Exit Sub

chkdate_error:

    End Sub

    Private Sub chkdelim_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkdelim.CheckStateChanged

        On Error GoTo chkdelim_error

        If export_options Is Nothing Then Exit Sub

        export_options.stringdelim = chkdelim.CheckState = System.Windows.Forms.CheckState.Checked
        txtstring.Enabled = export_options.stringdelim
        chkrem(0).Enabled = export_options.stringdelim
        ' Turning the string delimiter on with an empty delimiter box fills in a double quote, but
        ' not while setting_up is true, so values loaded during setup are not overwritten.
        If Not setting_up And Len(Trim(txtstring.Text)) = 0 Then txtstring.Text = Chr(34)
        changedsomething = True

        Exit Sub

chkdelim_error:

    End Sub

    Private Sub chkfastmode_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkfastmode.CheckStateChanged

        On Error GoTo chkfastmode_error

        If export_options Is Nothing Then Exit Sub

        export_options.xl_fastmode = chkfastmode.CheckState = System.Windows.Forms.CheckState.Checked

        Exit Sub

chkfastmode_error:

    End Sub

    Private Sub chkfdelim_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkfdelim.CheckStateChanged

        On Error GoTo chkfdelim_error

        If export_options Is Nothing Then Exit Sub

        export_options.include_blank = chkfdelim.CheckState = System.Windows.Forms.CheckState.Checked
        changedsomething = True

        Exit Sub

chkfdelim_error:

    End Sub

    Private Sub chkfilemode_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkfilemode.CheckStateChanged
        On Error GoTo chkfilemode_error

        If export_options Is Nothing Then Exit Sub

        export_options.append = chkfilemode.CheckState = System.Windows.Forms.CheckState.Checked
        ' Append, replace and new are kept mutually exclusive: unchecking chkreplace here runs its
        ' own handler, which then sets overwrite to False.
        If export_options.append Then chkreplace.Checked = False : chknew.Checked = False

        changedsomething = True

        Exit Sub

chkfilemode_error:

    End Sub

    Private Sub chkhbold_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkhbold.CheckStateChanged

        On Error GoTo chkhbold_error


        ' No export_options check is needed because only the HTML style entry is written.
        output_html_style_options(html_style_item).fontbold = chkhbold.CheckState = System.Windows.Forms.CheckState.Checked
        show_html_example()

        Exit Sub

chkhbold_error:

    End Sub

    Private Sub chkheader_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkheader.CheckStateChanged
        On Error GoTo chkheader_error

        If export_options Is Nothing Then Exit Sub

        export_options.inc_colheaders = chkheader.CheckState = System.Windows.Forms.CheckState.Checked
        changedsomething = True

        Exit Sub

chkheader_error:

    End Sub

    Private Sub chkhital_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkhital.CheckStateChanged
        On Error GoTo chkhital_error

        output_html_style_options(html_style_item).fontitalic = chkhital.CheckState = System.Windows.Forms.CheckState.Checked
        show_html_example()

        Exit Sub

chkhital_error:

    End Sub

    Private Sub chklobs_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chklobs.CheckStateChanged
        Dim fl As Boolean
        On Error GoTo chklobs_error

        If export_options Is Nothing Then Exit Sub

        fl = chklobs.CheckState = System.Windows.Forms.CheckState.Checked
        ' The blob controls are enabled or disabled before the flag is stored.
        set_blob_enabled(fl)
        export_options.show_blobs_as_files = chklobs.CheckState = System.Windows.Forms.CheckState.Checked
        changedsomething = True

        Exit Sub

chklobs_error:

    End Sub

    Private Sub chkrem_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _chkrem_1.CheckStateChanged, _chkrem_0.CheckStateChanged
        Dim i As Short

        On Error GoTo chkrem_error

        If export_options Is Nothing Then Exit Sub

        i = Val(eventSender.tag)
        ' While the form is being set up the flags are not rewritten from half-loaded check boxes.
        If setting_up Then Exit Sub

        ' Both flags are read from both boxes whichever one raised the event, so they always match
        ' the current screen state.
        export_options.remdel = chkrem(0).CheckState = System.Windows.Forms.CheckState.Checked
        export_options.remlf = chkrem(1).CheckState = System.Windows.Forms.CheckState.Checked

        Exit Sub

chkrem_error:

    End Sub

    Private Sub chkreplace_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkreplace.CheckStateChanged

        On Error GoTo chkreplace_error

        If export_options Is Nothing Then Exit Sub

        export_options.overwrite = chkreplace.CheckState = System.Windows.Forms.CheckState.Checked
        ' Same exclusion as chkfilemode: overwrite clears the append and new boxes.
        If export_options.overwrite Then chkfilemode.Checked = False : chknew.Checked = False

        Exit Sub

chkreplace_error:

    End Sub

    Private Sub chktdate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chktdate.CheckStateChanged

        On Error GoTo chktdate_error

        If export_options Is Nothing Then Exit Sub

        export_options.insert_todate = chktdate.CheckState = System.Windows.Forms.CheckState.Checked

        Exit Sub

chktdate_error:

    End Sub


    Private Sub chktunicode_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        On Error GoTo chktunicode_error

        If export_options Is Nothing Then Exit Sub

        export_options.write_as_unicode = chktunicode.CheckState = System.Windows.Forms.CheckState.Checked

        Exit Sub

chktunicode_error:

    End Sub

    Private Sub chkxgendtd_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkxgendtd.CheckStateChanged

        On Error GoTo chkxgendtd_error

        If export_options Is Nothing Then Exit Sub

        ' The DTD file box is only editable when DTD generation is on.
        txtxdtd.Enabled = chkxgendtd.CheckState = System.Windows.Forms.CheckState.Checked
        export_options.xml_gen_dtd = chkxgendtd.CheckState = System.Windows.Forms.CheckState.Checked

        Exit Sub

chkxgendtd_error:

    End Sub

    Private Sub chkxstart_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkxstart.CheckStateChanged

        On Error GoTo chkxstart_error

        If export_options Is Nothing Then Exit Sub

        export_options.startfrom = chkxstart.CheckState = System.Windows.Forms.CheckState.Checked
        ' Start row and column boxes are editable only when starting from a given cell is chosen.
        txtstartrow.Enabled = export_options.startfrom
        txtstartcol.Enabled = export_options.startfrom

        Exit Sub

chkxstart_error:

    End Sub

    Private Sub cmbhalign_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbhalign.SelectedIndexChanged
        On Error GoTo cmbhalign_error

        ' Picking from the list is routed through the TextChanged handler so selecting and typing
        ' both update the stored alignment the same way.
        cmbhalign_TextChanged(cmbhalign, New System.EventArgs())

        Exit Sub

cmbhalign_error:

    End Sub

    Private Sub cmbhalign_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbhalign.TextChanged
        On Error GoTo cmbhalign_error

        ' The raw combo text is stored, which show_html_example matches against "Left", "Right"
        ' and "Center".
        output_html_style_options(html_style_item).alignment = cmbhalign.Text
        show_html_example()

        Exit Sub

cmbhalign_error:

    End Sub

    Private Sub cmbinsertdelim_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbinsertdelim.SelectedIndexChanged

        On Error GoTo cmbinsertdelim_error

        ' Forwarded so that selection and typed text share one update path.
        cmbinsertdelim_TextChanged(cmbinsertdelim, New System.EventArgs())

        Exit Sub

cmbinsertdelim_error:

    End Sub

    Private Sub cmbinsertdelim_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbinsertdelim.TextChanged

        On Error GoTo cmbinsertdelim_error

        If export_options Is Nothing Then Exit Sub

        export_options.insert_stmt_delim = cmbinsertdelim.Text

        Exit Sub

cmbinsertdelim_error:

    End Sub

    Private Sub cmbxmlf_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbxmlf.SelectedIndexChanged

        On Error GoTo cmbxmlf_error

        If export_options Is Nothing Then Exit Sub

        export_options.xml_format = cmbxmlf.Text

        Exit Sub

cmbxmlf_error:

    End Sub

    Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click

        On Error GoTo comclose_error

        ' flag1 and batchonly are cleared before closing so a later open does not see the state
        ' left by this run.
        flag1 = False

        If Not export_options Is Nothing Then export_options.batchonly = False
        Close()

        Exit Sub

comclose_error:

    End Sub

    Private Sub comcol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcol.Click
        Dim col_item As aqtcolinfo

        On Error GoTo comcol_error

        If export_options Is Nothing Then Exit Sub
        If querycols Is Nothing Then Exit Sub

        ' An existing list is passed to the dialog unchanged; otherwise one is built from the
        ' unformatted column names with a trailing comma that is then removed, so "a,b," becomes
        ' "a,b".
        If export_options.insert_colname <> "" Then
            dbainsertc_colnames = export_options.insert_colname
        Else
            dbainsertc_colnames = ""
            For Each col_item In querycols
                dbainsertc_colnames = dbainsertc_colnames & col_item.colname & ","
            Next col_item
            If dbainsertc_colnames.Length > 0 Then dbainsertc_colnames = dbainsertc_colnames.Remove(dbainsertc_colnames.Length - 1, 1)
        End If
        dbainsertc.numcols = numcols
        dbainsertc.db = db
        ' ShowDialog is modal, so dbainsertc_colnames holds the dialog's result when the next line
        ' reads it back.
        dbainsertc.ShowDialog()
        export_options.insert_colname = dbainsertc_colnames

        Exit Sub

comcol_error:

    End Sub

    Private Sub comctl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comctl.Click
        Dim ts As String

        On Error GoTo comctl_error

        ' An empty result means the user cancelled, and the current name is kept.
        ts = get_save_file_name(txtctl.Text, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt")
        If ts <> "" Then txtctl.Text = ts

        Exit Sub

comctl_error:

    End Sub

    Private Sub comdef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdef.Click

        On Error GoTo com_setup_defaults_error

        If output_html_options Is Nothing Then Exit Sub

        ' Defaults are restored, then the title is set from the query name and the style entry
        ' selected in lsthstyle is reloaded so the controls show the reset values.
        export_set_defaults_html()
        output_html_options.title = queryname
        With lsthstyle
            load_style_info(.SelectedIndex)
        End With

        Exit Sub

com_setup_defaults_error:

    End Sub

    Private Sub comfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comfile.Click
        Dim s As String
        Dim shortname As String

        On Error GoTo comfile_error

        ' The file filter is chosen by the export format code in export_options.delim; there is no
        ' Nothing check here, so a missing export_options ends in the error label.
        Select Case export_options.delim
            Case "H"
                s = "All Files (*.*)|*.*|HTML Files (*.html)|*.html"
            Case "M"
                s = "All Files (*.*)|*.*|XML Files (*.xml)|*.xml"
            Case "J"
                s = "All Files (*.*)|*.*|JSON Files (*.json)|*.json"
            Case "I"
                s = "All Files (*.*)|*.*|SQL Files (*.sql)|*.sql"
            Case "X"
                ' For spreadsheet output the filter whose extension matches the current file name
                ' is listed first, so a name ending in xlsx keeps the xlsx filter as the default.
                Select Case file_extL(cmbfile.Text)
                    Case "xlsx"
                        s = "Excel 2007 Files (*.xlsx)|*.xlsx|Excel Files (*.xls)|*.xls|XML Spreadsheet (*.xml)|*.xml"
                    Case Else
                        s = "Excel Files (*.xls)|*.xls|Excel 2007 Files (*.xlsx)|*.xlsx|XML Spreadsheet (*.xml)|*.xml"
                End Select
            Case Else
                s = "All Files (*.*)|*.*|Text Files (*.txt)|*.txt|csv Files (*.csv)|*.csv"
        End Select

        shortname = get_save_file_name(format_filename(cmbfile.Text), s)
        If shortname = "" Then Exit Sub

        ' When the option requiring Data Locator exports is on, any other chosen file is rejected
        ' and the file name is left unchanged.
        If opt.DLExportMustUse.value And Not ModDocLoc.IsDLFile(shortname) Then
            MsgBox("You must export to a Data Locator file")
            Exit Sub
        End If

        SetFileName(shortname)

        ' The style file keeps its own file name but moves to the directory of the new output
        ' file, so the two stay side by side.
        output_html_options.stylefile = file_dir(shortname) & file_fname(output_html_options.stylefile)
        txthstyle.Text = output_html_options.stylefile

        Exit Sub

comfile_error:

    End Sub

    Private Sub comhcol_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhcol.Click
        Dim col_item As aqtcolinfo
        Dim ct As Short

        On Error GoTo comhcol_error

        If export_options Is Nothing Then Exit Sub

        'list of column names
        If export_options.colheaders = "" Then
            export_options.colheaders = ""
            For ct = 1 To numcols
                col_item = querycols.Item(ct)
                export_options.colheaders = export_options.colheaders & IIf(ct = 1, "", ",") & enquote(col_item.colname, ",", "(", ")")
            Next ct
        End If

        dbainsertc.numcols = numcols
        dbainsertc_colnames = export_options.colheaders
        dbainsertc.db = db
        ' The headers edited in the modal dialog come back through dbainsertc_colnames.
        dbainsertc.ShowDialog()
        export_options.colheaders = dbainsertc_colnames

        Exit Sub

comhcol_error:

    End Sub

    Private Sub comhcolor_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _comhcolor_0.Click, _comhcolor_1.Click
        Dim i As Short

        ' The button tag selects the colour: 0 sets the foreground, 1 the background; Val turns a
        ' missing or non-numeric tag into 0.
        i = Val(eventSender.tag)

        On Error GoTo comhcolor_error

        dlgColor.FullOpen = True

        If dlgColor.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The chosen colour is stored in OLE form and also shown as text through format_html_color
        ' in the matching box.
        txthcolor(i).Text = format_html_color(System.Drawing.ColorTranslator.ToOle(dlgColor.Color))
        If i = 0 Then
            output_html_style_options(html_style_item).forecolor = System.Drawing.ColorTranslator.ToOle(dlgColor.Color)
        Else
            output_html_style_options(html_style_item).backcolor = System.Drawing.ColorTranslator.ToOle(dlgColor.Color)
        End If
        show_html_example()

        Exit Sub

comhcolor_error:

    End Sub

    Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click

        On Error GoTo comhelp_error

        menhelp_Click(menhelp, New System.EventArgs())

        Exit Sub

comhelp_error:

    End Sub

    Private Sub comhstyle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhstyle.Click
        Dim shortname As String

        On Error GoTo comhstyle_error

        ' With optstyle(1) on, a save dialog lets the user name a new style file; otherwise an
        ' open dialog picks an existing one.
        If optstyle(1).Checked Then
            shortname = get_save_file_name(txthstyle.Text, "Style Files (*.css)|*.css")
        Else
            shortname = get_open_file_name(txthstyle.Text, "Style Files (*.css)|*.css")
        End If

        ' An empty name means the dialog was cancelled and the style file setting is not touched.
        If shortname = "" Then Exit Sub

        txthstyle.Text = shortname


        output_html_options.stylefile = shortname

        Exit Sub

comhstyle_error:

    End Sub

End Class
