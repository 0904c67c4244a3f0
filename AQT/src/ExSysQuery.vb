''' <summary>
''' A system query of a database group (a cfg "queries" line): its number, its role (type), the
''' window label, the SQL text and the columns that the result grid shows.
''' </summary>
Public Class ExSysQuery
    Public querynum As Short
    Public type As String = ""
    Public parm_type As String = ""
    Public label As String = ""
    Public text As String = ""
    Public flag As String = ""
    Public showif As String = ""
    Public schemalist_query As String = ""
    Public cols As New Collection ' of ExSysQueryCol

    Public ReadOnly Property num_cols() As Short
        Get
            Return cols.Count
        End Get
    End Property
End Class

''' <summary>
''' A column of a system query's result: its title, width and the function its values go through.
''' </summary>
Public Class ExSysQueryCol
    Public title As String = ""
    Public length As Integer
    Public func As String = ""
    Public visible As Boolean = True

    Public Sub New(ByVal coltitle As String)
        title = coltitle
    End Sub
End Class
