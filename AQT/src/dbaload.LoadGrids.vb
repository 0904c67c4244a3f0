' Fills the load dialog's source-column arrays and grids from a table, delimited file, Excel sheet
' or query, and fills the target-table grid either from an existing table's columns or from the
' source grid. load_xgsource_data dispatches on a one-letter source type to a loader. Each loader
' resizes and fills the shared 1-based arrays source_headings, source_data, source_coltype and
' source_nulls, then calls load_xgsource_headings. The dispatcher may then rebuild the source grid
' and calls source_setvalue_all. Form flags such as something_changed, setting_up,
' do_not_load_tab_cols, doing_xgtab and loading_grid gate these calls or mark them in progress,
' and save_mapping_info copies the source grid's mapping column into mapping_info.
Option Strict Off
Option Explicit On
#Region " AdoQuery Tool - Loaddata Dialog"

'-------------------------------------------------------------------------- 
'--                        AdoQuery Tool
'-- 
'-- File: dbaload.vb
'-- 
'--     Form to handle load tool menu commands
'--
'-------------------------------------------------------------------------- 

#End Region
Imports System.Windows.Forms
Imports Excel = Microsoft.Office.Interop.Excel
Partial Class dbaload
    Inherits System.Windows.Forms.Form


    '--- Grid row variables

    Public WithEvents comabort As System.Windows.Forms.Button
    Public WithEvents _cmbtable_1 As System.Windows.Forms.ComboBox
    Public WithEvents txtquery As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Cleared at the start of load_xgsource_from_excel and set True only after its whole Try block
    ''' finishes; load_xgsource_data reads it to decide whether to go on after an Excel load.
    ''' </summary>
    Private xl_load_ok As Boolean

    '+
    '-- Load source grid with data
    '-+
    Private Sub load_xgsource_data(ByRef source_type As String, ByRef redo_source_grid As Boolean)
        Dim loadsource_title As String

        ' something_changed is reset only on the full path further down, so a skipped or failed
        ' load leaves it True and the next call tries again.
        If something_changed = False Or setting_up = True Then Exit Sub

        ToolStripStatusLabel1.Text = "Getting info on source data"
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' T is a table, F a delimited file, X an Excel sheet and Q a query. Any other letter sets
        ' a blank title and still goes on to the rebuild below. Each case with missing input jumps
        ' to done, which clears the status text but leaves something_changed set.
        Select Case source_type
            Case "T"
                loadsource_title = "Table"
                If _cmbtable_1.Text <> "" Then
                    ' A table source is read as "select * from " plus the combo text, with
                    ' is_table True so warnings and titles say "table".
                    load_xgsource_from_sql(source_db, "select * from " & _cmbtable_1.Text, True)
                Else
                    GoTo done
                End If

            Case "F"
                loadsource_title = "File"
                If _cmbfile_1.Text <> "" Then
                    ' Passes the file name, the get_delim() result, the txtsdelim text and whether
                    ' the header-row box is checked.
                    load_xgsource_fromfile(_cmbfile_1.Text, get_delim(), txtsdelim.Text, chkrowflag.CheckState = CheckState.Checked)
                Else
                    GoTo done
                End If

            Case "X"
                loadsource_title = "Excel File"
                If _cmbfile_1.Text <> "" Then
                    If cmbsheet.Text <> "" Then
                        load_xgsource_from_excel(_cmbfile_1.Text, cmbsheet.Text, chkrowflag_xl.CheckState = CheckState.Checked, redo_source_grid)
                        ' After an Excel exception the grid is not rebuilt and something_changed
                        ' stays True.
                        If xl_load_ok = False Then GoTo done
                    Else
                        GoTo done
                    End If
                Else
                    GoTo done
                End If

            Case "Q"
                loadsource_title = "Query"
                If txtquery.Text <> "" Then
                    ' Query text is loaded only in preview mode; otherwise nothing is read and
                    ' control jumps to done.
                    If load_options.preview_mode = True Then
                        load_xgsource_from_sql(source_db, txtquery.Text, False)
                    Else
                        GoTo done
                    End If
                Else
                    GoTo done
                End If

            Case Else
                loadsource_title = ""

        End Select

        trSource.Text = "Columns in Source " & loadsource_title

        If redo_source_grid = True Then
            ' The loaders ReDim the arrays to the column count and leave index 0 unused, so UBound
            ' gives the number of columns: 5 columns gives ReDim(5) and UBound 5. The SQL loader
            ' reports its own errors and returns normally, so this step still runs on those paths
            ' with whatever the arrays held before.
            load_xgsource_grid(UBound(source_headings), False)
        End If
        source_setvalue_all()
        something_changed = False

' The successful path and every skipped path meet here to clear the status text and restore the
' cursor.
done:
        ToolStripStatusLabel1.Text = ""
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Gets the column names and one display row from Load_Colnames_FromExcel, passing the form's
    ''' Excel handles and the sample row as Val(txtsrow.Text), where non-numeric text gives 0. It
    ''' then rebuilds the source arrays from those two collections.
    ''' </summary>
    Private Sub load_xgsource_from_excel(ByVal fname As String, ByRef sheetname As String, ByRef colheadings As Boolean, ByRef redo_source_grid As Boolean)
        Dim i, j As Integer
        Dim colnames As Microsoft.VisualBasic.Collection = Nothing
        Dim rowdisplay As Microsoft.VisualBasic.Collection = Nothing

        ' Any exception here is reported, and the arrays keep whatever was filled so far. The
        ' caller then skips the rest of the load.
        xl_load_ok = False
        Try
            Load_Colnames_FromExcel(fname, sheetname, colheadings, False, chkxlnative.Checked, chkro.Checked, Val(txtsrow.Text), colnames, rowdisplay, xa, xw, xs, ToolStripStatusLabel1, comabort, excelFile)

            ' If the call leaves colnames as Nothing, .Count throws, the Catch reports it and
            ' xl_load_ok stays False.
            num_source_cols = colnames.Count
            source_data_size = num_source_cols
            ' The loop below overwrites every index from 1 to the count, and source_nulls is
            ' cleared outright.
            ReDim Preserve source_data(source_data_size)
            ReDim Preserve source_headings(source_data_size)
            ReDim Preserve source_coltype(source_data_size)
            ReDim source_nulls(source_data_size)

            For j = 1 To colnames.Count
                source_headings(j) = colnames.Item(j)
                ' The display row may be shorter than the name list. With 4 names and 2 values,
                ' entries 3 and 4 become empty strings.
                If j <= rowdisplay.Count Then
                    source_data(j) = rowdisplay.Item(j)
                Else
                    source_data(j) = ""
                End If
                ' A spreadsheet gives no column types, so each type is blank and each column is
                ' marked nullable.
                source_coltype(j) = ""
                source_nulls(j) = True
            Next j

            '-- Hide flag column ?
            xgSource.Columns(1).Visible = False

            ' Headings are pushed to the grid after the flag column is hidden. The SQL loader
            ' shows that column instead.
            load_xgsource_headings()
            xl_load_ok = True
        Catch ex As Exception
            err_msg_simple("load_excel", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens the workbook in one of two ways: through Excel automation with the culture switched
    ''' while chkxlnative is unchecked, or through the XlsIO engine when it is checked. It then
    ''' reads one heading and one sample value per column between the load_options start and end
    ''' columns.
    ''' </summary>
    Private Sub load_xgsource_from_excel_old(ByVal fname As String, ByRef sheetname As String, ByRef colheadings As Boolean, ByRef redo_source_grid As Boolean)
        Dim iserror, sheetfound As Boolean
        Dim errmsg As String = ""
        Dim i, r, c As Integer
        Dim xcell As Excel.Range
        Dim xrange As Syncfusion.XlsIO.IRange
        Dim xworksheet As Syncfusion.XlsIO.IWorksheet = Nothing
        Dim xx As Syncfusion.XlsIO.IApplication

        On Error GoTo err_handler

        ' An empty name returns before any workbook is opened or the culture is changed.
        If fname = "" Then
            Exit Sub
        End If
        '--- Translate file location if necessary
        fname = DLGetFile(fname, errmsg)
        If errmsg <> "" Then
            MsgBox(errmsg)
            Exit Sub
        End If

        ' The automation path calls CultureSet. The matching CultureReset at done tests the
        ' checkbox again rather than a saved flag.
        If chkxlnative.Checked = False Then
            '--- Open file for use in automation
            CultureSet()
            xa = get_excel_application(errmsg, False)
            If errmsg <> "" Then
                MsgBox(errmsg)
                GoTo done
            End If
            errmsg = excel_open_workbook(fname, xa, xw, iserror, chkro.Checked)
            If errmsg <> "" Then
                MsgBox(errmsg)
                GoTo done
            End If

        Else
            OpenNativeExcel()
            ' The native path reports errors through Module1.errmsg, not the local errmsg.
            excelFile = excel_open_workbook(fname, excelEngine.Excel, excelFile, Module1.errmsg, xa, ToolStripStatusLabel1, chkro.Checked)
            If Module1.errmsg <> "" Then
                MsgBox(Module1.errmsg)
                GoTo done
            End If
            xworksheet = excel_open_sheet(excelFile, sheetname, Module1.errmsg)

        End If


        If chkxlnative.Checked = True Then
            If xworksheet Is Nothing Then
                GoTo worksheeterror
            End If
        Else
            '--- Open worksheet to load from
            For Each xs In xw.Sheets
                ' Sheet names match without regard to case. If no sheet matches, sheetfound stays
                ' False and the check below jumps to the worksheet error.
                If StrComp(xs.Name, sheetname, CompareMethod.Text) = 0 Then
                    sheetfound = True
                    Exit For
                End If
            Next xs

            If xs Is Nothing Or sheetfound = False Then
                GoTo worksheeterror
            End If

            lastcell = xs.Cells.SpecialCells(Excel.XlCellType.xlCellTypeLastCell)
        End If

        '--- Trim to last used column
        excel_check_startend_rowcol(load_options, xs, xworksheet)

        ' Arrays are sized to the end column, not the column span. With start column 3 and end
        ' column 6 they get size 6, and entries 1 and 2 stay unset because this ReDim has no
        ' Preserve.
        source_data_size = load_options.xl_end_col
        num_source_cols = source_data_size
        ReDim source_data(source_data_size)
        ReDim source_headings(source_data_size)
        ReDim source_coltype(source_data_size)
        ReDim source_nulls(source_data_size)

        '-- Get row of sample data
        r = Val(txtsrow.Text)
        ' Works out the sheet row of the sample data. With row text "1", headings on, start row 4
        ' and end row 10, r becomes 2, then 2+4-1 = 5. A result past the end row is clamped to it.
        If r < 1 Then
            r = 1
        End If
        If colheadings = True And r = 1 Then
            r = 2
        End If
        r = r + load_options.xl_start_row - 1
        If r > load_options.xl_end_row Then r = load_options.xl_end_row

        '--- Assume that we will get sample data from the spreadsheet
        For c = load_options.xl_start_col To load_options.xl_end_col
            ' "Field" plus the column number stays as the heading unless the header cell holds a
            ' value.
            source_headings(c) = "Field" & c

            '--- Get the column heading
            If colheadings = True Then
                If chkxlnative.Checked = True Then
                    xrange = xworksheet.Range(load_options.xl_start_row, c)
                    ' The native path takes DisplayText and the automation path takes Text, so
                    ' headings and samples are the cells' formatted text rather than raw values.
                    If IsDBNull((xrange.Value)) = False And xrange.Value IsNot Nothing Then
                        source_headings(c) = xrange.DisplayText
                    End If
                Else
                    xcell = xs.Cells(load_options.xl_start_row, c)
                    If IsDBNull(xcell.Value) = False And xcell.Value IsNot Nothing Then
                        source_headings(c) = CStr(xcell.Text)
                    End If
                End If
                source_headings(c) = clean_text4(source_headings(c))
            End If

            '--- Get row of data
            If chkxlnative.Checked = True Then
                xrange = xworksheet.Range(r, c)
                If IsDBNull((xrange.Value)) = False And xrange.Value IsNot Nothing Then
                    source_data(c) = xrange.DisplayText
                End If
            Else
                xcell = xs.Cells(r, c)
                If IsDBNull(xcell.Value) = False And xcell.Value IsNot Nothing Then
                    source_data(c) = CStr(xcell.Text)
                End If
            End If

            source_coltype(c) = ""
            source_nulls(c) = True


        Next

        '-- Hide flag column ?
        xgSource.Columns(1).Visible = False

        load_xgsource_headings()


done:
        If chkxlnative.Checked = False Then
            CultureReset()
        End If
        Exit Sub

' Reports the error and goes through done so the culture reset still runs.
err_handler:
        err_msg_simple("load_excel", Err.Description, "")
        GoTo done
        Resume Next

worksheeterror:
        MsgBox("Unable to find Excel Worksheet " & sheetname)
        GoTo done

    End Sub
    ''' <summary>
    ''' Fetches column info for the SQL into ci. The code then reads the column count, row count and
    ''' first-row values from query_results_cols, query_results_rows and query_results, and reads
    ''' errmsg for failure.
    ''' </summary>
    Private Sub load_xgsource_from_sql(ByRef db As AQTDatabase, ByRef sql As String, ByRef is_table As Boolean)
        Dim i As Integer
        Dim col_info As aqtcolinfo
        Dim ci As Microsoft.VisualBasic.Collection = Nothing

        On Error GoTo err_handler
        ' Returns quietly while column loading is suppressed, or when there is no database or SQL.
        If do_not_load_tab_cols = True Then
            Exit Sub
        End If
        If db Is Nothing Then
            Exit Sub
        End If
        If sql = "" Then
            Exit Sub
        End If
        ToolStripStatusLabel1.Text = "Getting information for " & IIf(is_table = True, "table", "query")
        trSource.Text = "Columns in Source " & IIf(is_table = True, "table", "query")

        disp_colinfo_array_new(db, sql, ToolStripStatusLabel1, comabort, True, "", "", "", ci, Nothing, 1, "", False)

        If errmsg <> "" Then
            GoTo err_query_sql
        End If
        source_data_size = query_results_cols
        num_source_cols = query_results_cols
        ' With zero columns it returns before resizing anything, so the arrays and the status text
        ' from the earlier step remain.
        If source_data_size = 0 Then
            Exit Sub
        End If
        ReDim source_data(source_data_size)
        ReDim source_headings(source_data_size)
        ReDim source_coltype(source_data_size)
        ReDim source_nulls(source_data_size)

        For i = 1 To query_results_cols
            col_info = ci(i)

            source_headings(i) = col_info.colname
            ' The first result row gives the sample values. With no rows each sample is blank.
            If query_results_rows > 0 Then
                source_data(i) = query_results(1, i)
            Else
                source_data(i) = ""
            End If

            ' Builds the display type from the database group's type mapping plus precision and
            ' scale.
            source_coltype(i) = format_col_type(col_type(db.db_group, col_info.coltype, False), col_info.colprec, col_info.colscale)
            source_nulls(i) = (col_info.colnulls = 1)
        Next

        '--- Allow for no rows
        If query_results_rows = 0 Then
            ' An empty result only warns. Headings and types are still loaded.
            If is_table = True Then
                MsgBox("Warning: source table is empty")
            Else
                MsgBox("Warning: query produces no rows")
            End If
        End If

        '-- Force show flag column
        xgSource.Columns(1).Visible = True

        load_xgsource_headings()

        ToolStripStatusLabel1.Text = ""
        Exit Sub

' Leaves the status label text as it was.
err_handler:
        err_msg_simple("load_xgsource", Err.Description, "")
        Exit Sub

err_query_sql:
        ' The message wording depends on whether a table or free query text was being checked.
        If is_table = True Then
            MsgBox("Unable to get check source data" + vbCrLf + errmsg)
        Else
            MsgBox("Note: query text is not valid" + vbCrLf + errmsg)
        End If

    End Sub

    '+
    '-- Load xgrid table display/definition grid control with table columns, types, nulls
    '-- must be called with source_db set
    '+
    Private Sub load_xgtab(ByRef db As AQTDatabase, ByRef Tname As String)
        Dim i As Short
        Dim Powner As String = "", Ptablename As String = "", pfield As String = ""
        Dim Prow As Xceed.Grid.DataRow

        Dim col_info As column_type
        On Error GoTo err_handler

        Powner = ""

        If do_not_load_tab_cols = True Then
            Exit Sub
        End If

        ' In create mode the target grid is built from the source grid rather than from an
        ' existing table's definition.
        If chkcreate.Checked = True Then
            reset_target()
            load_xgtarget_grid()
            Exit Sub
        End If

        i = 0
        If Tname = "" Then
            Exit Sub
        End If

        '-- First time through we have cmbtable selection being used as  table name
        '--    Here we tease out the pieces of the name we really want
        '     then the rest of the time we just use the new valueof m_table in m_table(i) so
        '     none of the other stuff matters
        split_tabname(db, Tname, Powner, Ptablename, True, pfield, "")


        ' doing_xgtab marks the column-info fetch as in progress and is cleared after it, and also
        ' in the error handler.
        doing_xgtab = True
        ' Returns an index into tabinfo; 0 means no column info was found, and the grid is left
        ' untouched.
        i = get_colinfo(db, Tname, Powner, Ptablename, pfield, "", "", ToolStripStatusLabel1, comabort, True, False, False, "load_sgtab", Nothing, False, "T", True, "", False)

        doing_xgtab = False

        If i = 0 Then
            Exit Sub
        End If

        If tabinfo(i).cols.Count = 0 Then
            Exit Sub
        End If

        '+
        '--  Setup target grid now, otherwise target grid takes on width we get
        '--  from loading source grid
        '-+
        setup_xgtab()

        ' loading_grid is set while rows are added and cleared at the end and in the error
        ' handler.
        loading_grid = True

        '+
        '--  Load target grid now
        '-+
        For Each col_info In tabinfo(i).cols
            Prow = xgTab.DataRows.AddNew
            ' Auto-valued columns start unchecked in Include, column 0, and all others start
            ' checked.
            If col_info.autoval = True Then
                DirectCast(Prow, Xceed.Grid.CellRow).Cells(0).Value = False
            Else
                DirectCast(Prow, Xceed.Grid.CellRow).Cells(0).Value = True
            End If
            DirectCast(Prow, Xceed.Grid.CellRow).Cells(1).Value = col_info.Name
            DirectCast(Prow, Xceed.Grid.CellRow).Cells(2).Value = col_info.typefull
            DirectCast(Prow, Xceed.Grid.CellRow).Cells(3).Value = col_info.nulls
            ' Commits each new row before the next AddNew.
            DirectCast(Prow, Xceed.Grid.CellRow).EndEdit()
            Prow = Nothing
        Next

        xg_set_rowselector_width(xgTab)

        resize_grid_xg(xgTab, 1.4)

        loading_grid = False

        Exit Sub
err_handler:
        err_msg_simple("load_xgtab", Err.Description, "")
        doing_xgtab = False
        loading_grid = False

    End Sub

    '+
    '-- Setup xgtab grid for use
    '+
    Public Sub setup_xgtab()
        Dim T As Xceed.Grid.TextRow

        ' Defines the four columns Include, Name, Type and Nulls. The following comma-separated
        ' strings give per-column settings in the same order.
        grid_setup_xg(xgTab, True, True, "simple")
        grid_setcols_xg(xgTab, "Include, Name, Type, Nulls", "20,100,200", False, "b,s,s,s", "t,t,t,f", "f,t,t,f", True, "", False, "")

        With xgTab
            '--- Turn on display of row headings
            .RowSelectorPane.Visible = True
            .SingleClickEdit = True
        End With

        ' Which columns show depends on whether the target table is being created.
        xgtab_set_cols_visible(chkcreate.Checked)
        '--- Fix column manager font
        ColumnManagerRow1.Font = New System.Drawing.Font(ColumnManagerRow1.Font, FontStyle.Regular)

        '--- Set column headings - not sure why standar Xceed call won't work here
        '    So we get the column row, then set the cell values
        T = Nothing
        ' Reuses an existing text row as the heading, styled and centred, or adds a new one with
        ' the given title.
        T = grid_get_textrow(xgTab)
        If T Is Nothing Then
            T = add_header_row(xgTab, "Columns in Table being loaded")
        Else
            grid_set_textrow_style(T, True)
            T.HorizontalAlignment = Xceed.Grid.HorizontalAlignment.Center
        End If
        Dim drTemplate As New Xceed.Grid.DataRow(New NumberedRowSelector)
        xgTab.DataRowTemplate = drTemplate
    End Sub

    ''' <summary>
    ''' In create mode, mirrors the source grid into xgTab, one target row per source row, taking
    ''' names, types and nullability from source cells.
    ''' </summary>
    Private Sub load_xgtarget_grid()
        Dim irow, ilast As Short
        Dim Prow As Xceed.Grid.DataRow
        Try
            ''+
            ''-- Load grid with target data
            ''-+
            If chkcreate.Checked = False Then
                Exit Sub
            End If

            ' The grid is set up again only when it has no columns or has more rows than the
            ' source; otherwise existing rows are kept and refilled.
            If xgTab.Columns.Count = 0 Or xgTab.DataRows.Count > xgSource.DataRows.Count Then
                setup_xgtab()
            End If
            ilast = xgTab.DataRows.Count - 1

            ' Appends rows until the counts match. With 3 target rows and 5 source rows, ilast is
            ' 2 and rows 3 and 4 are added.
            For irow = ilast + 1 To xgSource.DataRows.Count - 1
                Prow = xgTab.DataRows.AddNew
                DirectCast(Prow, Xceed.Grid.CellRow).Cells(0).Value = True
                DirectCast(Prow, Xceed.Grid.CellRow).EndEdit()
                Prow = Nothing
            Next


            ' Source cell 0 gives the name, cell 1 the type and cell 5 the nulls flag as Y or N.
            ' File sources leave Nulls blank.
            For irow = 0 To CShort(minL(xgTab.DataRows.Count - 1, xgSource.DataRows.Count - 1))
                DirectCast(xgTab.DataRows(irow), Xceed.Grid.CellRow).Cells(0).Value = True
                DirectCast(xgTab.DataRows(irow), Xceed.Grid.CellRow).Cells(1).Value = DirectCast(xgSource.DataRows(irow), Xceed.Grid.CellRow).Cells(0).Value
                DirectCast(xgTab.DataRows(irow), Xceed.Grid.CellRow).Cells(2).Value = DirectCast(xgSource.DataRows(irow), Xceed.Grid.CellRow).Cells(1).Value
                If load_options.source_isfile = True Then
                    DirectCast(xgTab.DataRows(irow), Xceed.Grid.CellRow).Cells(3).Value = ""
                Else
                    DirectCast(xgTab.DataRows(irow), Xceed.Grid.CellRow).Cells(3).Value = IIf(CBool(DirectCast(xgSource.DataRows(irow), Xceed.Grid.CellRow).Cells(5).Value), "Y", "N")
                End If

            Next
            resize_grid_xg(xgTab, 1.4)
            xg_set_rowselector_width(xgTab)

        Catch ex As Exception
            err_msg_simple("dabload > load_xgtarget_grid(): ", ex.Message, "")
        End Try

    End Sub
    ''' <summary>
    ''' Copies source grid column 2 into the 1-based mapping_info, growing it to the source row
    ''' count when needed; that ReDim drops earlier entries.
    ''' </summary>
    Private Sub save_mapping_info()
        Dim i As Short
        Dim same As Boolean

        Try
            If xgSource.DataRows.Count = 0 Then
                Exit Sub
            End If
            If xgSource.DataRows.Count > mapping_items Then
                mapping_items = CShort(xgSource.DataRows.Count)
                ReDim mapping_info(mapping_items)
            End If

            ' Indexes past the source row count get the placeholder "<n>". With mapping_items 4
            ' and 2 source rows, entries 3 and 4 become "<3>" and "<4>".
            For i = 1 To mapping_items
                If i <= xgSource.DataRows.Count Then
                    mapping_info(i) = CStr(DirectCast(xgSource.DataRows(i - 1), Xceed.Grid.CellRow).Cells(2).Value)
                    If mapping_info(i) <> "<" & CStr(i) & ">" Then same = True
                Else
                    mapping_info(i) = "<" & CStr(i) & ">"
                End If
            Next

            ' The mapping is marked as saved only when the loop completes; an exception leaves
            ' mapping_changed unchanged.
            mapping_changed = False
        Catch ex As Exception
            err_msg_simple("dbaload > save_mapping_info: ", ex.Message, "")
        End Try

    End Sub

End Class
