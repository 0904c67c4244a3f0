Public Class AQTDatabase
End Class
