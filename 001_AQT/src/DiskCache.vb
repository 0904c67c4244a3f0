Friend Class DiskCache
End Class
