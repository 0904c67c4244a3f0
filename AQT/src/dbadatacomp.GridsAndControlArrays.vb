' Event wiring and indexed control lookup for a two-sided data comparison form. Designer controls
' come in numbered pairs or sets (_txttable_0/_txttable_1, _comfsel_0.._comfsel_4 and so on).
' Small accessor functions turn an index into the matching control, so shared routines such as
' txttable_Leave, cmbdbs_TextChanged and comfset_Click can take side 0 or 1 instead of being
' written twice. The handlers read and update form-level state shared with the rest of the class:
' the db array, gen_sql_flag, datacomp_options and CompExportOptions. The result grids xg0 and xg1
' are treated as row-aligned by index, so a row in one grid is matched with the row at the same
' index in the other.
Option Strict Off
Option Explicit On

Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports Xceed.Grid.Animation
Imports Xceed.Core
Imports Xceed.Editors
Imports Diag = Syncfusion.Windows.Forms.Diagram
Imports System.Windows.Forms
Partial Friend Class dbadatacomp
    Inherits System.Windows.Forms.Form

    Private Sub _comfsel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfsel_1.Click
        comfset_Click(1)
    End Sub

    ''' <summary>
    ''' One handler serves all three radio buttons. Both the button being cleared and the button
    ''' being set raise CheckedChanged, so this can run twice per switch. The If chain tests the
    ''' Checked state, not the sender, so each run settles on whichever option is checked at that
    ''' moment.
    ''' </summary>
    Private Sub optgen_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optgen_0.CheckedChanged, _optgen_1.CheckedChanged, _
_optgen_2.CheckedChanged
        Try
            ' A sender with an empty Name leaves the handler before any control state or
            ' gen_sql_flag is touched.
            If DirectCast(eventSender, RadioButton).Name = "" Then Exit Sub

            ' gen_sql_flag becomes 0, 1 or 2 to match the checked option. Only option 0 disables
            ' the output file box, its picker and chksep. ShowDetailToolStripMenuItem_Click later
            ' maps 1 to db(0) and 2 to db(1).
            If _optgen_0.Checked Then
                _txtgenfile_0.Enabled = False
                _comfsel_0.Enabled = False
                chksep.Enabled = False
                gen_sql_flag = 0
            ElseIf _optgen_1.Checked Then
                _txtgenfile_0.Enabled = True
                _comfsel_0.Enabled = True
                chksep.Enabled = True
                gen_sql_flag = 1
            ElseIf _optgen_2.Checked Then
                _txtgenfile_0.Enabled = True
                _comfsel_0.Enabled = True
                chksep.Enabled = True
                gen_sql_flag = 2
            End If
            ' set_sep_enab runs after chksep.Enabled has been updated. resync_msg reads
            ' gen_sql_flag, so it must follow the assignment above.
            set_sep_enab()
            resync_msg()
        Catch ex As Exception
            err_msg_simple("dbadatacomp > optgen_CheckedChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub comviews_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comviews.Click
        edit_file(txtgenfile(0).Text)
    End Sub

    ''' <summary>
    ''' Side 0 first fills any empty db slots from the combo text; the side 1 handler does not. When
    ''' no table is named here, the table selector for side 0 is also opened after the message.
    ''' </summary>
    Private Sub _compksel_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _compksel_0.Click
        Dim index As Short = 0
        Try
            check_databases()

            ' The source is either a table or a free query. The matching text box must be
            ' non-empty before a primary key lookup is attempted.
            If compare_source_is_table(index) Then
                If txttable(index).Text = "" Then
                    MsgBox("Specify a table first")
                    comsel_Click(index)
                    Exit Sub
                End If
            Else
                If txtquery(index).Text = "" Then
                    MsgBox("Enter a query first")
                    Exit Sub
                End If
            End If

            ' The key is queried first, then loaded into the key list, then the form's OK state is
            ' rechecked with False.
            query_pk_for_table(index)
            set_pk_list(index)
            check_ok(False)
        Catch ex As Exception
            err_msg_simple("dbadatacomp > _compksel_0_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub _compksel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _compksel_1.Click
        Dim index As Short = 1
        Try
            ' This handler neither calls check_databases nor opens the table selector; it relies
            ' on db(1) already being set.
            If compare_source_is_table(index) Then
                If txttable(index).Text = "" Then
                    MsgBox("Specify a table first")
                    Exit Sub
                End If
            Else
                If txtquery(index).Text = "" Then
                    MsgBox("Enter a query first")
                    Exit Sub
                End If
            End If

            query_pk_for_table(index)
            set_pk_list(index)
            check_ok(False)
        Catch ex As Exception
            err_msg_simple("dbadatacomp > _compksel_1_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' With Shift held, moving the current cell ends the selection at the new cell; otherwise a new
    ''' selection starts there. A Shift-click therefore extends from the last cell reached without
    ''' Shift. Exceptions are swallowed so grid navigation never raises an error box.
    ''' </summary>
    Private Sub xg0_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg0.CurrentCellChanged
        Try
            'check for shift and so on
            If gridsel_xg0 IsNot Nothing Then
                If My.Computer.Keyboard.ShiftKeyDown Then
                    gridsel_xg0.EndSelection()
                Else
                    gridsel_xg0.StartSel()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub xg0_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xg0.MouseDoubleClick
        ' Double-clicks that land outside any cell, leaving no current cell, are ignored.
        If xg0.CurrentCell Is Nothing Then Exit Sub
        viewdata(xg0)
    End Sub

    ''' <summary>
    ''' Same Shift-based selection tracking as xg0, using this grid's own gridsel_xg1 object.
    ''' </summary>
    Private Sub xg1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg1.CurrentCellChanged
        Try
            'check for shift and so on
            If gridsel_xg1 IsNot Nothing Then
                If My.Computer.Keyboard.ShiftKeyDown Then
                    gridsel_xg1.EndSelection()
                Else
                    gridsel_xg1.StartSel()
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub xg1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles xg1.MouseDoubleClick
        If xg1.CurrentCell Is Nothing Then Exit Sub
        viewdata(xg1)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Button1 and Button2 both act on xgcols1; only the Boolean passed to xg_moveupdown
        ' differs, False here and True below.
        xg_moveupdown(xgcols1, False)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        xg_moveupdown(xgcols1, True)
    End Sub

    Private Sub chktwopass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktwopass.CheckedChanged
        ' chkgendiff always follows chktwopass, so turning two-pass off also clears it.
        txttwopassd.Enabled = chktwopass.Checked
        chkgendiff.Checked = chktwopass.Checked
    End Sub

    Private Sub comdiffsel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdiffsel.Click
        ' comfset_Click takes a file slot number: 1 to 4 come from the _comfsel buttons, 5 is the
        ' diff file and 6 the Excel file.
        comfset_Click(5)
    End Sub

    Private Sub comdiffview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdiffview.Click
        edit_file(txtdifffile.Text)
    End Sub

    Private Sub comshowg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comshowg.Click
        grid_visible(True)
    End Sub

    Private Sub menhideg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        grid_visible(False)
    End Sub

    ''' <summary>
    ''' Both result grids are shown or hidden together so they stay side by side.
    ''' </summary>
    Private Sub grid_visible(ByVal vis As Boolean)
        xg0.Visible = vis
        xg1.Visible = vis
    End Sub
    Private Sub show_vis_buttons(ByVal vis As Boolean)
        comshowg.Visible = vis
        comhideg.Visible = vis
    End Sub

    Private Sub menclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menclose.Click
        Close()
    End Sub

    Sub form_resize()
        Exit Sub
    End Sub

    Private Sub dbadatacomp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        form_resize()
    End Sub

    Private Sub ToolStripStatusLabel1_Click1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Len(ToolStripStatusLabel1.Text) > 50 Then msg_box(ToolStripStatusLabel1.Text, Me, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
    End Sub

    ''' <summary>
    ''' The colour is reapplied on every text change. form_resize is called only when the label
    ''' height differs from oldpanelheight, which is then updated, so repeated text at the same
    ''' height causes no relayout.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.TextChanged
        Dim llng As Integer

        llng = ToolStripStatusLabel1.Height
        set_toolstrip_color(ToolStripStatusLabel1)
        If llng <> oldpanelheight Then
            form_resize()
            oldpanelheight = llng
        End If

    End Sub

    ''' <summary>
    ''' Same Shift-based start/end selection logic as the result grids, applied to the column grid
    ''' for side 0.
    ''' </summary>
    Private Sub xgcols0_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcols0.CurrentCellChanged
        'check for shift and so on
        If gridsel_xgcols0 IsNot Nothing Then
            If My.Computer.Keyboard.ShiftKeyDown Then
                gridsel_xgcols0.EndSelection()
            Else
                gridsel_xgcols0.StartSel()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Column grid for side 1; its selection state is kept separately in gridsel_xgcols1.
    ''' </summary>
    Private Sub xgcols1_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgcols1.CurrentCellChanged
        'check for shift and so on
        If gridsel_xgcols1 IsNot Nothing Then
            If My.Computer.Keyboard.ShiftKeyDown Then
                gridsel_xgcols1.EndSelection()
            Else
                gridsel_xgcols1.StartSel()
            End If
        End If
    End Sub

    Private Sub View_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If xg0.Focused Then
            viewdata(xg0)
        ElseIf xg1.Focused Then
            viewdata(xg1)
        End If
    End Sub
    ''' <summary>
    ''' The typed table name is looked up through get_colinfo. The result is compared with 0 and
    ''' used as an index into tabinfo by implicit conversion.
    ''' </summary>
    Private Sub txttable_Leave(ByVal index As Integer)
        Try
            Dim col As String
            col = get_colinfo(db(index), txttable(index).Text.Trim(), "", "", "", "", "", ToolStripStatusLabel1, comabort, False, False, False, "", Nothing, False, "T", True, "", False)

            ' The status text and the side's key box are cleared before the not-found check, so a
            ' failed lookup still leaves the key box empty.
            ToolStripStatusLabel1.Text = ""
            txtpk(index).Text = ""
            If col = 0 Then
                Exit Sub
            End If
            ' On success the typed name is replaced by the quoted form stored in tabinfo;
            ' changed_table then runs for this side.
            txttable(index).Text = tabinfo(col).tname_quoted
            changed_table(index, True)
            check_ok(False)
        Catch ex As Exception
            err_msg_simple("txttable_Leave: ", ex.Message, "")
        End Try
    End Sub
    Sub resync_msg()
        ' The label is rebuilt from the mode flag and both sides' table and database names, so any
        ' of those changing needs another call here.
        lblresync.Text = CompareResyncDesc(gen_sql_flag, txttable(0).Text, txttable(1).Text, cmbdbs(0).Text, cmbdbs(1).Text)
    End Sub

    Private Sub ShowDetailToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mendet.Click, mendet2.Click
        Dim seldb As AQTDatabase = Nothing

        Try
            ' Only modes 1 and 2 pick a database; mode 0 leaves seldb as Nothing and hands that to
            ' the detail form.
            Select Case gen_sql_flag
                Case 1 : seldb = db(0)
                Case 2 : seldb = db(1)
            End Select

            Dim index As Short
            For index = 0 To 1
                ' Captions for both sides are set before the empty-grid check, so they are updated
                ' even when the detail form is not shown.
                dbadatacomprow.msg(index) = txttable(index).Text + " in " + cmbdbs(index).Text
            Next
            ' With no rows in xg0 the detail form is not opened; Exit Try skips straight past the
            ' Catch.
            If xg0.DataRows.Count = 0 Then Exit Try
            ' The detail form receives the grid objects themselves and reads rows from them
            ' directly.
            dbadatacomprow.xg1 = xg0
            dbadatacomprow.xg2 = xg1
            dbadatacomprow.db = seldb

            dbadatacomprow.Show()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub menshowA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshowA.Click
        ' Resets visibility on both grids so rows hidden by the differences view reappear.
        grid_set_allrows_visible(xg0)
        grid_set_allrows_visible(xg1)

    End Sub

    Private Sub menshowD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menshowD.Click
        Try
            Dim chg As Boolean
            Dim index As Integer

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            ' A row stays visible only if its first cell's Tag is not "ok". The row at the same
            ' index in xg1 gets the same visibility. Example: if row 3 of xg0 is tagged "ok", row
            ' 3 is hidden in both grids.
            For Each row As Xceed.Grid.DataRow In xg0.DataRows
                chg = row.Cells(0).Tag <> "ok"
                row.Visible = chg
                index = xg0.DataRows.IndexOf(row)
                ' The bounds test keeps xg1 from being indexed past its end when it holds fewer
                ' rows than xg0.
                If index >= 0 And index < xg1.DataRows.Count Then xg1.DataRows(index).Visible = chg
            Next

        Catch ex As Exception

        End Try

        ' The cursor is reset after the Try block, so it comes back even if the loop throws.
        Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub menexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menexcel.Click

        Try
            ' Export options are reloaded from saved settings each time. The defaults are a
            ' DataCompExport.xlsx file in the default directory, format "2010", sheet "<tname>"
            ' and new-file mode off.
            If CompExportOptions Is Nothing Then CompExportOptions = New CompareExportOptions
            CompExportOptions.fname = Get_Setting("Settings", "DatacompExcelFile", opt.defdir.value + "\DataCompExport.xlsx", False, False)
            CompExportOptions.format = Get_Setting("Settings", "DatacompExcelType", "2010", False, False)
            CompExportOptions.sheet = Get_Setting("Settings", "DatacompExcelSheet", "<tname>", False, False)
            CompExportOptions.newfilemode = is_yes(Get_Setting("Settings", "DatacompExcelNewMode", "n", False, False))
            ' dialogok is cleared before the dialog opens, so the export below runs only when the
            ' dialog sets it back to True.
            CompExportOptions.dialogok = False
            'load export data which looks like cut down from defaults
            CompExportOptions.db = Databases.GetDBWithName(datacomp_options.dbname(0))
            CompExportOptions.tabname = datacomp_options.table(0)

            dbadatacompexp.ShowDialog()

            If CompExportOptions.dialogok Then
                ToolStripStatusLabel1.Text = "Exporting results...."
                ' DoEvents lets the status text repaint before the export starts working.
                DoEvents()
                abort = False
                comabort.Enabled = True
                Dim errmsg As String
                ' Bounds of 2 give three elements; only indexes 0 and 1 are filled and used.
                Dim tables_desc(2) As String
                Dim index As Short
                For index = 0 To 1
                    ' Each side is described as a table in its database, or as the quoted query
                    ' text passed through clean_text with a limit of 200, followed by the database
                    ' name.
                    If datacomp_options.comp_table(index) Then
                        tables_desc(index) = datacomp_options.table(index) + " in database " + db(index).Name
                    Else
                        tables_desc(index) = Chr(34) + clean_text(datacomp_options.query(index), 200) + Chr(34) + " against " + db(index).Name
                    End If
                Next
                ' The export's return text goes straight to the status label. The chosen settings
                ' are then saved so the next export starts from them.
                errmsg = ExportDataCompareToExcel(CompExportOptions, xg0, xg1, tables_desc(0), tables_desc(1))
                ToolStripStatusLabel1.Text = errmsg
                Save_Setting("Settings", "DatacompExcelFile", CompExportOptions.fname, False, False, False)
                Save_Setting("Settings", "DatacompExcelType", CompExportOptions.format, False, False, False)
                Save_Setting("Settings", "DatacompExcelSheet", CompExportOptions.sheet, False, False, False)
                Save_Setting("Settings", "DatacompExcelNewMode", IIf(CompExportOptions.newfilemode, "y", "n"), False, False, False)

            End If

        Catch ex As Exception
            err_msg_simple("Excel Export", ex.Message, "")
        End Try
        ' The abort button is disabled and the flag reset on every path, after either success or
        ' an exception.
        comabort.Enabled = False
        abort = False

    End Sub

    ''' <summary>
    ''' Only empty db slots are filled from the combo text; an entry that is already set is kept
    ''' even if the combo now shows a different name. Errors are swallowed.
    ''' </summary>
    Private Sub check_databases()
        Try
            Dim index As Short
            For index = 0 To 1
                If db(index) Is Nothing Then
                    db(index) = get_db(cmbdbs(index).Text)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnxlselfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnxlselfile.Click
        comfset_Click(6)
    End Sub

    Private Sub LoadXLFileTypes()
        ' Format choices are listed newest first; "2010" is also the default used by
        ' menexcel_Click.
        cmbxlformat.Items.Clear()
        cmbxlformat.Items.Add("2013")
        cmbxlformat.Items.Add("2010")
        cmbxlformat.Items.Add("2007")
        cmbxlformat.Items.Add("1997")
    End Sub

    Private Sub comxlview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comxlview.Click
        Try
            Dim path As String
            path = txtxlfile.Text
            ' A path still holding a "<" placeholder is swapped for the resolved file name kept in
            ' datacomp_options.
            If path.Contains("<") Then path = datacomp_options.xl_rpt_filename_actual
            Const SW_SHOWNORMAL As Short = 1
            Dim retval As Short
            ' The file is opened with the "open" verb through ShellExecute, with SW_SHOWNORMAL (1)
            ' as the show command.
            retval = ShellExecute(dbamdi.Handle.ToInt32, "open", path, CStr(1), vbNullString, SW_SHOWNORMAL)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub chksep_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksep.CheckedChanged
        set_sep_enab()
    End Sub

    Private Sub comsepview_0_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsepview_0.Click
        edit_file(txtgensep_0.Text)
    End Sub

    Private Sub comsepview_1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsepview_1.Click
        edit_file(txtgensep_1.Text)
    End Sub

    Private Sub comsepview_2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsepview_2.Click
        edit_file(txtgensep_2.Text)
    End Sub

    Private Sub _comfsel_2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfsel_2.Click
        comfset_Click(2)
    End Sub

    Private Sub _comfsel_3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfsel_3.Click
        comfset_Click(3)
    End Sub

    Private Sub _comfsel_4_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comfsel_4.Click
        comfset_Click(4)
    End Sub

    Private Sub _cmbdbs_0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbdbs_0.SelectedIndexChanged
        cmbdbs_TextChanged(0)
    End Sub

    Private Sub _cmbdbs_1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbdbs_1.SelectedIndexChanged
        cmbdbs_TextChanged(1)
    End Sub

    ''' <summary>
    ''' Both SelectedIndexChanged and TextChanged route here, so one selection can run it twice.
    ''' setting_up stops it while the form is being filled.
    ''' </summary>
    Private Sub cmbdbs_TextChanged(ByVal index As Integer)
        Try
            If setting_up Then Exit Try
            ' db(index) is overwritten even when the combo item gives Nothing; the primary key
            ' refresh runs only for a real database.
            db(index) = Databases.GetComboItem(cmbdbs(index))
            If Not db(index) Is Nothing Then
                get_pk_for_table(index, True)
            End If
        Catch ex As Exception
            err_msg_simple("dbadatacomp > cmbdbs_TextChanged: ", ex.Message, "")
        End Try
    End Sub


    ''' <summary>
    ''' Any index other than 0 returns the second combo, so cmbdbs(5) gives _cmbdbs_1.
    ''' </summary>
    Private Function cmbdbs(ByVal i As Short) As System.Windows.Forms.ComboBox
        If i = 0 Then Return _cmbdbs_0
        Return _cmbdbs_1
    End Function

    Private Sub _cmbdbs_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbdbs_0.TextChanged
        cmbdbs_TextChanged(0)
    End Sub

    Private Sub _cmbdbs_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbdbs_1.TextChanged
        cmbdbs_TextChanged(1)
    End Sub
    ''' <summary>
    ''' Indexes 0 to 3 map directly; any other value, negative ones included, returns _comfsel_4.
    ''' </summary>
    Private Function comfsel(ByVal i As Short) As System.Windows.Forms.Button
        Select Case i
            Case 0 : Return _comfsel_0
            Case 1 : Return _comfsel_1
            Case 2 : Return _comfsel_2
            Case 3 : Return _comfsel_3
            Case Else : Return _comfsel_4
        End Select
    End Function

    ''' <summary>
    ''' Side 0 gets its own button; every other index falls to the side 1 button.
    ''' </summary>
    Private Function comsel(ByVal i As Short) As System.Windows.Forms.Button
        Select Case i
            Case 0 : Return _comsel_0
            Case Else : Return _comsel_1
        End Select
    End Function
    Private Sub _comsel_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comsel_0.Click
        comsel_Click(0)
    End Sub

    Private Sub _comsel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comsel_1.Click
        comsel_Click(1)
    End Sub
    ''' <summary>
    ''' Only 0 and 1 map directly; any other index returns _optgen_2.
    ''' </summary>
    Private Function optgen(ByVal index As Short) As System.Windows.Forms.RadioButton
        Select Case index
            Case 0 : Return _optgen_0
            Case 1 : Return _optgen_1
            Case Else : Return _optgen_2
        End Select
    End Function
    ''' <summary>
    ''' Indexes 1 to 9 map directly; every other value, 0 included, returns _s_10.
    ''' </summary>
    Private Function s(ByVal index As Short) As System.Windows.Forms.ToolStripMenuItem
        Select Case index
            Case 1 : Return _s_1
            Case 2 : Return _s_2
            Case 3 : Return _s_3
            Case 4 : Return _s_4
            Case 5 : Return _s_5
            Case 6 : Return _s_6
            Case 7 : Return _s_7
            Case 8 : Return _s_8
            Case 9 : Return _s_9
            Case Else : Return _s_10
        End Select
    End Function

    Private Sub _s_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _s_1.Click
        s_Click(1)
    End Sub

    Private Function optcompto(ByVal index As Short) As System.Windows.Forms.RadioButton
        Select Case index
            Case 0 : Return _optcompto_0
            Case Else
                Return _optcompto_1
        End Select
    End Function
    ''' <summary>
    ''' One handler covers both radio buttons, and the shared routine takes no index, so it must
    ''' read both buttons' state itself.
    ''' </summary>
    Private Sub _optcompto_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optcompto_1.CheckedChanged, _optcompto_0.CheckedChanged
        optcompto_CheckedChanged()
    End Sub

    Private Function optcompfrom(ByVal index As Short) As System.Windows.Forms.RadioButton
        Select Case index
            Case 0 : Return _optcompfrom_0
            Case Else
                Return _optcompfrom_1
        End Select
    End Function
    ''' <summary>
    ''' Same pattern as the compare-to pair: either button routes to a single routine with no index.
    ''' </summary>
    Private Sub _optcompfrom_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _optcompfrom_0.CheckedChanged, _optcompfrom_1.CheckedChanged
        optcompfrom_CheckedChanged()
    End Sub

    ''' <summary>
    ''' Same two-way pattern: 0 returns the first text box and any other value the second.
    ''' </summary>
    Private Function txttable(ByVal index As Short) As System.Windows.Forms.TextBox
        Select Case index
            Case 0 : Return _txttable_0
            Case Else
                Return _txttable_1
        End Select
    End Function
    ''' <summary>
    ''' Leaving either table box runs the shared lookup for its side, so the table name is validated
    ''' on every focus change.
    ''' </summary>
    Private Sub _txttable_0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txttable_0.Leave
        txttable_Leave(0)
    End Sub
    Private Sub _txttable_1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txttable_1.Leave
        txttable_Leave(1)
    End Sub
    Private Function txtquery(ByVal index As Short) As System.Windows.Forms.TextBox
        Select Case index
            Case 0 : Return _txtquery_0
            Case Else
                Return _txtquery_1
        End Select
    End Function
    ''' <summary>
    ''' Each query box forwards double-click, enter and leave to shared routines with its side
    ''' index.
    ''' </summary>
    Private Sub _txtquery_0_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtquery_0.DoubleClick
        txtquery_DoubleClick(0)
    End Sub

    Private Sub _txtquery_0_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtquery_0.Enter
        txtquery_Enter(0)
    End Sub

    Private Sub _txtquery_0_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtquery_0.Leave
        txtquery_Leave(0)
    End Sub

    Private Sub _txtquery_1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtquery_1.DoubleClick
        txtquery_DoubleClick(1)
    End Sub

    Private Sub _txtquery_1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtquery_1.Enter
        txtquery_Enter(1)
    End Sub

    Private Sub _txtquery_1_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtquery_1.Leave
        txtquery_Leave(1)
    End Sub

    Private Function txtfilter(ByVal index As Short) As System.Windows.Forms.TextBox
        Select Case index
            Case 0 : Return _txtfilter_0
            Case Else
                Return _txtfilter_1
        End Select
    End Function

    ''' <summary>
    ''' Double-clicking a filter box forwards its side index to the shared routine.
    ''' </summary>
    Private Sub _txtfilter_0_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtfilter_0.DoubleClick
        txtfilter_DoubleClick(0)
    End Sub
    Private Sub _txtfilter_1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _txtfilter_1.DoubleClick
        txtfilter_DoubleClick(1)
    End Sub
    ''' <summary>
    ''' txtgenfile(0) is the output file box that optgen enables and disables.
    ''' </summary>
    Private Function txtgenfile(ByVal index As Short) As System.Windows.Forms.TextBox
        Select Case index
            Case 0 : Return _txtgenfile_0
            Case Else
                Return _txtgenfile_1
        End Select
    End Function

    Private Function txtpk(ByVal index As Short) As System.Windows.Forms.TextBox
        Select Case index
            Case 0 : Return _txtpk_0
            Case Else
                Return _txtpk_1
        End Select
    End Function
    ''' <summary>
    ''' Indexes other than 0 return xg1, matching the other two-way accessors.
    ''' </summary>
    Private Function xg(ByVal index As Short) As Xceed.Grid.GridControl
        Select Case index
            Case 0 : Return xg0
            Case Else
                Return xg1
        End Select
    End Function

    Private Sub _ss_TabPage0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _ss_TabPage0.Click

    End Sub
    ''' <summary>
    ''' Column grid lookup, following the same rule as the result grid accessor.
    ''' </summary>
    Private Function xgcols(ByVal index As Short) As Xceed.Grid.GridControl
        Select Case index
            Case 0 : Return xgcols0
            Case Else
                Return xgcols1
        End Select
    End Function


    Private Sub _ss_TabPage0_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles _ss_TabPage0.Resize
        Form_Resized()
    End Sub
    ''' <summary>
    ''' Stacks the group boxes on the first tab. The two compare boxes share the height left after
    ''' both frames and four gaps; FramePlus2 and FramePlus3 follow below at their own heights.
    ''' </summary>
    Private Sub Form_Resized()
        Try

            Dim remaining, qht, top As Integer
            Const qop As Integer = 12
            Dim szgb As Integer


            ' Example: tab height 600, FramePlus2 100 and FramePlus3 80 give qht = 216, remaining
            ' = 384 / 2 = 192, so each compare box is 192 high. gbcompto then sits at 210,
            ' FramePlus2 at 408 and FramePlus3 at 514.
            qht = FramePlus2.Height + FramePlus3.Height + (3 * qop)
            remaining = _ss_TabPage0.Height - qht
            ' "/" gives a Double that is rounded back into the Integer, so an odd value such as
            ' 385 yields 192.5 and rounds to 192.
            remaining = remaining / 2
            szgb = remaining
            ' Each compare box keeps a minimum height of 118 on a short tab, so the lower frames
            ' can be pushed past the tab's bottom edge.
            If szgb < 118 Then szgb = 118
            top = 12

            gbcomp.Top = top
            gbcomp.Height = szgb
            ' When _optcompfrom_1 is checked, the panel sits just under the query box; otherwise
            ' it sits under the second radio button. In both cases there is a 6-pixel gap.
            If _optcompfrom_1.Checked Then
                pnlcomp.Top = _txtquery_0.Top + _txtquery_0.Height + 6
            Else
                pnlcomp.Top = _optcompfrom_1.Top + _optcompfrom_1.Height + 6
            End If
            top = top + szgb + 6
            gbcompto.Top = top
            gbcompto.Height = szgb
            ' The compare-to box uses the same placement rule with its own radio button and query
            ' box.
            If _optcompto_1.Checked Then
                pnlcompto.Top = _txtquery_1.Top + _txtquery_1.Height + 6
            Else
                pnlcompto.Top = _optcompto_1.Top + _optcompto_1.Height + 6
            End If

            top = top + szgb + 6
            FramePlus2.Top = top
            top = top + FramePlus2.Height + 6
            FramePlus3.Top = top

        Catch ex As Exception

        End Try
    End Sub
End Class
