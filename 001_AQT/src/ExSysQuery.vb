Friend Class ExSysQuery
End Class
Friend Class ExSysQueryCol
End Class
