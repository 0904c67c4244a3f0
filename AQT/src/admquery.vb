''' <summary>
''' An admin object's query ("query=5(p1,p2),concat(...),concatd(...),flag(...),runif(...)" in
''' the cfg): the number of a query in dbg.actions.admqueries and up to four parameter sources,
''' each giving the value bound to one "?" of the query (q(1) to q(4)).
''' </summary>
Friend Class admquery
    Public Query As Short
    Private mvarparms(4) As String
    Public concat As String = ""
    Public concat_delim As String = ""
    Public query_flag As String = ""
    Public runif As String = ""

    Public Sub New()
        init_array(mvarparms)
    End Sub

    ''' <summary>The source of the value bound to the parameter marker i (1 to 4); "" past them.</summary>
    Default Public Property Item(ByVal i As Short) As String
        Get
            If i < 1 Or i > 4 Then Return ""
            Return mvarparms(i)
        End Get
        Set(ByVal value As String)
            If i >= 1 And i <= 4 Then mvarparms(i) = value
        End Set
    End Property

    ''' <summary>
    ''' The text of the query: the user's own text for its number when there is one, unless
    ''' system_only asks for the cfg's own; "" when the number has no query.
    ''' </summary>
    Public Function get_sql(ByVal db As AQTDatabase, ByVal dbg As AQTDBGroup, Optional ByVal system_only As Boolean = False) As String
        Dim text As String = ""
        If Not system_only Then text = sysadmin.adm_get_query_text(dbg, Query, True)
        If text = "" Then text = sysadmin.adm_get_query_text(dbg, Query, False)
        Return text
    End Function
End Class
