' Shows the sheets of an Excel workbook, read through Syncfusion XlsIO, in an Xceed grid on a
' form. Loading the form creates the Excel engine and opens a default workbook; choosing a file
' does the same for another. Each open closes the previous workbook, lists its sheet names in a
' combo box and selects the first one. Selecting a sheet, by combo, Prev or Next, reads every used
' cell as text into the grid. The workbook, current sheet and engine are held in fields shared by
' these handlers, and closing the form closes the workbook before disposing the engine.
Imports Xceed.Grid
Imports System.Math
Imports Syncfusion.XlsIO
Public Class dbaxl
    Private fname As String
    Private excelEngine As ExcelEngine
    Private xwI As IWorkbook
    Private xaI As IApplication
    Private xsi As IWorksheet

    ''' <summary>
    ''' Closes the workbook first, because it belongs to the engine that is disposed next.
    ''' </summary>
    Private Sub dbaxl_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        CloseFile()
        If excelEngine Is Nothing = False Then
            excelEngine.Dispose()
            excelEngine = Nothing
        End If
    End Sub

    Private Sub dbaxl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
        ' The engine is created only once, so reopening files reuses the same application object.
        If excelEngine Is Nothing Then excelEngine = New ExcelEngine
        xaI = excelEngine.Excel
        fname = "C:\Apps\AQT\Queries\explain.xlsx"
        ChangeFile(fname)

    End Sub

    Private Sub ChangeFile(ByVal fname As String)
        Try
            ' Any workbook already open is closed first, so only one is held at a time.
            CloseFile()
            Dim sts As String = OpenFile(fname)
            If sts <> "" Then
                statmsg.Text = sts
                Exit Sub
            End If
            ' Items.Clear in LoadSheets resets the selection to none, so setting index 0 always
            ' raises SelectedIndexChanged, and that event loads the first sheet.
            LoadSheets(xwI)
            If cmbsheets.Items.Count > 0 Then cmbsheets.SelectedIndex = 0
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Returns an empty string as success, which ChangeFile checks; a thrown exception is turned
    ''' into its message.
    ''' </summary>
    Private Function OpenFile(ByVal fname As String) As String
        Dim err_msg As String = ""
        Try
            xwI = excel_open_workbook(fname, xaI, xwI, err_msg, Nothing, statmsg, True)
        Catch ex As Exception
            err_msg = ex.Message
        End Try
        Return err_msg
    End Function
    Private Sub CloseFile()
        Try
            If xwI Is Nothing = False Then
                'close workbook
                xwI.Close()
                ' Clearing the field makes a second call, such as FormClosed after ChangeFile, do
                ' nothing.
                xwI = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The parameter hides the field of the same name; the combo is emptied even when no sheet
    ''' names come back.
    ''' </summary>
    Private Sub LoadSheets(ByVal xwI As IWorkbook)
        Try
            Dim wsheets As Collection = excel_get_sheets_in_workbook(xwI)
            Dim sheetname As String
            cmbsheets.Items.Clear()
            If wsheets Is Nothing = False Then
                For Each sheetname In wsheets
                    cmbsheets.Items.Add(sheetname)
                Next
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Function OpenSheet(ByVal sheetname As String) As String
        Dim errmsg As String = ""
        Try
            xsi = excel_open_sheet(xwI, sheetname, errmsg)
        Catch ex As Exception
            errmsg = ex.Message
        End Try
        Return errmsg
    End Function
    Private Sub cmbsheets_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbsheets.SelectedIndexChanged
        Try
            Dim sheetname As String = cmbsheets.SelectedItem
            Dim sts As String = OpenSheet(sheetname)
            SetLRButtons()
            ' The index is zero based, so index 1 of 5 items shows "Sheet 2 of 5".
            lblnumsheets.Text = "Sheet " & cmbsheets.SelectedIndex + 1 & " of " & cmbsheets.Items.Count
            ' A workbook that failed to open gives no sheet and no message; its open error stays shown.
            If sts <> "" Or xsi Is Nothing Then
                If sts <> "" Then statmsg.Text = sts
                xgex.DataRows.Clear()
                xgex.Columns.Clear()
                Exit Sub
            End If
            LoadData(xsi)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SetupGrid()
        grid_setup_xg(xgex, True, True, "simple")
        grid_add_groupby_row(xgex)
        grid_add_column_manager_row(xgex)
    End Sub
    ''' <summary>
    ''' Clears the grid, makes one text column per used column, then adds one grid row per used
    ''' worksheet row, copying each cell's value.
    ''' </summary>
    Private Sub LoadData(ByVal xsi As IWorksheet)
        Dim i As Integer, j As Integer, k As Integer
        Dim colstr As String, maxrow As Integer, maxcol As Integer
        Dim col_width_set As Boolean

        Dim start_time As DateTime
        Dim end_time As DateTime

        Dim ts As TimeSpan
        Dim dt As DataTable
        Dim bnd As Binding
        Try
            statmsg.Text = "Loading sheet & """ & xsi.Name & """ - please wait"
            ' Lets the status text paint before the long, blocking load starts.
            Application.DoEvents()
            Cursor.Current = Cursors.WaitCursor
            'show hourglass
            With xgex
                .DataRows.Clear()
                .Columns.Clear()
            End With


            grid_add_column_manager_row(xgex)
            maxrow = excel_get_lastrow(xsi)
            maxcol = excel_get_lastcol(xsi)
            statcols.Text = format_word("col", maxcol, False)
            statrows.Text = format_word("row", maxrow, False)
            bnd = New Binding("", dt, "")
            dt = New DataTable
            Dim atb As Xceed.Grid.DataRow
            For j = 1 To maxcol
                colstr = ""
                Dim xx As Short = ((j - 1) / 26)
                Dim yy As Short = (j - 1) Mod 26 + 1

                ' Builds letter headings from the 1-based column number: j=1 gives xx=0, yy=1,
                ' "A"; j=26 gives xx=0, yy=26, "Z"; j=27 gives xx=1, yy=1, "AA"; j=53 gives xx=2,
                ' yy=1, "BA".
                xx = (j - 1) \ 26
                yy = j - (xx * 26)
                If yy < 1 Or yy > 26 Then yy = yy
                ' A first letter is added only from column 27 on.
                If xx > 0 Then
                    colstr = Chr(Asc("A") - 1 + xx)
                End If
                colstr &= Chr(Asc("A") - 1 + yy)
                grid_addcol(xgex, colstr, "C")
                dt.Columns.Add(colstr)
            Next

            'turn off grid update so that processing is faster
            xgex.Visible = False
            start_time = Now
            For i = 1 To maxrow
                atb = xgex.DataRows.AddNew()
                ' The row's first cell is kept to read the row height below.
                Dim rng As IRange = xsi.Range(i, 1)
                For j = 1 To maxcol
                    Dim milled As Boolean = False
                    Dim v As String
                    Dim cel As IRange = xsi.Range(i, j)

                    v = cel.Value
                    atb.Cells(j - 1).Value = v
                Next
                k = rng.RowHeight
                If k < 15 Then k = 15

                atb.EndEdit()
                ' Column widths are set once, after the 100th row; sheets with fewer rows get them
                ' after the loop instead.
                If i = 100 Then
                    col_width_set = True
                    grid_set_colwidths(xgex, 200)
                End If
                atb = Nothing
            Next
            xgex.CurrentRow = Nothing
            end_time = Now
            xgex.Visible = True
            GridApplyStyle(xgex, "", "AQT1")
            ' Covers sheets with fewer than 100 rows, where the in-loop call never ran.
            If col_width_set = False Then
                grid_set_colwidths(xgex, 200)
            End If
            ' Times only the row loop, not the column setup or styling.
            ts = end_time.Subtract(start_time)
            statmsg.Text = format_word("row", xgex.DataRows.Count, False) & " loaded (" & ts.TotalSeconds.ToString("0.000000") & " secs)"

            Application.DoEvents()
        Catch ex As Exception
            ' Makes the grid visible again, since an error may happen while it is hidden for the
            ' row loop.
            xgex.Visible = True
            MsgBox(ex.Message)
            statmsg.Text = ex.Message
        End Try
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' A text change that names an existing file, including one made by the file button, closes and reopens the workbook.
    ''' </summary>
    Private Sub txtfname_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfname.TextChanged
        If System.IO.File.Exists(txtfname.Text) = False Then Exit Sub
        ChangeFile(txtfname.Text)
    End Sub
    ''' <summary>
    ''' With 3 sheets and the last one selected (pos 2), Next is disabled and Prev enabled; with the
    ''' first (pos 0), only Next is enabled.
    ''' </summary>
    Private Sub SetLRButtons()
        Try
            Dim pos As Int16 = cmbsheets.SelectedIndex
            btnnext.Enabled = pos < cmbsheets.Items.Count - 1
            btnprev.Enabled = pos > 0 And cmbsheets.Items.Count > 0
        Catch ex As Exception

        End Try
    End Sub
    Private Sub btnprev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprev.Click
        Try
            ' The guard keeps the index from going below 0; the change raises
            ' SelectedIndexChanged, which loads that sheet.
            If cmbsheets.SelectedIndex > 0 Then
                cmbsheets.SelectedIndex = cmbsheets.SelectedIndex - 1
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnnext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnnext.Click
        ' Stops at the last sheet so the index stays within the combo's items.
        If cmbsheets.SelectedIndex < cmbsheets.Items.Count - 1 Then
            cmbsheets.SelectedIndex = cmbsheets.SelectedIndex + 1
        End If
    End Sub

    Private Sub btnselfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselfile.Click
        Try
            Dim fname As String = txtfname.Text
            ' Starts from the current text box path and offers legacy and newer Excel file types.
            fname = get_open_file_name(fname, "Excel Files (*.xls)|*.xls|Excel 2007 Files (*.xlsx,*.xlsm,*.xlsb)|*.xlsx;*.xlsm;*.xlsb", 2, "", Nothing, "")
            ' Writing the text box raises TextChanged, which reopens the workbook; a blank result
            ' leaves the current file unchanged.
            If fname <> "" Then txtfname.Text = fname
        Catch ex As Exception

        End Try

    End Sub
End Class
