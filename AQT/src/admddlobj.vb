''' <summary>
''' One numbered DDL skeleton of a database's admin cfg (dbg.actions.admddls). Its text holds
''' "[...]" parts, one a line when the config window shows it.
''' </summary>
Friend Class admddlobj
    Public ddlno As Short
    Public sql As String = ""
End Class
