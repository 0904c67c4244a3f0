Imports Xceed.Grid

''' <summary>
''' A rectangle of selected cells on a grid, which the grid itself can't hold: it runs from the
''' cell where StartSel was called to the cell that EndSelection names (a Shift click or a drag),
''' and the selected cells are shown in the selection colours. Rows are positions in the order
''' the user sees (GetSortedDataRows), columns are displayable positions; -1 means no selection.
''' </summary>
Friend Class GridSelection
    Private grid As GridControl
    Private anchor_row As Integer = -1
    Private anchor_col As Integer = -1
    Private row1 As Integer = -1, row2 As Integer = -1
    Private col1 As Integer = -1, col2 As Integer = -1
    Private painted As New List(Of Cell)
    Private cellhigh As Collection
    Public sqlwindow As Boolean ' True for the SQL window's result grids

    Public Sub New(ByVal sqlwindow_grid As Boolean)
        sqlwindow = sqlwindow_grid
    End Sub

    Public Sub SetGrid(ByVal xg As GridControl)
        ResetSelection()
        grid = xg
    End Sub

    ''' <summary>
    ''' The cell highlight rules of the grid, applied again to cells that leave the selection.
    ''' </summary>
    Public Sub SetCellHigh(ByVal cellhighlights As Collection)
        cellhigh = cellhighlights
    End Sub

#Region "Setting the selection"

    ''' <summary>
    ''' Starts a new selection at the current cell.
    ''' </summary>
    Public Sub StartSel()
        If Not current_position(anchor_row, anchor_col) Then
            ResetSelection()
            Exit Sub
        End If
        SetSelection(anchor_row, anchor_row, anchor_col, anchor_col)
    End Sub

    ''' <summary>
    ''' Stretches the selection from where it started to the cell (the current cell if none).
    ''' </summary>
    Public Sub EndSelection(Optional ByVal c As Cell = Nothing)
        Dim r, k As Integer
        If c Is Nothing Then
            If Not current_position(r, k) Then Exit Sub
        Else
            r = sorted_rows.IndexOf(c.ParentRow)
            k = c.ParentColumn.DisplayableIndex
            If r < 0 Or k < 0 Then Exit Sub
        End If
        If anchor_row < 0 Then
            anchor_row = r
            anchor_col = k
        End If
        SetSelection(anchor_row, r, anchor_col, k)
    End Sub

    ''' <summary>
    ''' Selects the rows startrow to endrow of the columns startcol to endcol, in either order.
    ''' </summary>
    Public Sub SetSelection(ByVal startrow As Integer, ByVal endrow As Integer, ByVal startcol As Integer, ByVal endcol As Integer)
        If grid Is Nothing Or startrow < 0 Or endrow < 0 Or startcol < 0 Or endcol < 0 Then
            ResetSelection()
            Exit Sub
        End If
        row1 = Math.Min(startrow, endrow) : row2 = Math.Max(startrow, endrow)
        col1 = Math.Min(startcol, endcol) : col2 = Math.Max(startcol, endcol)
        If anchor_row < 0 Then anchor_row = startrow : anchor_col = startcol
        paint()
    End Sub

    Public Sub SetSelectionCurrent()
        StartSel()
    End Sub

    Public Sub SelectAll()
        If grid Is Nothing Then Exit Sub
        anchor_row = 0 : anchor_col = 0
        SetSelection(0, sorted_rows.Count - 1, 0, grid.Columns.DisplayableColumnCount - 1)
    End Sub

    Public Sub SelectColumn(ByVal col As Column)
        If grid Is Nothing Or col Is Nothing Then Exit Sub
        anchor_row = 0 : anchor_col = col.DisplayableIndex
        SetSelection(0, sorted_rows.Count - 1, anchor_col, anchor_col)
    End Sub

    Public Sub SelectRow(ByVal row As Row)
        If grid Is Nothing Or row Is Nothing Then Exit Sub
        anchor_row = sorted_rows.IndexOf(row) : anchor_col = 0
        SetSelection(anchor_row, anchor_row, 0, grid.Columns.DisplayableColumnCount - 1)
    End Sub

    ''' <summary>
    ''' Ends the selection and gives its cells back their own colours.
    ''' </summary>
    Public Sub ResetSelection()
        unpaint(New List(Of Cell))
        ClearSelection()
    End Sub

    ''' <summary>
    ''' Forgets the selection without repainting, as when the grid's rows are about to be replaced.
    ''' </summary>
    Public Sub ClearSelection()
        anchor_row = -1 : anchor_col = -1
        row1 = -1 : row2 = -1 : col1 = -1 : col2 = -1
        painted.Clear()
    End Sub

    ''' <summary>
    ''' Paints the selection again, in the colours of the moment when show is set.
    ''' </summary>
    Public Sub SetSelectionColors(ByVal show As Boolean)
        If show Then
            painted.Clear()
            paint()
        Else
            unpaint(New List(Of Cell))
        End If
    End Sub

#End Region

#Region "Reading the selection"

    Public Function GetStartRow() As Integer
        Return row1
    End Function

    Public Function GetEndRow() As Integer
        Return row2
    End Function

    Public Function GetStartCol() As Integer
        Return col1
    End Function

    Public Function GetEndCol() As Integer
        Return col2
    End Function

    Public Function GetNumberOfCellsSelected() As Integer
        If row1 < 0 Then Return 0
        Return (row2 - row1 + 1) * (col2 - col1 + 1)
    End Function

    Public Function SingleCellSelected() As Boolean
        Return GetNumberOfCellsSelected() = 1
    End Function

    ''' <summary>
    ''' The status bar text, as "3 rows x 2 columns (6 cells) selected".
    ''' </summary>
    Public Function GetSelectionMessage() As String
        If row1 < 0 Then Return ""
        Return (row2 - row1 + 1) & " row" & IIf(row2 > row1, "s", "") & " x " & (col2 - col1 + 1) & " column" & IIf(col2 > col1, "s", "") & " (" & GetNumberOfCellsSelected() & " cells) selected"
    End Function

    ''' <summary>
    ''' The selected data rows, in the order shown.
    ''' </summary>
    Public Function GetRows() As Collection
        Dim c As New Collection
        If row1 < 0 Then Return c
        Dim rows As Xceed.Grid.Collections.ReadOnlyDataRowList = sorted_rows()
        For r As Integer = row1 To Math.Min(row2, rows.Count - 1)
            c.Add(rows(r))
        Next
        Return c
    End Function

    ''' <summary>
    ''' The selected columns, left to right.
    ''' </summary>
    Public Function GetCols() As Collection
        Dim c As New Collection
        If col1 < 0 Then Return c
        For k As Integer = col1 To col2
            Dim col As Column = grid.Columns.GetColumnAtDisplayableIndex(k)
            If col IsNot Nothing Then c.Add(col)
        Next
        Return c
    End Function

    ''' <summary>
    ''' The text in column colno of each selected row, without the spaces that grid_set_image puts before a name.
    ''' </summary>
    Public Function GetSelectedItems(ByVal colno As Integer) As Collection
        Dim c As New Collection
        For Each dr As Xceed.Grid.DataRow In GetRows()
            Dim v As Object = dr.Cells(colno).Value
            c.Add(IIf(v Is Nothing, "", Trim(CStr(v))))
        Next
        Return c
    End Function

    ''' <summary>
    ''' The sum of the selected cells that hold numbers; hasvals tells whether there were any.
    ''' </summary>
    Public Function SumCells(ByRef hasvals As Boolean, ByVal xg As GridControl) As Double
        Dim total As Double = 0
        hasvals = False
        For Each c As Cell In selected_cells()
            If c.Value IsNot Nothing AndAlso Not TypeOf c.Value Is Boolean AndAlso IsNumeric(c.Value) Then
                total += CDbl(c.Value)
                hasvals = True
            End If
        Next
        Return total
    End Function

#End Region

    Private Function sorted_rows() As Xceed.Grid.Collections.ReadOnlyDataRowList
        Return grid.GetSortedDataRows(True)
    End Function

    Private Function current_position(ByRef r As Integer, ByRef k As Integer) As Boolean
        If grid Is Nothing OrElse grid.CurrentCell Is Nothing OrElse grid.CurrentColumn Is Nothing Then Return False
        If Not TypeOf grid.CurrentRow Is Xceed.Grid.DataRow Then Return False
        r = sorted_rows.IndexOf(grid.CurrentRow)
        k = grid.CurrentColumn.DisplayableIndex
        Return r >= 0 And k >= 0
    End Function

    Private Function selected_cells() As List(Of Cell)
        Dim cells As New List(Of Cell)
        If grid Is Nothing Or row1 < 0 Then Return cells
        Dim rows As Xceed.Grid.Collections.ReadOnlyDataRowList = sorted_rows()
        For r As Integer = row1 To Math.Min(row2, rows.Count - 1)
            For k As Integer = col1 To col2
                Dim col As Column = grid.Columns.GetColumnAtDisplayableIndex(k)
                If col IsNot Nothing Then cells.Add(rows(r).Cells(col.Index))
            Next
        Next
        Return cells
    End Function

    ''' <summary>
    ''' Shows the selected cells in the selection colours and gives cells that left the selection
    ''' their own colours back.
    ''' </summary>
    Private Sub paint()
        Dim cells As List(Of Cell) = selected_cells()
        unpaint(cells)
        For Each c As Cell In cells
            c.BackColor = SystemColors.Highlight
            c.ForeColor = SystemColors.HighlightText
        Next
        painted = cells
    End Sub

    Private Sub unpaint(ByVal keep As List(Of Cell))
        Dim keepset As New HashSet(Of Cell)(keep)
        Dim changed As Boolean = False
        For Each c As Cell In painted
            If Not keepset.Contains(c) Then
                c.ResetBackColor()
                c.ResetForeColor()
                changed = True
            End If
        Next
        painted = New List(Of Cell)
        If changed And cellhigh IsNot Nothing AndAlso cellhigh.Count > 0 Then GridHighlightCells(grid, cellhigh, False)
    End Sub
End Class
