Imports Xceed.Grid

''' <summary>
''' The grid helpers: every result, list and detail window prepares, fills, sizes, prints and reads
''' its Xceed grids through these. Column type letters, as grid_setcols_xg and grid_get_coltype use
''' them: s string, i integer, n decimal number, e floating number, d date, b boolean, p image.
''' </summary>
Partial Module ModGrid

    ''' <summary>The heading row (caption) that a grid may carry, named in a row's AccessibleName.</summary>
    Public Enum GridHeaderFooterRows
        GridHeading
    End Enum

    ''' <summary>A grid of an explorer window (declared by the explorer code, which holds no member of it).</summary>
    Public Class aqtgrid
    End Class

    ''' <summary>A row selector that shows the row's number (its place among the data rows, from 1).</summary>
    Public Class NumberedRowSelector
        Inherits RowSelector
        Private startnum As Integer

        Public Sub New(Optional ByVal startnum As Integer = 0)
            Me.startnum = startnum
        End Sub

        Protected Overrides Sub PaintForeground(ByVal e As GridPaintEventArgs)
            If Me.Row Is Nothing OrElse Me.Row.Index < 0 Then Exit Sub
            TextRenderer.DrawText(e.Graphics, CStr(Me.Row.Index + 1 + startnum), Me.Font, e.DisplayRectangle, SystemColors.ControlText, _
                                  TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
        End Sub
    End Class

    ''' <summary>A cell highlight rule of a result window: the cells of a column (all columns when
    ''' colname is "") whose value matches op and value are shown in the colours.</summary>
    Public Class CellHighlight
        Public colname As String = ""
        Public op As String = "="
        Public value As String = ""
        Public backcolor As Color = Color.Yellow
        Public forecolor As Color = Color.Empty
    End Class

    '----------------------------------------------------------------------------------------
    ' Setting up a grid and its columns
    '----------------------------------------------------------------------------------------

    ''' <summary>Prepares a grid: shown (with visible False it is left as its window has it, for the caller
    ''' to show or hide), single click editing, and the named style sheet.</summary>
    Public Sub grid_setup_xg(ByVal xg As GridControl, Optional ByVal visible As Boolean = True, Optional ByVal singleclickedit As Boolean = True, Optional ByVal stylesheet As String = "")
        Try
            If visible Then xg.Visible = True
            xg.SingleClickEdit = singleclickedit
            If stylesheet <> "" Then GridApplyStyle(xg, stylesheet, "simple")
        Catch ex As Exception
            err_msg_simple("grid_setup_xg", ex.Message, "")
        End Try
    End Sub

    ''' <summary>The column data type of a type letter.</summary>
    Public Function grid_set_coltype(ByVal coltype As String) As Type
        Select Case LCase(Trim(coltype))
            Case "i" : Return GetType(Integer)
            Case "n" : Return GetType(Decimal)
            Case "e" : Return GetType(Double)
            Case "d" : Return GetType(Date)
            Case "b" : Return GetType(Boolean)
            Case "p" : Return GetType(Image)
            Case Else : Return GetType(String)
        End Select
    End Function

    ''' <summary>The type letter of a column's data type.</summary>
    Public Function grid_get_coltype(ByVal col As Column) As String
        If col Is Nothing Then Return "s"
        Dim t As Type = col.DataType
        If t Is GetType(String) OrElse t Is Nothing Then Return "s"
        If t Is GetType(Integer) OrElse t Is GetType(Short) OrElse t Is GetType(Long) OrElse t Is GetType(Byte) Then Return "i"
        If t Is GetType(Decimal) Then Return "n"
        If t Is GetType(Double) OrElse t Is GetType(Single) Then Return "e"
        If t Is GetType(Date) Then Return "d"
        If t Is GetType(Boolean) Then Return "b"
        If GetType(Image).IsAssignableFrom(t) Then Return "p"
        Return "s"
    End Function

    ''' <summary>Fills coltypes(1..n) with the type letter of each column of the grid.</summary>
    Public Sub grid_coltype_info(ByVal xg As GridControl, ByRef coltypes() As String)
        If coltypes Is Nothing OrElse coltypes.Length <= xg.Columns.Count Then ReDim Preserve coltypes(xg.Columns.Count)
        For i As Integer = 0 To xg.Columns.Count - 1
            coltypes(i + 1) = grid_get_coltype(xg.Columns(i))
        Next
    End Sub

    ''' <summary>
    ''' Sets up the grid's columns from a comma list of field names. Each list below gives one
    ''' entry a column, in the same order: widths, type letters, visible (t/f), read only (t/f),
    ''' titles (when the title is not the field name). readonly_grid makes the grid (or the columns
    ''' the read only list leaves out) read only. With append the columns are added to those
    ''' already there, else the grid's rows and columns are cleared first.
    ''' </summary>
    Public Sub grid_setcols_xg(ByVal xg As GridControl, ByVal fields As String, Optional ByVal widths As String = "", _
                               Optional ByVal reserved As Boolean = False, Optional ByVal types As String = "", _
                               Optional ByVal visible As String = "", Optional ByVal readonly_cols As String = "", _
                               Optional ByVal readonly_grid As Boolean = True, Optional ByVal titles As String = "", _
                               Optional ByVal append As Boolean = False, Optional ByVal reserved2 As String = "")
        Try
            Dim names() As String = Split(fields, ",")
            Dim w() As String = Split(widths, ",")
            Dim t() As String = Split(types, ",")
            Dim v() As String = Split(visible, ",")
            Dim r() As String = Split(readonly_cols, ",")
            Dim ti() As String = Split(titles, ",")
            If Not append Then
                xg.DataRows.Clear()
                xg.Columns.Clear()
            End If
            For i As Integer = 0 To names.Length - 1
                Dim col As New Column(Trim(names(i)), grid_set_coltype(list_item(t, i)))
                If Val(list_item(w, i)) > 0 Then col.Width = CInt(Val(list_item(w, i)))
                If LCase(list_item(v, i)) = "f" Then col.Visible = False
                ' A column the list leaves out is as read only as the grid.
                If Trim(readonly_cols) <> "" Then col.ReadOnly = If(list_item(r, i) = "", readonly_grid, LCase(list_item(r, i)) = "t")
                If list_item(ti, i) <> "" Then col.Title = list_item(ti, i)
                If col.DataType Is GetType(Boolean) Then col.CellEditorManager = New Editors.CheckBoxEditor
                xg.Columns.Add(col)
            Next
            ' With a read only list every column has its own setting; else the grid holds it, for the
            ' caller to open the grid or its columns to edits.
            If Trim(readonly_cols) = "" Then xg.ReadOnly = readonly_grid
        Catch ex As Exception
            err_msg_simple("grid_setcols_xg", ex.Message, "")
        End Try
    End Sub

    ' The trimmed entry i of a split list, or "" past its end.
    Private Function list_item(ByVal a() As String, ByVal i As Integer) As String
        If a Is Nothing OrElse i >= a.Length Then Return ""
        Return Trim(a(i))
    End Function

    ''' <summary>Adds a column of the type letter at the end of the grid.</summary>
    Public Function grid_addcol(ByVal xg As GridControl, ByVal colname As String, Optional ByVal coltype As String = "s") As Column
        Dim col As New Column(colname, grid_set_coltype(coltype))
        xg.Columns.Add(col)
        Return col
    End Function

    ''' <summary>The data column number (from 0) of a column name, or -1; with ignorecase the case
    ''' of the name is ignored. The title is tried when no field has the name.</summary>
    Public Function grid_get_colno_from_name_xg(ByVal xg As GridControl, ByVal colname As String, Optional ByVal ignorecase As Boolean = False) As Integer
        Dim cmp As CompareMethod = If(ignorecase, CompareMethod.Text, CompareMethod.Binary)
        For i As Integer = 0 To xg.Columns.Count - 1
            If StrComp(xg.Columns(i).FieldName, colname, cmp) = 0 Then Return i
        Next
        For i As Integer = 0 To xg.Columns.Count - 1
            If StrComp(xg.Columns(i).Title, colname, cmp) = 0 Then Return i
        Next
        Return -1
    End Function

    ''' <summary>The columns in the order they are shown.</summary>
    Public Function grid_get_sorted_column_list(ByVal xg As GridControl) As List(Of Column)
        Dim l As New List(Of Column)
        For i As Integer = 0 To xg.Columns.Count - 1
            Dim c As Column = xg.Columns.GetColumnAtVisibleIndex(i)
            If c IsNot Nothing Then l.Add(c)
        Next
        Return l
    End Function

    ''' <summary>Checked before a column is hidden: False, after a message, when it is the last one shown.</summary>
    Public Function grid_check_number_nohidden_cols(ByVal xg As GridControl) As Boolean
        If xg.Columns.DisplayableColumnCount > 1 Then Return True
        MsgBox("The last visible column can't be hidden.", MsgBoxStyle.Exclamation)
        Return False
    End Function

    ''' <summary>Makes the columns sortable and ungrouped again, as a new query's columns need.</summary>
    Public Sub RemoveGrouping(ByVal xg As GridControl, Optional ByVal querycols As Collection = Nothing)
        xg.GroupTemplates.Clear()
        xg.SortedColumns.Clear()
    End Sub

    '----------------------------------------------------------------------------------------
    ' Cells and rows
    '----------------------------------------------------------------------------------------

    ''' <summary>Puts a value fetched as text into a cell, converted to the column's type letter;
    ''' a value that does not convert stays as it is.</summary>
    Public Sub grid_set_cell_value(ByVal cell As Cell, ByVal value As Object, ByVal coltype As String)
        Try
            If value Is Nothing OrElse IsDBNull(value) Then
                cell.Value = Nothing
                Exit Sub
            End If
            Dim s As String = CStr(value)
            Select Case coltype
                Case "i" : If IsNumeric(s) Then cell.Value = CInt(s) : Exit Sub
                Case "n" : If IsNumeric(s) Then cell.Value = CDec(s) : Exit Sub
                Case "e" : If IsNumeric(s) Then cell.Value = CDbl(s) : Exit Sub
                Case "d" : If IsDate(s) Then cell.Value = CDate(s) : Exit Sub
                Case "b"
                    Select Case LCase(Trim(s))
                        Case "1", "true", "y", "yes", "t" : cell.Value = True : Exit Sub
                        Case "0", "false", "n", "no", "f" : cell.Value = False : Exit Sub
                    End Select
            End Select
            cell.Value = value
        Catch ex As Exception
            cell.Value = value
        End Try
    End Sub

    ''' <summary>Adds a data row holding the values in its first cells.</summary>
    Public Function grid_add_row(ByVal xg As GridControl, ByVal ParamArray values() As Object) As DataRow
        Dim r As DataRow = xg.DataRows.AddNew()
        For i As Integer = 0 To Math.Min(values.Length, r.Cells.Count) - 1
            r.Cells(i).Value = values(i)
        Next
        r.EndEdit()
        Return r
    End Function

    ''' <summary>The last data row as shown, or Nothing.</summary>
    Public Function lastrow(ByVal xg As GridControl) As DataRow
        Dim rows = xg.GetSortedDataRows(True)
        If rows.Count = 0 Then Return Nothing
        Return rows(rows.Count - 1)
    End Function

    ''' <summary>Makes the last data row the current one and shows it.</summary>
    Public Sub xg_set_last_row(ByVal xg As GridControl)
        Dim r As DataRow = lastrow(xg)
        If r Is Nothing Then Exit Sub
        xg.CurrentRow = r
        r.BringIntoView()
    End Sub

    ''' <summary>Makes the first visible data row the current one.</summary>
    Public Sub grid_set_first_visible_row_current(ByVal xg As GridControl)
        For Each r As DataRow In xg.GetSortedDataRows(True)
            If r.Visible Then
                xg.CurrentRow = r
                r.BringIntoView()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Shows every data row again.</summary>
    Public Sub grid_set_allrows_visible(ByVal xg As GridControl)
        For Each r As DataRow In xg.DataRows
            r.Visible = True
        Next
    End Sub

    ''' <summary>Empties the filter row's cells and shows every data row again.</summary>
    Public Sub grid_clear_filter_xg(ByVal xg As GridControl)
        For Each rl As Collections.RowList In New Collections.RowList() {xg.FixedHeaderRows, xg.HeaderRows}
            For Each r As Row In rl
                If TypeOf r Is FilterRow Then
                    For Each c As Cell In CType(r, FilterRow).Cells
                        c.Value = Nothing
                    Next
                End If
            Next
        Next
        grid_set_allrows_visible(xg)
    End Sub

    ''' <summary>Pastes text into a cell that can be edited, converted to its column's type.</summary>
    Public Sub Grid_Cell_Paste(ByVal cell As Cell, ByVal value As Object)
        If cell Is Nothing OrElse cell.ReadOnly Then Exit Sub
        ' A cell being edited takes the text at its editor's caret.
        If cell.IsBeingEdited AndAlso TypeOf cell.CellEditorControl Is Xceed.Editors.WinTextBox Then
            CType(cell.CellEditorControl, Xceed.Editors.WinTextBox).TextBoxArea.SelectedText = CStr(value)
            Exit Sub
        End If
        grid_set_cell_value(cell, value, grid_get_coltype(cell.ParentColumn))
    End Sub

End Module
