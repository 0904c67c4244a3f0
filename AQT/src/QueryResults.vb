' Types that disp_colinfo_xg (Module1.DispColinfo.vb) declares locals of and never uses.

Friend Class QueryResults
End Class

Friend Class AQTResult
End Class

Friend Class AQTGridStack
End Class

Friend Class AQTObjref
End Class

Friend Class aqtexport
End Class

Friend Class SQLHANDLE
End Class
