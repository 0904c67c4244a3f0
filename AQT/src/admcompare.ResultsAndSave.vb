' Drives the object compare window's result drill-down, its option persistence and its batch
' script export. Selecting a cell in the results grid reads a type index from the column tag and a
' delimited detail string from the cell tag, then fills either the parameter view or the sub grid,
' whose rows carry their own detail string for show_parm_values. The option checkboxes and text
' fields are packed into a semicolon string by SaveCompOptions and unpacked by LoadCompOptions in
' the same order, or copied onto an aqtobjcomp for the batch script. The context menu acts on
' whichever grid was last recorded in selected_grid.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.ComponentModel

Partial Friend Class admcompare
	Inherits System.Windows.Forms.Form

	Private Sub xgresults_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgresults.CurrentCellChanged
        Dim msgs(5) As String
        Dim addo As Xceed.Grid.DataRow
        Dim i_col As Short
        Dim sub_type As sysadmin.compare_obj_type
        Dim err_msg As String
        Dim obj As String
        Dim source As String
        Dim filter As String
        Dim oneline As Boolean

        ' Ignores cell changes raised while the results grid is being filled, so half-loaded rows
        ' are not parsed.
        If xgresultsLoading Then Exit Sub

        ' Holding Shift ends the current range selection at this cell; any other move starts a new
        ' selection here, matching what xgsub does.
        If My.Computer.Keyboard.ShiftKeyDown = True Then
            gridselResults.EndSelection()
        Else
            gridselResults.StartSel()
        End If

        Try
            Call init_array(msgs)
            err_msg = ""
            i_col = xgresults.CurrentColumn.Index
            ' Columns 0 and 1 hold the object names from the two databases (used in the title
            ' below), so only columns from index 2 carry compare details.
            If i_col < 2 Then
                Exit Sub
            End If
            Dim i_type As Short
            ' The column tag is a 1-based index into compare_objects_list; anything outside
            ' 1..Count leaves the detail panes unchanged.
            i_type = xgresults.Columns(i_col).Tag  'the comp obj type
            addo = xgresults.CurrentRow
            If addo Is Nothing Then Exit Sub
            If i_type < 1 Or i_type > compare_objects_list.Count Then Exit Sub
            sub_type = compare_objects_list.Item(i_type)
            ' The cell tag holds the raw detail string for this object and compare type; it may be
            ' empty, which the "obj" branch reports.
            obj = addo.Cells(i_col).Tag

            source = xgresults.Columns(i_col).Title
            ' The column title, after remove_last_char with "s", is passed to setup_xgsub below to
            ' lay out the sub grid.
            source = remove_last_char(source, "s")

            lbltit.Text = "Comparing " & addo.Cells(0).Value & " in " & db(0).Name & " to " & addo.Cells(1).Value & " in " & db(1).Name & ": detail of " & xgresults.Columns(i_col).Title

            'col detail type
            filter = sub_type.type
            ' The compare type's "type" value picks the view: "obj" shows parameters directly,
            ' while "sub" and "rel" build rows in xgsub from records delimited by Chr(1) with
            ' fields delimited by Chr(2).
            Select Case filter
                Case "obj"
                    Call show_parm_values(obj)
                    xgsub.DataRows.Clear()
                    xgsub.Visible = False
                    ' A plain object has no sub rows, so the sub grid pane is collapsed and hidden
                    ' and only the parameter view remains.
                    SplitContainer2.Panel1Collapsed = True 'remove detail and make this more friendly
                    If obj = "" Then
                        err_msg = "Data is not available for this object"
                        lbltit.Text = err_msg
                    End If
                Case "sub"
                    Dim subs As Collection
                    Dim alines As Collection
                    Dim ads As Xceed.Grid.DataRow
                    Dim subobj As String
                    Dim nodeflt As String
                    Dim msg As String
                    Dim i_line As Short
                    Dim nodetl As Boolean
                    'migrate from listview to xceedgridctl
                    filter = Chr(1)
                    oneline = True
                    nodeflt = ""
                    Dim noobj As Boolean = False
                    Dim sqlstyle As Boolean = False
                    Dim qtmode As Boolean = False
                    ' Splits the detail string into one entry per Chr(1)-separated record; each
                    ' entry is split again on Chr(2) in the loop.
                    alines = splitup_line_coll(obj, filter, oneline, qtmode, noobj, nodeflt, sqlstyle, False, False, False, False)
                    SplitContainer2.Panel1Collapsed = False  'put detail in for next level of detail
                    xgsub.Visible = True
                    Call setup_xgsub(source)
                    xgdetail.DataRows.Clear()
                    Dim lastline As Boolean
                    If alines.Count > 0 Then
                        ' The grid is hidden while rows are added and shown again once the loop
                        ' ends.
                        xgsub.Visible = False
                        i_line = 0
                        For Each obj In alines
                            i_line = i_line + 1
                            'migrate to suppress col headings
                            If i_line > 1 Then
                                subobj = Chr(2)
                                lastline = True
                                sqlstyle = False
                                msg = ""
                                noobj = False
                                qtmode = False
                                oneline = False
                                nodetl = False
                                Dim norefs As Boolean = False
                                Dim noclrbks As Boolean = False
                                subs = splitup_line_coll(obj, subobj, lastline, qtmode, oneline, msg, noobj, nodetl, norefs, noclrbks, sqlstyle)
                                ' A record needs at least five fields: 1 is the status shown as an
                                ' image, 2 goes to the fourth cell, 3 and 4 are the names for the
                                ' two databases, and 5 is the detail kept in the row tag for
                                ' xgsub_CurrentCellChanged. Shorter records are dropped silently.
                                If subs.Count > 4 Then
                                    ads = xgsub.DataRows.AddNew()
                                    ads.Cells(0).Value = subs.Item(3)
                                    ads.Cells(1).Value = subs.Item(4)
                                    ads.Cells(2).Value = get_image_for_status(subs.Item(1))
                                    ads.Cells(3).Value = subs.Item(2)
                                    ads.Tag = subs.Item(5)
                                    ads.EndEdit()
                                    ads = Nothing
                                End If
                            End If
                        Next obj
                        xgsub.Visible = True
                        ' The count excludes the skipped heading record; for example four records
                        ' give a count of 3.
                        err_msg = "There " & isare(alines.Count - 1) & " " & format_word("column", alines.Count - 1, True)
                    Else
                        err_msg = "Data is not available for this object"
                        lbltit.Text = err_msg
                        xgsub.DataRows.Clear()
                    End If
                    gridLoading = False
                Case "rel"
                    Dim rels As Collection
                    Dim ads As Xceed.Grid.DataRow
                    Dim reltxt As String
                    Dim nodeflt As String
                    Dim msg As String
                    Dim i_col2 As Short
                    Dim nodetl As Boolean

                    filter = Chr(1)
                    oneline = True
                    nodeflt = ""
                    Dim noobj As Boolean = False
                    Dim sqlstyle As Boolean = False
                    Dim qtmode As Boolean = False
                    ' Relationship details use the same Chr(1) record split, but here every record
                    ' becomes a row, with no heading skipped.
                    rels = splitup_line_coll(obj, filter, oneline, qtmode, noobj, nodeflt, sqlstyle, False, False, False, False)
                    SplitContainer2.Panel1Collapsed = False  'put detail in for next level of detail
                    xgsub.Visible = True
                    Call setup_xgsub(source)
                    xgdetail.DataRows.Clear()
                    For Each obj In rels
                        ads = xgsub.DataRows.AddNew()
                        reltxt = Chr(2)
                        nodetl = True
                        sqlstyle = True
                        msg = ""
                        qtmode = False
                        oneline = False
                        i_col2 = 5
                        Dim norefs As Boolean = False
                        Dim noclrbks As Boolean = False
                        ' Fills the shared msgs array (indices 0..5) from the Chr(2) fields of
                        ' this record; i_col2 is set to 5 for this call and then reused as the
                        ' loop counter below.
                        Call splitup_line_simple(obj, reltxt, i_col2, msgs, nodetl, sqlstyle, norefs, noclrbks, msg, qtmode, oneline, False)
                        ' Fields 3 and 4 land in cells 0 and 1; fields 1, 2 and 5 then fill the
                        ' status image, the fourth cell and the row tag as in the "sub" branch.
                        For i_col2 = 3 To 4 'narrow down to child parent
                            ads.Cells(i_col2 - 3).Value = msgs(i_col2)
                        Next
                        ads.Cells(2).Value = get_image_for_status(msgs(1))
                        ads.Cells(3).Value = msgs(2)
                        ads.Tag = msgs(5)
                        ads.EndEdit()
                        ads = Nothing
                    Next obj
                    If rels.Count = 0 Then
                        err_msg = "Data is not available for this object"
                        lbltit.Text = err_msg
                    Else
                        ' The count message is worded with the lower-cased title of the column to
                        ' the left of the selected one.
                        err_msg = "There " & isare(rels.Count) & " " & format_word(LCase(xgresults.Columns(i_col - 1).Title), rels.Count, True)
                    End If
            End Select
        Catch ex As Exception
            Call err_msg_simple("admcompare > xgresults_DataRowsChanged: ", ex.Message, "")
        End Try
    End Sub
    ''' <summary>
    ''' Records the sub grid and its selection helper as the target for the context menu's Select,
    ''' Copy and Print commands.
    ''' </summary>
    Private Sub xgsub_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgsub.Enter
        selected_grid = xgsub
        selected_gridsel = gridselSub
    End Sub
    Private Sub xgsub_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgsub.CurrentCellChanged
        Dim obj As String
        Dim src As String
        Try
            'this needs to match the result grid
            If My.Computer.Keyboard.ShiftKeyDown = True Then
                gridselSub.EndSelection()
            Else
                gridselSub.StartSel()
            End If
            If xgsub.CurrentRow Is Nothing Then
                Exit Sub
            End If
            ' The row tag was set to the record's fifth field when the row was built, so this
            ' shows that record's parameter details.
            obj = xgsub.CurrentRow.Tag
            src = obj
            Call show_parm_values(src)
        Catch ex As Exception
            Call err_msg_simple("admcompare > xgsub_CurrentCellChanged: ", ex.Message, "")
        End Try
    End Sub
    Private Sub ss_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ss.SelectedIndexChanged
        Static oldindex As Short = ss.SelectedIndex
        Try
            ' The edit menu item is enabled only while the second tab (index 1) is selected.
            mened.Enabled = ss.SelectedIndex = 1 'only edit sql
            oldindex = ss.SelectedIndex
        Catch ex As Exception
            Call err_msg_simple("admcompare > ss_SelectedIndexChanged: ", ex.Message, "")
        End Try
    End Sub
    Private Sub txtfilter_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.DoubleClick

        Try
            ' The current filter travels to the dialog through the shared dbatabfilt_value, and
            ' the text box is updated only if the dialog changed it.
            dbatabfilt_value = txtfilter.Text
            dbatabfilt.dbatabfilt_title = "Specify filter"
            dbatabfilt.ShowDialog()
            If dbatabfilt_value <> txtfilter.Text Then
                txtfilter.Text = dbatabfilt_value
            End If
        Catch ex As Exception
            Call err_msg_simple("admcompare > txtfilter_DoubleClick: ", ex.Message, "")
        End Try
    End Sub
    Private Sub chkdiff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mendiff.Click
        On Error GoTo err_Renamed
        Dim idiff As Boolean
        Dim addo As Xceed.Grid.DataRow
        Dim suppress As Boolean
        Dim filter As String
        ' Toggles the menu check itself, then applies the new state to every results row.
        mendiff.Checked = Not mendiff.Checked
        idiff = mendiff.Checked

        filter = ""
        For Each addo In xgresults.DataRows 'loop through rows checking value
            ' Rows whose first cell is tagged "ok" or "zero" count as matches; they are hidden
            ' when "differences only" is on, and all rows are shown again when it is off.
            suppress = addo.Cells(0).Tag = "ok" Or addo.Cells(0).Tag = "zero"
            If idiff Then
                addo.Visible = Not suppress
            Else
                addo.Visible = True
            End If
        Next addo
        Exit Sub
err_Renamed:
        Call err_msg_simple("mendiff", Err.Description, "")
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fprpt.CheckedChanged
        ' The report file name, its buttons and the report option boxes are usable only while
        ' reporting is checked.
        If fprpt.Checked = True Then
            txtfname.Enabled = True
            comfsel.Enabled = True
            comview.Enabled = True
            chkrptdiffs.Enabled = True
            chkrptd.Enabled = True
            chkrpts.Enabled = True
        Else
            txtfname.Enabled = False
            comfsel.Enabled = False
            comview.Enabled = False
            chkrptdiffs.Enabled = False
            chkrptd.Enabled = False
            chkrpts.Enabled = False
        End If
    End Sub
    Private Sub ContextMenuStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ContextMenuStrip1.ItemClicked
        ' Dispatches on the first three characters of the item text; "&Pr" includes the mnemonic
        ' ampersand of the Print item's text.
        Select Case Microsoft.VisualBasic.Left(e.ClickedItem.Text(), 3)
            Case "Sel"
                Call SelectAll()
            Case "Cop"
                Call DoCopy()
            Case "&Pr"
                Call Grid_Print(selected_grid)
        End Select
    End Sub
    Private Sub mensave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensave.Click
        Dim filename As String
        Dim filt As String
        Dim deflt As Short
        Dim title As String
        Try
            filename = objcomp_filename
            filt = "All Files (*.*)|*.*|Text Files (*.txt)|*.txt"
            ' Filter index 2 preselects "Text Files" in the dialog, which opens in the folder of
            ' the last options file.
            deflt = 2 'text first
            title = "Save Object Compare options"
            filename = get_save_file_name(filename, filt, deflt, title, file_dir(filename), True)
            If filename <> "" Then SaveOptions(filename, True)
        Catch ex As Exception
            Call err_msg_simple("SaveOptions", ex, "")
        End Try
    End Sub
    Private Sub menopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menopen.Click
        Dim reterr As String
        Dim filename As String
        Dim lastfile As String
        Dim filt As String
        Dim deflt As Short
        Dim title As String
        Try
            lastfile = ""
            reterr = ""
            filename = objcomp_filename
            filt = "All Files (*.*)|*.*|Text Files (*.txt)|*.txt"
            deflt = 2 'text first
            title = "Open Object Compare options"
            ' An empty name means the dialog was cancelled, so nothing is loaded.
            filename = get_open_file_name(filename, filt, deflt, title, Nothing, file_dir(filename))
            If filename = "" Then Exit Sub
            OpenOptions(filename, True)
            Exit Sub
        Catch ex As Exception
            Call err_msg_simple("LoadOptions", ex, "")
        End Try
    End Sub
    Function SaveCompOptions() As String
        Try
            ' Holds fourteen values, each followed by ";": the even slots hold values and the odd
            ' slots the separators. LoadCompOptions reads them back as items 1 to 14 in this same
            ' order.
            Dim optionlist(27) As String
            optionlist(0) = set_yn(chkcols.Checked, False)
            optionlist(1) = ";"
            optionlist(2) = set_yn(chkcase.Checked, False)
            optionlist(3) = ";"
            optionlist(4) = set_yn(fprpt.Checked, False)
            optionlist(5) = ";"
            optionlist(6) = txtfname.Text
            optionlist(7) = ";"
            optionlist(8) = set_yn(chkrptdiffs.Checked, False)
            optionlist(9) = ";"
            optionlist(10) = set_yn(chkrptd.Checked, False)
            optionlist(11) = ";"
            optionlist(12) = set_yn(chkrpts.Checked, False)
            optionlist(13) = ";"
            optionlist(14) = set_yn(chkschema.Checked, False)
            optionlist(15) = ";"
            optionlist(16) = set_yn(optresync1.Checked, False)
            optionlist(17) = ";"
            optionlist(18) = set_yn(optresync2.Checked, False)
            optionlist(19) = ";"
            optionlist(20) = txtresync.Text
            optionlist(21) = ";"
            optionlist(22) = set_yn(chkresyncC.Checked, False)
            optionlist(23) = ";"
            optionlist(24) = set_yn(chkresyncD.Checked, False)
            optionlist(25) = ";"
            ' The combo index is stored as its number converted to text, which Option Strict Off
            ' allows.
            optionlist(26) = cmbresync.SelectedIndex
            optionlist(27) = ";"

            SaveCompOptions = String.Concat(optionlist)
            Exit Function
        Catch ex As Exception
            ' Any failure yields an empty string rather than a partial option list.
            SaveCompOptions = ""
            Exit Function
        End Try
    End Function
    Private Sub SaveScreenVarsToObjcomp(ByVal objcomp As aqtobjcomp)
        Try
            objcomp.dbname(0) = db(0).Name
            objcomp.dbname(1) = db(1).Name
            ' The database names are overwritten only when a switched database is set; otherwise
            ' the object keeps its existing values.
            If db(0).switchdbs <> "" Then objcomp.database(0) = db(0).switchdbs
            If db(1).switchdbs <> "" Then objcomp.database(1) = db(1).switchdbs

            ' "Filter objects" is the placeholder text, so it is treated like an empty filter and
            ' not copied.
            If txtfilter.Text <> "" And txtfilter.Text <> "Filter objects" Then
                objcomp.filt = txtfilter.Text
            End If
            objcomp.schema(0) = _txtschema_0.Text
            objcomp.schema(1) = _txtschema_1.Text
            objcomp.objname = objname
            objcomp.compcols_by_name = chkcols.Checked
            objcomp.ignorecase = chkcase.Checked
            objcomp.do_report = fprpt.Checked
            objcomp.report_filename = txtfname.Text
            objcomp.report_only_diffs = chkrptdiffs.Checked
            objcomp.detailed_report = chkrptd.Checked
            objcomp.show_report = chkrpts.Checked
            objcomp.ignore_schema_names = chkschema.Checked
            ' gen_resync is true when the first resync option is not checked.
            objcomp.gen_resync = optresync1.Checked = False
            objcomp.resync_file = txtresync.Text
            objcomp.resync_schema1 = optresync2.Checked
            objcomp.resync_create = chkresyncC.Checked
            objcomp.resync_drop = chkresyncD.Checked
            objcomp.resync_show_file = cmbresync.SelectedIndex
            objcomp.allow_redefine = chkredef.Checked
            objcomp.redefine_retain_name = chkredefname.Checked
        Catch ex As Exception
            ' Errors are reported only when ralmevel is set; otherwise they are ignored and fields
            ' already copied are kept.
            If ralmevel Then MsgBox("SaveCompOptions " & ex.Message)
        End Try
    End Sub
    Private Sub LoadCompOptions(ByVal opt As String)
        Try
            Dim gdelim As String
            Dim owner As Boolean
            Dim comment As Boolean
            Dim reset As Boolean
            Dim sdelim As String
            Dim suppress As Boolean
            Dim suppress_colheadings As Boolean
            Dim qtmode As Boolean
            Dim comp As Collection

            gdelim = ";"
            owner = True
            comment = False
            reset = False
            sdelim = ""
            suppress = False
            suppress_colheadings = False

            comp = splitup_line_coll(opt, gdelim, owner, comment, reset, sdelim, suppress, suppress_colheadings, qtmode, False, False)
            ' Fewer than eight items leaves every control unchanged. Eight to twelve items set
            ' only the first eight options; thirteen also restores the resync fields, and fourteen
            ' or more also set the combo index. For example, a string with exactly eight values
            ' leaves the resync controls as they are.
            If comp.Count < 8 Then Exit Sub
            chkcols.Checked = is_yes(comp.Item(1))
            chkcase.Checked = is_yes(comp.Item(2))
            fprpt.Checked = is_yes(comp.Item(3))
            txtfname.Text = comp.Item(4)
            chkrptdiffs.Checked = is_yes(comp.Item(5))
            chkrptd.Checked = is_yes(comp.Item(6))
            chkrpts.Checked = is_yes(comp.Item(7))
            chkschema.Checked = is_yes(comp.Item(8))
            If comp.Count >= 13 Then
                optresync1.Checked = is_yes(comp.Item(9))
                optresync2.Checked = is_yes(comp.Item(10))
                txtresync.Text = comp.Item(11)
                ' Button layout is refreshed from the restored first option before the remaining
                ' resync boxes are set.
                SetResyncButtons(optresync1.Checked)
                chkresyncC.Checked = is_yes(comp.Item(12))
                chkresyncD.Checked = is_yes(comp.Item(13))
                If comp.Count >= 14 Then cmbresync.SelectedIndex = comp.Item(14)
            End If

        Catch ex As Exception
            'no additional option is set for this, keep the screen vars
            Exit Sub
        End Try
    End Sub
    Private Sub menbatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menbatch.Click
        Dim objcomp As aqtobjcomp
        Dim scrtp As String
        Try
            objcomp = New aqtobjcomp
            Call SaveScreenVarsToObjcomp(objcomp)
            ' The script combines the saved settings with a compare=(...) section that holds the
            ' first adm title and the per-type compare details.
            scrtp = objcomp.SaveSettings(True)
            scrtp = scrtp & ",compare=(" & adm(0).title & ";" & SaveCompareDetails(",", ";") & ")"
            Call msg_box(scrtp, Me, "Object Compare Script", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        Catch ex As Exception
            Call err_msg_simple("SaveOptions", ex, "")
        End Try
    End Sub
    Private Function SaveCompareDetails(ByVal parmdelim As String, ByVal entrydelim As String) As String
        Dim s As String
        Dim i As Short
        Dim aobj As admobj
        Dim as1 As sysadmin.compare_obj_type
        s = ""
        ' Assumes the checked list and compare_objects_list are in the same order: list item i-1
        ' (0-based) corresponds to collection item i (1-based).
        For i = 1 To lstcomp.Items.Count
            as1 = compare_objects_list.Item(i)
            aobj = as1.obj
            ' Each entry starts with the type title and y/n for its checked state. For example, a
            ' checked "Tables" entry with one comparable parameter "Owner" set to "y" gives
            ' "Tables=y,Owner=y,;" when called with "," and ";".
            s = s & as1.title & "=" & IIf(lstcomp.GetItemChecked(i - 1), "y", "n") & parmdelim
            For Each parm As admparm In aobj.Parameters
                ' Parameters whose Do_Compare is "h", or that have no counterpart parameter
                ' number, are left out of the script.
                If parm.Do_Compare <> "h" And parm.compare_to_parmno > 0 Then
                    s = s & parm.parmname & "=" & parm.Do_Compare & parmdelim
                End If
            Next
            s = s & entrydelim
        Next
        Return s
    End Function
    Private Sub menfile_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menfile.DropDownOpening
        Dim ok As Boolean
        ok = Get_Setting("Options", "AllowObjcompBatch", "", False, False) = "Y"
        ok = (ralmevel Or ok) And schemamode
        menbatch.Visible = True
    End Sub
    Private Sub btnselresync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselresync.Click
        Dim filen As String
        Try
            ' Filter index 1 preselects SQL files; an empty result means the dialog was cancelled,
            ' and errors from the dialog are ignored.
            filen = ModFile.get_save_file_name(txtresync.Text, "SQL Files (*.sql)|*.sql|Text Files (*.txt)|*.txt|All Files (*.*)|*.*", 1, "Select Resync Script File", "", True)
            If filen <> "" Then txtresync.Text = filen
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnviewresync_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnviewresync.Click
        Call ModFile.edit_file(txtresync.Text)
    End Sub
    Private Sub optresync1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optresync1.CheckedChanged
        Try
            ' Updates the button layout first, then the description.
            Call SetResyncButtons(optresync1.Checked)
            Call SetResyncDesc()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SetResyncButtons(ByVal b As Boolean)
        ' The two script buttons show only when the first resync option is off, and both start
        ' disabled either way; the close button moves to x 365 or 600 to fit the visible buttons.
        btnvscript.Visible = Not b
        btnrscript.Visible = Not b
        btnvscript.Enabled = False
        btnrscript.Enabled = False
        If b Then comclose.Left = 365 Else comclose.Left = 600
    End Sub
    Private Sub btnvscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvscript.Click
        Call ModFile.edit_file(txtresync.Text)
    End Sub
End Class
