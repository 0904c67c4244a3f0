' Sets up the source side of a load: it reads either the leading rows of a delimited text file or
' the used range of an Excel sheet into the shared arrays source_headings, source_data,
' source_coltype and source_nulls. It then builds the xgSource mapping grid from those arrays and
' mapping_info. The source grid and the target grid xgTab are paired by row index. Most edit
' handlers only copy a value into load_options and raise the redo_source_data or something_changed
' flags, so reloading happens later. Insert and delete buttons keep a sequence number in cell 4 of
' each source row.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Interop
Imports Syncfusion.XlsIO
Imports VB = Microsoft.VisualBasic
Imports Xceed.Grid

Partial Friend Class dbaload
    Inherits System.Windows.Forms.Form

    Private Sub load_xgsource_fromfile_old(ByVal fname As String, ByRef delim As String, ByRef sdelim As String, ByRef colheadings As Boolean)
        'OPEN file and grab to grid
        'loads TABLE below
        On Error GoTo L2

        Dim line As String
        Dim word As String
        Dim s As Object
        Dim words_stored As Short
        Dim datarows As Integer
        Dim numrows As Integer
        Dim textline As Short
        Dim oneword As Short
        Dim strip_string, strip_double As Boolean
        Dim find_limiters As Boolean

        line = ""


        If delim = "" Then
            delim = ","
        End If

        If fname = "" Then GoTo L1
        num_source_cols = 0
        numrows = Val(txtsrow.Text)
        ' A value of 0 or text that is not a number still reads at least one line. With headings
        ' on, a second line is forced so the data row is not the heading line.
        If numrows < 1 Then numrows = 1
        If numrows = 1 And colheadings = True Then numrows = 2

        word = fname
        line = ""
        ' The name the user typed is resolved through DLGetFile. An empty result means nothing is
        ' loaded, and no reader is open yet, so a direct exit is enough.
        fname = DLGetFile(word, line)
        If fname = "" Then
            Exit Sub
        End If
        If fileexists(fname, True) = False Then GoTo L1
        s = New System.IO.StreamReader(fname)

        datarows = 0
        Do While s.EndOfStream <> True
            line = s.ReadLine()
            ' With a space delimiter, leading and trailing spaces would otherwise split off empty
            ' fields at the ends of the line.
            If load_delim_decode(load_options.delim) = " " Then line = Trim(line) ' trim tidies data only not holes!!!! no.
            word = load_delim_decode(delim)
            words_stored = 1000
            find_limiters = False
            strip_string = False : strip_double = False
            words_count = splitup_line_simple(line, word, words_stored, words, False, False, False, False, sdelim, strip_string, strip_double, False)
            If words_count > num_source_cols Then num_source_cols = words_count
            source_data_size = num_source_cols
            ReDim Preserve source_data(source_data_size)
            ReDim Preserve source_headings(source_data_size)
            ReDim Preserve source_coltype(source_data_size)
            ' source_nulls is cleared on every line and refilled below, so only the values from
            ' the last line read remain.
            ReDim source_nulls(source_data_size)
            datarows = datarows + 1

            ' A short line is widened to the widest column count when the words array has room.
            ' This gives every column a heading and a data slot, filled from whatever words holds
            ' at those positions.
            If words_count < source_data_size Then
                If source_data_size <= words.Length Then
                    words_count = source_data_size ' fill all
                End If
            End If

            ' String delimiters are stripped before a word is used as a heading or data. Column
            ' types are reset to empty and nulls are allowed for every column read.
            For oneword = 1 To words_count
                words(oneword) = removechar(words(oneword), load_options.sdelim, False)
                If datarows = 1 Then 'set headings
                    If colheadings = True Then
                        source_headings(oneword) = words(oneword)
                    Else
                        source_headings(oneword) = "Field" & oneword
                    End If
                End If
                If datarows >= numrows Then
                    source_data(oneword) = words(oneword) 'save data
                End If
                source_coltype(oneword) = ""
                source_nulls(oneword) = True
            Next oneword
            If datarows >= numrows Then
                Exit Do
            End If
        Loop

        'hide line numbers
        xgSource.Columns(1).Visible = False

        ' Headings are pushed into the source grid rows whose Tag already names a source column.
        load_xgsource_headings()

' The shared exit closes the reader if one was opened. Resume Next keeps a failing Close from
' looping back into the error handler.
L0:
        On Error Resume Next
        If s Is Nothing = False Then
            s.Close()
        End If
        Exit Sub
L1:
        GoTo L0
L2:
        word = "load_fromfile"
        line = Err.Description
        err_msg_simple(word, line, "")
        Err.Description = line
        GoTo L0

    End Sub


    ''' <summary>
    ''' Rebuilds xgSource with one row per mapping slot. It makes numrows rows, or as many rows as
    ''' xgTab when the target is not being created and is longer. For example, with numrows 3,
    ''' chkcreate unchecked and 5 target rows, 5 rows are built. Rows 4 and 5 default to "&lt;4&gt;"
    ''' and "&lt;5&gt;", which exceed 3, so they stay blank. After the rows are built, the mapping
    ''' is saved, the grid is sized and the target grid is reloaded, in that order.
    ''' </summary>
    Private Sub load_xgsource_grid(ByVal numrows As Short, Optional ByVal resetmapping As Boolean = False)
        'load grid
        Dim j As Integer
        Dim mapto As Integer
        Dim nrow As DataRow
        Dim rowindex As Integer
        Dim mapstatus As String

        On Error GoTo L0
        xgSource.DataRows.Clear()

        rowindex = numrows
        If chkcreate.Checked = False Then
            If rowindex < xgTab.DataRows.Count Then
                rowindex = xgTab.DataRows.Count
            End If
        End If

        'create the template row
        Dim rowSelectorTemplate As New DataRow(New NumberedRowSelector(j))
        xgSource.DataRowTemplate = rowSelectorTemplate
        ' loading_grid stays True while rows are added. It is cleared on both the normal and error
        ' exits.
        loading_grid = True
        For j = 0 To rowindex - 1
            nrow = xgSource.DataRows.AddNew()
            ' Saved mapping text is used for the first mapping_items rows. Later rows default to
            ' "<n>", which maps row n to source column n.
            If j < mapping_items Then
                nrow.Cells(2).Value = mapping_info(j + 1)
            Else
                nrow.Cells(2).Value = "<" & (j + 1) & ">"
            End If
            mapto = 0
            mapstatus = xgSource.DataRows(j).Cells(2).Value
            ' Only text of the form "<number>" maps to a source column. Anything else, or a number
            ' outside 1..numrows, leaves the row blank with an empty Tag.
            If VB.Left(mapstatus, 1) = "<" And VB.Right(mapstatus, 1) = ">" Then
                mapstatus = Mid(mapstatus, 2, Len(mapstatus) - 2)
                If IsNumeric(mapstatus) Then
                    mapto = Val(mapstatus)
                End If
            End If
            If (mapto < 1 Or mapto > numrows) Then 'empty row
                nrow.Cells(0).Value = ""
                nrow.Cells(1).Value = ""
                nrow.Tag = ""
            Else
                nrow.Cells(0).Value = source_headings(mapto)
                nrow.Cells(1).Value = source_coltype(mapto)
                nrow.Cells.Item(5).Value = source_nulls(mapto)
                ' The Tag holds the source column number, which load_xgsource_headings reads back
                ' later.
                nrow.Tag = mapto.ToString
            End If
            ' Cell 4 records the row's original position. The insert button renumbers it.
            nrow.Cells(4).Value = j 'set map to original col on delete
            nrow.EndEdit()
            nrow = Nothing ' must tidy up so can resize properly
        Next j
        trSource.Text = "Columns in Source Table"

        save_mapping_info()

        xg_set_rowselector_width(xgSource)

        Call resize_grid_xg(xgSource, 1.4)

        load_xgtarget_grid()

        loading_grid = False

        Exit Sub
L0:
        Call err_msg_simple("load_sgsource_grid", Err.Description, "")
        loading_grid = False
    End Sub

    ''' <summary>
    ''' Walks the source rows and copies the heading for the column number held in each row's Tag.
    ''' Rows with an empty Tag give Val 0 and are skipped, as are numbers above source_data_size.
    ''' </summary>
    Private Sub load_xgsource_headings()
        Dim srow As Short
        Dim colid As Integer
        Dim nrow As DataRow

        'fill in source column names
        Try
            For srow = 0 To xgSource.DataRows.Count - 1
                colid = Val(xgSource.DataRows(srow).Tag)
                If colid > 0 And colid <= source_data_size Then
                    nrow = xgSource.DataRows(srow)
                    nrow.Cells(0).Value = source_headings(colid)
                End If
            Next srow

            resize_grid_xg(xgSource, 1.4)
        Catch ex As Exception
            err_msg_simple("dbaload > load_xgsource_headings: ", ex.Message, "")
        End Try

    End Sub

    Private Sub txtecellc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtecellc.TextChanged
        'end col of spreadsheet
        Try
            ' Comparing before assigning means an unchanged value does not mark the form as
            ' changed. The end row and end column only set something_changed, not
            ' redo_source_data.
            If load_options.xl_end_col = Val(txtecellc.Text) Then Exit Sub
            load_options.xl_end_col = Val(txtecellc.Text)
            something_changed = True
        Catch ex As Exception
            err_msg_simple("dbaload > txtecellc_TextChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub txtecellr_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtecellr.TextChanged
        'end row of spreadsheet
        Try
            If load_options.xl_end_row = Val(txtecellr.Text) Then Exit Sub
            load_options.xl_end_row = Val(txtecellr.Text)
            something_changed = True
        Catch ex As Exception
            err_msg_simple("dbaload > txtecellr_TextChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub txtmaxrows_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtmaxrows.TextChanged
        set_warning()
    End Sub

    ''' <summary>
    ''' The query text is checked on both Leave and TextChanged. Whichever runs second finds
    ''' load_options already equal and returns without resetting again.
    ''' </summary>
    Private Sub txtquery_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtquery.Leave
        Try
            If load_options.querytext = txtquery.Text Then Exit Sub
            load_options.querytext = txtquery.Text
            reset_source()
        Catch ex As Exception
            err_msg_simple("dbaload > txtquery_Leave: ", ex.Message, "")
        End Try
    End Sub

    Private Sub txtscellc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtscellc.TextChanged
        'start col of spreadsheet
        Try
            ' Changing the start cell of the sheet sets redo_source_data so the source columns are
            ' read again.
            If load_options.xl_start_col = Val(txtscellc.Text) Then Exit Sub
            load_options.xl_start_col = Val(txtscellc.Text)
            redo_source_data = True
        Catch ex As Exception
            err_msg_simple("dbaload > txtscellc_TextChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub txtscellr_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtscellr.TextChanged
        'start row of spreadsheet
        Try
            If load_options.xl_start_row = Val(txtscellr.Text) Then Exit Sub
            load_options.xl_start_row = Val(txtscellr.Text)
            redo_source_data = True
        Catch ex As Exception
            err_msg_simple("dbaload > txtscellr_TextChanged: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' The string delimiter affects how fields are parsed, so it sets both the redo flag and the
    ''' changed flag.
    ''' </summary>
    Private Sub txtsdelim_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsdelim.TextChanged
        'string delimiter
        Try
            If load_options.sdelim = txtsdelim.Text Then Exit Sub
            load_options.sdelim = txtsdelim.Text
            redo_source_data = True
            something_changed = True
        Catch ex As Exception
            err_msg_simple("dbaload > txtsdelim_TextChanged: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Saves the current mapping and marks the form changed. When the target table is to be
    ''' created, its rows are cleared, since they follow from the source columns.
    ''' </summary>
    Private Sub reset_source()
        'message if source info changed

        Try
            save_mapping_info()
            something_changed = True
            If chkcreate.Checked = True Then
                reset_target()
            End If

        Catch ex As Exception
            err_msg_simple("dbaload > reset_source: ", ex.Message, "")
        End Try
    End Sub

    Private Sub reset_target()
        xgTab.DataRows.Clear()
    End Sub

    Private Sub txtsrow_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsrow.TextChanged
        'start read of spreadsheet
        redo_source_data = True
        set_warning()
    End Sub

    Private Sub txtquery_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquery.TextChanged
        Try
            If load_options.querytext = txtquery.Text Then Exit Sub
            load_options.querytext = txtquery.Text
            reset_source()
        Catch ex As Exception
            err_msg_simple("dbaload > txtquery_TextChanged: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' The numbered button handlers below pass their index to shared routines. The load buttons
    ''' pass True for index 1 and False for index 0.
    ''' </summary>
    Private Sub _comsel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comsel_1.Click
        comselClick(1)
    End Sub

    ''' <summary>
    ''' Inserts a blank source row above the current one. Every row whose cell 4 sequence is at or
    ''' above the current row's is bumped by one, so sequences 0,1,2 with the current row at 1
    ''' become 0,2,3 and the new row takes 1. An empty grid instead gets a single row with sequence
    ''' 0. A current row that is a text row is ignored.
    ''' </summary>
    Private Sub _comabove_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comabove_0.Click
        'can only insert in source table - links to the NEXT row
        'hide the row number column -  drop down for mapping only so save effort
        'link to a cell on target
        'could be column counts in target can be > source so files with varied numbers of cols
        Dim rowseq As Integer
        Dim prow As Xceed.Grid.DataRow
        Dim nrow As Xceed.Grid.DataRow
        Dim rowindex As Integer
        Dim rowcount As Short
        Dim rowtotal As Short

        On Error GoTo L0
        mapping_changed = True
        If xgSource.DataRows.Count < 1 Then
            'no rows to create header
            nrow = xgSource.DataRows.AddNew()
            nrow.EndEdit()
            nrow.Cells(4).Value = 0
            Exit Sub
        End If
        If TypeOf xgSource.CurrentRow Is TextRow Then
            Exit Sub
        End If
        prow = xgSource.CurrentRow
        rowindex = xgSource.DataRows.IndexOf(prow)
        rowseq = prow.Cells(4).Value

        For rowcount = 0 To xgSource.DataRows.Count - 1
            If xgSource.DataRows(rowcount).Cells(4).Value >= rowseq Then
                xgSource.DataRows(rowcount).Cells(4).Value = xgSource.DataRows(rowcount).Cells(4).Value + 1
            End If
        Next rowcount

        nrow = xgSource.DataRows.AddNew()
        nrow.EndEdit()
        'prev line moves selected to top so remember index and move down
        nrow.Cells(4).Value = rowseq
        xgSource.CurrentRow = nrow
        ' The new row is appended at the end and then moved back up. For example, with 5 rows and
        ' the current row at index 2, the count becomes 6 and the new row is moved 6 - 2 - 1 = 3
        ' times.
        rowtotal = xgSource.DataRows.Count - rowindex - 1
        For rowcount = 1 To rowtotal
            xg_moveupdown(xgSource, True)
        Next rowcount
        set_source_msg()
        Exit Sub
L0:     err_msg_simple("comabove", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Removes only a real data row under the cursor. The cell 4 sequence numbers of the remaining
    ''' rows are left unchanged.
    ''' </summary>
    Private Sub _comabove_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comabove_2.Click
        Try
            If xgSource.DataRows.Count < 1 Then Exit Sub
            If xgSource.CurrentRow Is Nothing Then Exit Sub
            If TypeOf xgSource.CurrentRow Is DataRow = False Then Exit Sub
            xgSource.DataRows.Remove(xgSource.CurrentRow)
            set_source_msg()
        Catch ex As Exception
            err_msg_simple("dbaload > _comabove_2_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub _comsel_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comsel_0.Click
        comselClick(0)
    End Sub

    Private Sub _comselfile_0_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comselfile_0.Click
        comselfile_click(0)
    End Sub

    Private Sub _comselfile_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comselfile_1.Click
        comselfile_click(1)
    End Sub

    Private Sub _cmbfile_1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbfile_1.TextChanged
        cmbfile_TextChanged(1)
    End Sub

    Private Sub _cmbfile_0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _cmbfile_0.TextChanged
        cmbfile_TextChanged(0)

    End Sub

    Private Sub _comview_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comview_1.Click
        comview_Click(1)

    End Sub

    Private Sub _comview_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comview_0.Click
        comview_Click(0)

    End Sub

    Private Sub _comload_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comload_1.Click
        comload_Click(True)
    End Sub
    Private Sub _comload_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comload_0.Click
        comload_Click(False)
    End Sub

    ''' <summary>
    ''' Fills the start and end cell boxes with the used range of the chosen sheet. With native
    ''' Excel checked, the workbook is opened through XlsIO, whose LastRow and LastColumn give the
    ''' extent, and 0 is raised to 1. Otherwise Excel interop is used between CultureSet and
    ''' CultureReset, and the sheet is matched by name without regard to case.
    ''' </summary>
    Private Sub cmbsheet_SelectedIndexChanged_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbsheet.SelectedIndexChanged

        Dim xlsheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim xlsheet_xl As IWorksheet
        Dim lastrow As Integer
        Dim lastcol As Integer
        Dim ret As String
        Dim filename As String
        Dim mtext As String


        Try

            ret = ""
            ToolStripStatusLabel1.Text = "Loading Worksheet"
            _comview_1.Enabled = True
            xgSource.Columns(1).Visible = False
            ' reset_source runs before the sheet is read, so the form is marked changed even if
            ' opening fails.
            reset_source()


            filename = _cmbfile_1.Text
            If chkxlnative.Checked = True Then
                OpenNativeExcel()
                excelFile = excel_open_workbook(filename, excelEngine.Excel, excelFile, ret, xa, ToolStripStatusLabel1, chkro.Checked)
                xlsheet_xl = excel_open_sheet(excelFile, cmbsheet.Text, ret)
                If xlsheet_xl Is Nothing Then Return
                lastrow = xlsheet_xl.Range.LastRow
                lastcol = xlsheet_xl.Range.LastColumn
                If lastrow = 0 Then lastrow = 1
                If lastcol = 0 Then lastcol = 1
                load_options.xl_start_row = 1
                load_options.xl_start_col = 1
                load_options.xl_end_row = lastrow
                load_options.xl_end_col = lastcol

            Else
                CultureSet()

                mtext = ""
                xlsheet = excel_open_file(filename, mtext, xa, xw, ret, False, False, chkro.Checked)
                If ret <> "" Then
                    'failed to open, cleanup
                    CultureReset() ' IMPORTANT
                    If dbug = True Then mod_trace("cmbsheet", ret, "", "", "", "", "", "", "")
                    Exit Sub
                End If

                If xw IsNot Nothing Then
                    For Each xlsheet In xw.Sheets
                        If StrComp(xlsheet.Name, cmbsheet.Text, CompareMethod.Text) = 0 Then
                            Exit For
                        End If
                    Next
                    If xlsheet Is Nothing Then Return
                    ' The last used cell gives the bottom-right corner. The range always starts at
                    ' row 1, column 1.
                    lastcell = xlsheet.Cells.SpecialCells(Excel.XlCellType.xlCellTypeLastCell)
                    load_options.xl_start_row = 1
                    load_options.xl_start_col = 1
                    load_options.xl_end_row = lastcell.row
                    load_options.xl_end_col = lastcell.column
                End If
            End If

            ' load_options already holds these values, so the TextChanged handlers find them equal
            ' and set no flags.
            txtscellr.Text = load_options.xl_start_row.ToString
            txtscellc.Text = load_options.xl_start_col.ToString
            txtecellr.Text = load_options.xl_end_row.ToString
            txtecellc.Text = load_options.xl_end_col.ToString
            ToolStripStatusLabel1.Text = "Worksheet Loaded"

        Catch ex As Exception
            err_msg_simple("dbaload > cmbsheet_SelectedIndexChanged_1: ", ex.Message, "")
        End Try
        ' Culture is restored here as well as on the open-failure path, because the interop branch
        ' called CultureSet.
        If chkxlnative.Checked = False Then CultureReset() ' IMPORTANT

    End Sub

    ''' <summary>
    ''' Toggling either row flag only marks the source data for a reload.
    ''' </summary>
    Private Sub chkrowflag_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkrowflag.CheckedChanged
        redo_source_data = True
    End Sub

    Private Sub chkrowflag_xl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkrowflag_xl.CheckedChanged
        redo_source_data = True
    End Sub

    ''' <summary>
    ''' Ticks the selection checkbox in cell 0 of every target row. The matching handler below
    ''' clears all of them.
    ''' </summary>
    Private Sub _comssel_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comssel_0.Click
        'select all rows click for selection level
        Dim r As DataRow
        Try
            For Each r In xgTab.DataRows
                r.Cells(0).Value = True
            Next
        Catch ex As Exception
            err_msg_simple("dabload > _comssel_0_Click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub _comssel_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comssel_1.Click
        'select all rows click for selection level
        Dim r As DataRow
        Try
            For Each r In xgTab.DataRows
                r.Cells(0).Value = False
            Next
        Catch ex As Exception
            err_msg_simple("dabload > _comssel_1_Click: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Highlights the current target row and moves the source grid to the row with the same index.
    ''' This relies on source and target rows being paired by position. The index is checked against
    ''' the source row count, because the target can have more rows than the source.
    ''' </summary>
    Private Sub xgTab_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xgTab.CurrentRowChanged
        'highlight line on source that maps to current line on target
        Dim curRow As Integer
        Try
            If xgTab.CurrentRow Is Nothing Then Exit Sub
            If TypeOf xgTab.CurrentRow Is DataRow = False Then Exit Sub
            curRow = xgTab.DataRows.IndexOf(CType(xgTab.CurrentRow, DataRow))

            For Each r As DataRow In xgTab.DataRows
                r.ResetBackColor()

            Next
            CType(xgTab.CurrentRow, DataRow).BackColor = Color.LightBlue
            If curRow >= 0 And curRow < xgSource.DataRows.Count Then
                xgSource.CurrentRow = xgSource.DataRows(curRow)
                xgSource.CurrentRow.BringIntoView()
            End If
            set_source_msg()
        Catch ex As Exception
            err_msg_simple("dabload > xgTab_CurrentRowChanged: ", ex.Message, "")
        End Try
    End Sub
End Class
