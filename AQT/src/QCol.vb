Partial Friend Module dbaguits

    ''' <summary>
    ''' A column of the select list: a table's column (TabCol) with an optional function, where
    ''' ":" stands for the column (as in "sum(:)"), or, with no TabCol, an expression held in Func.
    ''' </summary>
    Public Class QCol
        Public QB As aqtQB
        Public TabCol As QTabCol
        Public Func As String = ""
        Public Expression As String = ""     ' the column as the SQL wrote it
        Public asname As String = ""
        Public SortOrder As Short            ' place in the order by, 0 for none
        Public SortAsc As Boolean = True
        Public GroupOrder As Short           ' place in the group by, 0 for none
        Public ShowCol As Boolean = True     ' False: only in the order by
        Public ColOrder As Short             ' place in the select list

        Public Sub New()
        End Sub

        Public Sub New(ByVal qb As aqtQB)
            Me.QB = qb
        End Sub

        Public ReadOnly Property colname() As String
            Get
                If TabCol IsNot Nothing Then Return TabCol.Colname
                Return Expression
            End Get
        End Property

        ''' <summary>Takes the values of another column.</summary>
        Public Sub SetValue(ByVal c As QCol)
            TabCol = c.TabCol
            Func = c.Func
            Expression = c.Expression
            asname = c.asname
            SortOrder = c.SortOrder
            SortAsc = c.SortAsc
            GroupOrder = c.GroupOrder
            ShowCol = c.ShowCol
            ColOrder = c.ColOrder
        End Sub

        ''' <summary>The column's SQL without its alias.</summary>
        Public Function GenColSQL(ByVal db As AQTDatabase) As String
            If TabCol IsNot Nothing Then
                Dim s As String = QB.ColRef(db, TabCol)
                If Func <> "" Then s = replace_colon(Func, s)
                Return s
            End If
            If Func <> "" Then Return Func
            Return Expression
        End Function
    End Class

    ''' <summary>
    ''' A condition of the where (or, with having, the having) clause: [func(]column[)] op value1
    ''' [and value2], or, with no column and no op, the text in value1. prevop (AND, OR) joins it
    ''' to the condition before; leftbrak and rightbrak count its brackets.
    ''' </summary>
    Public Class QWhere
        Public QOpt As QOptions
        Public tabcol As QTabCol
        Public func As String = ""
        Public expression As String = ""     ' the left side when it is no column of a table
        Public op As String = ""
        Public opnot As Boolean
        Public value1 As String = ""
        Public value2 As String = ""
        Public having As Boolean
        Public prevop As String = "AND"
        Public leftbrak As Integer
        Public rightbrak As Integer
        Public whereorder As Integer
        Public CommentedOut As Boolean
        Public indentlevel As Integer
        Public join_clause As Boolean        ' the condition joins two tables

        Private Function kw(ByVal s As String) As String
            If QOpt Is Nothing Then Return UCase(s)
            Return QOpt.kw(s)
        End Function

        ''' <summary>value1 as the user typed it: a string literal without its quotes.</summary>
        Public Function value1U(ByVal db As AQTDatabase, ByVal keepquotes As Boolean) As String
            Dim v As String = Trim(value1)
            If Not keepquotes AndAlso Len(v) >= 2 AndAlso Left(v, 1) = "'" AndAlso Right(v, 1) = "'" Then
                v = Replace(Mid(v, 2, Len(v) - 2), "''", "'")
            End If
            Return v
        End Function

        ''' <summary>The condition's SQL, without prevop and brackets.</summary>
        Public Function GenWhereClause() As String
            Dim lhs As String = expression
            If tabcol IsNot Nothing Then
                lhs = tabcol.Tab.QB.ColRef(tabcol.Tab.db, tabcol)
            End If
            If func <> "" Then lhs = replace_colon(func, lhs)
            If lhs = "" And op = "" Then Return value1
            Dim nt As String = IIf(opnot, kw("not") & " ", "")
            Select Case UCase(Trim(op))
                Case ""
                    Return Trim(nt & lhs & " " & value1)
                Case "BETWEEN"
                    Return lhs & " " & nt & kw("between") & " " & value1 & " " & kw("and") & " " & value2
                Case "IN"
                    Return lhs & " " & nt & kw("in") & " (" & removebrak(value1) & ")"
                Case "CONTAINS"
                    Return lhs & " " & nt & kw("like") & " '%" & Replace(value1U(Nothing, False), "'", "''") & "%'"
                Case "STARTS WITH"
                    Return lhs & " " & nt & kw("like") & " '" & Replace(value1U(Nothing, False), "'", "''") & "%'"
                Case "EXISTS"
                    Return nt & kw("exists") & " (" & removebrak(value1) & ")"
                Case "IS"
                    Return lhs & " " & kw("is") & " " & nt & value1
            End Select
            Return nt & lhs & " " & op & " " & value1
        End Function
    End Class

End Module
