#Region " Imports "

Imports System
Imports System.Data.Odbc

#End Region

#Region " column_spec Class "

' Purpose : To define a column.

Friend Class column_type


	' For when we create our own temporary table with a new structure


#Region " Class Variables "

	Private db As AQTDatabase ' pointer to the database

	' Column Name
	Public Name As String

	' Column Type
	Public type As String
	' column created from Progress file i_column type
	' used to interpret into native type: 'narrow','wide','dbcolh', depending on nat_type in database

	' Length of Column (size by default)
	Public len_Renamed As Integer

	' Number of Decimals
	Public dscale As Short

	' Column is Nullable
	Public nulls As String

	' Column Description
	Public Desc As String

	' Column Default Value
	Public default_Renamed As String

	'for when constructing DDL
	Public quote As String
	Public autoval As Boolean ' autovalue column
	Public type_schema As String

	Public colno As Short
	' CDO Datatype
	Public ReadOnly Property datatype() As String
		Get
			' Worked out once from type and then kept; changing type later does not update it.
			If vdatatype Is Nothing Then vdatatype = col_type2_string(type)
			Return vdatatype
		End Get
	End Property
	Public ReadOnly Property typefull() As String
		Get
			' Worked out again on every read from db and the current type, length and scale.
			Return format_col_type_new(db, type, len_Renamed, dscale)
		End Get
	End Property

	Private vdatatype As String


	' Column used in Auto_archive - hidden cols get ignored

	Public HiddenCol As Boolean = False
	Public LenScaleNull As Boolean = False

#End Region

#Region " Class Methods "


	''' <summary>
	''' Every text field starts as an empty string rather than Nothing, and the numbers start at
	''' zero.
	''' </summary>
	Public Sub New(ByVal indb As AQTDatabase)
		db = indb
		Name = ""
		type = ""
		len_Renamed = 0
		dscale = 0
		nulls = ""
		Desc = ""
		default_Renamed = ""
		quote = ""
		autoval = False
		type_schema = ""
		colno = 0
	End Sub

#End Region

End Class

#End Region
