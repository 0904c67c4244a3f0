Public Class ddl_options
End Class
