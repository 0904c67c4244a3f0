''' <summary>
''' One option of opt (AQTGlobalOptions). Its type follows the default value: Boolean, a number
''' (Integer or Single), String or Color. opt.X.value is the global value; opt.X(db) (Item) and
''' opt.X.value(db) give the value for one connection, taken from the connection's option profile
''' when the profile sets it.
''' </summary>
Public Class AQTOptionBase
    Public name As String
    Public defaultval As Object
    Public locked As Boolean = False
    Private optvalue As Object

    Public Sub New(ByVal optname As String, ByVal default_value As Object)
        name = optname
        defaultval = default_value
        optvalue = default_value
    End Sub

    ''' <summary>"boolean", "number", "string" or "color".</summary>
    Public ReadOnly Property OptionType() As String
        Get
            If TypeOf defaultval Is Boolean Then Return "boolean"
            If TypeOf defaultval Is String Then Return "string"
            If TypeOf defaultval Is Color Then Return "color"
            Return "number"
        End Get
    End Property

    Public Property value(Optional ByVal db As AQTDatabase = Nothing) As Object
        Get
            If db IsNot Nothing AndAlso db.OptProfile IsNot Nothing Then
                Dim s As String = db.OptProfile.GetOptionValue(name)
                If s IsNot Nothing Then Return FromText(s)
            End If
            Return optvalue
        End Get
        Set(ByVal v As Object)
            optvalue = ToType(v)
        End Set
    End Property

    Default Public ReadOnly Property Item(ByVal db As AQTDatabase) As Object
        Get
            Return value(db)
        End Get
    End Property

    ''' <summary>The value as it is saved: Y or N, a number, the text, or a colour's ARGB number.</summary>
    Public Property valueS() As String
        Get
            Return ToText(optvalue)
        End Get
        Set(ByVal s As String)
            optvalue = FromText(s)
        End Set
    End Property

    Public ReadOnly Property IsBlank() As Boolean
        Get
            Return valueS = ""
        End Get
    End Property

    Public Sub SaveValue(ByVal section As String)
        Save_Setting(section, name, valueS, False, False, False)
    End Sub

    Public Sub LoadValue(ByVal section As String)
        valueS = Get_Setting(section, name, valueS, False, False)
    End Sub

    Private Function ToType(ByVal v As Object) As Object
        If TypeOf defaultval Is Boolean Then Return CBool(v)
        If TypeOf defaultval Is Integer Then Return CInt(v)
        If TypeOf defaultval Is Single Then Return CSng(v)
        If TypeOf defaultval Is Color Then
            If TypeOf v Is Color Then Return v
            Return Color.FromArgb(CInt(v))
        End If
        If v Is Nothing Then Return ""
        Return CStr(v)
    End Function

    Private Function ToText(ByVal v As Object) As String
        If TypeOf v Is Boolean Then Return set_yn(v, False)
        If TypeOf v Is Color Then Return Trim(Str(CType(v, Color).ToArgb))
        If TypeOf v Is String Then Return v
        Return Trim(Str(v))
    End Function

    Private Function FromText(ByVal s As String) As Object
        If TypeOf defaultval Is Boolean Then Return is_yes(s)
        If TypeOf defaultval Is String Then Return s
        Return ToType(Val(s))
    End Function
End Class
