''' <summary>
''' A schema of a connection (db.schemalist, get_schemaobj in Module1.GetColinfo.vb) with the list of its
''' tables that the SQL window's IntelliSense offers, loaded from the database when first asked.
''' </summary>
Public Class schemaobj
    Public schemaname As String = ""
    Public db As AQTDatabase
    Private m_tabs As New Collection ' of schematab
    Private loading As Boolean

    ''' <summary>
    ''' The schema's tables. With load set, an empty list, or any list when refresh is set, is
    ''' first read from the database (GetODBCTables_xg fills this same collection). maxitems is the
    ''' most the caller will show.
    ''' </summary>
    Default Public ReadOnly Property tabs(ByVal maxitems As Integer, ByVal load As Boolean, ByVal refresh As Boolean) As Collection
        Get
            If load And Not loading And (refresh Or m_tabs.Count = 0) And db IsNot Nothing Then
                loading = True
                Try
                    GetODBCTables_xg(db, Nothing, schemaname, "TABLE,VIEW,ALIAS,SYNONYM", "Z", "")
                Finally
                    loading = False
                End Try
            End If
            Return m_tabs
        End Get
    End Property

    Public ReadOnly Property dbtables(ByVal maxitems As Integer, ByVal load As Boolean, ByVal refresh As Boolean) As Collection
        Get
            Return tabs(maxitems, load, refresh)
        End Get
    End Property
End Class

''' <summary>
''' A table of a schema list, with the name of the image its type shows (table, view...).
''' </summary>
Public Class schematab
    Public tabname As String = ""
    Public imagename As String = ""
End Class
