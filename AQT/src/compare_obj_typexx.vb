Option Strict Off
Option Explicit On
''' <summary>
''' Declares no members, so an instance holds no data.
''' </summary>
Friend Class compare_obj_typexx
	' stores result of comparing schema objects
	' 2 database names
	' owner quoteid unqualified objectname - make an aecfobject?
End Class
