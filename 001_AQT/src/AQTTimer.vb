Friend Class AQTTimer
End Class
