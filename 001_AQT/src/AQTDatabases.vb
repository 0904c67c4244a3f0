Public Class AQTDatabases
End Class
