Friend Class SQLHANDLE
End Class
