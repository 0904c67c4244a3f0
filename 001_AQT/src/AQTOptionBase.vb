Public Class AQTOptionBase
End Class
