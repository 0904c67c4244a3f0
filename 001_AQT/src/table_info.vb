Friend Class table_info
End Class
Friend Class pk_type
End Class
Friend Class fkobj
End Class
Friend Class fkcolobj
End Class
Friend Class IndexType
End Class
Friend Class IndexCol
End Class
