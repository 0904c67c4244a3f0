Public Class AQTLoadOptions
    Public Sub New(ByVal b As Boolean)
    End Sub
    Public Class colfunction_type
    End Class
End Class
