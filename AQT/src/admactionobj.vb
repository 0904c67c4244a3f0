''' <summary>
''' Holds one action's settings in public fields, plus object-type and parameter collections whose
''' sizes the read-only properties return as Short (CShort throws above 32767); system_entry can
''' reference another instance.
''' </summary>
Friend Class admactionobj
	Public actionno As Short = 0
	Public objtypes As New Collection
	Public title As String = ""
	Public actiontype As String = ""
	Public menu_group As String = ""
	Public ShowIf As String = ""
	Public image As String = ""
	Public ActionParms As New Collection
	Public user_entry As Boolean = False
	Public system_entry As admactionobj = Nothing
	ReadOnly Property ActionParm_Count() As Short
		Get
			ActionParm_Count = CShort(ActionParms.Count)
		End Get
	End Property
	ReadOnly Property num_objtypes() As Short
		Get
			num_objtypes = CShort(objtypes.Count)
		End Get
	End Property
End Class
