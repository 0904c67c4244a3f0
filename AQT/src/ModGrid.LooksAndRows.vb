Imports Xceed.Grid

Partial Module ModGrid

    '----------------------------------------------------------------------------------------
    ' Looks: style sheets, fonts, widths, heights and the row selectors
    '----------------------------------------------------------------------------------------

    ''' <summary>
    ''' The style sheet of a name: "&lt;file&gt;" and a file name (in the default directory when it
    ''' has no path), or the path of an .xml file, is a saved style sheet; any other name is one of
    ''' the built-in styles, where AQT1 stripes alternate rows. An empty name takes defaultname.
    ''' Nothing when the file can't be read.
    ''' </summary>
    Public Function GridStyleSheet(ByVal stylesheetname As String, Optional ByVal defaultname As String = "simple") As StyleSheet
        If stylesheetname = "" Then stylesheetname = defaultname
        If Left(stylesheetname, 1) = "<" Or LCase(Right(stylesheetname, 4)) = ".xml" Then
            Dim fname As String = If(Left(stylesheetname, 1) = "<", Mid(stylesheetname, 7), stylesheetname)
            If InStr(fname, "\") = 0 And InStr(fname, "/") = 0 Then fname = opt.defdir.value & "\" & fname
            Try
                Return StyleSheet.Load(fname)
            Catch ex As Exception
                Return Nothing
            End Try
        End If
        Dim ss As New StyleSheet
        ss.DataRows.Add(New VisualGridElementStyle)
        ss.DataRows(0).BackColor = Color.White
        If UCase(stylesheetname) = "AQT1" Then
            ss.DataRows.Add(New VisualGridElementStyle)
            ss.DataRows(1).BackColor = Color.WhiteSmoke
        End If
        Return ss
    End Function

    ''' <summary>Fills a list with the style sheets: the built-in ones, then the saved style_*.xml
    ''' files of the default directory as "&lt;file&gt;" and their names.</summary>
    Public Sub load_styles(ByVal cmb As ComboBox, Optional ByVal db As AQTDatabase = Nothing)
        cmb.Items.Clear()
        cmb.Items.Add("simple")
        cmb.Items.Add("AQT1")
        Try
            For Each f As String In IO.Directory.GetFiles(opt.defdir.value, "style_*.xml")
                cmb.Items.Add("<file>" & IO.Path.GetFileName(f))
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>Applies the named style sheet to the grid, or defaultname's when the name gives none.</summary>
    Public Sub GridApplyStyle(ByVal xg As GridControl, ByVal stylesheetname As String, Optional ByVal defaultname As String = "simple")
        Dim ss As StyleSheet = GridStyleSheet(stylesheetname, defaultname)
        If ss Is Nothing Then ss = GridStyleSheet(defaultname, "simple")
        xg.ApplyStyleSheet(ss)
    End Sub

    ''' <summary>Keeps the current row in the selection colours, also when the grid loses focus.</summary>
    Public Sub GridSetHotStyle(ByVal xg As GridControl)
        xg.SelectionBackColor = SystemColors.Highlight
        xg.SelectionForeColor = SystemColors.HighlightText
        xg.InactiveSelectionBackColor = SystemColors.Highlight
        xg.InactiveSelectionForeColor = SystemColors.HighlightText
        xg.HideSelection = False
    End Sub

    ''' <summary>Shows the current cell in the highlight colour; the cell that had it gets its own back.</summary>
    Public Sub GridSetCurrentCellColor(ByVal xg As GridControl, ByRef currentcell As Cell)
        If currentcell IsNot Nothing Then currentcell.ResetBackColor()
        currentcell = xg.CurrentCell
        If currentcell IsNot Nothing Then currentcell.BackColor = opt.grid_highlighted_row_color.value
    End Sub

    ''' <summary>Shows a cell in the highlight colour, or in its own colour again.</summary>
    Public Sub Grid_Set_Cell_Highlight(ByVal cell As Cell, ByVal highlight As Boolean)
        If highlight Then
            cell.BackColor = opt.grid_highlighted_row_color.value
        Else
            cell.ResetBackColor()
        End If
    End Sub

    ''' <summary>The grid's font, and its column headers' in bold when header is set.</summary>
    Public Sub set_font_xg(ByVal xg As GridControl, ByVal fontname As String, ByVal fontsize As String, Optional ByVal bold As Boolean = False, _
                           Optional ByVal header As Boolean = True, Optional ByVal fontscript As String = "0")
        Try
            set_font_xg(xg, GetFont(fontname, fontsize, fontscript, bold), header)
        Catch ex As Exception
            err_msg_simple("set_font_xg", ex.Message, "")
        End Try
    End Sub

    Public Sub set_font_xg(ByVal xg As GridControl, ByVal f As Font, Optional ByVal header As Boolean = True)
        If f Is Nothing Then Exit Sub
        xg.Font = f
        Dim cm As ColumnManagerRow = grid_get_column_manager_row(xg)
        If header And cm IsNot Nothing Then cm.Font = New Font(f, FontStyle.Bold)
    End Sub

    ' The width in pixels of text in a font.
    Private Function text_width(ByVal s As String, ByVal f As Font) As Integer
        Return TextRenderer.MeasureText(If(s, ""), f).Width
    End Function

    ' Fits a column to its title and the values of the first maxrows rows shown (all when maxrows < 0),
    ' at most maxwidth characters wide (no limit when 0).
    Private Sub fit_column(ByVal xg As GridControl, ByVal col As Column, ByVal maxwidth As Integer, ByVal maxrows As Integer, ByVal growonly As Boolean)
        Dim w As Integer = text_width(col.Title, col.Font) + 16
        Dim n As Integer = 0
        For Each r As DataRow In xg.GetSortedDataRows(True)
            If maxrows >= 0 And n >= maxrows Then Exit For
            If r.Visible Then
                Dim c As Cell = r.Cells(col)
                If c IsNot Nothing Then w = Math.Max(w, text_width(c.GetDisplayText(), c.Font) + 8)
                n += 1
            End If
        Next
        If maxwidth > 0 Then w = Math.Min(w, maxwidth * text_width("0", col.Font))
        If growonly Then w = Math.Max(w, col.Width)
        col.Width = w
    End Sub

    ''' <summary>Fits the visible columns (or column colno only) to their titles and values, at most
    ''' maxwidth characters (0: no limit); without allrows only the first 500 rows are measured.</summary>
    Public Sub GridSetColWidth(ByVal xg As GridControl, Optional ByVal maxwidth As Integer = 0, Optional ByVal allrows As Boolean = False, _
                               Optional ByVal colno As Integer = -1, Optional ByVal growonly As Boolean = False)
        Try
            For Each col As Column In xg.Columns
                If col.Visible And (colno < 0 Or col.Index = colno) Then fit_column(xg, col, maxwidth, If(allrows, -1, 500), growonly)
            Next
        Catch ex As Exception
            err_msg_simple("GridSetColWidth", ex.Message, "")
        End Try
    End Sub

    ''' <summary>The quick fit for large results: titles and the first 100 rows.</summary>
    Public Sub GridSetColWidthH(ByVal xg As GridControl, Optional ByVal maxwidth As Integer = 0)
        For Each col As Column In xg.Columns
            If col.Visible Then fit_column(xg, col, maxwidth, 100, False)
        Next
    End Sub

    ''' <summary>Fits one column.</summary>
    Public Sub GridSetColWidthOne(ByVal col As Column, Optional ByVal maxwidth As Integer = 0)
        If col.GridControl IsNot Nothing Then fit_column(col.GridControl, col, maxwidth, -1, False)
    End Sub

    ''' <summary>Widens the last visible column to fill the grid's width.</summary>
    Public Sub grid_resize_lastcol(ByVal xg As GridControl)
        Dim n As Integer = xg.Columns.DisplayableColumnCount
        If n = 0 Then Exit Sub
        Dim used As Integer = If(xg.RowSelectorPane.Visible, xg.RowSelectorPane.Width, 0) + SystemInformation.VerticalScrollBarWidth + 4
        For i As Integer = 0 To n - 2
            used += xg.Columns.GetColumnAtDisplayableIndex(i).Width
        Next
        Dim last As Column = xg.Columns.GetColumnAtDisplayableIndex(n - 1)
        If xg.ClientSize.Width - used > last.Width Then last.Width = xg.ClientSize.Width - used
    End Sub

    ''' <summary>The column widths as a comma list, in column order.</summary>
    Public Function grid_save_colwidths(ByVal xg As GridControl) As String
        Dim l As New List(Of String)
        For Each col As Column In xg.Columns
            l.Add(CStr(col.Width))
        Next
        Return Join(l.ToArray, ",")
    End Function

    ''' <summary>Sets the column widths from grid_save_colwidths' list (an empty list leaves them);
    ''' a number instead fits the columns to their contents, at most that many characters wide.</summary>
    Public Sub grid_set_colwidths(ByVal xg As GridControl, ByVal widths As Object)
        If Not TypeOf widths Is String Then
            GridSetColWidth(xg, CInt(widths))
            Exit Sub
        End If
        Dim w() As String = Split(CStr(widths), ",")
        For i As Integer = 0 To xg.Columns.Count - 1
            If Val(list_item(w, i)) > 0 Then xg.Columns(i).Width = CInt(Val(list_item(w, i)))
        Next
    End Sub

    ''' <summary>The data row heights of the database's options (variable or fixed, their limits).</summary>
    Public Sub grid_resize_rows_xg(ByVal xg As GridControl, ByVal db As AQTDatabase)
        grid_set_rowheights_xg(xg, opt.showrowvar(db), opt.minheight(db), opt.maxheight(db))
    End Sub

    ''' <summary>Numbers the data rows in their row selectors.</summary>
    Public Sub Grid_Add_Numbers(ByVal xg As GridControl)
        xg.DataRowTemplate.RowSelector = New NumberedRowSelector()
        xg.RowSelectorPane.Visible = True
        SetRowSelectorWidth(xg)
    End Sub

    ''' <summary>Makes the row selectors wide enough for the largest row number.</summary>
    Public Sub SetRowSelectorWidth(ByVal xg As GridControl)
        xg.RowSelectorPane.Width = Math.Max(20, text_width(CStr(Math.Max(1, xg.DataRows.Count)), xg.Font) + 12)
    End Sub

    Public Sub xg_set_rowselector_width(ByVal xg As GridControl)
        SetRowSelectorWidth(xg)
    End Sub

    '----------------------------------------------------------------------------------------
    ' Fixed rows: column headers, group-by box, text rows, totals, insertion row
    '----------------------------------------------------------------------------------------

    ''' <summary>The grid's column header row, or Nothing.</summary>
    Public Function grid_get_column_manager_row(ByVal xg As GridControl) As ColumnManagerRow
        For Each rl As Collections.RowList In New Collections.RowList() {xg.FixedHeaderRows, xg.HeaderRows}
            For Each r As Row In rl
                If TypeOf r Is ColumnManagerRow Then Return CType(r, ColumnManagerRow)
            Next
        Next
        Return Nothing
    End Function

    Public Sub grid_add_column_manager_row(ByVal xg As GridControl)
        If grid_get_column_manager_row(xg) Is Nothing Then xg.FixedHeaderRows.Add(New ColumnManagerRow)
    End Sub

    ''' <summary>The grid's group-by box, or Nothing.</summary>
    Public Function grid_get_groupby_box(ByVal xg As GridControl) As GroupByRow
        For Each r As Row In xg.FixedHeaderRows
            If TypeOf r Is GroupByRow Then Return CType(r, GroupByRow)
        Next
        Return Nothing
    End Function

    ''' <summary>Adds a group-by box above the column headers.</summary>
    Public Sub grid_add_groupby_row(ByVal xg As GridControl)
        If grid_get_groupby_box(xg) Is Nothing Then xg.FixedHeaderRows.Insert(0, New GroupByRow)
    End Sub

    ''' <summary>The text row at the top of the grid, or Nothing.</summary>
    Public Function grid_get_textrow(ByVal xg As GridControl) As TextRow
        For Each r As Row In xg.FixedHeaderRows
            If TypeOf r Is TextRow Then Return CType(r, TextRow)
        Next
        Return Nothing
    End Function

    ''' <summary>Puts a heading text row at the top of the grid (for printing).</summary>
    Public Sub grid_add_headerrow(ByVal xg As GridControl, ByVal text As String)
        Dim tr As New TextRow(text)
        tr.AccessibleName = GridHeaderFooterRows.GridHeading.ToString
        grid_set_textrow_style(tr, True)
        xg.FixedHeaderRows.Insert(0, tr)
    End Sub

    ''' <summary>Takes the text row off the top of the grid.</summary>
    Public Sub grid_remove_headerrow(ByVal xg As GridControl)
        Dim tr As TextRow = grid_get_textrow(xg)
        If tr IsNot Nothing Then xg.FixedHeaderRows.Remove(tr)
    End Sub

    ''' <summary>A text row's looks: bold on the header colour, or plain.</summary>
    Public Sub grid_set_textrow_style(ByVal tr As Row, ByVal bold As Boolean)
        tr.BackColor = SystemColors.Control
        tr.ForeColor = SystemColors.ControlText
        tr.Font = If(bold, New Font(tr.Font, FontStyle.Bold), Nothing)
    End Sub

    ''' <summary>Takes the grid's text row out (with remove) and hands it back in textrow, so that
    ''' SetTextRow can put it back; wasshown tells whether the grid had one.</summary>
    Public Sub GridRemoveTextRow(ByVal xg As GridControl, ByVal remove As Boolean, ByRef textrow As TextRow, ByRef wasshown As Boolean)
        Dim tr As TextRow = grid_get_textrow(xg)
        wasshown = tr IsNot Nothing
        If Not wasshown Then Exit Sub
        textrow = tr
        If remove Then xg.FixedHeaderRows.Remove(tr)
    End Sub

    ''' <summary>Shows the text row at the top of the grid (with text, when given), or takes it out.</summary>
    Public Sub SetTextRow(ByVal xg As GridControl, ByVal text As String, ByRef textrow As TextRow, ByVal show As Boolean)
        If textrow Is Nothing Then textrow = New TextRow("")
        If text IsNot Nothing Then textrow.Text = text
        Dim there As Boolean = xg.FixedHeaderRows.Contains(textrow)
        If show And Not there Then
            xg.FixedHeaderRows.Insert(0, textrow)
        ElseIf Not show And there Then
            xg.FixedHeaderRows.Remove(textrow)
        End If
    End Sub

    ''' <summary>Puts the insertion row (and the spacer row between it and the data) at the top or
    ''' the bottom of the grid.</summary>
    Public Sub InsertionrowAdd(ByVal xg As GridControl, ByVal top As Boolean, ByVal ir As InsertionRow, ByVal spacer As SpacerRow)
        For Each r As Row In New Row() {ir, spacer}
            If r IsNot Nothing Then
                xg.FixedHeaderRows.Remove(r)
                xg.FixedFooterRows.Remove(r)
            End If
        Next
        If top Then
            xg.FixedHeaderRows.Add(ir)
            If spacer IsNot Nothing Then xg.FixedHeaderRows.Add(spacer)
        Else
            If spacer IsNot Nothing Then xg.FixedFooterRows.Insert(0, spacer)
            xg.FixedFooterRows.Insert(If(spacer Is Nothing, 0, 1), ir)
        End If
        ir.Visible = True
    End Sub

    ''' <summary>The shown totals row, or Nothing.</summary>
    Public Function grid_get_total_row(ByVal xg As GridControl) As ValueRow
        For Each r As Row In xg.FixedFooterRows
            If TypeOf r Is ValueRow AndAlso r.Visible Then Return CType(r, ValueRow)
        Next
        Return Nothing
    End Function

    ''' <summary>The totals row's looks.</summary>
    Public Sub grid_set_totals_row_style(ByVal xg As GridControl)
        For Each r As Row In xg.FixedFooterRows
            If TypeOf r Is ValueRow Then
                r.BackColor = Color.LightCyan
                r.ForeColor = Color.DarkBlue
                r.Font = New Font(xg.Font, FontStyle.Bold)
            End If
        Next
    End Sub

    ''' <summary>Shows a totals row under the data with the sums of the numeric columns, or takes it away.</summary>
    Public Sub grid_show_totals(ByVal xg As GridControl, ByVal show As Boolean)
        Try
            Dim vr As ValueRow = Nothing
            For Each r As Row In xg.FixedFooterRows
                If TypeOf r Is ValueRow Then vr = CType(r, ValueRow)
            Next
            If Not show Then
                If vr IsNot Nothing Then xg.FixedFooterRows.Remove(vr)
                Exit Sub
            End If
            If vr Is Nothing Then
                vr = New ValueRow
                xg.FixedFooterRows.Add(vr)
                For Each c As Cell In vr.Cells
                    c.NullText = ""
                Next
            End If
            vr.Visible = True
            grid_set_totals_row_style(xg)
            CalcColumnTotals(xg, vr)
        Catch ex As Exception
            err_msg_simple("grid_show_totals", ex.Message, "")
        End Try
    End Sub

    '----------------------------------------------------------------------------------------
    ' Rows ticked in a Select column (cell 0), and selected cells
    '----------------------------------------------------------------------------------------

    Private Function is_ticked(ByVal r As DataRow) As Boolean
        Dim v As Object = r.Cells(0).Value
        Return v IsNot Nothing AndAlso Not IsDBNull(v) AndAlso CBool(v)
    End Function

    ''' <summary>The number of ticked rows.</summary>
    Public Function GridNumSelected(ByVal xg As GridControl) As Integer
        Dim n As Integer = 0
        For Each r As DataRow In xg.DataRows
            If is_ticked(r) Then n += 1
        Next
        Return n
    End Function

    ''' <summary>False, after a message, when no row is ticked.</summary>
    Public Function GridCheckSelected(ByVal xg As GridControl) As Boolean
        If GridNumSelected(xg) > 0 Then Return True
        MsgBox("No tables selected")
        Return False
    End Function

    ''' <summary>Ticks or clears every shown row.</summary>
    Public Sub GridSelectItems(ByVal xg As GridControl, ByVal sel As Boolean)
        For Each r As DataRow In xg.DataRows
            If r.Visible Then r.Cells(0).Value = sel
        Next
    End Sub

    ''' <summary>The ticked rows, in the order shown; with skipdone those whose cell 1 Tag marks
    ''' them as done already are left out.</summary>
    Public Function GridGetSelected(ByVal xg As GridControl, Optional ByVal skipdone As Boolean = False) As Collection
        Dim coll As New Collection
        For Each r As DataRow In xg.GetSortedDataRows(True)
            If is_ticked(r) Then
                If Not (skipdone AndAlso r.Cells(1).Tag IsNot Nothing AndAlso CBool(r.Cells(1).Tag)) Then coll.Add(r)
            End If
        Next
        Return coll
    End Function

    ' The setting that keeps a grid's ticked rows: one a window and grid.
    Private Function checked_items_key(ByVal xg As GridControl) As String
        Return "CheckedItems " & If(xg.FindForm() Is Nothing, "", xg.FindForm().Name & ".") & xg.Name
    End Function

    ''' <summary>Keeps the names (cell 1) of the ticked rows in the settings, for SetCheckedItems
    ''' to tick again ("the tables of the last run").</summary>
    Public Sub SaveCheckedItems(ByVal xg As GridControl)
        Dim l As New List(Of String)
        For Each r As DataRow In xg.DataRows
            If is_ticked(r) Then l.Add(CStr(r.Cells(1).Value))
        Next
        Save_Setting("Settings", checked_items_key(xg), Join(l.ToArray, vbTab), False, False, False)
    End Sub

    ''' <summary>Ticks the rows that SaveCheckedItems kept and clears the others; with nothing kept
    ''' the ticks stay.</summary>
    Public Sub SetCheckedItems(ByVal xg As GridControl)
        Dim s As String = Get_Setting("Settings", checked_items_key(xg), "", False, False)
        If s = "" Then Exit Sub
        Dim names As New HashSet(Of String)(Split(s, vbTab))
        For Each r As DataRow In xg.DataRows
            r.Cells(0).Value = names.Contains(CStr(r.Cells(1).Value))
        Next
    End Sub

    ''' <summary>Shows how many rows are ticked in the status text.</summary>
    Public Sub GridSelectedMsg(ByVal statmsg As ToolStripStatusLabel, ByVal xg As GridControl)
        statmsg.Text = format_word("table", GridNumSelected(xg), False) & " selected"
    End Sub

    ''' <summary>Shows the sum of the numbers in the selected cells.</summary>
    Public Sub ColSumCells(ByVal xg As GridControl, ByVal gridsel As GridSelection)
        If gridsel Is Nothing Then Exit Sub
        Dim hasvals As Boolean
        Dim total As Double = gridsel.SumCells(hasvals, xg)
        If hasvals Then
            MsgBox("Sum of the " & gridsel.GetNumberOfCellsSelected() & " selected cells: " & CStr(total), MsgBoxStyle.Information)
        Else
            MsgBox("The selected cells hold no numbers.", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>Prints the grid through the print dialog.</summary>
    Public Sub Grid_Print(ByVal xg As GridControl)
        If xg Is Nothing Then Exit Sub
        If regtype <> "R" And regtype <> "X" Then
            MsgBox(unreg2)
            Exit Sub
        End If
        Dim f As New dbaxgprint
        f.xg = xg
        f.ShowDialog()
    End Sub

End Module
