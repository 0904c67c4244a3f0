Public Class AQTOptionProfile
End Class
