Imports System.IO

Partial Module ModExport

    ''' <summary>
    ''' A worksheet being written: through XlsIO for a native export, else through Excel (the global xa).
    ''' A sheet name that the workbook lacks is given to its last sheet.
    ''' </summary>
    Private Class xl_target
        ''' <summary>
        ''' Picks which set of fields below is used: engine, book and range for XlsIO when True,
        ''' xbook and xcells for Excel otherwise.
        ''' </summary>
        Public native As Boolean
        Public engine As Syncfusion.XlsIO.ExcelEngine
        Public book As Syncfusion.XlsIO.IWorkbook
        Public range As Syncfusion.XlsIO.IRange
        Public xbook As Microsoft.Office.Interop.Excel.Workbook
        Public xcells As Microsoft.Office.Interop.Excel.Range
        ''' <summary>
        ''' The sheet's last used row when it was opened, or 0 when none was found;
        ''' export_write_excel appends below it.
        ''' </summary>
        Public lastrow As Integer

        ''' <summary>
        ''' newbook forces a fresh workbook even when f exists, so its old content is not read in
        ''' and Save later writes over f.
        ''' </summary>
        Public Sub New(ByVal f As String, ByVal sheet As String, ByVal isnative As Boolean, ByVal newbook As Boolean)
            native = isnative
            ' Both operands are evaluated; exists is True only for an existing file when newbook
            ' is False.
            Dim exists As Boolean = File.Exists(f) And Not newbook
            If native Then
                engine = New Syncfusion.XlsIO.ExcelEngine
                book = If(exists, engine.Excel.Workbooks.Open(f), engine.Excel.Workbooks.Create(1))
                Dim ws As Syncfusion.XlsIO.IWorksheet = Nothing
                If sheet <> "" Then ws = book.Worksheets(sheet)
                If ws Is Nothing Then
                    ' XlsIO worksheets are indexed from 0, so Count - 1 is the last sheet; a book
                    ' made by Create(1) has one sheet, which then takes the requested name.
                    ws = book.Worksheets(book.Worksheets.Count - 1)
                    If sheet <> "" Then ws.Name = sheet
                End If
                range = ws.Range
                lastrow = range.LastRow
            Else
                Dim m As String = ""
                xa = get_excel_application(m)
                If xa Is Nothing Then Throw New Exception(m)
                xbook = If(exists, xa.Workbooks.Open(f), xa.Workbooks.Add())
                Dim ws As Microsoft.Office.Interop.Excel.Worksheet = Nothing
                If sheet <> "" Then ws = xbook.Sheets(sheet)
                If ws Is Nothing Then
                    ' Excel's Sheets collection is indexed from 1, so Count is the last sheet.
                    ws = xbook.Sheets(xbook.Sheets.Count)
                    If sheet <> "" Then ws.Name = sheet
                End If
                xcells = ws.Cells
                ' The last cell Excel reports counts only when it holds a value; otherwise lastrow
                ' stays 0 and an append writes headers and rows from the start row as for an empty
                ' sheet.
                Dim lc As Microsoft.Office.Interop.Excel.Range = xcells.SpecialCells(Microsoft.Office.Interop.Excel.XlCellType.xlCellTypeLastCell)
                If lc.Value IsNot Nothing Then lastrow = lc.Row
            End If
        End Sub

        Public Sub SetCell(ByVal r As Integer, ByVal c As Integer, ByVal v As Object)
            If native Then
                ' XlsIO is given every value through CStr, with Nothing written as an empty
                ' string.
                range(r, c).Value = IIf(v Is Nothing, "", CStr(v))
            Else
                ' Excel is given the value object unchanged, so a Double set by export_write_excel
                ' reaches the cell as a Double.
                xcells(r, c).Value = v
            End If
        End Sub

        ''' <summary>
        ''' Ends the target: the XlsIO path also closes the book and disposes the engine, so no
        ''' SetCell may follow; the Excel path closes the workbook but leaves xa running.
        ''' </summary>
        Public Sub Save(ByVal f As String)
            If native Then
                book.SaveAs(f)
                book.Close()
                engine.Dispose()
            Else
                xbook.SaveAs(f)
                xbook.Close()
            End If
        End Sub
    End Class

    ''' <summary>Writes the rows to a worksheet: from the start cell, or below the sheet's rows when appending.</summary>
    Private Sub export_write_excel(ByVal c As export_ctx, ByVal src As export_source, ByVal limit As Integer, ByVal stat As ToolStripStatusLabel, ByVal f As String, ByVal sheet As String)
        Dim o As export_options_type = c.o
        Dim xt As New xl_target(f, sheet, o.xl_native_export, False)
        ' Rows and columns are 1-based; a startrow or startcol below 1 is raised to 1.
        Dim r As Integer = 1
        Dim col0 As Integer = 1
        If o.startfrom Then
            r = Math.Max(o.startrow, 1)
            col0 = Math.Max(o.startcol, 1)
        End If
        ' Appending to a sheet with data continues one row below it without headers, e.g. lastrow
        ' 40 puts the first row at 41 in column col0.
        If o.append And xt.lastrow > 0 Then
            r = xt.lastrow + 1
        ElseIf o.inc_colheaders Then
            ' c.names and vals are indexed 1 to c.n; column i goes to sheet column col0 + i - 1,
            ' so col0 3 puts column 1 in column C.
            For i As Integer = 1 To c.n : xt.SetCell(r, col0 + i - 1, c.names(i)) : Next
            r += 1
        End If
        Dim vals() As String = Nothing
        ' limit 0 means no limit. c.rows is not reset here, so limit is compared with the
        ' context's running count. Reading also stops when abort is set or the source runs out.
        While (limit = 0 Or c.rows < limit) AndAlso Not abort AndAlso src.NextRow(vals)
            c.rows += 1
            For i As Integer = 1 To c.n
                Dim v As Object = export_value(c, i, vals(i))
                ' A null becomes outnull, or stays Nothing when outnull is empty.
                If v Is Nothing Then v = IIf(o.outnull = "", Nothing, o.outnull)
                ' Only N-typed columns are converted, and only with the option on and a value that
                ' IsNumeric accepts.
                If v IsNot Nothing And c.types(i) = "N" And o.xl_format_numbers_as_numeric AndAlso IsNumeric(v) Then v = CDbl(v)
                xt.SetCell(r, col0 + i - 1, v)
            Next
            r += 1
            ' The status text changes every 500 rows, e.g. at 500 and 1000.
            If c.rows Mod 500 = 0 And stat IsNot Nothing Then stat.Text = CStr(c.rows) & " rows exported"
        End While
        xt.Save(f)
    End Sub

    ''' <summary>
    ''' Checks the export file before a run: a name, its folder, not read-only, and for a file that
    ''' exists a file mode that says what to do (with prompt, the user is asked whether to replace it
    ''' and told of any other fault). Returns "" when the export can go ahead.
    ''' </summary>
    Public Function check_file(ByVal export_options As export_options_type, ByVal prompt As Boolean) As String
        ' The checks work on the name after format_filename, not on the raw option.
        Dim f As String = format_filename(export_options.filename)
        Dim msg As String = ""
        If f = "" Then
            msg = "Enter a file name"
        ElseIf IsDLFile(f) Then
            ' Repository names skip every local check here.
            Return ""
        ElseIf file_dir(f) <> "" And InStr(file_dir(f), "<") = 0 AndAlso Not direxists(file_dir(f)) Then
            msg = "Directory " & file_dir(f) & " does not exist"
        ElseIf fileexists(f, False) Then
            If FileReadOnly(f) Then
                msg = "File " & f & " is read only"
            ElseIf Not (export_options.append Or export_options.overwrite Or export_options.newfile) Then
                If Not prompt Then Return "File " & f & " already exists. Specify filemode=replace, append or new"
                ' Without prompt the caller gets a message instead; a No returns "Cancelled" and a
                ' Yes records the choice as overwrite.
                If MsgBox("File " & f & " already exists. Replace it?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No Then Return "Cancelled"
                export_options.overwrite = True
            End If
        End If
        ' Only faults kept in msg are shown; the early returns above show none.
        If prompt And msg <> "" Then MsgBox(msg)
        Return msg
    End Function

    ''' <summary>After an export: offers to show the file when the options ask for it (not in batch mode).</summary>
    Public Sub get_data_file_msg(ByVal export_options As export_options_type)
        ' Nothing is offered when there are no options, in batch mode, without the prompt option,
        ' or when no file was recorded.
        If export_options Is Nothing OrElse batchmode OrElse Not export_options.prompt OrElse last_export_file = "" Then Exit Sub
        If MsgBox(export_result & vbCrLf & vbCrLf & "Display the file?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        ' An extension that file_extL gives as starting with "xls" opens in Excel on
        ' last_export_sheet; other files go to show_file.
        If file_extL(last_export_file).StartsWith("xls") Then
            ActivateExcelFileSheet(last_export_file, last_export_sheet)
        Else
            show_file(last_export_file)
        End If
    End Sub

    ''' <summary>Opens a workbook in Excel with the given sheet first.</summary>
    Public Sub ActivateExcelFileSheet(ByVal fname As String, ByVal sheet As String)
        ' Errors are reported through err_msg_simple with the file name and are not rethrown.
        Try
            Dim m As String = ""
            xa = get_excel_application(m)
            If xa Is Nothing Then
                MsgBox(m)
                Exit Sub
            End If
            xw = xa.Workbooks.Open(fname)
            xw.Activate()
            xa.Visible = True
        Catch ex As Exception
            err_msg_simple("ActivateExcelFileSheet", ex.Message, fname)
        End Try
    End Sub

    ''' <summary>The tables of the options' schema that its filter, include and exclude lists let through.</summary>
    Public Function ExportGetTablesToProcess(ByVal db As AQTDatabase, ByVal export_options As export_options_type) As Collection
        Dim r As New Collection
        ' An empty or Nothing include list lets every table through; a name in the exclude list is
        ' dropped even when included.
        Dim tabs As Collection = GetTableCollection2(db, export_options.schema, False, True)
        If tabs Is Nothing Then Return r
        With export_options
            For Each t As String In tabs
                If Not matches_filter(.filter, t) Then Continue For
                If .include_tables IsNot Nothing AndAlso .include_tables.Count > 0 AndAlso Not collection_contains_value(.include_tables, t, False) Then Continue For
                If collection_contains_value(.exclude_tables, t, False) Then Continue For
                r.Add(New Export_Table_Type(get_tabname(db, .schema, t, True), t, Nothing))
            Next
        End With
        Return r
    End Function

    ''' <summary>
    ''' Exports each table (an Export_Table_Type) with the options, its &lt;schema&gt; and &lt;table&gt;
    ''' filled into the file and sheet names; a table's row of the Export Options grid shows its result.
    ''' ok is False when a table failed.
    ''' </summary>
    Public Function Export_multiple_Tables(ByVal db As AQTDatabase, ByVal export_options As export_options_type, ByVal tables As Collection,
            ByVal stat As ToolStripStatusLabel, ByRef ok As Boolean) As String
        ' The option values are kept because each table overwrites them below; the Finally block
        ' restores them even after an exception.
        Dim fname As String = export_options.filename
        Dim sheet As String = export_options.sheetname
        Dim instab As String = export_options.insert_tabname
        Dim done As Integer = 0, failed As Integer = 0, totrows As Integer = 0
        ok = True
        ' abort is cleared so a stop from an earlier run does not end this one; it is checked
        ' before each table.
        abort = False
        Try
            For Each et As Export_Table_Type In tables
                If abort Then Exit For
                If stat IsNot Nothing Then stat.Text = "Exporting " & et.tname
                ' Lets the status text repaint and lets a pending stop request set abort between
                ' tables.
                Application.DoEvents()
                ' export_replace_parms fills the schema and table name into the kept templates, so
                ' each table can get its own file and sheet.
                export_options.filename = export_replace_parms(fname, export_options.schema, et.tname)
                export_options.sheetname = export_replace_parms(sheet, export_options.schema, et.tname)
                export_options.insert_tabname = et.tabname
                Dim sql As String = get_tabsql(db, et.tabname, export_options.schema, et.tname, "", "", "", stat, Nothing)
                export_options.query_sql = sql
                Dim q As aqtdbinterface.aqtquery = Nothing
                Dim procok As Boolean
                Dim msg As String = ""
                Dim numcols As Integer, maxrows As Integer = export_options.maxrows, maxcol As Integer = opt.maxcol(db)
                do_sql_new(db, sql, maxrows, maxcol, Nothing, "P", procok, msg, numcols, False, stat, Nothing, q:=q, gotparms:=True, systemquery:=True)
                ' A query that succeeds but returns no columns counts as a failure with its own
                ' message.
                If procok And numcols > 0 Then
                    msg = get_data_file(export_options, db, q, q.Columns, procok, maxrows, stat, Nothing, "F", "", et.tname, et.tabname)
                ElseIf procok Then
                    procok = False
                    msg = "Query returned no data"
                End If
                ' The query is closed whether the export worked or not.
                If q IsNot Nothing Then q.CloseQuery("Export_multiple_Tables", True)
                If procok Then
                    done += 1
                    ' last_export_rows is read as this table's row count, and is also written to
                    ' the grid below.
                    totrows += last_export_rows
                Else
                    failed += 1
                End If
                If et.dr IsNot Nothing Then
                    ' Column 2 shows the file written or the error; column 3 shows the row count,
                    ' green on success and pink on failure.
                    et.dr.Cells(2).Value = IIf(procok, export_options.filename, msg)
                    et.dr.Cells(3).Value = last_export_rows
                    et.dr.Cells(3).BackColor = IIf(procok, System.Drawing.Color.LightGreen, System.Drawing.Color.LightPink)
                End If
                ' Without stop_on_error a failed table is counted and the loop goes on.
                If Not procok And export_options.stop_on_error Then Exit For
            Next
        Finally
            export_options.filename = fname
            export_options.sheetname = sheet
            export_options.insert_tabname = instab
        End Try
        ' An aborted run with no failed table still gives ok True.
        ok = failed = 0
        ' For example "3 of 5 tables exported (1200 rows), 1 failed - aborted".
        export_result = done & " of " & tables.Count & " tables exported (" & totrows & " rows)" & IIf(failed > 0, ", " & failed & " failed", "") & IIf(abort, " - aborted", "")
        If stat IsNot Nothing Then stat.Text = export_result
        Return export_result
    End Function

    ''' <summary>Writes the two grids of a data compare, one under the other, each after its description, to a worksheet.</summary>
    Public Function ExportDataCompareToExcel(ByVal o As CompareExportOptions, ByVal xg0 As Xceed.Grid.GridControl, ByVal xg1 As Xceed.Grid.GridControl, ByVal desc0 As String, ByVal desc1 As String) As String
        Try
            Dim sheet As String = export_replace_parms(o.sheet, "", o.tabname)
            ' Always written through XlsIO; the sheet name is cut to Excel's 31-character limit,
            ' and newfilemode starts a fresh workbook.
            Dim xt As New xl_target(o.fname, Left(sheet, 31), True, o.newfilemode)
            Dim r As Integer = 1
            Dim grids() As Xceed.Grid.GridControl = {xg0, xg1}
            Dim descs() As String = {desc0, desc1}
            ' Each grid takes a description row, a header row, its visible rows and one blank row;
            ' grid 0 with 3 rows fills rows 1 to 5, leaves row 6 blank and grid 1 starts at row 7.
            For g As Integer = 0 To 1
                xt.SetCell(r, 1, descs(g))
                r += 1
                Dim cols As New List(Of Xceed.Grid.Column)
                For Each gc As Xceed.Grid.Column In grids(g).Columns
                    If gc.Visible Then cols.Add(gc)
                Next
                For k As Integer = 0 To cols.Count - 1 : xt.SetCell(r, k + 1, cols(k).Title) : Next
                r += 1
                For Each dr As Xceed.Grid.DataRow In grids(g).DataRows
                    If Not dr.Visible Then Continue For
                    For k As Integer = 0 To cols.Count - 1
                        ' cols(k).Index maps the k-th visible column to its cell, so hidden
                        ' columns leave no gaps in the sheet.
                        Dim v As Object = dr.Cells(cols(k).Index).Value
                        ' DBNull and Nothing are both passed as Nothing, which SetCell writes as
                        ' an empty string.
                        xt.SetCell(r, k + 1, IIf(v Is Nothing OrElse IsDBNull(v), Nothing, v))
                    Next
                    r += 1
                Next
                r += 1
            Next
            xt.Save(o.fname)
            Return "Results exported to " & o.fname & " (sheet " & sheet & ")"
        Catch ex As Exception
            ' Errors come back as the returned text, not as an exception, and the workbook is not
            ' saved then.
            Return "Error exporting to " & o.fname & ": " & ex.Message
        End Try
    End Function

End Module
