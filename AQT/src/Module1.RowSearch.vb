Partial Module Module1

    'Whether a grid row holds the search text in any of its cells (without regard to case), and the second text too when
    'one is given. Style 2 highlights the cells that hold either text.
    Function do_row_search(ByVal row As Xceed.Grid.Row, ByVal style As Short, ByVal search1 As String, ByVal search2 As String) As Boolean
        If Not TypeOf row Is Xceed.Grid.CellRow Then Return False
        Dim found1 As Boolean = False
        Dim found2 As Boolean = (search2 = "")
        For Each c As Xceed.Grid.Cell In CType(row, Xceed.Grid.CellRow).Cells
            Dim v As String = ""
            If c.Value IsNot Nothing AndAlso Not IsDBNull(c.Value) Then v = c.Value.ToString
            Dim hit As Boolean = False
            If search1 <> "" And InStr(1, v, search1, vbTextCompare) > 0 Then found1 = True : hit = True
            If search2 <> "" And InStr(1, v, search2, vbTextCompare) > 0 Then found2 = True : hit = True
            If style = 2 And hit Then c.BackColor = Color.LightGray
        Next
        Return found1 And found2
    End Function

End Module
