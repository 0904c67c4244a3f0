Option Explicit On
''' <summary>
''' Visual Explain: the plan of an explained statement as a tree of its steps, with the details of
''' the step chosen. The plan of PostgreSQL (the indented lines of EXPLAIN) and SQL Server (the
''' rows of SHOWPLAN_ALL, joined by NodeId and Parent) comes from the caller in explain_results;
''' that of Oracle and DB2 is read from the explain tables (the most recent plan).
''' </summary>
Friend Class dbavisexplain
    Inherits System.Windows.Forms.Form

    Public explain_results As Collection
    Public explain_qcols As Collection
    Private mdb As AQTDatabase

    '--Set last by the callers: a window already open shows the new plan.
    Public Property db() As AQTDatabase
        Get
            Return mdb
        End Get
        Set(ByVal value As AQTDatabase)
            mdb = value
            If Me.Visible Then load_plan()
        End Set
    End Property

    Private Sub dbavisexplain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        load_plan()
    End Sub

    Private Sub load_plan()
        tvplan.Nodes.Clear()
        lvdet.Items.Clear()
        Me.Text = "Visual Explain - " & mdb.Name
        Try
            If mdb.PostgreSQLType Then
                load_text_plan()
            ElseIf mdb.aqt_type = "M" Then
                load_rows_plan(explain_results, column_names(explain_qcols), "NodeId", "Parent", New String() {"PhysicalOp"}, "TotalSubtreeCost")
            ElseIf mdb.aqt_type = "O" Then
                read_plan("select id, parent_id, operation, options, object_owner, object_name, cost, cardinality, bytes " &
                          "from plan_table where plan_id = (select max(plan_id) from plan_table) order by id",
                          "ID", "PARENT_ID", New String() {"OPERATION", "OPTIONS", "OBJECT_NAME"}, "COST")
            Else
                Dim s As String = IIf(mdb.ExplainTablesExist(), "", "SYSTOOLS.")
                read_plan("select o.operator_id, (select min(s.target_id) from " & s & "explain_stream s where s.explain_time = o.explain_time " &
                          "and s.source_id = o.operator_id and s.source_type = 'O' and s.target_type = 'O') as parent_id, " &
                          "o.operator_type, o.total_cost, o.io_cost, o.cpu_cost from " & s & "explain_operator o " &
                          "where o.explain_time = (select max(explain_time) from " & s & "explain_instance) order by o.operator_id",
                          "OPERATOR_ID", "PARENT_ID", New String() {"OPERATOR_TYPE"}, "TOTAL_COST")
            End If
            tvplan.ExpandAll()
            If tvplan.Nodes.Count > 0 Then tvplan.SelectedNode = tvplan.Nodes(0)
            ToolStripStatusLabel1.Text = IIf(tvplan.Nodes.Count = 0, "No plan found", "")
        Catch ex As Exception
            err_msg_simple("dbavisexplain > load_plan: ", ex.Message, "")
        End Try
    End Sub

    Private Function column_names(ByVal cols As Collection) As String()
        Dim names(0) As String
        If cols Is Nothing Then Return names
        ReDim names(cols.Count)
        For c As Integer = 1 To cols.Count
            names(c) = CType(cols(c), aqtdbinterface.aqtcolinfo).colname
        Next
        Return names
    End Function

    '--Reads the plan rows of the explain tables.
    Private Sub read_plan(ByVal sql As String, ByVal idcol As String, ByVal parentcol As String, ByVal labelcols() As String, ByVal costcol As String)
        Dim numrows As Integer, numcols As Short, procok As Boolean
        Dim qcols As Collection = Nothing, emsg As String = ""
        Dim rows As Collection = disp_colinfo_collection(mdb, sql, ToolStripStatusLabel1, Nothing, numrows, numcols, procok, True, qcols, emsg)
        If Not procok Then
            ToolStripStatusLabel1.Text = emsg
            Exit Sub
        End If
        load_rows_plan(rows, column_names(qcols), idcol, parentcol, labelcols, costcol)
    End Sub

    '--A step a row, under the step its parent column names; the label from the label columns
    '--(else the first column), the cost after it; every column a detail.
    Private Sub load_rows_plan(ByVal rows As Collection, ByVal names() As String, ByVal idcol As String, ByVal parentcol As String, ByVal labelcols() As String, ByVal costcol As String)
        Dim nodes As New Dictionary(Of String, TreeNode)
        Dim parents As New Dictionary(Of TreeNode, String)
        Dim nd As TreeNode
        If rows Is Nothing Then Exit Sub
        For Each r As Collection In rows
            Dim det As New Collection
            Dim v As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            For c As Integer = 1 To UBound(names)
                Dim s As String = If(r(c), "")
                v(names(c)) = s
                If s <> "" Then det.Add(New twovals(names(c), s))
            Next
            Dim label As String = ""
            For Each lc As String In labelcols
                If v.ContainsKey(lc) AndAlso Trim(v(lc)) <> "" Then label = concat(label, Trim(v(lc)), " ")
            Next
            If Trim(label) = "" And UBound(names) > 0 Then label = Trim(If(r(1), ""))
            If v.ContainsKey(costcol) AndAlso v(costcol) <> "" Then label = label & "  (cost " & v(costcol) & ")"
            nd = New TreeNode(label)
            nd.Tag = det
            Dim id As String = If(v.ContainsKey(idcol), v(idcol), "")
            If id <> "" And Not nodes.ContainsKey(id) Then nodes.Add(id, nd)
            parents.Add(nd, If(v.ContainsKey(parentcol), v(parentcol), ""))
        Next
        For Each kv As KeyValuePair(Of TreeNode, String) In parents
            If kv.Value <> "" AndAlso nodes.ContainsKey(kv.Value) AndAlso nodes(kv.Value) IsNot kv.Key Then
                nodes(kv.Value).Nodes.Add(kv.Key)
            Else
                tvplan.Nodes.Add(kv.Key)
            End If
        Next
    End Sub

    '--PostgreSQL: a step a line starting with "->" (the first line is the top step), under the
    '--step above it that is indented less; the lines between steps are the details of the step before.
    Private Sub load_text_plan()
        Dim stack As New List(Of KeyValuePair(Of Integer, TreeNode))
        Dim nd As TreeNode = Nothing
        Dim indent As Integer
        Dim ln, t As String
        If explain_results Is Nothing Then Exit Sub
        For Each r As Collection In explain_results
            ln = If(r(1), "")
            t = Trim(ln)
            If t = "" Then Continue For
            If nd Is Nothing Or t.StartsWith("->") Then
                indent = Len(ln) - Len(LTrim(ln))
                nd = New TreeNode(Trim(IIf(t.StartsWith("->"), Mid(t, 3), t)))
                nd.Tag = New Collection
                CType(nd.Tag, Collection).Add(New twovals("Step", nd.Text))
                While stack.Count > 0 AndAlso stack(stack.Count - 1).Key >= indent
                    stack.RemoveAt(stack.Count - 1)
                End While
                If stack.Count = 0 Then tvplan.Nodes.Add(nd) Else stack(stack.Count - 1).Value.Nodes.Add(nd)
                stack.Add(New KeyValuePair(Of Integer, TreeNode)(indent, nd))
            Else
                Dim k As String = "", v As String = ""
                split_two(t, ":", k, v, True)
                CType(nd.Tag, Collection).Add(New twovals(k, Trim(v)))
            End If
        Next
    End Sub

    Private Sub tvplan_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tvplan.AfterSelect
        lvdet.Items.Clear()
        If e.Node Is Nothing OrElse e.Node.Tag Is Nothing Then Exit Sub
        For Each d As twovals In CType(e.Node.Tag, Collection)
            lvdet.Items.Add(d.s1).SubItems.Add(d.s2)
        Next
    End Sub

    Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click
        Me.Close()
    End Sub
End Class
