Public Class AQTDBGroups
End Class
