Partial Friend Module dbaguits

    ''' <summary>
    ''' A CASE expression of the select list (dbasqlcase): CASE [func(col)] WHEN ... THEN ...
    ''' [ELSE ...] END. With HasCaseExpression the column (through func) follows CASE.
    ''' </summary>
    Public Class QBCase
        Public Class WhenClause
            Public whenpart As String = ""
            Public thenpart As String = ""
        End Class

        Public QB As aqtQB
        Public tab As QTab
        Public col As QTabCol
        Public func As String = ""
        Public HasCaseExpression As Boolean
        Public elsepart As String = ""
        Public whenclauses As New Collection   ' of WhenClause

        Public Function gensql() As String
            Dim k As QOptions = If(QB Is Nothing, New QOptions, QB.Qopt)
            Dim s As String = k.kw("case")
            If HasCaseExpression And col IsNot Nothing Then
                s &= " " & replace_colon(func, col.Tab.QB.ColRef(col.Tab.db, col))
            End If
            For Each w As WhenClause In whenclauses
                s &= vbCrLf & "   " & k.kw("when") & " " & w.whenpart & " " & k.kw("then") & " " & w.thenpart
            Next
            If elsepart <> "" Then s &= vbCrLf & "   " & k.kw("else") & " " & elsepart
            Return s & vbCrLf & k.kw("end")
        End Function
    End Class

    ''' <summary>A named table expression of a WITH clause: name (collist) AS (Expression).</summary>
    Public Class QWith
        Public AliasName As String = ""
        Public Expression As String = ""
        Public collist As String = ""
    End Class

End Module
