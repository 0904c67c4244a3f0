''' <summary>
''' A rule that leaves rows out of a chart: column, operator (&lt;, &lt;=, &gt;, &gt;=, =, &lt;&gt;) and value.
''' ExcludeColno is the rule's column in the chart's data table, set by AQTChart.SetExcludeCols.
''' </summary>
Friend Class AQTChartEx
    Public ExcludeCol As String = ""
    Public ExcludeOp As String = "="
    Public ExcludeVal As String = ""
    Public ExcludeColno As Short = -1

    ''' <summary>
    ''' The rule as it is written inside "exclude=(...)" of a chart script.
    ''' </summary>
    Public Function ToScript() As String
        Return "col=" & ExcludeCol & ",op=" & ExcludeOp & ",val=" & ExcludeVal
    End Function

    Public Sub FromScript(ByVal statement As String)
        Dim key As String = ""
        Dim value As String = ""
        For Each item As String In splitup_line_coll(statement, ",", True, True, True, "", False, False, False, False, False)
            split_two(item, "=", key, value, True)
            Select Case key.ToLower
                Case "col" : ExcludeCol = value
                Case "op" : ExcludeOp = value
                Case "val" : ExcludeVal = value
            End Select
        Next
    End Sub
End Class
