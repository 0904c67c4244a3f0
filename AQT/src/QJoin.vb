Partial Friend Module dbaguits

    ''' <summary>A join of two tables of the query, on one or more column pairs.</summary>
    Public Class QJoin
        Public Table1 As QTab
        Public Table2 As QTab
        Public jointype As String = "Inner"  ' Inner, Left, Right, Full
        Public joinsource As String = ""     ' def (made in the builder), fk, udr, sql
        Public JoinCols As New Collection    ' of QJoinCol
        Public JoinLine As aqtline           ' the line drawn between the two tables
        Public JoinWhere As QWhere           ' a further condition of the join

        ''' <summary>The join type as the joins grid shows it.</summary>
        Public ReadOnly Property jointypefull() As String
            Get
                Select Case jointype
                    Case "Left" : Return "Left Outer Join"
                    Case "Right" : Return "Right Outer Join"
                    Case "Full" : Return "Full Outer Join"
                End Select
                Return "Inner Join"
            End Get
        End Property

        Public Function AddJoinCol() As QJoinCol
            Dim jc As New QJoinCol
            JoinCols.Add(jc)
            Return jc
        End Function

        ''' <summary>The join condition: the column pairs joined by AND.</summary>
        Public ReadOnly Property sql() As String
            Get
                Return GenJoinCondition(Nothing, " and ")
            End Get
        End Property

        Public Function GenJoinCondition(ByVal db As AQTDatabase, ByVal andtext As String) As String
            Dim s As String = ""
            For Each jc As QJoinCol In JoinCols
                s = concat(s, jc.side(db, jc.TabCol1, jc.Func1) & " " & jc.JoinOp & " " & jc.side(db, jc.TabCol2, jc.Func2), andtext)
            Next
            If JoinWhere IsNot Nothing Then s = concat(s, JoinWhere.GenWhereClause(), andtext)
            Return s
        End Function
    End Class

    ''' <summary>A column pair of a QJoin; a function with ":" may wrap either side.</summary>
    Public Class QJoinCol
        Public TabCol1 As QTabCol
        Public TabCol2 As QTabCol
        Public Func1 As String = ""
        Public Func2 As String = ""
        Public JoinOp As String = "="

        Friend Function side(ByVal db As AQTDatabase, ByVal tc As QTabCol, ByVal f As String) As String
            If tc Is Nothing Then Return f
            If db Is Nothing Then db = tc.Tab.db
            Return replace_colon(f, tc.Tab.QB.ColRef(db, tc, True))
        End Function
    End Class

End Module
