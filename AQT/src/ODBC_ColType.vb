''' <summary>
''' A column type of a database group: read from the cfg file's "type" lines or from the
''' driver's type list (getODBC_Coltypes in Module1.OdbcPrimaryKeys.vb).
''' </summary>
Public Class ODBC_ColType
    Public Name As String = ""
    Public disp_name As String = "" ' the name used when a table is created
    Public has_length As Boolean
    Public has_scale As Boolean
    Public two_length_fields As Boolean
    Public dtype As Integer ' the ODBC SQL type code
    Public literal_prefix As String = ""
    Public from_cfg As Boolean
    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class

''' <summary>
''' A cfg "displaycol" line: columns of the type coltype are selected through func, where ":"
''' stands for the column.
''' </summary>
Public Class display_coltype
    Public coltype As String = ""
    Public func As String = ""
End Class

''' <summary>
''' A column of a table in the SQL being built or analysed.
''' </summary>
Public Class sqlcolumn_type
    Public colname As String = ""
    Public coltype As String = ""
    Public coldesc As String = ""
    Public pkcol As Boolean
    Public insql As Boolean
End Class
