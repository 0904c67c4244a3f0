''' <summary>
''' Sorts a list view's items by the text of column SortColumn, ignoring case, in the direction
''' Order; with Order None (as it starts) the items keep the order they were added in.
''' </summary>
Friend Class ListViewColumnSorter
    Implements IComparer

    Public SortColumn As Integer = 0
    Public Order As SortOrder = SortOrder.None

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        If Order = SortOrder.None Then Return 0
        Dim result As Integer = String.Compare(subitem_text(x), subitem_text(y), StringComparison.CurrentCultureIgnoreCase)
        If Order = SortOrder.Descending Then result = -result
        Return result
    End Function

    Private Function subitem_text(ByVal item As ListViewItem) As String
        If SortColumn < item.SubItems.Count Then Return item.SubItems(SortColumn).Text
        Return ""
    End Function
End Class
