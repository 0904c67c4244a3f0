Public Class AQTGlobalOptions
    Public Sub New(ByVal regkey As String)
    End Sub
End Class
