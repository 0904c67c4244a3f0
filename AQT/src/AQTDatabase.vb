''' <summary>
''' One open connection: do_connect fills it from the driver, the settings and the database's cfg
''' file, and keeps it in Databases.
''' </summary>
Public Class AQTDatabase
    ' aqt_type codes that the code compares against
    Public Const acOracle As String = "O"
    Public Const acMYSQL As String = "Y"
    Public Const acSQLMX As String = "H"
    Public Const acRedBrick As String = "RB"
    Public Const acDB2400 As String = "4"
    Public Const acDB2300 As String = "3"

    Public key As String = GetUniqueId() ' key in Databases.Databases
    Public Name As String = "" ' display name, unique among the open databases
    Public basename As String = "" ' display name before a switched database is added to it
    Public switchdbs As String = "" ' database switched to after signon
    Public mode As String = ""

    ' connection
    Public dbobj As aqtdbinterface.aqtdb
    Public aqtopt As aqtdbinterface.aqtoptions
    Public db_group As aqtdbinterface.AQTDBGroup
    Public OptProfile As AQTOptionProfile
    Public dsn_name As String = ""
    Public uid As String = ""
    Public pwd As String = ""
    Public connect_string As String = ""
    Public prompt_type As Integer
    Public logon_database As String = ""
    Public oracleuser As String = ""
    Public dbinfo As String = ""
    Public have_disconnected As Boolean
    Public doingquery As Boolean
    Public last_active As Date
    Public last_rowcount As Integer

    ' what the driver reports
    Public dbms_name As String = ""
    Public dbms_ver As String = ""
    Public ver As Double
    Public dbms_owner As String = ""
    Public dbms_user As String = ""
    Public driver_name As String = ""
    Public driver_ver As String = ""
    Public need_data_len As Boolean
    Public dbsasync As Boolean
    Public txn_option As Integer
    Public txn_capable As Integer
    Public getdata As Integer
    Public getdata_anycolumn As Boolean
    Public supports_SQLForeignKeys As Boolean
    Public supports_SQLPrimaryKey As Boolean
    Public supports_SQLStatistics As Boolean
    Public supports_SQLTablePrivileges As Boolean
    Public supports_SQLDescribeParam As Boolean

    ' type, cfg files and formats
    Public aqt_type As String = ""
    Public db2type As Boolean
    Public sqltype As Boolean
    Public useodbc As Boolean
    Public syntaxchk As Boolean
    Public UseSQLPrimaryKey As Boolean
    Public inifile As String = ""
    Public adm_inifile As String = ""
    Public adm_inifile_usr As String = ""
    Public casenames As Integer
    Public dbms_char_left As String = ""
    Public dbms_char_right As String = ""
    Public datechar As String = "'"
    Public dformat As String = AQT_YMD
    Public tformat As String = "HH:mm:ss"
    Public tsdelim As String = " "
    Public showts As String = "S"
    Public rowid_name As String = ""
    Public dbsysowner As String = ""
    Public db2_instance As String = ""
    Public sqlmx_node_catalog As String = ""
    Public sqlmx_catschema As String = ""
    Public allow_update As Integer ' updateoptions
    Public allow_other As Integer ' updateoptions

    ' files
    Public udr_filename As String = ""
    Public fav_fname As String = ""
    Public pk_filename As String = ""
    Public has_pkfile As Boolean

    ' lists read for the explorer and intellisense, and the explorer window
    Public tablist As New Collection ' schematab
    Public schemalist As New Collection ' schemaobj
    Friend f As dbatab
    Friend CacheA As DiskCache ' schemas
    Friend CacheB As DiskCache ' objects
    Private schema_filters As New Dictionary(Of String, String)

    Public ReadOnly Property PostgreSQLType() As Boolean
        Get
            Return aqt_type = "P" Or aqt_type = "G" Or aqt_type = "RS"
        End Get
    End Property

    Public ReadOnly Property MySQLType() As Boolean
        Get
            Return aqt_type = acMYSQL Or aqt_type = "YY"
        End Get
    End Property

    ''' <summary>The databases whose select takes a TOP (Teradata a SAMPLE) clause.</summary>
    Public ReadOnly Property TOPClauseAllowed() As Boolean
        Get
            Return sqltype Or aqt_type = "S" Or aqt_type = "A" Or aqt_type = "R"
        End Get
    End Property

    Public ReadOnly Property DBTypeName() As String
        Get
            Return aqt_type
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Name
    End Function

    Public Sub AbortQuery(ByVal querytag As String)
        Database.AbortQuery(Me, querytag)
    End Sub

    ''' <summary>New disk caches for the explorer, closing any open ones.</summary>
    Public Sub NewCache()
        If CacheA IsNot Nothing Then CacheA.CloseCache()
        If CacheB IsNot Nothing Then CacheB.CloseCache()
        CacheA = New DiskCache
        CacheB = New DiskCache
    End Sub

    ''' <summary>True when the DB2 explain tables exist under the user's own schema.</summary>
    Public Function ExplainTablesExist() As Boolean
        SQLExecD(Me, "select count(*) from EXPLAIN_INSTANCE", False, "", True, True, Nothing, 0, Nothing)
        Return errmsg = ""
    End Function

    ''' <summary>The batch command that connects to this database again.</summary>
    Public Function GetConnectScript() As String
        Dim s As String
        If connect_string <> "" Then
            s = "--aqt connect,conn=""" & connect_string & """"
        Else
            s = "--aqt connect,dbs=" & dsn_name
            If uid <> "" Then s = s & ",user=" & uid
            If pwd <> "" And Not opt.disable_save_pwd.value Then s = s & ",epwd=" & do_enc(pwd, 2)
            If logon_database <> "" Then s = s & ",database=" & logon_database
        End If
        Return s
    End Function

    ' Schema filters of the explorer tree, by the node's text; saved in the registry for each data
    ' source.
    Public Sub SetSchemaFilter(ByVal node_text As String, ByVal filter As String)
        schema_filters(node_text) = filter
    End Sub

    Public Function GetSchemaFilter(ByVal node_text As String, ByVal remembered As Boolean) As String
        Dim s As String = ""
        If schema_filters.TryGetValue(node_text, s) Then Return s
        If remembered Then s = Get_Setting("SchemaFilters\" & dsn_name, node_text, "", False, False)
        schema_filters(node_text) = s
        Return s
    End Function

    Public Sub SaveSchemaFilters()
        For Each kv As KeyValuePair(Of String, String) In schema_filters
            Save_Setting("SchemaFilters\" & dsn_name, kv.Key, kv.Value, False, False, False)
        Next
    End Sub
End Class
