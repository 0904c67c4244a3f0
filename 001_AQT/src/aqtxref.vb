Friend Class aqtxref
End Class
Friend Class aqtxref_item
End Class
Friend Class AQTObjref
End Class
