Friend Class AQTComp
End Class
Friend Class AQTCompList
End Class
