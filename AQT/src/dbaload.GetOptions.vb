' Loads saved load options into the controls and grids of the load screen, lists the worksheets of
' an Excel workbook, fills combo boxes from lists, and reads column information about the chosen
' source into the source grid. get_options raises setting_up while it copies load_options into
' controls. When loadall is true it also rebuilds the target column grid xgTab and the source grid
' xgSource, and the xgTab row indexes it records decide which xgSource row gets each saved source
' spec. It then sets something_changed and calls load_xgsource, which runs only when that flag is
' set and setting_up is off, or when redo_source_data forces it.
Imports System.Collections.ObjectModel
Imports System.Windows.Forms
Imports System.ComponentModel
Imports Xceed.Grid
Imports Xceed.Utils
Imports aqut3
Imports Xceed.Utils.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports Microsoft.VisualBasic
Imports System.IO
Imports Xceed.Grid.Reporting
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Windows.Forms.Edit.Enums
Imports Syncfusion.Windows.Forms.Grid
Imports Syncfusion.XlsIO
Imports aqt_code_editor


Partial Friend Class dbaload
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies load_options into the screen. When loadall is false, only the shared settings are
    ''' refreshed: the grids, database, table and source fields are left as they are, and the drop
    ''' and create table options are cleared.
    ''' </summary>
    Private Sub get_options(ByRef loadall As Boolean)
        Dim i As Short
        Dim j As Short
        Dim row As Xceed.Grid.DataRow
        Dim last_setting_up As Boolean
        Dim newdb As AQTDatabase
        Dim rowlist As New Collection
        Dim k As Integer
        Dim source_rows As Short
        Try
            ' The previous setting_up value is kept so both the normal path and the Catch block
            ' can restore it, rather than simply turning it off, when get_options is called while
            ' another setup is already running.
            last_setting_up = setting_up
            setting_up = True

            ' A full load starts from empty grids and resets the source size and mapping counters,
            ' so rows from an earlier option set do not mix with the new ones.
            If loadall = True Then
                xgTab.DataRows.Clear()
                xgSource.DataRows.Clear()
                source_data_size = 0 ' added 4/18/06 AQT 2.10.612
                mapping_items = 0
            End If
            If xgTab.Columns.Count = 0 Then
                setup_xgtab()
            End If
            '- INITIALIZE SCREEN OPTIONS
            If (loadall = True) Then
                ' get_db gives Nothing when the saved database is not among those signed on; then
                ' the user is warned, the database combo is blanked, and db and the target table
                ' lookup are left unchanged.
                newdb = get_db(load_options.dbname)
                _cmbtable_0.Text = load_options.Tname
                If Not (newdb Is Nothing) Then
                    Me.db = newdb
                    cmbdbs(0).Text = load_options.dbname
                    i = 0
                    change_table_name(i)
                Else
                    MsgBox("Note: " & "You are not signed onto database ".ToLower & load_options.dbname, MsgBoxStyle.Exclamation)
                    cmbdbs(0).Text = ""
                End If
            End If

            ' Empty saved delimiters fall back to a comma as field delimiter and a double quote as
            ' string delimiter before they are shown.
            If (load_options.delim = "") Then load_options.delim = ","
            If (load_options.sdelim = "") Then load_options.sdelim = """"
            Set_Delim(load_options.delim)
            txtsdelim.Text = load_options.sdelim

            ' The source type code selects which panel is shown and which saved fields are copied:
            ' F for a delimited file, X for an Excel file, T for a table and Q for a query.
            If loadall = True Then
                nodeclick(load_options.source_type)
                set_tv_selected(load_options.source_type)
                Select Case load_options.source_type
                    Case "F"
                        _cmbfile_0.Text = load_options.filename
                        chkrowflag.Checked = load_options.fileheader
                    Case "X"
                        chkxlnative.Checked = load_options.xl_use_native
                        _cmbfile_1.Text = load_options.filename
                        chkrowflag_xl.Checked = load_options.fileheader
                        cmbsheet.Text = load_options.sheetname
                        txtscellr.Text = CStr(load_options.xl_start_row)
                        txtscellc.Text = CStr(load_options.xl_start_col)
                        txtecellr.Text = CStr(load_options.xl_end_row)
                        txtecellc.Text = CStr(load_options.xl_end_col)
                        ' The comact button is only usable when Excel is driven through
                        ' automation, not through native import.
                        comact.Enabled = Not chkxlnative.Checked
                        chkro.Checked = load_options.xl_readonly
                    Case "T"
                        _cmbtable_1.Text = load_options.source_tname
                        cmbdbs(1).Text = load_options.source_dbname
                    Case "Q"
                        txtquery.Text = load_options.querytext
                        cmbdbs(2).Text = load_options.source_dbname
                End Select
                reset_source()
            End If
            ' set default values even if previous options created doesn't include them (as of AQT 2.20.712
            chkfblank.CheckState = IIf(load_options.ignoreblank = True, CheckState.Checked, CheckState.Unchecked)
            txtsrow.Text = CStr(load_options.startrow)
            txtmaxrows.Text = CStr(load_options.numrows)
            txtoutfile(0).Text = load_options.dupfile
            txtoutfile(1).Text = load_options.errorfile
            txtoutfile(2).Text = load_options.reportfile
            chkcreate.Checked = load_options.create_table

            ' add column names if there are any
            '-LOOP THROUGH COLUMN NAMES IN OPTION FILE AND SET UP GRID FOR EACH COLUMN
            '- THERE CAN BE MULTIPLE COLUMNS, SEPARATED BY ,
            If loadall = True Then
                ' Every target row is unchecked first, so afterwards only the columns named in
                ' column_spec are checked.
                For Each row In xgTab.DataRows
                    row.Cells(0).Value = False
                Next
                Dim column_spec_splits As Collection
                Dim column_spec_types_splits As Collection
                Dim column_null_splits As Collection
                Dim col_name As String
                Dim icol As Short
                ' column_spec, column_spec_types and column_null are parallel comma lists matched
                ' by position; with "A,B" and ",INT", column A keeps its grid type (empty entries
                ' are skipped) and B gets INT.
                column_spec_splits = splitup_line_coll(load_options.column_spec, ",", True)
                column_spec_types_splits = splitup_line_coll(load_options.column_spec_types, ",", True, False, True, "", False, False)
                column_null_splits = splitup_line_coll(load_options.column_null, ",", True)
                icol = 0
                For Each col As String In column_spec_splits
                    icol = icol + 1
                    ' Double quotes are stripped so a quoted name in the options matches the plain
                    ' name in cell 1.
                    col_name = removechar(col, """", False)
                    row = Nothing
                    For Each rowx As Xceed.Grid.DataRow In xgTab.DataRows
                        If rowx.Cells(1).Value = col_name Then
                            row = rowx
                            Exit For
                        End If
                    Next
                    ' need to add column used in options screen
                    If row Is Nothing Then
                        row = xgTab.DataRows.AddNew
                        row.EndEdit()
                        row.Cells(1).Value = col_name
                        row.Cells(2).Value = ""
                        row.Cells(3).Value = ""
                    End If
                    row.Cells(0).Value = True
                    ' rowlist stores the xgTab index of each saved column in column_spec order;
                    ' the source loop below uses it to place the i-th load spec on the matching
                    ' row.
                    rowlist.Add((row.Index))
                    If icol <= column_spec_types_splits.Count Then
                        If column_spec_types_splits(icol) <> "" Then row.Cells(2).Value = column_spec_types_splits(icol)
                    End If
                    ' Unlike the type, the null setting is copied even when its entry is empty.
                    If icol <= column_null_splits.Count Then row.Cells(3).Value = column_null_splits(icol)
                Next col

                xg_set_rowselector_width(xgTab)
                resize_grid_xg(xgTab, 1.4)
            End If

            ' add columns from source file - do this first to define columns
            If loadall = True Then
                xgSource.DataRows.Clear()
                Dim load_splits As Collection
                ' Source specs are separated by ^ rather than commas, while their names and types
                ' are comma lists.
                load_splits = splitup_line_coll(load_options.load_spec, "^", True)
                Dim src_names_splits As Collection
                src_names_splits = splitup_line_coll(load_options.load_spec_names, ",", True)
                Dim src_coltypes_splits As Collection
                src_coltypes_splits = splitup_line_coll(load_options.load_spec_types, ",", True, False, True, "", False, False)
                Dim jrows As Short
                source_rows = load_splits.Count
                Dim tot_lines As Short
                tot_lines = xgTab.DataRows.Count

                ' The source grid gets as many rows as the larger of the spec count and the target
                ' row count, each starting with placeholder "<n>" and n in cell 4; with 3 specs
                ' and 5 target columns, rows <1> to <5> are made.
                jrows = maxI(source_rows, tot_lines)
                For i = 1 To jrows
                    row = xgSource.DataRows.AddNew
                    row.EndEdit()
                    row.Cells(0).Value = ""
                    row.Cells(1).Value = ""
                    row.Cells(2).Value = "<" & CStr(i) & ">"
                    row.Cells(3).Value = ""
                    row.Cells(4).Value = CInt(i)
                Next
                i = 0
                For Each colname As String In load_splits
                    i = i + 1
                    If (i <= rowlist.Count) Then
                        ' The i-th load spec goes to the xgSource row whose index equals the xgTab
                        ' row of the i-th saved column, so source and target line up row for row;
                        ' specs past the saved column count are dropped.
                        j = rowlist(i)
                        If (j <= xgTab.DataRows.Count) Then
                            row = xgSource.DataRows(j)
                            row.Cells(2).Value = colname
                            If i <= src_names_splits.Count Then
                                If src_names_splits(i) <> "" Then row.Cells(0).Value = src_names_splits(i)
                            End If
                            If i <= src_coltypes_splits.Count Then
                                If src_coltypes_splits(i) <> "" Then row.Cells(1).Value = src_coltypes_splits(i)
                            End If
                        End If
                    End If
                Next

                xg_set_rowselector_width(xgSource)
                resize_grid_xg(xgSource, 1.4)

                ' Clearing CurrentRow leaves no source row selected after the rebuild.
                xgSource.CurrentRow = Nothing
            End If ' loadall test

            ' set all default for loading
            ' commit options
            'load_options.rows_before_commit:
            '  0 = commit at end of table
            'format is cr # to commit after every # of rows
            txtmsg.Text = ""
            txtcomm.Text = ""
            ' A value of 1 selects the first commit option and 0 the second (commit at end); any
            ' other count, such as 500, selects the third and shows the count in txtcomm.
            Select Case load_options.rows_before_commit
                Case 1
                    optcommit(0).Checked = True
                Case 0
                    optcommit(1).Checked = True
                Case Else
                    optcommit(2).Checked = True
                    txtcomm.Text = load_options.rows_before_commit
            End Select

            optdupstop(0).Checked = load_options.dup_continue
            optdupstop(1).Checked = Not load_options.dup_continue
            ' k is the index of the radio button that was just checked, and the handler is called
            ' directly with that button so the controls depending on the stop choice follow the
            ' loaded value.
            k = IIf(load_options.dup_continue = True, 0, 1)
            optdupstop_CheckedChanged(optdupstop(k), k)
            txtdup.Text = load_options.dup_stopafter
            optdup(0).Checked = load_options.dup_commit
            optdup(1).Checked = Not load_options.dup_commit

            optotherstop(0).Checked = load_options.err_continue
            optotherstop(1).Checked = Not load_options.err_continue
            k = IIf(load_options.err_continue = True, 0, 1)
            optotherstop_CheckedChanged(optotherstop(k), k)
            txterr.Text = load_options.err_stopafter
            optother(0).Checked = load_options.err_commit
            optother(1).Checked = Not load_options.err_commit

            ' setting_up is restored and something_changed set before load_xgsource, whose gate
            ' needs both, so the source grid is refreshed unless an outer setup is still running.
            setting_up = last_setting_up
            something_changed = True

            load_xgsource(load_options.source_type, False, False)

            ' disable create table if existing table once source and target set up
            If Not db Is Nothing Then
                ' When allow_other is not updateoptions.yes_, create table is switched off in the options and its
                ' checkbox is disabled.
                If db.allow_other <> updateoptions.yes_ Then
                    load_options.create_table = False
                    chkcreate.Enabled = False
                End If
            End If
            ' STUFF ADDED AS OF 3.30.725 which should have been here
            If loadall = False Then
                load_options.drop_table = False
                load_options.create_table = False
            End If
            chkdrop.Checked = load_options.drop_table
            chkdropwarn.Checked = load_options.drop_warning
            chkremcom.Checked = load_options.remove_commas
            txttspace.Text = load_options.tablespace_name
            txtdbname.Text = load_options.database_name
            chkreview.CheckState = IIf(load_options.create_table_prompt = True, CheckState.Checked, CheckState.Unchecked)
            txtmapping.Text = load_options.type_mapping
            chkmode(0).CheckState = IIf(load_options.insert_mode = True, CheckState.Checked, CheckState.Unchecked)
            chkmode(1).CheckState = IIf(load_options.update_mode = True, CheckState.Checked, CheckState.Unchecked)
            chkscript.CheckState = IIf(load_options.gen_script = True, CheckState.Checked, CheckState.Unchecked)
            chkbulk.Checked = load_options.use_bulk_insert
            txtbulk.Text = load_options.bulk_statement_limit
            chkdel.Checked = load_options.delete_contents
            chkdelwarn.Checked = load_options.del_warning
            set_warning()
            cmbmode.Items.Clear()
            cmbmode.Items.Add("load")
            cmbmode.Items.Add("load-update")
            cmbmode.Items.Add("update")
            ' The item order matches Mode values 0 to 2; a Mode outside that range makes
            ' SelectedIndex throw, which the Catch block reports.
            cmbmode.SelectedIndex = load_options.Mode
            txtkey.Text = load_options.update_pk
            chkidentity.CheckState = IIf(load_options.identity_insert = True, CheckState.Checked, CheckState.Unchecked)
            chkcommadec.Checked = load_options.convert_comma_to_dec
            cmbencoding.Text = load_options.file_encoding
            txtnumrows.Text = load_options.create_scan_rows

            ' The five type and function text box pairs are collected once and reused; Collection
            ' indexes start at 1, so the n-th colfunction entry fills the n-th pair after all
            ' boxes are cleared.
            If coltypes Is Nothing Then
                coltypes = New Collection From {txtcoltype1, txtcoltype2, txtcoltype3, txtcoltype4, txtcoltype5}
                colfuncs = New Collection From {txtcolfunc1, txtcolfunc2, txtcolfunc3, txtcolfunc4, txtcolfunc5}
            End If
            For Each col As TextBox In coltypes
                col.Text = ""
            Next
            For Each col As TextBox In colfuncs
                col.Text = ""
            Next
            i = 0
            For Each cfunc As AQTLoadOptions.colfunction_type In load_options.colfunctions
                i = i + 1
                coltypes(i).Text = cfunc.coltype
                colfuncs(i).Text = cfunc.colfunction
            Next
            chktrunc.Checked = load_options.truncate_strings
            chktruncR.Checked = load_options.truncate_string_report
            chkrtrim.Checked = load_options.right_trim_strings

            ' Runs last so the load mode logic sees every control already set from the options.
            change_load_mode()

        Catch ex As Exception
            ' The setup flag is put back on error too, so later change events are not suppressed
            ' for good.
            setting_up = last_setting_up
            err_msg_simple("load:get_options", ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fills cmbsheet with the worksheet names of fname, either through Syncfusion XlsIO (native
    ''' import) or through Excel automation; an empty name returns with the list untouched. Errors
    ''' jump to L1, are reported, and then reach the same cleanup at L0 as the normal path.
    ''' </summary>
    Private Sub excel_load_sheets(ByRef fname As String, ByVal xl_use_native_import As Boolean)
        Dim sheet As Syncfusion.XlsIO.IWorksheet
        Dim msg As String = ""

        On Error GoTo L1
        If fname = "" Then Exit Sub

        Cursor.Current = Cursors.WaitCursor
        cmbsheet.Items.Clear()


        If xl_use_native_import = True Then
            Me.OpenNativeExcel()
            ' excel_open_workbook reports failure through msg, so sheets are listed only when msg
            ' stays empty and a workbook came back.
            excelFile = excel_open_workbook(fname, excelEngine.Excel, excelFile, msg, xa, ToolStripStatusLabel1, chkro.Checked)
            If msg = "" And excelFile IsNot Nothing Then
                For Each sheet In excelFile.Worksheets
                    cmbsheet.Items.Add((sheet.Name))
                Next
            End If

        Else

            ToolStripStatusLabel1.Text = "Starting Excel..."
            DoEvents()
            ' CultureSet is used only on the automation path, so CultureReset at L0 is likewise
            ' limited to that path.
            CultureSet()
            xa = New Microsoft.Office.Interop.Excel.Application
            xw = xa.Workbooks.Add
            ToolStripStatusLabel1.Text = "Opening Excel file..."
            DoEvents()
            xs = excel_open_file(fname, "", xa, xw, msg, False, False, chkro.Checked)
            If msg = "" And Not xw Is Nothing Then
                ' The loop variable is the form field xs, so after listing it refers to the last
                ' sheet instead of the one excel_open_file returned.
                For Each xs In xw.Sheets
                    cmbsheet.Items.Add((xs.Name))
                Next
            End If
        End If
        If msg <> "" Then
            MsgBox(msg)
            ToolStripStatusLabel1.Text = msg
        Else
            ' On success the status bar shows the sheet count; on failure the message is shown
            ' both in a box and in the status bar.
            ToolStripStatusLabel1.Text = "Excel file has " & CStr(cmbsheet.Items.Count) & " Worksheets"
        End If
L0:
        If xl_use_native_import = False Then CultureReset()
        Cursor.Current = Cursors.Default

        Exit Sub
L1:
        err_msg_simple("excel_sheets", Err.Description)
        GoTo L0

    End Sub

    ''' <summary>
    ''' Fills cmb from an array, skipping empty entries, then sets its text to t. loading_table_list
    ''' stays true during the fill and is reset after the Try block, so it is cleared even after an
    ''' error.
    ''' </summary>
    Private Sub load_file_list_unused(ByRef cmb As System.Windows.Forms.ComboBox, ByRef loadlist() As String, ByRef t As String)
        Try
            ' flag being used to avoid display messing up when changing text of table in drop down list while scrolling is current
            ' so don't loop
            Me.loading_table_list = True

            Dim i As Short
            Dim imax As Short
            imax = UBound(loadlist)
            cmb.Items.Clear()
            For i = 0 To imax
                If loadlist(i) <> "" Then cmb.Items.Add(loadlist(i))
            Next
            cmb.Text = t
        Catch ex As Exception
            err_msg_simple("dbaload > load_file_list: ", ex.Message)
        End Try
        Me.loading_table_list = False
    End Sub
    ''' <summary>
    ''' Same as the array version but reads a Collection; empty strings are skipped and the combo
    ''' text is set to t afterwards.
    ''' </summary>
    Private Sub load_file_list(ByRef cmb As System.Windows.Forms.ComboBox, ByRef loadlist As Collection, ByRef t As String)
        Try
            ' flag being used to avoid display messing up when changing text of table in drop down list while scrolling is current
            ' so don't loop
            Me.loading_table_list = True

            cmb.Items.Clear()
            For Each file As String In loadlist
                If file <> "" Then cmb.Items.Add(file)
            Next
            cmb.Text = t
        Catch ex As Exception
            err_msg_simple("dbaload > load_file_list: ", ex.Message)
        End Try
        Me.loading_table_list = False
    End Sub

    ''' <summary>
    ''' Reads column details of the current source into the source grid and then rebuilds either the
    ''' source grid or the target grid. With something_changed true and setting_up false it runs;
    ''' otherwise it runs only when redo_source_data is true.
    ''' </summary>
    Private Sub load_xgsource(ByRef source_type As String, ByRef redo_source_grid As Boolean, Optional ByVal load_target As Boolean = True)
        Dim ft As String
        Dim not_loaded_excel As Boolean
        On Error GoTo L7
        If something_changed = False Or setting_up = True Then
            If redo_source_data = False Then
                Exit Sub
            End If
        End If
        ToolStripStatusLabel1.Text = "Getting info on source data"
        Cursor.Current = Cursors.WaitCursor

        ' An empty table, file or query name jumps to L6, which only clears the status and cursor,
        ' so something_changed and redo_source_data stay set for a later call.
        Select Case source_type
            Case "T"
                ft = "Table"
                If _cmbtable_1.Text = "" Then GoTo L6
                load_xgsource_from_sql(source_db, "select * from " & _cmbtable_1.Text, True)
            Case "F"
                ft = "File"
                If _cmbfile_0.Text = "" Then GoTo L6
                load_xgsource_fromfile(_cmbfile_0.Text, get_delim, txtsdelim.Text, chkrowflag.Checked)
            Case "X"
                ft = "Excel File"
                If _cmbfile_1.Text = "" Then GoTo L6
                ' Without a chosen sheet nothing is read, and not_loaded_excel later stops the
                ' source grid from being rebuilt.
                If cmbsheet.Text <> "" Then
                    load_xgsource_from_excel(_cmbfile_1.Text, cmbsheet.Text, chkrowflag_xl.Checked, redo_source_grid)
                Else
                    not_loaded_excel = True
                End If
            Case "Q"
                ft = "Query"
                If txtquery.Text = "" Then GoTo L6
                ' A query is only run for its columns when preview mode is on in the options.
                If load_options.preview_mode = False Then GoTo L6
                load_xgsource_from_sql(source_db, txtquery.Text, False)
            Case Else
                ft = ""
        End Select

        ' For an unknown type code ft is empty and the label ends with "Source ".
        trSource.Text = "Columns in Source " & ft

        ' Rebuilding the source grid and reloading the target grid are alternatives; with
        ' redo_source_grid false and load_target false, as get_options calls it, neither grid is
        ' rebuilt here.
        If redo_source_grid = True Then
            If not_loaded_excel = True Then
                ' if not use native processing, don't bother with source grid until user specifies sheet
            Else
                load_xgsource_grid(num_source_cols, False)
            End If
        Else
            If load_target = True Then
                ' this now does not load descriptions, since descriptions now specified in source grid
                load_xgtarget_grid()
            End If
        End If

        ' Flags are cleared only after a completed load, so a skipped or failed load is retried on
        ' the next call.
        source_setvalue_all()
        something_changed = False
        redo_source_data = False
L5:
        ToolStripStatusLabel1.Text = ""
        Cursor.Current = Cursors.Default
        Exit Sub
L6:
        GoTo L5

L7:

        ' The error path reports the error and returns without clearing the flags.
        err_msg_simple("load_source", Err.Description)
    End Sub
End Class
