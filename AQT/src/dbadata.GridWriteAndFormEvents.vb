' Saves the data grid to a tab-separated Unicode text file and runs the data form's lifecycle
' events: load, toolbar setup, closing checks and cleanup. It also handles a few menu commands,
' such as applying pending inserts, copying, subtotals and cell sums. grid_write reads the shared
' abort flag, which the Abort button sets while DoEvents runs, and the abortbutton field that
' show_toolbar stores. FormClosing asks IsOKToClose, which checks has_pending_changes,
' fetching_data, more_rows and the row-detail window before the window may close. menapply_Click
' sends each grid row tagged "*" through gen_changes_xg and apply_changes as an insert.
Option Strict Off
Option Explicit On

Imports System.IO
Imports AQTAdo
Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports AqtEvent = Aqtsql.Aqtsql

Partial Friend Class dbadata
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a header line of query metadata, a line of column widths, and a line of column titles
    ''' followed by an extra tab and "&lt;coltypes&gt;" with each column's type code. After that it
    ''' writes one line per data row, ending every cell with a tab. When IsDLFile accepts f, the
    ''' rows go to the local path from DLGetLocalFile and that file is then uploaded to the
    ''' repository.
    ''' </summary>
    Sub grid_write(ByRef db As AQTDatabase, ByRef tabname As String, ByRef xg As Xceed.Grid.GridControl, ByRef f As String, ByRef layout_filename As String) 'added db for expanded grid support
        'Uses XG (of course)

        Dim ncols_colname, ncolnames As Short
        Dim header As String
        Dim s_Renamed As String
        Dim r As Integer
        Dim val_Renamed As String
        Dim outr As StreamWriter 'switch to writer to handle Unicode strings correctly
        Dim save_fname As String = f
        Dim bIsDLFile As Boolean
        val_Renamed = ""

        Try
            If dbug Then mod_trace("grid_write", f, "", "", "", "", "", "", "")
            bIsDLFile = False
            If IsDLFile(f) Then
                bIsDLFile = True
                ' get filename to save the data
                save_fname = DLGetLocalFile(f)
            Else
                ' not a DL file, save as usual
            End If

            ' Answering No leaves before the writer opens; the Finally block still runs, but
            ' because val_Renamed is still empty no message box appears and the status label is
            ' cleared.
            If fileexists(save_fname, True) Then
                If MsgBox("Overwrite contents of " & save_fname & "?", vbYesNo) = vbNo Then Exit Sub
            End If

            ' False overwrites instead of appending, and the Unicode (UTF-16) encoding keeps
            ' non-ASCII cell text intact.
            outr = My.Computer.FileSystem.OpenTextFileWriter(save_fname, False, System.Text.Encoding.Unicode)

            'setup header info

            Dim row_string2 As String
            Dim line_header As Integer
            Dim col_typelist As String

            'save nrows
            header = CStr(xg.DataRows.Count) & vbTab & xg.Columns.Count & vbTab & qinfo_Renamed.tab1 & vbTab & dbadata_dbname & vbTab & dbadata_rtime & vbTab & sbutt.Text & vbTab & CStr(IIf(qinfo_Renamed.groupquery, 1, 0)) & vbTab & CStr(IIf(qinfo_Renamed.ReadOnly_Renamed, 1, 0)) & vbTab & qinfo_Renamed.tab1_quoted & vbTab & Me.dbadata_elap & vbTab & clean_text(qinfo_Renamed.sql, 1000) & vbTab & layout_filename
            s_Renamed = header

            ' The abort flag is reset before the loop, so an abort left over from an earlier
            ' operation cannot stop this save at its first row.
            If Not abortbutton Is Nothing Then
                abortbutton.Enabled = True
            End If
            abort = False

            'write column header as well as column type (not present in AQT8 format)
            'write column width
            row_string2 = ""
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            ' Every width is followed by a tab, so three columns of widths 80, 120 and 60 give
            ' "80\t120\t60\t".
            For ncolnames = 0 To xg.Columns.Count - 1
                row_string2 = row_string2 & xg.Columns(ncolnames).Width & vbTab
            Next ncolnames

            s_Renamed = s_Renamed & vbNewLine & row_string2

            row_string2 = ""
            col_typelist = "<coltypes>"
            For ncolnames = 0 To xg.Columns.Count - 1
                row_string2 = row_string2 & xg.Columns(ncolnames).Title & vbTab
                col_typelist = col_typelist & grid_get_coltype(xg.Columns(ncolnames))
            Next ncolnames

            ' The doubled tab separates the type list from the titles, so the titles line ends
            ' with "<coltypes>" plus the concatenated type codes.
            row_string2 = row_string2 & vbTab & col_typelist

            s_Renamed = s_Renamed & vbNewLine & row_string2
            line_header = Len(s_Renamed) + 1
            ' The 1000 trailing spaces pad the end of the titles line before it is written.
            s_Renamed = s_Renamed & Space(1000)
            outr.WriteLine(s_Renamed)

            For r = 0 To xg.DataRows.Count - 1
                row_string2 = ""

                For ncols_colname = 0 To xg.Columns.Count - 1

                    ' An empty cell is written as the text "(null)".
                    If xg.DataRows(r).Cells(ncols_colname).Value Is Nothing Then
                        val_Renamed = "(null)"
                    Else
                        val_Renamed = xg.DataRows(r).Cells(ncols_colname).Value.ToString()
                    End If
                    '--- clean val_Renamed (NB apply_data_changes_xg does the reverse translation)
                    val_Renamed = Replace(val_Renamed, vbTab, "<aqttab>")
                    ' Tab is escaped first, then CR, then LF, so a Windows line break becomes
                    ' "<aqtcr><aqtlf>" and the row stays on one physical line.
                    val_Renamed = Replace(val_Renamed, vbCr, "<aqtcr>")
                    val_Renamed = Replace(val_Renamed, vbLf, "<aqtlf>")
                    '---
                    val_Renamed = Strings.Left(val_Renamed, 10000) & vbTab

                    ' The value was cut to 10000 characters after escaping, so the escape tokens
                    ' count toward that limit. Every cell, including the last, ends with a tab.
                    row_string2 = row_string2 & val_Renamed 'output header first, buffer rest of row

                Next ncols_colname
                row_string2 = row_string2
                outr.WriteLine(row_string2)
                ' On rows 0, 100, 200 and so on, the status text is updated and DoEvents lets an
                ' Abort click run. Without this the abort flag could not change during the loop.
                If r Mod 100 = 0 Then
                    ToolStripStatusLabel1.Text = "Saving results - " & CStr(r) & " rows processed so far. Click on Abort to cancel."
                    System.Windows.Forms.Application.DoEvents()
                End If
                ' On abort the rows already written stay in the file. The loop stops, and the file
                ' is closed below without a repository upload.
                If abort Then
                    val_Renamed = "Save results aborted"
                    Exit For
                End If

            Next r

            ' The writer is closed before any upload so that the file is complete. Setting it to
            ' Nothing keeps the Finally block from closing it twice.
            outr.Close()
            outr = Nothing
            ' The success message names f, the caller's path, even when the data was written to
            ' the local copy.
            If Not abort Then
                val_Renamed = "Query Results written to " & f
                If bIsDLFile Then
                    Dim errmsg As String = ""
                    ' A non-empty errmsg returned by the upload replaces the success message.
                    DLSaveFileToRepository(save_fname, "default", opt.DLProfileName.value, f, "", "", "", errmsg, Nothing, Nothing)
                    If errmsg <> "" Then
                        val_Renamed = "Unable to save file to repository " & errmsg
                    Else
                        ' all is well
                    End If
                End If
            End If


        Catch es As Exception
            ' Any exception while opening or writing is reported with the local save path.
            val_Renamed = "Error while writing to file " & save_fname & vbNewLine & Err.Description
        Finally

            ' The Finally block shows any message and always updates the status label, disables
            ' Abort and restores the cursor, whether the save succeeded, aborted, failed or was
            ' declined.
            If val_Renamed <> "" Then
                MsgBox(val_Renamed) 'More reliable message retrieve
            End If
            ToolStripStatusLabel1.Text = val_Renamed
            If Not abortbutton Is Nothing Then
                abortbutton.Enabled = False
            End If


            System.Windows.Forms.Cursor.Current = Cursors.Default

            'tidy up
            Try
                ' outr is still set only when an exception came before the normal close; errors
                ' from this second close are ignored.
                If Not outr Is Nothing Then
                    outr.Close()
                End If
            Catch es As Exception
                ' absorb
            End Try

        End Try

    End Sub
	
	''' <summary>
	''' The window position is saved each time the form loses activation, and again in FormClosed.
	''' </summary>
	Private Sub dbadata_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Deactivate
		
		window_savepos_simple(Me, 2, 4, False, 0, 0)
		
	End Sub
	
	Private Sub dbadata_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		' Any failure skips the rest of the setup and is reported under "data_load".
		On Error GoTo Error_Renamed
		
		Dim menu_keys As String
		
		initialise_form(Me, False)
		
		
		Panel1.BackColor = System.Drawing.Color.FromArgb(244, 244, 244)
		
		init_ts(ts)
		' The handler for items clicked in the toolbar overflow menu is only attached under the
		' Mono runtime.
		If Type.GetType("Mono.Runtime") IsNot Nothing Then AddHandler ts.OverflowButton.DropDown.ItemClicked, AddressOf ts_OverflowItemClicked
        ' default_toollist and toolbar_id must be set before show_toolbar, which passes both to
        ' get_toolbar_info to build the toolbar.
        default_toollist = "security,,print,export:d:0,copy,find,findnext:d:0,unfind:d:0,edit,link,,rownum,groupbar,varwidth,colsplit:d:0,,totals,,collapse,collapseA:d:0,expand,expandA:d:0,subtotals,,formgrid:r,layout,,rowdisp,rowupd,rowdel,rowdup,rownew,,refresh,search,sqla,query,chart,pivot,more:r,closequery,pause,abort,,help"
		toolbar_id = "data9"
		show_toolbar()
		statinfo.Items.Item(1).Visible = False
		lblmsg.Visible = True

		' The window position is restored before formload is cleared.
		window_setpos_simple(Me, 2, 4, windowname, False, False, 0, 0, 0, 0, False)
		
		formload = False
		
		upd_mode = False
		reapply_colwidths_on_refresh = True
		
		build_sendto()
		
		set_menu_image(menretrieve, "grd")
		set_menu_image(mensave, "save")
		set_menu_image(menexport, "export")
		set_menu_image(mensql, "sqla")
		set_menu_image(mengui, "query")
		set_menu_image(menlock, "security")
		set_menu_image(menprint, "print")
		set_menu_image(menunhiderows, "unfind")
		set_menu_image(mencopy, "copy")
		set_menu_image(menfindtext, "find")
		set_menu_image(menrefindtext, "findnext")
		set_menu_image(menemode, "edit")
		set_menu_image(menpaste, "paste")
		set_menu_image(menepk, "key")
		set_menu_image(menrownumbers, "rownum")
		set_menu_image(mengby, "groupbar")
		set_menu_image(menrh, "varwidth")
		set_menu_image(menexp0, "collapse")
		set_menu_image(menexp1, "expand")
		set_menu_image(menexp2, "collapseA")
		set_menu_image(menexp3, "expandA")
		
		set_menu_image(menref0, "refresh")
		set_menu_image(mengetmore, "next")
		set_menu_image(menqclose, "cancel")
		set_menu_image(_menshowrow_0, "rowdisp")
		set_menu_image(_menshowrow_1, "rowupd")
		set_menu_image(_menshowrow_2, "rowdel")
		set_menu_image(_menshowrow_3, "rowdup")
		set_menu_image(_menshowrow_4, "rownew")
		
		set_menu_image(menrelshow, "rowdisp")
		set_menu_image(ToolStripMenuItem2, "rowupd")
		set_menu_image(ToolStripMenuItem3, "rowdel")
		set_menu_image(ToolStripMenuItem4, "rowdup")
		set_menu_image(menrelnew, "rownew")
		
		set_menu_image(conXgRelCell, "copy")
		set_menu_image(ToolStripMenuItem8, "copy")
		
		set_menu_image(menquery, "search")
		
		set_menu_image(_menrowu_0, "rowdisp")
		set_menu_image(_menrowu_1, "rowupd")
		set_menu_image(_menrowu_2, "rowdel")
		set_menu_image(_menrowu_3, "rowdup")
		set_menu_image(_menrowu_4, "rownew")
		
		set_menu_image(menc3, "copy")
		set_menu_image(mencop2, "copy")
		
		set_menu_image(menecopy, "copy")
		set_menu_image(menfilt, "search")
		set_menu_image(mencellsum, "sum")
		
		set_menu_image(menhelp, "help")
		set_menu_image(menpaste2, "paste")

        set_menu_image(mencalc, "subtotals")

        set_menu_image(mendataformat, "formgrid")

        set_menu_image(menlaya, "layout")

		set_menu_image(menpiv, "pivot")
		
        set_menu_image(menfixedsplit, "colsplit")

        set_menu_image(mencellhigh, "cellhigh")
		
		' Saved shortcut keys for this window are applied to the MDI parent's main menu and then
		' to this form's own menu.
		menu_keys = Get_Setting("Menu", windowname, "", False, False)
		If menu_keys <> "" Then
			ApplyMenuShortCutKeys(CType(MdiParent, dbamdi).MainMenu1.Items, menu_keys, False)
			ApplyMenuShortCutKeys(MainMenu1.Items, menu_keys, True)
		End If
		
		gridsel.StartSel()
		
		' Mouse-down on the row selector of every data row created from the template is routed to
		' Xgdata_RowSelector_MouseDown.
		AddHandler xgData.DataRowTemplate.RowSelector.MouseDown, AddressOf Xgdata_RowSelector_MouseDown
		Exit Sub
Error_Renamed: 
		err_msg_simple("data_load", Err.Description, "")
	End Sub
	
	''' <summary>
	''' Disables the run, stop and abort toolbar buttons.
	''' </summary>
	Private Sub set_run_buttons()
		
		butt_setenabled(ts, "run", False)
		butt_setenabled(ts, "stop", False)
		butt_setenabled(ts, "abort", False)
		
	End Sub
	
	''' <summary>
	''' Builds the toolbar, rebuilds its drop-down menus and sets the enabled and visible state of
	''' the buttons.
	''' </summary>
	Private Sub show_toolbar()
		
		
		toollist = get_toolbar_info(toolbar_id, default_toollist, showcaption, 1)
		' Only an entry exactly "more," becomes "more:a,"; the default list's "more:r," does not
		' match this text and is kept unchanged.
		toollist = Replace(toollist, "more,", "more:a,")
		setup_toolbar_ts(ts, toolbar_id, toollist, showcaption)
		
		butt_setenabled(ts, "findnext", datasearch_style = 0)
		
		butt_setenabled(ts, "pause", False)
		
		' grid_write enables and disables the button stored here, and checks it for Nothing first,
		' since the lookup can return Nothing when the toolbar has no such item.
		abortbutton = ts.Items("abort")
		pausebutton = ts.Items("pause")
		
		butt_setvis(ts, "layout", False)

        ' The drop-down is cleared first so that repeated calls do not duplicate items. Each
        ' item's Click goes to MenuItemClicked, which dispatches on the item's name.
        If Not ts.Items("formgrid") Is Nothing Then
            Dim xls As ToolStripSplitButton = ts.Items("formgrid")
            xls.DropDownItems.Clear()
            add_toolbar_dropdownitem(xls, "Save Layout", "save", "save", False, "", True)
            add_toolbar_dropdownitem(xls, "Load Layout", "open", "open", False, "", True)
            add_toolbar_dropdownitem(xls, "Highlight Cells", "cellhigh", "cellhigh", False, "", True)
            For Each mi As ToolStripMenuItem In xls.DropDownItems
                AddHandler mi.Click, AddressOf MenuItemClicked
            Next
        End If

        If Not ts.Items("more") Is Nothing Then
            Dim xls As ToolStripDropDownItem = ts.Items("more")
            xls.DropDownItems.Clear()
            add_toolbar_dropdownitem(xls, "Get More Rows (adding rows to grid)", "moreA", "moreA", False, "", True)
            add_toolbar_dropdownitem(xls, "Get More Rows (starting with an empty grid)", "moreR", "moreR", False, "", True)
            For Each mi As ToolStripMenuItem In xls.DropDownItems
                AddHandler mi.Click, AddressOf MenuItemClicked
            Next
        End If


        ' The export button and the export menu item follow the same DisableExport setting for db.
        butt_setvis(ts, "export", Not opt.DisableExport(db))
        menexport.Visible = Not opt.DisableExport(db)

        set_buttons()
        set_checked()

        show_expand_buttons()
        set_run_buttons()
		
	End Sub
	
	''' <summary>
	''' Dispatches drop-down clicks by the names given in show_toolbar. moreA calls
	''' GetMoreRows(True) to add rows to the grid, and moreR calls GetMoreRows(False) to start from
	''' an empty grid, as the item captions say.
	''' </summary>
	Private Sub MenuItemClicked(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim mi As ToolStripMenuItem = sender
            Select Case mi.Name
                Case "save"
                    Call Layout_Load_Save(True)
                Case "open"
                    Call Layout_Load_Save(False)
                Case "cellhigh"
                    mencellhigh_Click(Nothing, Nothing)

                Case "moreA"
                    GetMoreRows(True)
                Case "moreR"
                    GetMoreRows(False)

            End Select

        Catch ex As Exception

            err_msg_simple("MenuItemClicked", ex, "")
        End Try
    End Sub
	
    Private Sub dbadata_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim UnloadMode As System.Windows.Forms.CloseReason

        Try 'Dont process request if terminating windows session
            UnloadMode = eventArgs.CloseReason

            ' On a Windows shutdown the close is never cancelled and no prompt is shown: an active
            ' fetch is flagged to abort and an open query is closed.
            Select Case UnloadMode

                Case CloseReason.WindowsShutDown

                    If dbug Then mod_trace("dbadata detected machine shut down", Str(fetching_data), Str(more_rows), "", "", "", "", "", "")

                    If fetching_data Then
                        abort = True
                    End If

                    If more_rows Then
                        close_query()
                    End If
                    Exit Sub

            End Select


            ' For every other close reason, the close is cancelled when IsOKToClose returns False.
            eventArgs.Cancel = Not IsOKToClose()

        Catch ex As Exception
            err_msg_simple("dabdata > FromClosing: ", ex.Message, "")
        End Try

    End Sub

    Function IsOKToClose() As Boolean
        Try
            If has_pending_changes Then

                ' vbOKCancel (1) Or AbortRetryIgnore (2) gives 3, the Yes/No/Cancel button set, so
                ' these three results are the ones handled. Yes applies the inserts but still
                ' keeps the window open; No goes on to the other checks.
                Select Case MsgBox("You have new rows pending. Do you want to save these changes?", vbOKCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question)
                    Case MsgBoxResult.Yes
                        menapply_Click(menapply, New System.EventArgs())
                        Return (False)
                    Case MsgBoxResult.No
                    Case MsgBoxResult.Cancel
                        Return (False)
                End Select
            End If

            ' While the row-detail window is open the close is refused, and that window is brought
            ' forward and restored if it was minimized.
            If dbarow_window_open Then

                IsOKToClose = False

                MsgBox("Cannot close the window as the row-detail window is still open")
                If Not dbarow_window Is Nothing Then
                    dbarow_window.Activate()
                    dbarow_window.BringToFront()
                    If dbarow_window.WindowState = System.Windows.Forms.FormWindowState.Minimized Then
                        dbarow_window.WindowState = System.Windows.Forms.FormWindowState.Normal
                    End If
                End If
                Return (False)
            End If

            If fetching_data Then
                MsgBox("Cannot close the window while still fetching data")
                Return (False)
            End If

            ' Closes a query that still has rows to fetch, so that closing the window ends it.
            If more_rows Then
                close_query() 'end Xceed web query
            End If
            Return (True)


        Catch ex As Exception
            ' Any exception keeps the window open.
            Return (False)
        End Try
    End Function

    Private Sub dbadata_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Resize
        On Error Resume Next

        ' The layout is only recomputed while this form is the active MDI child; errors are
        ' ignored.
        If Not Object.Equals(dbamdi.ActiveMdiChild, Me) Then Exit Sub
        doresize()
    End Sub
	
	''' <summary>
	''' Closes the filter window and clears the back-references that the SQL and GUI forms keep to
	''' this form. It ends any cell edit, empties both grids, then saves the position, removes LOB
	''' files and unloads the form from the MDI parent.
	''' </summary>
	Private Sub dbadata_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		
        Try
            If showing_filter_window Then
                frmquery.Close()
            End If
			
			m_filterRow = Nothing
			
			If dbadata_dbasql Is Nothing = False Then
				dbadata_dbasql.dbasql_dbadata = Nothing
			End If
			If dbadata_dbagui Is Nothing = False Then
				dbadata_dbagui.dbadata_form = Nothing
			End If
			
			
			CloseForm = True
			If Not xgData.CurrentCell Is Nothing Then
				If xgData.CurrentCell.IsBeingEdited Then
					xgData.CurrentCell.LeaveEdit(False)
				End If
			End If
			
			
			xgData.GroupTemplates.Clear()
			xgData.DataRows.Clear()
			xgRel.DataRows.Clear()
			
			window_savepos_simple(Me, 2, 4, False, 0, 0)
            cleanup_lobfiles()
            dbamdi.do_unload(Me)
			System.GC.Collect()
			
        Catch ex As Exception
            err_msg_simple("dbadata > FormClosed: ", ex.Message, "")
		End Try
		
	End Sub
	
    ''' <summary>
    ''' Each row tagged "*" becomes an insert. If apply_changes reports an error the method returns
    ''' at once: rows already applied have their tags cleared, later rows stay tagged "*", and
    ''' has_pending_changes and InsertPasteRows keep their current values.
    ''' </summary>
    Private Sub menapply_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menapply.Click

        On Error GoTo Error_Renamed

        '
        ' new - handle inserts
        Dim cmd As String = "" ' generated sql
        Dim missingcols As String = "" 'NOT USED FOR XG
        InsertPasteRows = True


        For Each dr As Xceed.Grid.DataRow In xgData.DataRows

            If get_obj_value(dr.Tag) = "*" Then

                ' dr is a new row, handle as an insert
                '   get commands to apply the insert
                cmd = gen_changes_xg(dr, "insert", missingcols)

                Dim apply_err As Int16 = apply_changes(cmd, "insert", opt.edit_prompt_insert.value, False, missingcols, False)

                If apply_err Then

                    Exit Sub

                Else
                    ' A successful insert clears the row's new-row tag and back color, so a later
                    ' apply skips it.
                    dr.Tag = ""
                    dr.ResetBackColor()

                End If


            End If

        Next


        ' Only after every new row has been applied are the pending flag cleared, the grid
        ' restyled and the primary-key columns set again.
        has_pending_changes = False

        set_buttons()

        ModGrid.GridApplyStyle(xgData, "", "AQT1")

        set_pk_cols_xg()

        InsertPasteRows = False

        Exit Sub
Error_Renamed:

        err_msg_simple("menapply_Click", Err.Description, "")
    End Sub
	
	Private Sub menapply2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menapply2.Click
		
		menapply_Click(menapply, New System.EventArgs())
		
	End Sub
	
	Private Sub menc3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menc3.Click
		
        do_copy_new_xg(xgData, ToolStripStatusLabel1, dbamdi, False, gridsel, False, False, False, False)

    End Sub

    ''' <summary>
    ''' Subtotals need at least one group. The dialog gets this form through f before it is shown
    ''' modally.
    ''' </summary>
    Private Sub mencalc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencalc.Click

        If xgData.Groups.Count = 0 Then
            MsgBox("This function can only be used when the data has been grouped", MsgBoxStyle.Information)
            Exit Sub
        End If

        dbadatatot.f = Me
        dbadatatot.ShowDialog()
    End Sub


    Private Sub mencellsum_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mencellsum.Click


        ' Sums the cells currently selected according to gridsel.
        ModGrid.ColSumCells(xgData, gridsel)
        Exit Sub
    End Sub
End Class
