Friend Class favobj
End Class
