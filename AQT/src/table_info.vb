''' <summary>
''' One slot of the table column cache (tabinfo, filled by get_colinfo in Module1.GetColinfo.vb): the
''' table, where it lives, its columns and the SQL made to select from it.
''' </summary>
Public Class table_info
    Public tname As String = ""
    Public tname_quoted As String = ""
    Public dbname As String = ""
    Public c As String = "" ' creator (schema)
    Public t As String = "" ' table name without the schema
    Public database As String = ""
    Public servername As String = ""
    Public sql As String = ""
    Public include_hidden_cols_in_sql As Boolean
    Public cols As New Collection ' of column_type
End Class

''' <summary>
''' A primary key that the user gave for a table that has none, kept one a line in the
''' connection's pk file as "table=...;db=...;cols=(...);" (pk_to_string in Module2.ParmsAndKeys.vb).
''' </summary>
Public Class pk_type
    Public Tname As String = ""
    Public dbname As String = ""
    Public cols As String = "" ' the columns in brackets, as in "(id,name)"

    ''' <summary>
    ''' Reads a line that pk_to_string wrote. A part that the line lacks is left empty.
    ''' </summary>
    Public Sub FromString(ByVal s As String)
        Tname = ""
        dbname = ""
        cols = ""
        For Each v As twovals In split_into_value_pairs(s, ";", "=")
            Select Case LCase(v.s1)
                Case "table" : Tname = v.s2
                Case "db" : dbname = v.s2
                Case "cols" : cols = v.s2
            End Select
        Next
    End Sub
End Class

''' <summary>
''' A foreign key between a parent (pk_) and a child (fk_) table, with its column pairs.
''' </summary>
Public Class fkobj
    Public f_kname As String = ""
    Public pk_dbname As String = ""
    Public pk_schema As String = ""
    Public pk_tabname As String = ""
    Public pk_fullname As String = ""
    Public fk_dbname As String = ""
    Public fk_schema As String = ""
    Public fk_tabname As String = ""
    Public fk_fullname As String = ""
    Public upd_rule As String = ""
    Public del_rule As String = ""
    Public cols As New Collection ' of fkcolobj

    ''' <summary>
    ''' The parent's key columns, as "a, b".
    ''' </summary>
    Public ReadOnly Property pklist() As String
        Get
            Dim s As String = ""
            For Each fc As fkcolobj In cols
                s = s & IIf(s <> "", ", ", "") & fc.pk_colname
            Next
            Return s
        End Get
    End Property

    ''' <summary>
    ''' The child's columns, as "a, b".
    ''' </summary>
    Public ReadOnly Property fklist() As String
        Get
            Dim s As String = ""
            For Each fc As fkcolobj In cols
                s = s & IIf(s <> "", ", ", "") & fc.fk_colname
            Next
            Return s
        End Get
    End Property
End Class

Public Class fkcolobj
    Public pk_colname As String = ""
    Public fk_colname As String = ""
End Class

''' <summary>
''' An index of a table, with its columns.
''' </summary>
Public Class IndexType
    Public Schema As String = ""
    Public Name As String = ""
    Public Unique As Boolean
    Public Collist As String = "" ' the columns as text, as in "id, created(desc)"
    Public Columns As New Collection ' of IndexCol
End Class

Public Class IndexCol
    Public ColName As String = ""
    Public Asc As Boolean
    Public ColPos As Integer
End Class
