Module modvx

    '-- The explain tables of the database.

    '--The cost of an explained statement, from the database's explain tables: the query the
    '--profile gives for it, else the one of its kind (Oracle's plan_table, DB2's
    '--EXPLAIN_STATEMENT); "" when there is none.
    Public Function get_explain_cost(ByRef db As AQTDatabase, ByVal id As String, ByVal stmtno As Integer, ByVal reserved As String, ByVal stat As ToolStripStatusLabel) As String
        Dim sql As String = ""
        If db.db_group.explain_cost > 0 Then
            sql = Get_System_Query(db, db.db_group.explain_cost).Text
        Else
            Select Case db.aqt_type
                Case "O"
                    sql = "select position, optimizer from plan_table where statement_id='" & Replace(id, "'", "''") & "' and id=0"
                Case "D"
                    sql = "Select trunc(TOTAL_COST,2) from <schema>EXPLAIN_STATEMENT WHERE EXPLAIN_TIME='" & Replace(id, "'", "''") & "' AND EXPLAIN_LEVEL = 'P'"
            End Select
        End If
        If sql = "" Then Return ""
        Using f As New dbaexpl
            sql = f.replace_sql_parms(db, sql, id)
        End Using
        disp_colinfo_array_new(db, sql, stat, Nothing)
        If query_results_rows = 0 Then Return ""
        Return VB6Format(Val(query_results(1, 1)), "###,###,###.00")
    End Function

End Module
