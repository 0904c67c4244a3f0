Friend Class AQTCfgObjDetailEntry
End Class
Friend Class AQTCfgObjListEntry
End Class
Friend Class AQTCfjObjDetail
End Class
Friend Class AQTCfgObjectTypes
End Class
Friend Class AQTCfgObjTree
End Class
Friend Class AQTCfgObjList
End Class
Friend Class AQTCfgObjectXref
End Class
Friend Class AQTCfgObjectSearch
End Class
Friend Class AQTCfgListQuery
End Class
