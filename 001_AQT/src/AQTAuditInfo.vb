Friend Class AQTAuditInfo
End Class
