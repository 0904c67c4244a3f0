''' <summary>
''' What a result grid's Tag holds: the query that filled the grid, its timings and history
''' entry, the selection over the grid and the query builder model made from its SQL.
''' </summary>
Friend Class aqtsqlgridinfo
    Public q As aqtdbinterface.aqtquery
    Public QB As aqtQB
    Public grdsel As GridSelection
    Public grid_sql As String
    Public FullSQL As String = ""
    Public grid_numparms As Integer
    Public grid_procparms As Collection
    Public grid_queryinfo As query_info
    Public grid_diagrec As String = ""
    Public grid_queryname As String = ""
    Public grid_querytime As String = ""
    Public grid_lobfileseq As Short
    Public grid_haslobfiles As Boolean
    Public grid_history_key As String = ""
    Public grid_elap As String = ""
    Public grid_dbname As String = ""
    Public hidden_cols As Collection ' the columns the user hid
End Class
