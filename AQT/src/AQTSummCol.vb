Partial Friend Module dbaguits

    ''' <summary>A column of the summary window (dbasumm): a table column, its function and alias.</summary>
    Public Class AQTSummCol
        Public db As AQTDatabase
        Public tabcol As QTabCol
        Public func As String = ""
        Public aliasname As String = ""

        Public Sub New(ByVal db As AQTDatabase, ByVal tabcol As QTabCol)
            Me.db = db
            Me.tabcol = tabcol
        End Sub
    End Class

    ''' <summary>A summary of a grouped result grid: the column and its statistic (Xceed.Grid.StatFunction).</summary>
    Public Class GroupCalc
        Public colname As String = ""
        Public statistic As Integer
    End Class

End Module
