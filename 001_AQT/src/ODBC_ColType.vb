Friend Class ODBC_ColType
End Class
Friend Class display_coltype
End Class
Friend Class sqlcolumn_type
End Class
