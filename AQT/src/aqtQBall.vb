Partial Friend Module dbaguits

    ''' <summary>
    ''' The statements of a builder's query: one aqtQB, or the parts of a union, each with the
    ''' operator before it and the brackets round it.
    ''' </summary>
    Public Class aqtQBall
        Public Class aqtQB_one
            Public qb As aqtQB
            Public union_operator As String = "union"
            Public left_brak As Short
            Public right_brak As Short

            Public ReadOnly Property lb() As String
                Get
                    Return New String("("c, Math.Max(CInt(left_brak), 0))
                End Get
            End Property

            Public ReadOnly Property rb() As String
                Get
                    Return New String(")"c, Math.Max(CInt(right_brak), 0))
                End Get
            End Property
        End Class

        Public qblist As New Collection   ' of aqtQB_one

        Public Function NumQBs() As Short
            Return CShort(qblist.Count)
        End Function

        ''' <summary>queryno is 1-based.</summary>
        Public Function GetQB(ByVal queryno As Short) As aqtQB
            If queryno < 1 Or queryno > qblist.Count Then Return Nothing
            Return CType(qblist(queryno), aqtQB_one).qb
        End Function

        Public Sub AddQB(ByVal qb As aqtQB)
            Dim o As New aqtQB_one
            o.qb = qb
            qblist.Add(o)
        End Sub

        ''' <summary>Reads one statement of a union into a new aqtQB; comds are the "--aqt" lines that began the query.</summary>
        Public Sub AddQB(ByVal db As AQTDatabase, ByVal sql As String, ByVal Qopt As QOptions, ByVal unionverb As String,
                         ByVal lbrak As Short, ByVal rbrak As Short, ByVal comds As String)
            Dim qb As New aqtQB
            If Qopt IsNot Nothing Then qb.Qopt = Qopt
            qb.InterpretSQL(db, sql, False)
            If comds <> "" Then qb.StartCommands = comds
            AddQB(qb)
            Dim o As aqtQB_one = qblist(qblist.Count)
            o.union_operator = unionverb
            o.left_brak = lbrak
            o.right_brak = rbrak
        End Sub

        Public Sub RemoveQB(ByVal queryno As Short)
            If queryno >= 1 And queryno <= qblist.Count Then qblist.Remove(queryno)
        End Sub

        Public Sub RemoveQB(ByVal qbo As aqtQB_one)
            For i As Integer = 1 To qblist.Count
                If qblist(i) Is qbo Then
                    qblist.Remove(i)
                    Exit Sub
                End If
            Next
        End Sub

        ''' <summary>Swaps statement queryno with the one after it.</summary>
        Public Sub MoveUp(ByVal queryno As Short)
            swap_qb(queryno, queryno + 1)
        End Sub

        ''' <summary>Swaps statement queryno with the one before it.</summary>
        Public Sub MoveDown(ByVal queryno As Short)
            swap_qb(queryno - 1, queryno)
        End Sub

        Private Sub swap_qb(ByVal a As Integer, ByVal b As Integer)
            If a < 1 Or b > qblist.Count Or a >= b Then Exit Sub
            Dim l As New List(Of aqtQB_one)
            For Each o As aqtQB_one In qblist
                l.Add(o)
            Next
            Dim x As aqtQB_one = l(a - 1)
            l(a - 1) = l(b - 1)
            l(b - 1) = x
            qblist.Clear()
            For Each o As aqtQB_one In l
                qblist.Add(o)
            Next
        End Sub

        ''' <summary>Keeps the table positions of the builder's window for statement queryno.</summary>
        Public Sub SetTablePositions(ByVal queryno As Short, ByVal tabpos As String)
            Dim qb As aqtQB = GetQB(queryno)
            If qb IsNot Nothing Then qb.TablePositions = tabpos
        End Sub

        ''' <summary>
        ''' 0 when the statements agree, 1 when their numbers of columns differ, 2 when the types
        ''' of columns in the same place differ.
        ''' </summary>
        Public Function Check_ColNums() As Short
            Dim first As List(Of String) = Nothing
            For Each o As aqtQB_one In qblist
                Dim types As New List(Of String)
                For Each c As QCol In o.qb.QColsSorted
                    If Not c.ShowCol Then Continue For
                    types.Add(If(c.TabCol Is Nothing, "", c.TabCol.coltype))
                Next
                If first Is Nothing Then
                    first = types
                ElseIf types.Count <> first.Count Then
                    Return 1
                Else
                    For i As Integer = 0 To types.Count - 1
                        If types(i) <> "" And first(i) <> "" And StrComp(types(i), first(i), CompareMethod.Text) <> 0 Then Return 2
                    Next
                End If
            Next
            Return 0
        End Function

        ''' <summary>
        ''' The SQL of all the statements, joined by their union operators, each laid out by Qopt;
        ''' sel_row is set to the line where statement current starts (0-based), sel_col to 0.
        ''' </summary>
        Public Function GenSQL(ByVal db As AQTDatabase, ByVal Qopt As QOptions, ByVal current As Short, ByRef sel_row As Integer, ByRef sel_col As Integer) As String
            Dim s As String = ""
            Dim n As Integer = 0
            For Each o As aqtQB_one In qblist
                n += 1
                If Qopt IsNot Nothing Then o.qb.Qopt = Qopt
                If n > 1 Then s &= vbCrLf & o.union_operator & vbCrLf
                If n = current Then
                    sel_row = UBound(Split(s, vbLf))
                    sel_col = 0
                End If
                s &= o.lb & o.qb.GenSQL(db, "") & o.rb
            Next
            Return s
        End Function
    End Class

End Module
