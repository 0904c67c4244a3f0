''' <summary>
''' The parts of one SQL statement, as splitsql_queryinfo (Module1.SplitQueryInfo.vb) splits it: the clauses,
''' their positions in the text, the tables and what kind of statement it is.
''' </summary>
Public Class query_info
    ''' <summary>
    ''' One table of the FROM clause, with its correlation name.
    ''' </summary>
    Public Class table_list_type
        Public table As String = ""
        Public correl As String = ""
    End Class

    Public sql As String = ""
    Public db As AQTDatabase
    Public stmt_type As String = "" ' S select, W with, O other wrapped statement, I insert
    Public type As String = "" ' SEL, PROC, INS, UPD, DEL, EXP, COM, ROL, UNK...
    Public procquery As Boolean
    Public procname As String = ""
    Public tabname As String = ""
    Public tabname_quoted As String = ""
    Public wrapper As String = ""
    Public tabs_count As Short
    Public groupquery As Boolean
    Public distinct As Boolean
    Public has_all_clause As Boolean
    Public is_union As Boolean
    Public is_with As Boolean
    Public ReadOnly_Renamed As Boolean
    Public Comments As String = ""
    Public SelBit As String = ""
    Public TopClauseText As String = ""
    Public EndBit As String = ""
    Public into As String = ""
    Public tablist As String = ""
    Public collist As String = ""
    Public Where As String = ""
    Public group As String = ""
    Public having As String = ""
    Public order As String = ""
    Public numtabs As Short
    Public tab1 As String = ""
    Public tab1_quoted As String = ""
    Public pos_sel As Integer
    Public pos_from As Integer
    Public pos_where As Integer
    Public pos_group As Integer
    Public pos_having As Integer
    Public pos_order As Integer
    Public pos_collist As Integer
    Public pos_with As Integer
    Public table_list As New Collection ' of table_list_type
    Public tabexpressions As Collection ' the named expressions of a WITH clause
End Class

''' <summary>
''' One request to run a query and show its result: the window that asked for it, where the
''' result goes, and the times and files that the run leaves behind.
''' </summary>
Friend Class AQTQueryReq
    Public button_id As String = ""
    Public queryname As String = ""
    Public querytime As String = ""
    Public FullSQL As String = ""
    Public elap As Double ' seconds the query took
    Public sql_window As dbasql
    Public qb_window As dbagui
    Public find_window As dbafind
    Public DisplayGrid As Xceed.Grid.GridControl ' the grid to show the result in, if given
    Public KeepInvisible As Boolean ' leave the filled grid hidden
    Public DoRowFilter As Boolean ' keep only the rows that match the data search
    Public datasearch_style As Short
    Public datasearch_string As String = ""
    Public datasearch2_string As String = ""
    Public haslobfiles As Boolean
    Public lobfileseq As Short
End Class
