' Event handlers on the export-options form copy each edit in its controls into two shared option
' objects, export_options and output_html_options. Most handlers return at once while the object
' they write is Nothing, so events raised before the objects exist change nothing. The setting_up
' flag marks controls being filled by code, and while it is set some handlers skip focus moves,
' delimiter rewrites or file-mode updates. Many handlers set changedsomething to record an edit.
' The menu handlers either load a settings file into export_options and then refresh the controls
' through set_options, or gather the current settings and write them to a file.
Option Strict Off
Option Explicit On
Partial Friend Class dbaoutput
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Asks for a file, reads its text, parses it into export_options and refreshes the form. The
	''' first error target, L1, makes a cancelled or failed dialog end the handler with no message.
	''' Errors that get_file_text or export_set_options report as text are shown and stop the
	''' handler before set_options runs, so the controls are refreshed only after a successful
	''' parse.
	''' </summary>
	Public Sub menopen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menopen.Click
		On Error GoTo L1
		Dim returned_string As String = ""
		Dim filename, ff, filters, title As String
		Dim filterindex As Short
		Dim openfiledialog1 As System.Windows.Forms.OpenFileDialog = Nothing
        ' An empty result is treated as a cancel, and nothing else runs.
        filename = get_open_file_name(export_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt|csv Files (*.csv)|*.csv", 2, "", openfiledialog1, "")
		
		If filename <> "" Then
			' From here on, runtime errors jump to L0 and show the invalid-format notice instead
			' of ending with no message.
			On Error GoTo L0
			' The name is stored before loading, so the save dialog in mensave_Click starts from
			' it even if this file then fails to parse.
			export_filename = filename
			' Problems are reported through returned_string rather than raised, and a non-empty
			' message ends the load.
			ff = get_file_text(filename, returned_string)
			If returned_string <> "" Then
				MsgBox(returned_string)
				Exit Sub
			End If
			' The return value is an error message when non-empty. In that case set_options is
			' skipped.
			returned_string = export_set_options(export_options, ff, showtables, False)
			If returned_string <> "" Then
				MsgBox(returned_string)
				Exit Sub
			End If
			' Reached only after a successful parse, so the controls show the newly loaded
			' options.
			set_options()
		End If
		
		Exit Sub
' Runtime errors after a file was chosen land here. Execution then falls through to L1 and the end
' of the handler.
L0: 
		MsgBox("Note: file in invalid format. Will not be loaded.")
		
' Shared exit for the cancelled or failed dialog path and for the fall-through from L0.
L1: 
	End Sub
    ''' <summary>
    ''' Asks for a save name, gathers the per-table settings with SaveOptions_AllTables, turns
    ''' export_options and db into text with export_save_settings, and writes that text to the
    ''' chosen file. SaveOptions_AllTables runs first so the saved text includes what it gathers.
    ''' Any exception is reported through err_msg_simple with the handler name as its prefix.
    ''' </summary>
    Public Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
        Try
            Dim filename, filters As String
            Dim filterindex As Short
            Dim ret, title As String
            filename = get_save_file_name(export_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt|csv Files (*.csv)|*.csv", 2, "", "", True)
            If filename <> "" Then
                SaveOptions_AllTables()
                ret = export_save_settings(export_options, db, False)
                save_to_file(filename, ret, True, True, False)
            End If
        Catch ex As Exception
            err_msg_simple("dbaoutput > mensave: ", ex.Message, "")
        End Try


    End Sub
    ''' <summary>
    ''' Handles the three null-text radio buttons. Each button's Tag holds its index: 0 for
    ''' "(null)", 1 for empty text and 2 for "NULL". Only the newly checked button acts, because
    ''' unchecking the previous one also raises CheckedChanged. changedsomething is set only when
    ''' the chosen text differs from export_options.outnull, so choosing the current option again
    ''' does not mark the form as edited.
    ''' </summary>
    Private Sub opt_nul_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optnul2.CheckedChanged, optnul1.CheckedChanged, optnul0.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            If eventSender.Checked Then
                ' Val turns the Tag text into a number, and non-numeric text gives 0, which
                ' selects "(null)".
                Dim Index As Short = Val(eventSender.tag)
                Dim s As String = ""
                Select Case Index
                    Case 0 ' "(null)"
                        s = "(null)"
                    Case 1 ' empty string
                        s = ""
                    Case 2 ' "NULL"
                        s = "NULL"
                End Select
                opt_nul(Index).Checked = True
                If s = export_options.outnull Then Exit Sub
                export_options.outnull = s
                changedsomething = True
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handles the three delimiter radio buttons, and only index 2 enables the custom delimiter
    ''' box. Whatever get_csv_delim returns for the new state is copied to both delim and csv_delim.
    ''' Focus moves to the custom box only when the change is not made while setting_up is set.
    ''' </summary>
    Private Sub optdelim_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optdelim0.CheckedChanged, optdelim1.CheckedChanged, optdelim2.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            If eventSender.Checked Then
                Dim Index As Short = Val(eventSender.tag)
                txtdelim.Enabled = (Index = 2)
                export_options.delim = get_csv_delim()
                export_options.csv_delim = export_options.delim
                If Index = 2 And setting_up = False Then txtdelim.Focus()
                changedsomething = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the options tree from scratch: one root keyed "opt" with seven child nodes, one per
    ''' export format. Each node's key is the Name that tvopt_NodeClick passes to nodeclick. The
    ''' image key is given for both the normal and the selected icon, taken from dbamdi.imglAQT.
    ''' prevnode is cleared because the old nodes were just removed, so Set_tv_node_colors is not
    ''' handed a node from the earlier tree.
    ''' </summary>
    Public Sub build_tv()
        Try
            tvopt.Nodes.Clear()
            tvopt.ImageList = dbamdi.imglAQT
            tvopt.ItemHeight = 25
            Dim tvNode1, tvNode2 As TreeNode
            tvNode1 = tvopt.Nodes.Add("opt", "Export to...", "export", "export")
            tvNode2 = tvNode1.Nodes.Add("del", "Delimited File", "csv2", "csv2")
            tvNode2 = tvNode1.Nodes.Add("fixed", "Fixed Format", "nonprop", "nonprop")
            tvNode2 = tvNode1.Nodes.Add("html", "HTML", "html", "html")
            tvNode2 = tvNode1.Nodes.Add("insert", "Insert Statements", "sql", "sql")
            tvNode2 = tvNode1.Nodes.Add("excel", "Excel", "excel", "excel")
            ' The XML and JSON captions are their keys upper-cased, giving "XML" and "JSON".
            tvNode2 = tvNode1.Nodes.Add("xml", "xml".ToUpper, "xml", "xml")
            tvNode2 = tvNode1.Nodes.Add("json", "json".ToUpper, "json", "json")
            prevnode = Nothing
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Handles the three HTML style radio buttons by Tag index, and stores the index directly as
    ''' styletype. Index 0 disables txthstyle and comhstyle, while 1 and 2 enable them. frmhstyle is
    ''' disabled only for index 2, so index 2 leaves the two inner controls enabled inside a
    ''' disabled frmhstyle.
    ''' </summary>
    Private Sub optstyle_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optstyle_0.CheckedChanged, _optstyle_1.CheckedChanged, _optstyle_2.CheckedChanged
        Try
            If output_html_options Is Nothing Then Exit Sub
            If eventSender.Checked Then
                Dim Index As Short = Val(eventSender.tag)
                Dim enabled_status As Boolean = Index > 0
                txthstyle.Enabled = enabled_status
                comhstyle.Enabled = enabled_status
                frmhstyle.Enabled = Not (Index = 2)
                output_html_options.styletype = Index
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Only mouse clicks reach nodeclick, passing the node's Name key such as "excel" or "json"
    ''' from build_tv. Selecting a node with the keyboard raises AfterSelect but not this event.
    ''' </summary>
    Private Sub tvopt_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvopt.NodeMouseClick
        Try
            Dim node_ As TreeNode
            Dim nodestr As String
            node_ = eventArgs.Node
            nodestr = node_.Name
            nodeclick(nodestr)
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Every selection change, by mouse or keyboard, hands the new node and prevnode to
    ''' Set_tv_node_colors.
    ''' </summary>
    Private Sub tvopt_AfterSelect(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.TreeViewEventArgs) Handles tvopt.AfterSelect
        Try
            Dim node_ As TreeNode
            node_ = eventArgs.Node
            Set_tv_node_colors(node_, prevnode)
            Exit Sub
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Copies the trailing text into end_text on every keystroke.
    ''' </summary>
    Private Sub txtafter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtafter.TextChanged
        Try
            export_options.end_text = txtafter.Text
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the detail editor on the trailing text. The text is handed over in the shared
    ''' txtdetail, the modal dialog runs, and the result is written back. If the text changed,
    ''' writing it back raises TextChanged, which updates end_text.
    ''' </summary>
    Private Sub txtafter_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtafter.DoubleClick
        Try
            txtdetail = txtafter.Text
            dbatxtdetail.ShowDialog()
            txtafter.Text = txtdetail
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtbefore_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtbefore.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.start_text = txtbefore.Text
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same round trip through txtdetail as for the trailing text, with start_text updated through
    ''' TextChanged.
    ''' </summary>
    Private Sub txtbefore_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtbefore.DoubleClick
        Try
            txtdetail = txtbefore.Text
            dbatxtdetail.ShowDialog()
            txtbefore.Text = txtdetail
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores the lob file type and marks the form as edited.
    ''' </summary>
    Private Sub txtblob_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtblob.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.lob_filetype = txtblob.Text
            changedsomething = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores the control file name on every keystroke.
    ''' </summary>
    Private Sub txtctl_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtctl.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.ctlfile_name = txtctl.Text
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The custom delimiter text replaces delim, csv_delim and csv_delim2 together. The handler is
    ''' skipped while setting_up is set, so filling the box by code does not overwrite the stored
    ''' values.
    ''' </summary>
    Private Sub txtdelim_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtdelim.TextChanged
        Try
            If export_options Is Nothing Or setting_up = True Then Exit Sub
            export_options.delim = txtdelim.Text
            export_options.csv_delim = export_options.delim
            export_options.csv_delim2 = export_options.delim

        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtdelim_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtdelim.Leave
        Try

        Catch ex As Exception
        End Try

    End Sub

    Private Sub txtfile_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Val reads only leading digits, so "3px" gives 3 and empty text gives 0.
    ''' </summary>
    Private Sub txthborder_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txthborder.TextChanged
        Try
            If output_html_options Is Nothing Then Exit Sub
            output_html_options.cellborder = Val(txthborder.Text)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same Val parsing as the border box: text that is not a number stores 0.
    ''' </summary>
    Private Sub txthpadding_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txthpadding.TextChanged
        Try
            If output_html_options Is Nothing Then Exit Sub
            output_html_options.cellpadding = Val(txthpadding.Text)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same Val parsing: "2 " gives 2 and "x" gives 0.
    ''' </summary>
    Private Sub txthspacing_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txthspacing.TextChanged
        Try
            If output_html_options Is Nothing Then Exit Sub
            output_html_options.cellspacing = Val(txthspacing.Text)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Applied when the box loses focus rather than on each keystroke. The stored number is written
    ''' back so the box shows what was kept: "50abc" becomes 50, and empty text becomes 0.
    ''' </summary>
    Private Sub txtlimit_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlimit.Leave
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.maxrows = Val(txtlimit.Text)
            txtlimit.Text = export_options.maxrows
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores the lob subdirectory and marks the form as edited.
    ''' </summary>
    Private Sub txtlobdir_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlobdir.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.lob_subdir = txtlobdir.Text
            changedsomething = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores the lob file prefix and marks the form as edited.
    ''' </summary>
    Private Sub txtlobprefix_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtlobprefix.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.lob_prefix = txtlobprefix.Text
            changedsomething = True
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the box to its numeric value on every change and stores that value with a floor of
    ''' 10. Typing 5 stores 10 while the box still shows 5, and "abc" shows 0 but stores 10. Setting
    ''' Text here raises TextChanged again, which stops once the text already equals its numeric
    ''' form, as with "12a" becoming "12".
    ''' </summary>
    Private Sub txtmaxlen_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtmaxlen.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            txtmaxlen.Text = Val(txtmaxlen.Text)
            export_options.insert_maxlen = Val(txtmaxlen.Text)
            If export_options.insert_maxlen < 10 Then export_options.insert_maxlen = 10

        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Storing the sheet name also refreshes the file-mode controls through
    ''' set_filemode_enabled("xls"), except while setting_up is set.
    ''' </summary>
    Private Sub txtsheet_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsheet.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.sheetname = txtsheet.Text
            If setting_up = False Then set_filemode_enabled("xls")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Val reads leading digits only, and empty text gives 0.
    ''' </summary>
    Private Sub txtstartcol_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtstartcol.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.startcol = Val(txtstartcol.Text)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Same parsing as the start column: "7a" gives 7.
    ''' </summary>
    Private Sub txtstartrow_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtstartrow.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.startrow = Val(txtstartrow.Text)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Stores the string delimiter text on every keystroke, including blank text.
    ''' </summary>
    Private Sub txtstring_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtstring.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.stringdelimval = txtstring.Text
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A box left blank or holding only spaces is refilled with a comma on leaving. Through
    ''' TextChanged, that also sets stringdelimval to ",".
    ''' </summary>
    Private Sub txtstring_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtstring.Leave
        Try
            If Len(Trim(txtstring.Text)) = 0 Then txtstring.Text = ","
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Copies the HTML title text into output_html_options.
    ''' </summary>
    Private Sub txttitle_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txttitle.TextChanged
        Try
            If output_html_options Is Nothing Then Exit Sub
            If output_html_options Is Nothing Then Exit Sub
            output_html_options.title = txttitle.Text
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Typed text and list picks share one path: typing forwards to the SelectedIndexChanged
    ''' handler, which stores the text as insert_tabname.
    ''' </summary>
    Private Sub txttname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txttname.TextChanged
        Try
            txttname_SelectedIndexChanged(txttname, New System.EventArgs())
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txttname_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txttname.SelectedIndexChanged
        Try
            export_options.insert_tabname = txttname.Text
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtxdtd_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtxdtd.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.xml_dtd_filename = txtxdtd.Text
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Unicode output and the encoding choice exclude each other: while chktunicode is checked,
    ''' cmbencoding is disabled.
    ''' </summary>
    Private Sub chktunicode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktunicode.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            If chktunicode.Checked = True Then
                export_options.write_as_unicode = True
            Else
                export_options.write_as_unicode = False
            End If
            cmbencoding.Enabled = (chktunicode.Checked = False)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Turning newfile on also clears chkreplace and chkfilemode. Turning it off leaves both as
    ''' they are.
    ''' </summary>
    Private Sub chknew_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknew.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.newfile = chknew.Checked
            If export_options.newfile = True Then
                chkreplace.Checked = False
                chkfilemode.Checked = False
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The password is stored, and chkxlpwdo can be used only while the password text is non-empty.
    ''' </summary>
    Private Sub txtxlpwd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtxlpwd.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.worksheet_password = txtxlpwd.Text
            chkxlpwdo.Enabled = (txtxlpwd.Text <> "")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Native export enables cmbxl, shows chksaveatend, and disables chkfastmode and txtmacro.
    ''' Turning native export off reverses all four.
    ''' </summary>
    Private Sub chkxlnative_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkxlnative.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.xl_native_export = chkxlnative.Checked
            chkfastmode.Enabled = chkxlnative.Checked = False
            cmbxl.Enabled = chkxlnative.Checked
            txtmacro.Enabled = chkxlnative.Checked = False
            chksaveatend.Visible = chkxlnative.Checked
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Maps the selected Excel type to xl_native_filetype by its first four characters. "2013" and
    ''' "2010" are kept, "1997" becomes "2003", and anything else, including no selection, becomes
    ''' "2007". While setExcelTypeOnLoad is set, the handler does nothing. Afterwards, for Excel
    ''' output, the file name's extension is made to match the chosen type.
    ''' </summary>
    Private Sub cmbxl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbxl.SelectedIndexChanged
        Try
            If export_options Is Nothing Then Exit Sub
            If setExcelTypeOnLoad = True Then Exit Sub
            Dim test As String = ""
            If cmbxl.SelectedItem <> "" Then
                ' Substring(0, 4) needs every item to have at least four characters.
                test = cmbxl.SelectedItem.ToString().Substring(0, 4)
            End If
            Select Case test
                Case "2013"
                    export_options.xl_native_filetype = "2013"
                Case "2010"
                    export_options.xl_native_filetype = "2010"
                Case "1997"
                    export_options.xl_native_filetype = "2003"
                Case Else
                    export_options.xl_native_filetype = "2007"
            End Select
            ' The extension is adjusted only when delim is "X" and a file name is present. For
            ' type "2007" and the file "report", the name becomes "report.xls" and then
            ' "report.xlsx". For type "2003" and "a.xlsx", the last character is removed, giving
            ' "a.xls".
            If export_options.delim = "X" Then
                If cmbfile.Text <> "" Then
                    If cmbfile.Text.Trim().EndsWith(".xlsx") = False And cmbfile.Text.Trim().EndsWith(".xls") = False Then cmbfile.Text = cmbfile.Text.Trim() + ".xls"
                    If export_options.xl_native_filetype = "2003" And cmbfile.Text.Trim().EndsWith("xlsx") Then
                        cmbfile.Text = cmbfile.Text.Remove(cmbfile.Text.Trim().Length - 1, 1)
                    ElseIf export_options.xl_native_filetype <> "2003" And cmbfile.Text.Trim().EndsWith("xls") Then
                        cmbfile.Text = cmbfile.Text.Trim() + "x"
                    End If
                End If
            End If


        Catch ex As Exception
            ' Unlike most handlers here, failures are reported rather than ignored.
            err_msg_simple("cmbxl_SelectedIndexChanged", ex.Message, "")
        End Try
    End Sub

    Private Sub chkhex00_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkhex00.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.replace_x00 = chkhex00.Checked
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Passes the folder part of the current file name, from file_dir, to OpenDirectory. Any
    ''' exception is ignored.
    ''' </summary>
    Private Sub comgoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comgoto.Click
        Try
            OpenDirectory(file_dir(cmbfile.Text))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores whether to prompt, as the checkbox state.
    ''' </summary>
    Private Sub chkprompt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkprompt.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.prompt = chkprompt.Checked
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores whether lob files use qualified names.
    ''' </summary>
    Private Sub chklobqual_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chklobqual.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.lob_use_qualified_filenames = chklobqual.Checked
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores whether the worksheet password is used on opening. The checkbox is enabled only while
    ''' a password is entered.
    ''' </summary>
    Private Sub chkxlpwdo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkxlpwdo.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.open_with_worksheet_password = chkxlpwdo.Checked
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores the macro text. txtmacro is enabled only while native export is off.
    ''' </summary>
    Private Sub txtmacro_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmacro.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.run_macro = txtmacro.Text
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores whether nulls are exported as a space.
    ''' </summary>
    Private Sub chkspace_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkspace.CheckedChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.export_nulls_as_space = chkspace.Checked
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The DL_ fields copy their box text as typed, with no checks.
    ''' </summary>
    Private Sub txtDLdesc_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDLdesc.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.DL_desc = txtDLdesc.Text
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtDLprof_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDLprof.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.DL_profile = txtDLprof.Text
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtDLkey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDLkey.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.DL_keywords = txtDLkey.Text
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtDLprop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDLprop.TextChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.DL_properties = txtDLprop.Text
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Stores the displayed Text rather than the index, so DL_mode holds the shown item's text.
    ''' </summary>
    Private Sub cmbDLmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDLmode.SelectedIndexChanged
        Try
            If export_options Is Nothing Then Exit Sub
            export_options.DL_mode = cmbDLmode.Text
        Catch ex As Exception
        End Try
    End Sub

End Class
