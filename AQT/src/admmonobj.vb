''' <summary>
''' Holds nine values (eight strings and one admobj reference) behind plain get/set properties that
''' store and return exactly what they are given, with no validation. The constructor resets every
''' field first, so a new instance reports empty strings and a Nothing reference until a caller
''' assigns values.
''' </summary>
Friend Class admmonobj
    Private mvarmontype As String
    Public Property montype() As String
        Get
            montype = mvarmontype
        End Get
        Set(ByVal value As String)
            mvarmontype = value
        End Set
    End Property

    Private mvarCaption As String
    Public Property Caption() As String
        Get
            Caption = mvarCaption
        End Get
        Set(ByVal value As String)
            mvarCaption = value
        End Set
    End Property

    Private mvarobjname As String
    Public Property objname() As String
        Get
            objname = mvarobjname
        End Get
        Set(ByVal value As String)
            mvarobjname = value
        End Set
    End Property

    ''' <summary>
    ''' This is the only field that is not a string. It starts as Nothing, so code reading monobj
    ''' must check for Nothing before using it.
    ''' </summary>
    Private mvarmonobj As admobj
    Public Property monobj() As admobj
        Get
            monobj = mvarmonobj
        End Get
        Set(ByVal value As admobj)
            mvarmonobj = value
        End Set
    End Property

    ''' <summary>
    ''' Query, Parms and Where are kept as separate raw text. Nothing in this class joins, parses or
    ''' checks them.
    ''' </summary>
    Private mvarQuery As String
    Public Property Query() As String
        Get
            Query = mvarQuery
        End Get
        Set(ByVal value As String)
            mvarQuery = value
        End Set
    End Property

    Private mvarParms As String
    Public Property Parms() As String
        Get
            Parms = mvarParms
        End Get
        Set(ByVal value As String)
            mvarParms = value
        End Set
    End Property

    Private mvarWhere As String
    Public Property Where() As String
        Get
            Where = mvarWhere
        End Get
        Set(ByVal value As String)
            mvarWhere = value
        End Set
    End Property

    Private mvarShowIf As String
    Public Property ShowIf() As String
        Get
            ShowIf = mvarShowIf
        End Get
        Set(ByVal value As String)
            mvarShowIf = value
        End Set
    End Property

    Private mvarQueryPrompt As String
    Public Property QueryPrompt() As String
        Get
            QueryPrompt = mvarQueryPrompt
        End Get
        Set(ByVal value As String)
            mvarQueryPrompt = value
        End Set
    End Property

    ''' <summary>
    ''' Without this step the string fields would start as Nothing. Setting them to empty text means
    ''' callers that compare or concatenate them get empty text instead.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        mvarmontype = ""
        mvarCaption = ""
        mvarobjname = ""
        mvarmonobj = Nothing
        mvarQuery = ""
        mvarParms = ""
        mvarWhere = ""
        mvarShowIf = ""
        mvarQueryPrompt = ""
    End Sub

    ''' <summary>
    ''' Runs the base constructor, then the initializer, so every instance starts from the same
    ''' defaults.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

End Class
