Public Class AQTLoadOptionsMult
End Class
