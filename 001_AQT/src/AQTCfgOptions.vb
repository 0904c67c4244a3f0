Public Class AQTCfgOptions
End Class
