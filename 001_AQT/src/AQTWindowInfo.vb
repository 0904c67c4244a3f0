Friend Class AQTWindowInfo
End Class
