' Signs on to an ODBC data source through aqtdbinterface, registers the result as a new
' AQTDatabase, and prepares it for use. do_connect runs these steps in order: it checks the
' allowed driver list and the two-database limit, builds or extends the connection string, and
' connects. It then records the session in the shared Databases collection and saves history if
' asked. Next it picks the main and admin cfg files from the INIFILES settings and the DBMS name
' and version, applies per-type quoting and date defaults, and loads cfg options into a new
' AQTDBGroup. Unless batchmode is set, it also opens a Database Explorer tab. It works on shared
' state (opt, Databases, DB_Groups, query_results, errmsg) and writes the final connection string
' and driver name back through its ByRef arguments.
Imports System.Data.OleDb
Imports Syncfusion.Windows.Forms
Imports System.Reflection


Partial Module Module1

    ''' <summary>
    ''' Returns "" when the success path finishes. It returns "100" when the driver reports too
    ''' little sign-on information, and the error text for refused or failed connections. conn and
    ''' drivername are ByRef and come back changed: conn gains the UID/PWD, app and hostname parts,
    ''' and drivername becomes the driver name the connection reports. sb and sb2 are optional
    ''' status labels; sb2 only mirrors sb.
    ''' </summary>
    Public Function do_connect(ByRef conn As String, ByRef dbs As String, ByRef uid As String, ByRef pwd As String, _
                               ByRef database As String, ByRef prompt_type As Integer, ByVal calling_form As Form, _
                               Optional ByRef sb As ToolStripStatusLabel = Nothing, _
                               Optional ByRef save_connection As Boolean = False, _
                               Optional ByVal save_pwd As Boolean = False, _
                                Optional ByRef Oracle_User_type As String = "", _
                                Optional ByRef do_not_save_prompt_type As Boolean = False, _
                            Optional ByRef db_desc As String = "", Optional ByRef newpwd As String = "", _
                            Optional ByRef drivername As String = "", _
                            Optional ByVal signon_window As Form = Nothing, _
                            Optional ByVal entrytype As String = "", _
                                     Optional ByVal sb2 As ToolStripStatusLabel = Nothing, _
                                Optional ByVal add_userid_to_connection_string As Boolean = False) As String

        Dim dbproj As String

        Dim DB As aqtdbinterface.aqtdb
        Dim connectinfo As String
        Dim keywords As String
        Dim ucount As Short, cfg_file As String
        Dim i As Short, rc As Short
        Dim databasename As String

        Dim db_desc_value As String
        Dim ok As Boolean, driverlist As String
        Dim newrow As DataRow, found As Boolean
        Dim ucase_dbs As String
        Dim msg As String
        Dim DB_List As DB_list_type
        Dim DBI As AQTDatabase
        Dim new_dbi_created As Boolean
        Dim needs_authentication As Boolean

        Dim dbname As String
        Dim pos As Short, oracle_user_desc As String
        Dim have_djdb_or_picklist As Boolean
        Dim maxs As Short, maxi As Short, path As String
        Dim pwd_max As Integer, pref_size As Integer
        Dim keystr As String
        Dim desc As String
        Dim j As Short

        Dim ini_type As String, ini_path As String
        Dim theDBI As AQTDatabase, new_connection As Boolean
        Dim retrievepwd As String, token As String, i_Chr1 As Integer, j_Chr As Integer
        Dim dbsysowner_var As String, sysdbchar As String, nls_date_format As String
        Dim keyword As String
        Dim db_appl As String, db_version As String, db_site_version As String, db_version_number As String
        Dim ver_number As Double
        Dim message_level As Integer
        Dim mess8 As String, dbc As String, dboname As String
        Dim set_uncommitted_read As Boolean
        Dim prompt As String
        Dim db_type_old As String, is_telnet_session As String

        Dim sapversion As String
        Dim sapversionnumber As Double
        Dim zmsg As String

        Dim dftdir As String
        Dim temp1 As String
        Dim default_db_ini As String, default_db_adm As String, default_db_cfg_type As String
        Dim default_db_adm_from_settings As String
        Dim default_db_ini_group As String
        Dim dbs_type As String
        Dim use_default_adm_file As Boolean
        Dim ini_prefix As String
        Dim is_ini_prefix As Boolean
        Dim ok_btn As Boolean
        Dim fun As AQTCfgOptions
        Dim dirn1 As String
        Dim dbgroup As AQTDBGroup
        Dim ini_file_name As String
        Dim thedbname As String
        Dim orig_conn As String
        Try

            connectinfo = ""
            i = 0
            dbname = ""
            rc = 0
            databasename = ""
            ucase_dbs = ""
            ok = False
            driverlist = ""
            newrow = Nothing
            found = False
            ok_btn = False
            i_Chr1 = 0
            db_version_number = ""
            ver_number = 0
            ver_number = 0
            message_level = 0

            ini_type = ""
            ini_path = ""
            pos = 0
            oracle_user_desc = ""
            have_djdb_or_picklist = False

            theDBI = Nothing
            use_default_adm_file = False
            is_ini_prefix = False

            ' The connection string is kept as the caller passed it, before any UID/PWD or app tag
            ' is appended. History stores this copy, so for a caller-supplied string the saved
            ' entry holds no password unless one was already in it.
            orig_conn = conn
            init_DB_list_type(DB_List)

            ' Error paths set this return value and jump to the_exit. The success path leaves it
            ' empty.
            do_connect = ""

            ' A non-empty conn means the caller supplied a full connection string rather than a
            ' DSN name. This flag later decides which fields go to history and whether
            ' DBI.connect_string is kept.
            new_connection = (conn <> "")
            If drivername = "" Then
                ' The driver is first looked up from the DSN name. When a connection string was
                ' supplied, the driver named in that string replaces it.
                drivername = get_driver_for_dbs(dbs)
                If new_connection Then drivername = get_driver_from_conn_string(conn)
            End If

            driverlist = opt.driverlist.value
            If driverlist <> "" Then
                ' driverlist holds driver names, each ending in ";", and the check is a
                ' case-insensitive substring test. For example, the list
                ' "SQLSRV32.DLL;ODBCJT32.DLL;" admits the driver "sqlsrv32.dll". An empty list
                ' lets every driver through.
                If InStr(1, driverlist, drivername & ";", CompareMethod.Text) = 0 Then
                    do_connect = "You are not authorised to connect to this database"
                    GoTo the_exit    'the GoTo system is used in some subs in the db() and dbtab() classes,
                    ' which makes it more fiddly to change to try-catch
                End If
            End If

            If Not batchmode Then
                ' Unless regtype is "R" or "X", a third sign-on is refused once Databases already
                ' holds two entries. Batch mode skips this check.
                If Databases.Databases.Count >= 2 And regtype <> "R" And regtype <> "X" Then
                    do_connect = "In the Evaluation version you can only sign onto 2 databases. Sorry."
                    GoTo the_exit
                End If
            End If

            'passwords in ODBC sign on for sybase are case sensitive
            ' so do not convert to upper

            Dim oracle_priv As String

            oracle_priv = ""
            ' The privilege text (for example " as SYSDBA") is appended only for Oracle drivers.
            ' It is used only in the DSN branch below, where it follows the password inside the
            ' PWD value.
            If InStr(1, drivername, "oracle", CompareMethod.Text) > 0 Then
                If Oracle_User_type <> "" Then oracle_priv = " as " & Oracle_User_type
            End If

            If sb IsNot Nothing Then
                sb.Text = "Signing onto " & If(conn <> "", "database", dbs) & " " & db_desc_value & " - please wait"
                If sb2 IsNot Nothing Then sb2.Text = sb.Text
                DoEvents()
            End If

            j = 1

            ' When no connection string was given, one is built from the DSN. Example: dbs
            ' "SALES", uid "u1", pwd "p1" and Oracle_User_type "SYSDBA" give
            ' "DSN=SALES;UID=u1;PWD=p1 as SYSDBA;", followed by "Database=x;" when database is
            ' "x".
            If Len(conn) = 0 Then
                conn = "DSN=" & dbs & ";"
                If Len(uid) > 0 Then
                    If Len(pwd) > 0 Then
                        conn = conn & "UID=" & uid & ";PWD=" & pwd & oracle_priv & ";"
                    Else
                        conn = conn & "UID=" & uid & ";"
                        db_desc_value = "(with no password)"
                    End If
                Else
                    db_desc_value = "(with no userid/password)"
                End If
                If Len(database) > 0 Then conn = conn & "Database=" & database & ";"
            Else
                ' For a supplied connection string, UID and PWD are added only when both are
                ' non-empty. The MySQL entry type then renames every ";PWD=" in the string to
                ' ";PASSWORD=".
                If add_userid_to_connection_string Then
                    'don't add blanket pwd
                    If uid <> "" And pwd <> "" Then
                        conn = conn & "UID=" & uid & ";PWD=" & pwd & ";"
                    End If
                    If entrytype = AQT_MYSQL Then
                        conn = Replace(conn, ";PWD=", ";PASSWORD=")
                    End If
                End If
            End If

            j = j + 1

            ' The licence part of regname, from "(license" onward, goes through removebrak and is
            ' appended after a dot. An empty desc adds nothing.
            pos = InStr(regname, "(license")
            If pos > 0 Then
                desc = "." & removebrak(Mid$(regname, pos))
            Else
                desc = ""
            End If

            ' The app tag joins the major, minor and build numbers with no separators, then adds
            ' the user. Version 10.2.5 with realuser "u1" and no licence text gives "AQTv1025.u1".
            keystr = "AQTv" & My.Application.Info.Version.Major & My.Application.Info.Version.Minor & _
                    My.Application.Info.Version.Build & "." & realuser & desc

            needs_authentication = False
            ' Sybase and SQL Server drivers receive the app tag, and Sybase also receives the host
            ' name up to its first dot. Only these two driver families get a connect timeout set
            ' below.
            If InStr(1, drivername, "sybase", CompareMethod.Text) > 0 Or InStr(1, drivername, "Adaptive Server Enterprise", CompareMethod.Text) > 0 Then
                If hostname = "" Then hostname = get_host_name()
                conn = conn & "app=" & keystr & ";hostname=" & text_before(hostname, ".") & ";"
                needs_authentication = True
            ElseIf InStr(1, drivername, "sql server", CompareMethod.Text) > 0 Then
                conn = conn & "app=" & keystr & ";"
                needs_authentication = True
            End If

            j = j + 1

            ' If dbenv cannot supply a connection object, its error text becomes the result and
            ' nothing is registered.
            DB = dbenv.CreateConnection()
            If DB Is Nothing Then
                do_connect = dbenv.GetError
                GoTo the_exit
            End If

            j = j + 1

            If needs_authentication Then
                DB.SetConnectTimeout(SQL_MAX_COLUMN_NAME_LEN)
            End If
            j = j + 1

            connectinfo = New String(Chr(0), 500)

            ' replace_pwd_string is applied so the trace does not hold the raw connection string.
            If dbug Then mod_trace("Connecting to database with " & replace_pwd_string(conn, ";"), drivername, "", "", "", "", "", "", "")

            Dim nologin As Boolean = False

            ' rc 0 and 1 are treated as success, and 100 means insufficient information. Any other
            ' value is a failure.
            rc = DB.Connect(conn, prompt_type, calling_form)

            If dbug Then mod_trace("Connect completed with rc=" & rc, "", "", "", "", "", "", "", "")

            If rc = 100 Then

                do_connect = "100"
                If sb IsNot Nothing Then
                    sb.Text = "Signon failed - insufficient information supplied"
                    ' The hint about Advanced > Prompt for Missing Info is added only when the
                    ' caller asked for no prompting (prompt_type 0).
                    If prompt_type = 0 Then
                        sb.Text = sb.Text & ". Use Advanced > Prompt for Missing Info"
                    End If
                    If sb2 IsNot Nothing Then sb2.Text = sb.Text
                End If

                GoTo the_exit
            End If

            j = j + 1

            If rc <> 0 And rc <> 1 Then
                If Not batchmode Then
                    ' Outside batch mode, a failed DSN whose name contains "access", "Files" or
                    ' "Prog" (in any case) gets one retry with prompt type 1 and no parent form.
                    ' If the retry succeeds, control skips straight to the_outcome.
                    If InStr(1, dbs, "access", CompareMethod.Text) > 0 Or InStr(1, dbs, "Files", CompareMethod.Text) > 0 Or InStr(1, dbs, "Prog", CompareMethod.Text) > 0 Then
                        rc = DB.Connect(conn, 1, Nothing)
                        If rc = 0 Or rc = 1 Then GoTo the_outcome
                    End If
                End If

                do_connect = DB.GetError()
                ' Driver messages can contain Chr(0) characters, so they are removed before the
                ' explanation is appended. A 64-bit process is told to use the 32-bit build, and a
                ' 32-bit process the 64-bit build.
                If do_connect.Contains("architecture mismatch") Then
                    do_connect = Replace(do_connect, Chr(0), "") & vbCrLf & vbCrLf & _
                    "This problem happens if you are using " & IIf(is_64bit_mode(), "64", "32") & _
                    "-bit AQT to access a " & IIf(is_64bit_mode(), "32", "64") & _
                    "-bit ODBC Driver. " & "You need to use the " & IIf(is_64bit_mode(), "32", "64") & "-bit AQT to connect to this Datasource."
                End If
                If do_connect.Contains("SQLAllocHandle on SQL_HANDLE_ENV") And drivername.Contains("DB2") Then
                    do_connect = Replace(do_connect, Chr(0), "") & vbCrLf & vbCrLf & _
                    "To resolve this problem you need to be a member of the DB2USERS or DB2ADM group."
                End If

                ' The failed connection object is released here, so no AQTDatabase is created for
                ' it.
                DB = Nothing

                GoTo the_exit
            End If

            j = j + 1
the_outcome:

            If sb IsNot Nothing Then
                sb.Text = "Signon successful"
                If sb2 IsNot Nothing Then sb2.Text = sb.Text
                DoEvents()
            End If

            ' j is only a progress marker. The Catch block reports it, so a maintainer can tell
            ' which stage threw, and it is reset to fixed markers (100, 200, 250) further down.
            j = SQL_ACCESSIBLE_PROCEDURES

            DBI = New AQTDatabase

            ' The new database is added to Databases before reset_dbslist runs, so the rebuilt
            ' list already includes it.
            Databases.Add(DBI)
            j = j + 1

            reset_dbslist()

            j = j + 1
            DBI.dbms_name = DB.Properties.Name
            DBI.dsn_name = dbs
            DBI.dbobj = DB

            DBI.dbms_name = DB.Properties.Name
            DBI.dsn_name = dbs
            DBI.dbobj = DB

            j = j + 1
            ' The same aqtoptions instance is handed to the connection object, so later changes
            ' through DBI.aqtopt (such as ColtypeFix for Vertica) are seen by DB.
            DBI.aqtopt = New aqtdbinterface.aqtoptions
            setup_aqtoptions(DBI.aqtopt, DBI)
            DB.Options = DBI.aqtopt

            j = j + 1

            If save_connection Then

                j = j + 1

                ' The global disable_save_pwd option overrides the caller's save_pwd request.
                If opt.disable_save_pwd.value = True Then
                    save_pwd = False
                End If
                j = j + 1
                DB_List.dbs = dbs
                DB_List.Desc = ""
                DB_List.driver = drivername
                DB_List.entrytype = entrytype

                ' For a supplied connection string, history keeps only the original string. uid,
                ' and pwd when allowed, are added only if the caller asked for them to be
                ' appended. For a DSN sign-on, the individual fields are kept instead.
                If new_connection Then
                    DB_List.uid = ""
                    DB_List.pwd = ""
                    DB_List.database = ""
                    DB_List.prompt_type = 0
                    DB_List.oracle_priv = ""
                    DB_List.connect_string = orig_conn
                    If add_userid_to_connection_string Then
                        DB_List.uid = uid
                        If save_pwd Then
                            ' Passwords are passed through do_enc before being stored, never kept
                            ' as typed.
                            DB_List.pwd = do_enc(pwd, 2)
                        End If
                    End If
                Else
                    DB_List.uid = uid
                    If save_pwd Then
                        DB_List.pwd = do_enc(pwd, 2)
                    Else
                        DB_List.pwd = ""
                    End If
                    DB_List.database = database
                    ' do_not_save_prompt_type stores 0, so a later reconnect from history will not
                    ' prompt even if this sign-on did.
                    DB_List.prompt_type = IIf(do_not_save_prompt_type, 0, prompt_type)
                    DB_List.oracle_priv = Oracle_User_type
                    DB_List.connect_string = ""

                End If

                j = j + 1
                database_history(DB_List)

            End If

            j = j + 1

            ' set transaction isolation; uncommitted read only if set in the preferences
            set_uncommitted_read = opt.uncommitted_read(DBI)
            db_isolation(DBI, set_uncommitted_read)

            Dim dbsysowner As String
            Dim use_odbc_functions As Boolean
            Dim dbs_inifile As String, nlsON As Boolean, ini_ver As Short
            Dim cfg_file_type As String, mess7 As String, aqt_type As String
            Dim rowid_name As String, oracle_sysowner As String
            Dim dbse As String, dbse2 As String, dbse3 As String
            Dim token_rc As Short
            Dim i_tok As Short
            Dim sstmt As String, db2_instance_table As String
            Dim cfg_ident_pos, cfg_ident As Short
            Dim ODBC_Version As Short
            Dim newftdb As String
            Dim cfgroup, cfgroup_usr As String
            Dim cfgroup_adm_from_settings As String
            Dim default_filename As String, user_filename As String
            Dim cfgfolder As String
            Dim use_user_cfgfile As Boolean, use_alt_configs As Boolean
            Dim default_filename_full As String, user_filename_full As String

            sapversion = ""
            sapversionnumber = 0

            dbs_inifile = ""
            dbsysowner = ""
            dbsysowner_var = ""
            sysdbchar = ""
            sstmt = ""
            dbse = ""
            dbse2 = ""
            dbse3 = ""
            rowid_name = ""
            oracle_sysowner = ""
            db2_instance_table = ""

            dftdir = ""
            temp1 = ""

            Dim ii As Integer
            Dim s3 As String
            use_odbc_functions = False

            default_db_ini = ""
            default_db_adm = ""
            default_db_cfg_type = ""

            default_db_adm_from_settings = ""
            dbs_type = ""

            ini_prefix = ""

            default_filename = ""
            user_filename = ""
            cfgroup_usr = ""

            If dbug Then mod_trace("get_dbinfo", CStr(ini_ver), "", "", "", "", "", "", "")

            If sb IsNot Nothing Then
                sb.Text = "Getting information on your database"
                If sb2 IsNot Nothing Then sb2.Text = sb.Text
                DoEvents()
            End If

            DBI.dbms_ver = DB.Properties.Version
            DBI.dbms_owner = DB.Properties.Owner

            j = j + 1
            ' For MySQL the user is left empty here, because the connection's User property is not
            ' used for it.
            If InStr(1, DBI.dbms_name, "MySQL", CompareMethod.Text) = 0 Then
                DBI.dbms_user = DB.Properties.User
            Else
                DBI.dbms_user = "" 'retrieve for mysql elsewhere
            End If

            drivername = DB.Properties.Driver_name
            DBI.driver_name = drivername
            DBI.driver_ver = DB.Properties.Driver_version

            ' Only the first character is upper-cased, in place: "dbo" becomes "Dbo".
            ' One-character owners are left as they are.
            If Len(DBI.dbms_owner) > 1 Then
                Mid$(DBI.dbms_owner, 1, 1) = UCase(Mid$(DBI.dbms_owner, 1, 1))
            End If

            j = j + 1
            If ralmevel Then
                If DBI.Name = "aqtdemo2" Then
                    DBI.dbms_owner = "owner"
                End If
            End If

            DBI.dbms_char_left = (DB.Properties.Char_left)
            ' The right quoting character starts equal to the left. The type-specific cases and
            ' the deliml/delimr cfg options below can change either one.
            DBI.dbms_char_right = (DBI.dbms_char_left)
            DBI.need_data_len = DB.Properties.Need_data_len
            DBI.dbsasync = DB.Properties.Supports_async
            DBI.txn_option = DB.Properties.Txn_option
            DBI.txn_capable = DB.Properties.Txn_capable
            DBI.getdata = DB.Properties.Getdata_extensions
            DBI.getdata_anycolumn = DB.Properties.Getdata_anycol
            DBI.casenames = DB.Properties.Namecase

            j = j + 1
            ' When ralmevel is set, the DBMS name is forced from the DSN suffix or name, and for
            ' DB2 sources the version is asked for interactively, with a default when left blank.
            If ralmevel Then
                If Right(dbs, 3) = "390" Then
                    DBI.dbms_name = "DB2"
                    DBI.dbms_ver = InputBox("Enter database version (default is 8.02)")
                    If DBI.dbms_ver = "" Then DBI.dbms_ver = "8.02"
                End If
                If Right(dbs, 3) = "400" Then
                    DBI.dbms_name = "DB2/400"
                    DBI.dbms_ver = InputBox("Enter database version (default is 5.2)")
                    If DBI.dbms_ver = "" Then DBI.dbms_ver = "5.2"
                End If
                If dbs = "Netezza" Then
                    DBI.dbms_name = "NetezzaSQL"
                End If
                If dbs = "IDMS" Then
                    DBI.dbms_name = "CA-IDMS"
                End If
                If dbs = "HPSQLMX" Then
                    DBI.dbms_name = "Nonstop" 'must be the same name as the cfg file
                End If

                If dbs = "REDBRICK" Then
                    DBI.dbms_name = "redbrick"
                End If
            End If

            'add a value to the db class dbms_ver_number
            pos = InStr(DBI.dbms_ver, ".")
            ' The version keeps its first field and the numeric value of everything after the
            ' first dot. Example: "10.50.1600" gives Mid "50.1600", Val 50.16, and the string
            ' "10.50.16", so DBI.ver becomes 10.5. A version with no dot is used whole.
            If pos = 0 Then
                db_version_number = DBI.dbms_ver
            Else
                db_version_number = Left(DBI.dbms_ver, pos - 1) & "." & Val(Mid$(DBI.dbms_ver, pos + 1))
            End If
            DBI.ver = Val(db_version_number)

            j = j + 1
            ini_ver = 0

            nlsON = False

            keywords = ""

            cfg_file_type = ""
            dbs_inifile = ""
            cfg_ident = 0
            DBI.inifile = ""
            default_db_adm = ""
            default_db_cfg_type = "?"

            ini_file_name = ""

            ' An empty inidir option means cfg files are looked for next to the executable. A
            ' trailing backslash is ensured so file names can be appended directly.
            dftdir = IIf(opt.inidir.value = "", My.Application.Info.DirectoryPath, opt.inidir.value)
            If Not dftdir.EndsWith("\") Then
                dftdir = dftdir & "\"
            End If

            Dim changed_name, use_defined_db_name, use_this_db_name As Boolean
            Dim ini_num As Short
            use_defined_db_name = False

            ' Settings dbs0 to dbs50 are scanned in order, and the first match wins. A value
            ' starting with "*" matches if it appears anywhere in dbms_name. Otherwise it must be
            ' a case-insensitive prefix: "Microsoft SQL" matches "Microsoft SQL Server". Blank
            ' entries are skipped.
            For ini_num = 0 To 50
                ini_type = INIFILES
                ini_path = "dbs" & ini_num
                s3 = Get_Setting(ini_type, ini_path, "", False, False)
                use_defined_db_name = False

                If s3.StartsWith("*") Then
                    use_defined_db_name = True
                    s3 = Mid(s3, 2)
                End If
                ii = Len(s3)

                'abandon if field is blank to save time
                If ii > 0 Then
                    If use_defined_db_name Then
                        use_this_db_name = (InStr(DBI.dbms_name, s3, CompareMethod.Text) > 0)
                    Else
                        use_this_db_name = (UCase$(Left(s3, ii)) = UCase$(Left(DBI.dbms_name, ii)))
                    End If
                    If use_this_db_name Then

                        'get config file name
                        ini_path = "ini" & ini_num
                        ' The matching index supplies three related settings: ini<n> (cfg base
                        ' name), adm<n> (admin cfg base name) and type<n> (the type code that
                        ' drives the Select Case blocks below). An empty ini<n> leaves DBI.inifile
                        ' empty, which later means ODBC-only mode.
                        ini_file_name = Get_Setting(ini_type, ini_path, "", False, False)
                        dbs_inifile = ini_file_name & ".cfg"

                        'changed to allow for entirely different cfg file names
                        If ini_file_name = "" Then
                            DBI.inifile = ""
                        Else
                            DBI.inifile = dftdir & dbs_inifile
                        End If


                        ini_path = "adm" & ini_num
                        default_db_adm_from_settings = Get_Setting(ini_type, ini_path, "", False, False)
                        If default_db_adm_from_settings = "" Then
                            ' Without an explicit adm<n> setting, the admin file name is derived
                            ' from the cfg name: "mysql" gives "mysql_adm".
                            default_db_adm = ini_file_name & "_adm"
                        Else
                            default_db_adm = default_db_adm_from_settings
                        End If
                        ini_path = "type" & ini_num
                        default_db_cfg_type = Get_Setting(ini_type, ini_path, "", False, False)

                        Exit For

                    End If
                End If
            Next

            j = j + 1

            use_alt_configs = False

            ' With AltCfgFileSearch on, a cfg named after the DSN (spaces changed to underscores,
            ' for example "My DSN" gives "My_DSN.cfg") takes priority. Next comes one named after
            ' the driver file up to its first dot ("SQLSRV32.DLL" gives "SQLSRV32.cfg"). A
            ' matching "<name>_adm.cfg" becomes the admin file.
            If opt.AltCfgFileSearch.value = True Then
                Dim dbs_inifile_2, s4, s5 As String, dbs_inifile_3 As String
                s3 = ""
                s4 = Replace$(DBI.dsn_name, " ", "_")
                s5 = text_before(DBI.driver_name, ".")
                dbs_inifile_3 = dftdir & s4 & ".cfg"
                dbs_inifile_2 = dftdir & s5 & ".cfg"
                If fileexists(dbs_inifile_3, True) Then
                    DBI.inifile = dbs_inifile_3
                    dbs_inifile_3 = s4
                    use_alt_configs = True
                ElseIf fileexists(dbs_inifile_2, True) Then
                    DBI.inifile = dbs_inifile_2
                    dbs_inifile_3 = s5
                    use_alt_configs = True
                End If
                s3 = dftdir & dbs_inifile_3 & "_adm.cfg"
                If fileexists(s3, True) Then
                    DBI.adm_inifile = s3
                End If
            End If

            ' This applies only when inidir points at the program folder and the chosen cfg is
            ' missing there. If the same file exists in the folder from
            ' get_default_directory("c"), that folder is adopted and saved as CfgDir, so later
            ' sign-ons look there directly.
            If opt.inidir.value = My.Application.Info.DirectoryPath And DBI.inifile <> "" Then
                If Not fileexists(DBI.inifile, True) Then
                    cfgfolder = get_default_directory("c")
                    default_filename_full = cfgfolder & "\" & dbs_inifile
                    If fileexists(default_filename_full, True) Then
                        DBI.inifile = default_filename_full
                        opt.inidir.value = cfgfolder
                        Save_Setting(OPTIONS, "CfgDir", opt.inidir.value, False, False, False)
                    End If
                End If
            End If

            ' If no admin file was chosen yet, the derived name is tried. When it does not exist,
            ' or no settings entry matched, default_adm.cfg is used and use_default_adm_file is
            ' recorded on the group further down.
            If DBI.adm_inifile = "" Then
                DBI.adm_inifile = dftdir & default_db_adm & ".cfg"
                If Not fileexists(DBI.adm_inifile, True) Then default_db_adm = ""
                If default_db_adm = "" Then
                    default_db_adm = "default_adm"
                    use_default_adm_file = True
                Else
                    use_default_adm_file = False
                End If
                DBI.adm_inifile = dftdir & default_db_adm & ".cfg"

            End If

            j = j + 1

            If DBI.inifile <> "" Then

                ' A version-specific variant is preferred when present. It uses the major version:
                ' "sqlserver.cfg" with dbms_ver "10.50.1600" becomes "sqlserver_v10.cfg". The last
                ' four characters are dropped, so the name is expected to end in ".cfg".
                newftdb = Left(DBI.inifile, Len(DBI.inifile) - 4) & "_v" & Val(text_before(DBI.dbms_ver, ".")) & ".cfg"

                If fileexists(newftdb, True) Then DBI.inifile = newftdb
            End If

            j = j + 1

            If DBI.adm_inifile <> "" Then

                newftdb = Left(DBI.adm_inifile, Len(DBI.adm_inifile) - 4) & "_v" & Val(text_before(DBI.dbms_ver, ".")) & ".cfg"

                If fileexists(newftdb, True) Then DBI.adm_inifile = newftdb
            End If

            j = j + 1

            ' The per-user admin file name comes from the admin file: "mysql_adm.cfg" gives
            ' "mysql_adm_usr.cfg".
            DBI.adm_inifile_usr = Left(DBI.adm_inifile, Len(DBI.adm_inifile) - 4) & "_usr.cfg"

            ' These name-based type codes are applied after the settings lookup, so they replace
            ' any type<n> value for Access, SAP, MaxDB, text, Excel, Btrieve, Teradata, 1010 and
            ' Vertica sources.
            If UCase$(Left$(DBI.dbms_name, 3)) = "ACC" Then default_db_cfg_type = "A"
            If UCase$(Left$(DBI.dbms_name, 3)) = "SAP" Then default_db_cfg_type = "Z" 'sap uses system cfg file
            If UCase$(Left$(DBI.dbms_name, 5)) = "MAXDB" Then default_db_cfg_type = "Z" ' z config file covers maxdb
            If UCase$(Left$(DBI.dbms_name, 4)) = "TEXT" Then default_db_cfg_type = "T"
            If UCase$(DBI.dbms_name) = "EXCEL" Then default_db_cfg_type = "L"
            If DBI.dbms_name = "BTRIEVE" Then default_db_cfg_type = "W"
            If UCase$(Left$(DBI.dbms_name, 4)) = "TERA" Then default_db_cfg_type = "R"

            j = j + 1
            If DBI.dbms_name.StartsWith("1010") Then default_db_cfg_type = "10"

            If DBI.dbms_name.StartsWith("Vertica ") Then default_db_cfg_type = "VE"

            ' SQLDescribeParam support is assumed on both objects. Only the Informix case below
            ' turns it off, for driver versions containing "3.82".
            DB.Properties.Supports_SQLDescribeParam = True

            DBI.dbsysowner = ""

            DBI.datechar = Chr(39) ' single quote for date char
            DBI.rowid_name = ""
            DBI.supports_SQLDescribeParam = True

            j = j + 1

            ' These per-type defaults set name quoting, name case, the system owner prefix and the
            ' row-id expression. They are written to both DBI and the connection properties so the
            ' two stay in step. cfg file options loaded later can override any of them.
            Select Case default_db_cfg_type
                Case "D", "3", "4" 'db2
                    DB.format_binstart = "x'"
                    DB.format_binend = "'"
                    DBI.rowid_name = "RID(:) as RID"

                Case "M" 'sql server
                    DBI.casenames = 3 ' lower case as column names are lower case.

                    DBI.dbsysowner = "dbo."
                    DBI.dbms_char_left = Chr(34)
                    DBI.dbms_char_right = Chr(34)

                    DBI.dbms_char_left = "["
                    DBI.dbms_char_right = "]"

                    DB.Properties.Char_left = "["
                    DB.Properties.Char_right = "]"

                    DB.Properties.Namecase = 3

                Case "S", "Q", "SQ"
                    DBI.dbms_char_left = Chr(34)
                    DBI.dbms_char_right = Chr(34)
                    DBI.casenames = 3
                    DB.Properties.Char_left = Chr(34)
                    DB.Properties.Char_right = Chr(34)
                    DB.Properties.Namecase = 3

                Case "O"
                    DBI.rowid_name = "ROWID"

                Case "E" ' sybase
                    DBI.dbsysowner = "dbo."
                    DBI.casenames = 3
                    DBI.dbms_char_left = Chr(34)
                    DBI.dbms_char_right = Chr(34)
                    DB.Properties.Namecase = 3
                    DB.Properties.Char_left = Chr(34)
                    DB.Properties.Char_right = Chr(34)

                Case "A" 'access
                    DBI.casenames = 3
                    DBI.datechar = "#"
                    DBI.dbms_char_left = "["
                    DBI.dbms_char_right = "]"

                    DB.Properties.Namecase = 3

                Case "Y" ' MySql
                    DBI.dbms_owner = ""

                    DBI.dbsysowner = "dbo."

                    DBI.casenames = 3 ' lower case as column names are lower case.
                    DB.Properties.Namecase = 3

                Case "YY"
                    DBI.dbms_owner = "x"
                    DBI.casenames = 3
                    DB.Properties.Namecase = 3

                Case "P", "RS"
                    DBI.dbms_owner = "x"
                    DBI.dbsysowner = ""
                    DBI.rowid_name = "oid"

                Case "I" ' informix

                    DBI.casenames = 2 ' uppercase column names

                    DBI.rowid_name = "ROWID"
                    DBI.dbsysowner = "informix."

                    If InStr(DBI.driver_ver, "3.82") > 0 Then
                        DBI.supports_SQLDescribeParam = False
                    End If

                    DB.Properties.Namecase = 2 ' uppercase column names

                    If InStr(DBI.driver_ver, "3.82") > 0 Then
                        DB.Properties.Supports_SQLDescribeParam = False
                    End If

                Case "Z"
                    DBI.rowid_name = "SYSKEY"

                Case "T"
                    DBI.dbms_char_left = Chr(34)
                    DBI.dbms_char_right = Chr(34)

                Case "V" 'vsam

                Case "L" ' EXCEL
                    DBI.datechar = "#"

                Case "B"
                    DBI.rowid_name = "ROWID"

                Case "10"
                    DBI.dbms_owner = ""

                Case "VE"
                    DBI.aqtopt.ColtypeFix = True

            End Select

            j = j + 1
            DBI.dformat = AQT_YMD 'default YMD
            DBI.tformat = "HH:mm:ss"
            DBI.tsdelim = " "
            DBI.showts = "S"

            ' Date, time and timestamp formats start as YMD, "HH:mm:ss", a space delimiter and
            ' showts "S". DB2 types show full timestamps, and DB2/390 and DB2/400 use "-" and
            ' dotted times. Oracle and Informix take their formats from the user options.
            Select Case default_db_cfg_type
                Case "D" 'db2
                    DBI.tsdelim = " "
                    DBI.tformat = "HH:mm:ss"
                    DBI.showts = "A"
                    DB.format_tsdelim = " "
                    DB.format_timeformat = "HH:mm:ss"
                Case "3" 'DB2/390
                    DBI.tsdelim = "-"
                    DBI.tformat = "HH.mm.ss"
                    DBI.showts = "A"
                    DB.format_tsdelim = "-"
                    DB.format_timeformat = "HH.mm.ss"
                Case "4" ' db2/400
                    DBI.tsdelim = "-"
                    DBI.tformat = "HH.mm.ss"
                    DBI.showts = "A"
                    DB.format_tsdelim = "-"
                    DB.format_timeformat = "HH.mm.ss"

                Case "O" ' oracle
                    DBI.dformat = opt.date_format(DBI)
                    DB.format_dateformat = opt.date_format(DBI)

                Case "I" ' Informix
                    DBI.dformat = opt.date_format_informix(DBI)
                    DBI.tformat = opt.time_format_informix(DBI)
                    DB.format_dateformat = opt.date_format_informix(DBI)
                    DB.format_timeformat = opt.time_format_informix(DBI)
                Case "Z"
                Case "H"

                    DBI.showts = "A" ' no such thing as a date in SQLMX

            End Select

            j = j + 1

            ' ***************************
            '    UPDATES OF INI FILE NAME
            ' ***************************

            If default_db_cfg_type = "M" And _
            (Left(DBI.dbms_ver, 2) = "07" Or InStr(Left(DBI.dbms_ver, 2), "8") > 0) _
            Or DBI.ver >= 9.0 Then
                ' And binds tighter than Or, so this block is entered for SQL Server 7/8 and for
                ' any type whose version is 9 or higher. The file-name tests inside limit the
                ' changes to the sqlserver cfg files. Version 10 or higher picks the 2008 file, 9
                ' picks 2005, a leading "8" picks 2000, and other versions pick 7.
                Dim ini_file_path As String = IIf(opt.inidir.value = "", My.Application.Info.DirectoryPath, opt.inidir.value) & "\"

                If Right$(DBI.inifile, 13) = "sqlserver.cfg" Then
                    If DBI.ver >= 10 Then
                        default_db_ini_group = ini_file_path & "sqlserver2008.cfg"
                    Else
                        If DBI.ver >= 9 Then
                            default_db_ini_group = ini_file_path & "sqlserver2005.cfg"
                        Else
                            If InStr(Left(DBI.dbms_ver, 2), "8") > 0 Then
                                default_db_ini_group = ini_file_path & "\sqlserver2000.cfg"
                            Else
                                default_db_ini_group = ini_file_path & "sqlserver7.cfg"
                            End If
                        End If
                    End If
                    If fileexists(default_db_ini_group, True) Then DBI.inifile = default_db_ini_group
                End If
                ' Only SQL Server 10 or higher switches the admin file. Each replacement is used
                ' only if the file exists.
                If DBI.adm_inifile.ToLower.Contains("sqlserver_adm.cfg") Then
                    If DBI.ver >= 10 Then
                        dbse3 = ini_file_path & "sqlserver2008_adm.cfg"
                        If fileexists(dbse3, True) Then DBI.adm_inifile = dbse3
                    Else
                        'do not change adm cfg file
                        'limit to SQL 2008 as not sure that SQL 2000 and SQL 2005 are fully compliant
                    End If
                End If
            End If


            j = j + 1
            ' VERSION dependent
            If default_db_cfg_type = "E" Then
                ' get sybase version number and determine which cfg to use
                i = InStr(DBI.dbms_ver, "11.00")
                dbse = ""
                If i > 0 Then
                    dbse = Mid$(DBI.dbms_ver, i + 6, 1)
                Else
                    i = InStr(DBI.dbms_ver, "11.0")
                    If i > 0 Then
                        dbse = Mid$(DBI.dbms_ver, i + 5, 1)
                    End If
                End If

                If dbse = "3" Or dbse = "2" Or dbse = "1" Then
                    If Right$(DBI.inifile, 11) = "sybasee.cfg" Then
                        dbse2 = IIf(opt.inidir.value = "", My.Application.Info.DirectoryPath, opt.inidir.value) & "\sybasee1103.cfg"
                        If fileexists(dbse2, True) Then DBI.inifile = dbse2
                    End If
                End If

            End If

            j = j + 1

            ' DB2 version strings starting "05" switch the generic DB2 UDB and DB2/390 files to
            ' their version 5 variants, again only when the variant exists.
            If default_db_cfg_type = "D" And Left(DBI.dbms_ver, 2) = "05" Then
                If Right$(DBI.inifile, 10) = "db2udb.cfg" Then
                    dbse2 = IIf(opt.inidir.value = "", My.Application.Info.DirectoryPath, opt.inidir.value) & "\db2udb5.cfg"
                    If fileexists(dbse2, True) Then DBI.inifile = dbse2
                End If
            End If

            If default_db_cfg_type = "3" And Left(DBI.dbms_ver, 2) = "05" Then
                If Right$(DBI.inifile, 10) = "db2390.cfg" Then
                    dbse2 = IIf(opt.inidir.value = "", My.Application.Info.DirectoryPath, opt.inidir.value) & "\db23905.cfg"
                    If fileexists(dbse2, True) Then DBI.inifile = dbse2
                End If

            End If

            j = j + 1

            If default_db_cfg_type = "Z" And DBI.ver >= 7.6 Then

                If Right$(DBI.inifile, 9) = "maxdb.cfg" Then
                    dbse2 = IIf(opt.inidir.value = "", My.Application.Info.DirectoryPath, opt.inidir.value) & "\maxdb_v7.cfg"
                    If fileexists(dbse2, True) Then DBI.inifile = dbse2
                End If

            End If

            j = j + 1


            ' MySQL 5 or higher switches both the main and the admin file to their "5" variants,
            ' each one independently and only if present.
            If default_db_cfg_type = "Y" And DBI.ver >= 5 Then  ' version 5.0 and higher
                If Right$(DBI.inifile, 9) = "mysql.cfg" Then
                    dbse2 = IIf(opt.inidir.value = "", My.Application.Info.DirectoryPath, opt.inidir.value) & "\mysql5.cfg"
                    If fileexists(dbse2, True) Then DBI.inifile = dbse2
                End If


                If Right$(DBI.adm_inifile, 13) = "mysql_adm.cfg" Then
                    dbse2 = IIf(opt.inidir.value = "", My.Application.Info.DirectoryPath, opt.inidir.value) & "\mysql5_adm.cfg"
                    If fileexists(dbse2, True) Then DBI.adm_inifile = dbse2
                End If

            End If


            j = j + 1
            If dbug Then mod_trace("cfg=" & DBI.inifile, _
                                   "adm=" & DBI.adm_inifile, _
                                   "always-use-ODBC=" & opt.use_odbc_functions(DBI), _
                                   "", "", "", "", "", "")

            If default_db_cfg_type = "O" And ini_ver = 1 Then
                set_oracle_nls(opt.date_format(DBI), DBI)
            End If

            j = j + 1

            ' db2type covers the DB2 family codes and sqltype covers SQL Server and Sybase. The
            ' raw code is also copied to the connection object so both sides share the same type.
            DBI.db2type = default_db_cfg_type = "D" Or default_db_cfg_type = "3" Or default_db_cfg_type = "4" Or default_db_cfg_type = "X"
            DBI.sqltype = default_db_cfg_type = "M" Or default_db_cfg_type = "E"
            DBI.aqt_type = default_db_cfg_type
            DB.db_type = default_db_cfg_type

            j = j + 1
            DBI.syntaxchk = True

            ' With no cfg file, or when the options say so, catalog information comes from ODBC
            ' functions instead of cfg queries.
            DBI.useodbc = DBI.inifile = "" Or opt.use_odbc_functions(DBI)

            ' The results of the driver's function-support checks are stored for later choice
            ' between ODBC catalog calls and cfg queries.
            DBI.supports_SQLForeignKeys = DB.IsFunctionSupported(60)
            DBI.supports_SQLPrimaryKey = DB.IsFunctionSupported(65)

            DBI.supports_SQLStatistics = DB.IsFunctionSupported(53)
            DBI.supports_SQLTablePrivileges = DB.IsFunctionSupported(70)

            j = j + 1
            ' A named but missing cfg file is reported to the user and the session falls back to
            ' ODBC mode rather than failing the sign-on.
            If DBI.inifile <> "" Then
                If Not fileexists(DBI.inifile, True) Then
                    err_msg("Could not find database config file " & DBI.inifile & _
                        vbCrLf & "System started in default mode")
                    If dbug Then mod_trace("Cannot find cfg file " & DBI.inifile, "", "", "", "", "", "", "", "")
                    DBI.useodbc = True
                End If
            End If

            If dbug Then mod_trace("end of dbinfo", "", "", "", "", "", "", "", "")

            j = j + 1

            ' For type "V" a probe query is run. If it leaves errmsg set, the session switches to
            ' ODBC mode.
            If DBI.aqt_type = "V" Then

                sstmt = "Select count(*) from  X$File"
                SQLExecD(DBI, sstmt, False, "", True, True, Nothing, 0, Nothing)
                'See if find record
                If errmsg <> "" Then
                    DBI.useodbc = True
                End If
            End If

            'set records in the database
            dftdir = IIf(opt.inidir.value = "", My.Application.Info.DirectoryPath, opt.defdir.value)

            temp1 = dftdir
            If Right$(temp1, 1) <> "\" Then
                temp1 = temp1 & "\"
            End If

            DBI.udr_filename = temp1 & LCase$(DBI.dsn_name) & ".udr"
            DBI.have_disconnected = False

            'add info about connection for DB function

            DBI.dbinfo = DB.ConnectInfo
            DBI.uid = uid
            DBI.pwd = pwd
            DBI.uid = uid
            DBI.pwd = pwd
            ' The connection string is kept only for caller-supplied strings, and this is the
            ' extended version including UID/PWD and the app tag.
            If new_connection Then
                DBI.connect_string = conn
            Else
                DBI.connect_string = ""
            End If
            DBI.prompt_type = prompt_type
            DBI.logon_database = database
            DBI.oracleuser = Oracle_User_type
            ' Favourites and key files are per DSN in defdir: DSN "Sales" gives "fav" and "key"
            ' files named "favSales.txt" and "keySales.txt". has_pkfile records whether the key
            ' file already exists.
            DBI.fav_fname = opt.defdir.value & "\fav" & DBI.dsn_name & ".txt"
            DBI.pk_filename = opt.defdir.value & "\key" & DBI.dsn_name & ".txt"
            DBI.has_pkfile = fileexists(DBI.pk_filename, True)
            DBI.db2_instance = ""
            DBI.prompt_type = prompt_type
            DBI.logon_database = database
            DBI.oracleuser = Oracle_User_type
            DBI.fav_fname = opt.defdir.value & "\fav" & DBI.dsn_name & ".txt"
            DBI.pk_filename = opt.defdir.value & "\key" & DBI.dsn_name & ".txt"
            DBI.has_pkfile = fileexists(DBI.pk_filename, True)
            DBI.db2_instance = ""

            j = j + 1
            'get_db_name requires db.supports_sqlforeignkeys to have been set

            dbname = get_db_name(DBI, sb, Nothing)
            DBI.logon_database = dbname
            ' The option profile is assigned before set_db_options and before the disk-cache
            ' checks, which read options through DBI.
            DBI.OptProfile = GetProfileForDbs(DBI)

            set_db_options(DBI)

            If opt.use_disk_cache_schemas(DBI) Or opt.use_disk_cache_objects(DBI) Then DBI.NewCache()

            j = 100
            dbgroup = Nothing

            Dim ok_to_cont As Boolean = True
            ' In ODBC mode the cfg name is cleared, so the group created below is labelled
            ' "(none)".
            If Not DBI.useodbc Then
                dbgroup = DB_Groups.GetGroupwithCfgFile(DBI.inifile)
            Else
                DBI.inifile = ""
            End If

            If ok_to_cont Then

                ' A new group is created and added to DB_Groups for this connection, and
                ' DBI.db_group points to it. Later code reads cfg-driven data from this group.
                dbgroup = New AQTDBGroup
                DB_Groups.Add(dbgroup)

                dbgroup.inifile = DBI.inifile

                If dbgroup.inifile = "" Then dbgroup.inifile = "(none)"

                DBI.db_group = dbgroup

            End If

            If dbug Then mod_trace("***Signon", _
                          dbs, get_dbname(DBI), "", "", "", "", "", "")

            dbgroup.actions.default_cfg = use_default_adm_file


            j = j + 1

            If ok_to_cont Then
                If sb IsNot Nothing Then sb.Text = "Loading cfg file"
                If sb2 IsNot Nothing AndAlso sb IsNot Nothing Then sb2.Text = sb.Text
                DoEvents()

                ' Column types are read before the cfg load. load_system_info fills
                ' dbgroup.options and other group data from the cfg file, which the loop below
                ' then applies.
                getODBC_Coltypes(DBI)

                If DBI.useodbc Then
                    load_system_odbc(DBI)
                End If

                load_system_info(dbgroup, DBI.inifile)

                'load the options from the cfg file
                For Each fun In dbgroup.options

                    ' Options are applied in file order, so a name that appears twice ends with
                    ' its last value. Each one overrides the defaults set by the type blocks
                    ' above.
                    dirn1 = fun.OptionValue
                    ' Option names are compared in lower case, so cfg files may use any case.
                    ' Unknown names are reported only when ralmevel is set.
                    Select Case fun.OptionName.ToLower

                        Case "dateformat"
                            DBI.dformat = dirn1
                            DB.format_dateformat = dirn1

                        Case "timeformat"
                            DBI.tformat = dirn1
                            DB.format_timeformat = dirn1

                        Case "tsdelim"
                            DBI.tsdelim = dirn1
                            DB.format_tsdelim = dirn1

                        Case "showts"
                            DBI.showts = dirn1

                        Case "binstart" ' tandem and sqlserver
                            DB.format_binstart = dirn1
                            DB.format_binstart = dirn1

                        Case "binend"
                            DB.format_binend = dirn1
                            DB.format_binend = dirn1

                        Case "casenames"
                            DBI.casenames = Val(dirn1)
                            DB.Properties.Namecase = Val(dirn1)

                        Case "rowidname"
                            DBI.rowid_name = dirn1

                        Case "deliml"
                            DBI.dbms_char_left = dirn1
                            DB.Properties.Char_left = dirn1

                        Case "delimr"
                            DBI.dbms_char_right = dirn1
                            DB.Properties.Char_right = dirn1

                        Case "tsfix"
                            DB.Options.TimeStampFix = True

                        Case "usepk"
                            DBI.UseSQLPrimaryKey = is_yes(dirn1)

                        Case "useodbc"
                            DBI.useodbc = is_yes(dirn1)


                        ' hasschemas is stored as dbms_owner: "x" when yes and empty when no. The
                        ' same stored values are used for YY, P, RS and 1010 above.
                        Case "hasschemas"
                            If is_yes(dirn1) Then
                                DBI.dbms_owner = "x"
                            Else
                                DBI.dbms_owner = ""
                            End If

                        Case Else
                            If ralmevel Then MsgBox("cfg file has unknown Option " & fun.OptionName)

                    End Select

                Next fun

            End If

            j = j + 1
            ' The keyword list is wrapped in commas, so every entry, including the first and last,
            ' has a comma on each side.
            dbgroup.keywords2 = "," & DBI.dbobj.Properties.keywords & ","

            ' When the group has a database-list query but no system owner was set, dbsysowner is
            ' given the placeholder "xx" so it is no longer empty.
            If Len(dbgroup.dblist_query) > 0 And Len(DBI.dbsysowner) = 0 Then
                DBI.dbsysowner = "xx"
            End If

            sysdbchar = DB.Properties.Sqlserver_dbname

            If ralmevel Then
                If dbs = "HPSQLMX" Then
                    sysdbchar = "\APSGP3(3,380)"
                End If
            End If

            ' For type "H" the catalog and schema are worked out from the SQL Server dbname
            ' property value held in sysdbchar.
            If DBI.aqt_type = "H" Then
                get_sqlmx_catschema(DBI, sysdbchar)
            End If

            set_dbname(DBI)

            ' If the cfg defines a mode query and its showif condition passes (or there is none),
            ' the query is run and the first cell of the result becomes DBI.mode. Empty results
            ' leave mode unchanged.
            If dbgroup.mode_sql <> "" Then
                Dim f3 As Boolean
                If dbgroup.mode_showif <> "" Then
                    f3 = adm_showif(DBI, dbgroup.mode_showif, Nothing)
                Else
                    f3 = True
                End If

                If f3 Then
                    sstmt = Get_System_Query_Text(DBI, dbgroup.mode_sql)

                    If sstmt <> "" Then
                        sstmt = amend_system_query(DBI, sstmt, "", "")
                        disp_colinfo_array_new(DBI, sstmt, Nothing, Nothing, True, "", "", "", Nothing, Nothing, -1, "", False)
                        If query_results_cols > 0 And query_results_rows > 0 Then
                            DBI.mode = query_results(1, 1)
                        End If
                    End If
                End If
            End If

            If Not batchmode Then

                If sb IsNot Nothing Then sb.Text = "Setting up Database Explorer window for " & dbs & " ..."
                If sb2 IsNot Nothing AndAlso sb IsNot Nothing Then sb2.Text = sb.Text
                DoEvents()

                ' The tab receives db and db_group before Show and After_Load run, since those
                ' steps use the connection. The sign-on window is sent back so the new tab stays
                ' in front.
                j = 200
                Dim tb As dbatab
                tb = New dbatab
                j = 250
                tb.MdiParent = dbamdi
                dbamdi.newtab = tb

                tb.db = DBI
                tb.db_group = DBI.db_group

                tb.BringToFront()
                If signon_window IsNot Nothing Then signon_window.SendToBack()
                tb.Show()
                tb.After_Load()


            End If

            If dbug Then mod_trace(DB.DisplayDBInfo, "", "", "", "", "", "", "", "")

            j = j + 1

            ' Oracle NLS settings are applied with the user's date format once the session is set
            ' up.
            If DBI.aqt_type = "O" Then
                set_oracle_nls(opt.date_format(DBI), DBI)
            End If

            'begin transaction to handle non-autocommit databases
            If Not opt.autocommit(DBI) Then
                db_trans(DBI, True, True)
            End If

            j = j + 1

            set_dbname(DBI)

        Catch ex As Exception
            ' Exceptions are reported with the last progress marker j, and the result is set to an
            ' empty string.
            err_msg_simple("do_connect", ex, j.ToString)
            do_connect = ""
        End Try

' All early exits jump here. It sits outside the Try, and the function returns whatever do_connect
' holds at that point.
the_exit:

    End Function

End Module
