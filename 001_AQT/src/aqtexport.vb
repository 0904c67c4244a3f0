Friend Class aqtexport
End Class
