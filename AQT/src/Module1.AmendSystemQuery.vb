Option Explicit On

Imports System.Collections.Generic
Imports System.Threading
Imports System.Globalization
Imports System.Collections.ObjectModel
Imports System.IO
Imports System.Security.AccessControl
Imports System.Windows.Forms

Partial Module Module1

    ''' <summary>
    ''' Maps a grid column to the table column or expression it came from. The grid SQL is parsed
    ''' once and the result is cached in the grid info. Returns "" when the grid tag is not grid
    ''' info, and returns whatever was found so far if anything fails.
    ''' </summary>
    Public Function get_actual_colname(db As AQTDatabase, xg As Xceed.Grid.GridControl, colinfo As aqtdbinterface.aqtcolinfo) As String
        Dim colname As String = ""
        Try
            If xg Is Nothing Then Return colinfo.colname
            Dim qb As aqtQB
            Dim x1 As Short
            Dim gridinfo As aqtsqlgridinfo
            Dim g As Xceed.Grid.Column
            If TypeOf xg.Tag Is aqtsqlgridinfo Then
                gridinfo = xg.Tag
            Else
                Return ""
            End If
            Dim q As QCol
            If gridinfo.QB Is Nothing And gridinfo.grid_sql IsNot Nothing Then
                qb = New aqtQB
                qb.InterpretSQL(db, gridinfo.grid_sql, False)
                gridinfo.QB = qb
                ' Grid column x1 (zero-based index x1-1) is linked to query column x1 of the
                ' one-based QCols. Grid columns beyond the parsed count stay unlinked.
                For x1 = 1 To xg.Columns.Count
                    g = xg.Columns(x1 - 1)
                    If TypeOf g.Tag Is aqtdbinterface.aqtcolinfo Then
                        If x1 <= qb.QCols.Count Then
                            CType(g.Tag, aqtdbinterface.aqtcolinfo).QBCol = qb.QCols.Item(x1)
                        End If
                    End If
                Next
            Else
                qb = gridinfo.QB
            End If
            If TypeOf colinfo.QBCol Is QCol Then
                q = colinfo.QBCol
                If q IsNot Nothing Then
                    ' Prefer the real column name. Computed columns fall back to their expression
                    ' text.
                    If q.TabCol IsNot Nothing Then
                        colname = q.TabCol.Colname
                    Else
                        colname = q.Expression
                    End If
                End If
            Else
                If colinfo IsNot Nothing Then colname = colinfo.colname
            End If
        Catch ex As Exception
        End Try
        Return colname
    End Function

    ''' <summary>
    ''' Only changes the query outside ralmevel mode. Matching ignores case.
    ''' </summary>
    Function amend_db2400_system_query(ByVal sql As String) As String
        'swap places between a dot and a slash in a 400 system query.
        If ralmevel Then
            Return sql
        Else
            amend_db2400_system_query = (Replace(sql, "QSYS2.", "QSYS2/", 1, -1, vbTextCompare))
            amend_db2400_system_query = Replace(amend_db2400_system_query, "QSYS.", "QSYS/", 1, -1, vbTextCompare)
        End If
    End Function

    Function amend_oracle_system_query(ByVal db As AQTDatabase, ByVal sql As String) As String
        If opt.UseOracleDBATables(db) Then
            ' Queries on privilege views keep their ALL_ and USER_ names.
            If Not sql.ToUpper.Contains("TAB_PRIVS") Then
                sql = Replace(sql, "ALL_", "DBA_", 1, -1, vbTextCompare)
                sql = Replace(sql, "USER_TAB", "DBA_TAB", 1, -1, vbTextCompare)
            End If
        End If
        Return sql
    End Function

    ''' <summary>
    ''' True only for an Oracle connection whose message contains this code. Every other database
    ''' returns False.
    ''' </summary>
    Function check_return_message(ByVal db As AQTDatabase, ByVal errmsg As String) As Boolean
        'just amend logic for oracle at present
        If db.aqt_type = db.acOracle Then
            If InStr(errmsg, "ORA-00942") Then Return True
        End If
        Return False
    End Function

    Function change_netezza_database(ByVal db As AQTDatabase, ByVal dbname As String) As String
        Dim rc As Short
        change_netezza_database = ""
        Dim sub_name As String = "change_netezza_database"
        Try
            'Saving database/catalog DB=AQT;   owner=DB2TEST
            ' 033[SAVING database/catalog AQT; owner=SCHEMA OWNER
            change_netezza_database = ""
            rc = db.dbobj.SetConnectQualifier(dbname)
            ' Return codes 0 and 1 both count as success. The function returns "" on success and
            ' error text otherwise, and never throws.
            If rc <> 0 And rc <> 1 Then
                change_netezza_database = db.dbobj.GetError()
            End If
            If dbug Then mod_trace(sub_name, dbname, change_netezza_database)
        Catch ex As Exception
            change_netezza_database = ex.Message
        End Try
    End Function

    Public Sub get_schemalist(ByVal db As AQTDatabase)
        Dim dbmox As Boolean
        Try
            ' The list is cleared first, so a failed or empty query leaves it empty rather than
            ' stale.
            db.schemalist.Clear()
            If dbug Then mod_trace("get_schemaobj", db.Name, "", "", "", "", "", "", "")
            Dim schemalist As Collection
            Dim rc2 As schemaobj
            Dim schema_query As Short = db.db_group.schema_query
            If schema_query > 0 Then
                Dim sl As ExSysQuery = Get_System_Query(db, schema_query)
                Dim schemaline As String = sl.text
                If schemaline <> "" Then
                    schemaline = amend_system_query(db, schemaline, schemalist_query:=sl.schemalist_query)
                    Dim maxrows As Integer = opt.Intellisense_MaxItems.value
                    ' Rows are capped at the Intellisense item limit. Only the first column of
                    ' each row becomes a schema name.
                    schemalist = disp_colinfo_collection(db, schemaline, Nothing, Nothing, maxrows, 10, dbmox, True, Nothing, "", False, Nothing)
                    For Each item As Collection In schemalist
                        rc2 = New schemaobj
                        rc2.schemaname = item.Item(1).ToString
                        rc2.db = db
                        db.schemalist.Add(rc2)
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    Public Function get_db2390_explain_schema(ByVal db As AQTDatabase, ByVal db2explain_schema As String) As String
        'used for db2 on mvs.
        Dim response As String
        Dim sItem As String = ""
        Dim sSchema As String = ""
        Dim schemalist As String

        response = ""
        'Process to get current schema if specified as the db2explain schema.
        If db IsNot Nothing Then
            ' Placeholders match case-insensitively. Any other value is used as the schema itself.
            Select Case LCase(db2explain_schema)
                Case "<currentschema>"
                    response = get_connection_parm(db, "currentschema")
                Case "<schemalist1>"
                    schemalist = get_connection_parm(db, "schemalist")
                    ' Takes the first entry of the comma-separated schema list.
                    split_two(schemalist, ",", sItem, sSchema, True)
                    response = sItem
                Case Else
                    response = db2explain_schema
            End Select
        End If
        ' Single quotes are stripped from every result, including a literal schema name.
        response = removechar(response, "'", False)

        Return response
    End Function

    Friend Function do_safe_mode(ByVal db As AQTDatabase, ByVal numrows As Long, ByVal intrans As Boolean, ByVal sql As String) As String
        'called from run_command
        'This is the big one where we revert to production mode from default safe mode.
        'if more rows updated than safenum then fire off a warning, 
        ' and if answer is yes then revert to production mode, else rollback the unit of work
        Try
            Dim ans As Boolean
            do_safe_mode = ""
            ans = False
            ' 12 Feb 2008
            Dim disable As Boolean = (sql.ToLower.StartsWith("trunc") And numrows = -1)
            ' Example: with safenum 100, a statement touching 150 rows goes to the prompt, while
            ' one touching exactly 100 rows goes to the commit branch.
            If (numrows > opt.safenum(db) Or numrows = -1) And Not disable Then
                Dim strnumrows As String
                If numrows = -1 Then
                    strnumrows = "an unknown number of"
                Else
                    strnumrows = numrows.ToString
                End If
                Dim smsg As String = "You have affected " & strnumrows & " rows. "
                Dim opoint As String = "This msg can be switched off with Options>Run SQL>Safe Update Mode"
                Dim answer As MsgBoxResult
                ' Inside a user transaction nothing is committed or rolled back here. The warning
                ' only reminds the user to decide later.
                If intrans Then
                    MsgBox(smsg & vbCrLf &
                           "Use Transaction>Rollback Trans if you wish to rollback this change." & vbCrLf & vbCrLf &
                           opoint, MsgBoxStyle.Exclamation)
                Else
                    '28 Nov 2008
                    If opt.enforce_safemode(db) Then
                        MsgBox(smsg & vbCrLf &
                               "Your change will be rolled back", MsgBoxStyle.Exclamation)
                        ans = False
                    Else
                        answer = MsgBox(smsg & "Do you want this to proceed? " & vbCrLf & "Hit Yes to commit or No to roll back." & vbCrLf & vbCrLf & "Please answer this message promptly as the table is currently locked." & vbCrLf & vbCrLf & opoint, MsgBoxStyle.YesNo Or MsgBoxStyle.Critical Or MsgBoxStyle.Question)
                        ans = answer = MsgBoxResult.Yes
                    End If
                    If ans Then
                        db_commit(db, True, False)
                    Else
                        db_rollback(db, True, True)
                        ' A non-empty return means the change was undone. An empty return means it
                        ' stood or was left to the open transaction.
                        do_safe_mode = "Statement rolled back. " & format_word("row", numrows) & " had been updated"
                    End If
                End If
            Else
                ' Changes within the limit are committed at once outside a transaction.
                If Not intrans Then db_commit(db, True, True)
            End If
        Catch ex As Exception
            err_msg_simple("do_safe_mode", ex.Message)
            do_safe_mode = "Error in do_safe_mode: " & ex.Message
            'roll back the current tx anyway. Not safe to leave it, in an unknown state.
            If Not intrans Then db_rollback(db, False, False)
        End Try
    End Function

    Function amend_system_query(ByVal db As AQTDatabase, ByVal sql As String, Optional ByVal dbname As String = "", Optional ByVal schemalist_query As String = "") As String
        Try
            If db Is Nothing Then Return sql
            If ralmevel Then
                If db.Name = "TEST390" Then
                    Return (Replace(sql, "SYSIBM", "DB2390V6", 1, -1, vbTextCompare))
                ElseIf db.aqt_type = db.acRedBrick Then
                    Return (Replace(sql, "RBW_", "RB.RBW_", 1, -1, vbBinaryCompare))
                ElseIf db.aqt_type = db.acDB2300 Then
                    Return (Replace(sql, "SYSCAT.SEC", "TEST.SEC", 1, -1, vbBinaryCompare))
                End If
            ElseIf db.aqt_type = db.acMYSQL And dbname <> "" Then
                Return (Replace(sql, "database()", "'" & dbname & "'", 1, -1, vbBinaryCompare))
            ElseIf db.aqt_type = db.acSQLMX Then
                Return amend_sqlmx_system_query(db, sql)
            ElseIf db.aqt_type = db.acDB2400 Then
                'swap places between a dot and a slash in a 400 system query.
                If opt.as400_sys_naming_convention(db) Then
                    Return amend_db2400_system_query(sql)
                End If
            ElseIf db.aqt_type = db.acOracle Then
                sql = amend_oracle_system_query(db, sql)
            End If
            'amend schemalist on end of query
            If schemalist_query <> "" Then
                Dim schemalist As String = get_connection_parm(db, "schemalist")
                If schemalist <> "" Then
                    schemalist = Replace(schemalist_query, "<schemalist>", schemalist, 1, -1, vbBinaryCompare)
                    'Now find 'order by' and insert before that if it exists.
                    Dim i% = InStr(sql, "order by", vbBinaryCompare)
                    If i% = 0 Then
                        Return sql & " " & schemalist
                    Else
                        ' Example: "select s from t order by 1" with "where s in (<schemalist>)"
                        ' and schemalist "'A','B'" gives "select s from t where s in ('A','B')
                        ' order by 1".
                        Return Left(sql, i% - 1) & schemalist & " " & Mid(sql, i%)
                    End If
                End If
            End If
            Return sql
        Catch ex As Exception
            ' On error the query comes back as far as it had been amended.
            Return sql
        End Try
    End Function

    Sub CultureSet()
        CultureSet("en-US")
    End Sub

    Sub CultureSet(ByVal AppCulture As String)
        '25 May 10
        '95.7 does not like commas as decimal delimiters in floating point out of TM1.
        'http://www.eggheadcafe.com/community/c-20/486723/force-culture-if-needed-for-.aspx

        Try
            ' The starting culture is saved only once. CultureReset therefore returns to the
            ' culture from before the first change, not the one before the latest change.
            If CurrentCulture Is Nothing Then CurrentCulture = System.Threading.Thread.CurrentThread.CurrentCulture
            If dbug Then mod_trace("Changing culture from " & CurrentCulture.ToString & " to " & AppCulture, "", "", "", "", "", "", "", "")
            'http://msdn.microsoft.com/en-us/library/cs0c4fze.aspx
            Dim var As New CultureInfo(AppCulture)
            ' This affects only the calling thread.
            System.Threading.Thread.CurrentThread.CurrentCulture = var
            Dim dp As Single = 1.2
            ' Probe: 1.2 formats as "1,2" under a culture whose decimal separator is a comma.
            dec_delimiter_is_comma = (dp.ToString = "1,2")
        Catch ex As Exception
            ' An unknown culture name throws in the constructor, which leaves the thread culture
            ' and the comma flag unchanged.
            If dbug Then mod_trace("Unable to change culture " & ex.Message, "", "", "", "", "", "", "", "")
        End Try

    End Sub

    Sub CultureReset()
        Try
            If CurrentCulture IsNot Nothing Then
                If dbug Then mod_trace("Resetting culture to " & CurrentCulture.Name, "", "", "", "", "", "", "", "")
                System.Threading.Thread.CurrentThread.CurrentCulture = CurrentCulture
            End If
        Catch ex As Exception
        End Try
    End Sub

    Function CultureGet() As String
        Try
            ' After CultureSet this returns the saved starting culture, not the one now in force.
            If CurrentCulture Is Nothing Then CurrentCulture = System.Threading.Thread.CurrentThread.CurrentCulture
            Return CurrentCulture.ToString
        Catch ex As Exception
            Return "en-US"
        End Try
    End Function

    Sub show_debug_file()
        Dim tmp As String
        Try
            ' Both the trace file and the editor program must exist before the editor is launched.
            If Not fileexists(dbugfile, True) Then
                MsgBox("Debug file does not exist")
                Exit Sub
            End If
            If fileexists(opt.EditorProgram.value, True) Then
                Shell(Get_EditFile_Command(dbugfile), AppWinStyle.NormalFocus)
            Else
                MsgBox("Editor program " & opt.EditorProgram.value & " not found. Set this in Options")
            End If
        Catch ex As Exception
            tmp = "Error at show_debug_file " & ex.Message
            err_msg(tmp)
        End Try
    End Sub

    Sub set_dbname(ByVal db As AQTDatabase)
        'lookup the dbname in the dboptions file. 
        Dim dbname As String
        Dim newname As String
        Dim newname2 As String = ""
        Dim dbtitle_options As Collection
        Dim user As String
        Dim instance As String
        Dim dbname_config As String = ""
        Dim config As String = ""
        Dim config_name As String = ""
        Dim x As Short
        Try
            dbname_config = ""
            dbtitle_options = splitup_line_coll(opt.DBTitle(db), ";")
            For Each item As String In dbtitle_options
                'DBTitle consists of a series of config strings separated by semicolons, one for each type of database
                'e.g. O;:db:<user>;MS;<dbs>;em;<db>;
                'A config string consists of a single letter(database type) or a null followed by the configs for that db type, separated by a colon.
                'Split_two; returns the part of the string in front of the colon in config, and the part after it in config_name
                'If config_name is null, it gets set to config (i.e there is only one config for that database) 
                'and config (and config_name) (the database type in front of the colon, or a null string if not present) gets set to null. 
                split_two(item, ":", config, config_name)
                ' An item without a colon applies to every database type.
                If config_name = "" Then
                    config_name = config
                    config = ""
                End If
                'we have found the correct dbtitle_config for this database if config is not null and agrees with the aqt_type,
                'or if config is null (we ran out of options before finding a match)
                'dbtitle_config is a user-specified string of standard and code items to be put together in this order, 
                'to form the database name that will be displayed to the user in various list boxes.  
                If config = "" Or StrComp(config, db.aqt_type, vbTextCompare) = 0 Then
                    dbname_config = config_name : Exit For
                End If
            Next
            newname = db.dsn_name ' set basically.  If we don't know the convention the default is form the odbc name
            If opt.use_server_name(db) And Microsoft.VisualBasic.Left(db.dbobj.Properties.Name, 3) = "Ora" Then dbname_config = "<instance>" : newname2 = db.logon_database
            ' This overrides the instance form chosen on the line above.
            If opt.show_user_in_dbname(db) Then dbname_config = "<dbs> <userB>"
            'if options are not set then you only get the dbs (data source name)
            If dbname_config = "" Then dbname_config = "<dbs>"
            newname = dbname_config
            newname = Replace(newname, "<dbs>", db.dsn_name, 1, -1, vbBinaryCompare)
            ' An empty data source name would give no title, so a fixed fallback is used. Later
            ' tags are still replaced into the template.
            If newname = "" Then newname = "db"
            newname = Replace(newname, "<user>", db.dbms_user, 1, -1, vbBinaryCompare)
            ' used when you wish to display the user in the databasename.
            If db.dbms_user = "" Then user = "" Else user = "(" & db.dbms_user & ")"
            ' Example: "<dbs> <userB>" with data source SALES and user bob gives "SALES (bob)".
            ' With no user, the trailing space is trimmed and the result is "SALES".
            newname = Replace(newname, "<userB>", user, 1, -1, vbBinaryCompare)
            newname = Replace(newname, "<dbname>", db.logon_database, 1, -1, vbBinaryCompare)
            newname = Replace(newname, "<instance>", db.dbobj.Properties.Sqlserver_dbname, 1, -1, vbBinaryCompare)
            newname = Replace(newname, "<orapriv>", db.oracleuser, 1, -1, vbBinaryCompare)
            ' used when you wish to display a privileged user in the databasename.
            If db.oracleuser = "" Then instance = "" Else instance = "(" & db.oracleuser & ")"
            newname = Replace(newname, "<oraprivB>", instance, 1, -1, vbBinaryCompare)
            newname = newname.Trim
            dbname = newname
            ' Display names must differ between databases. If another entry already holds "SALES",
            ' try "SALES (1)", then "SALES (2)", and so on.
            For x = 1 To 50
                For Each item As AQTDatabase In Databases.Databases
                    ' The database being named is skipped, so it may keep the name it already has.
                    If Not Object.Equals(item, db) Then
                        If item.Name = dbname Then GoTo trynextone
                    End If
                Next
                Exit For
trynextone:
                dbname = newname & " (" & x & ")"
            Next
            'Finally stash away into the database name
            db.basename = dbname
            db.Name = dbname
            ' end of 11 July 06
        Catch ex As Exception
        End Try
    End Sub
    Function surrlic(ByVal keycode As String) As Boolean
        'if we get an old style key then this will return false meaning we can not upgrade, though it may be fine for registering license
        If keycode = "" Then Return False
        keycode = keycode.ToLower
        If keycode.StartsWith("qhwslxvvn") Then
        ElseIf keycode.StartsWith("qscxnwqpn") Then
        ElseIf keycode.StartsWith("qarsqtxhn") Then
        ElseIf keycode = "qslxqkernt" Then
        ElseIf keycode = "qjwuhkcunt" Then
        ElseIf keycode.StartsWith("qdesfmhtn") Then
        ElseIf keycode = "lizxnnnhnt" Then
            ' This key returns at once, without the edition message.
            Return True
        ElseIf keycode.StartsWith("mxwxnnnon") Then
        ElseIf keycode.StartsWith("lhtskzuan") Then
        ElseIf keycode.StartsWith("mxwsnnnkn") Then
        ElseIf keycode.StartsWith("lnssthjan") Then
        ElseIf keycode.StartsWith("mxwvnnnun") Then
        ElseIf keycode = "qdsxyqdknt" Then
        ElseIf keycode.StartsWith("qiluqsfm") Then
        ElseIf keycode.StartsWith("gttuteda") Then
        ElseIf keycode.StartsWith("gkqvbqrc") Then
        ElseIf keycode.StartsWith("gtsugnuin") Then
        ElseIf keycode.StartsWith("aqtxtwoj") Then
        ElseIf keycode = "uphsmjulnt" Then
        ElseIf keycode = "uphsmjulnk" Then
        Else
            Return False
        End If
        Dim ed As String
        ' The fourth character selects the edition label. Any other letter leaves the label blank.
        Dim ch As String = Mid(keycode, 4, 1)
        Select Case ch
            Case "s"
                ed = "Standard Edition"
            Case "x"
                ed = "Extended Edition"
            Case "u"
                ed = "Edition Upgrade"
            Case "v"
                ed = "Version Upgrade"
            Case Else
                ed = ""
        End Select
        ' Batch runs show no dialog but still return True.
        If Not batchmode Then
            MsgBox("Your " & ed & " license is no longer valid. Diagnostic info: " & keycode)
        End If
        Return True
    End Function

    Function is_rowid_column(ByVal db As AQTDatabase, ByVal colexpression As String) As Boolean

        is_rowid_column = False
        If db Is Nothing Then Return False
        ' The match ignores case. DB2 types also accept RID.
        If StrComp(db.rowid_name, colexpression, vbTextCompare) = 0 Then Return True
        If db.db2type Then
            If StrComp("RID", colexpression, vbTextCompare) = 0 Then Return True
        End If
    End Function

    Sub init_dbug()
        ' Any error stops the remaining trace output without a message.
        Try
            Dim dbdesc As String
            Dim msg As String = New String("-"c, 20) & "Trace On" & New String("-"c, 20)
            ' edited 18 June 2005
            mod_trace(msg, "", "", "", "", "", "", "", "")
            mod_trace("AQT   Version", Application.ExecutablePath, AQT_Version(), "", "", "", "", "", "")
            mod_trace("AQTDB Version", dbenv.GetVersion, "", "", "", "", "", "", "")
            If regname <> "" Then mod_trace("Reg Name is " & regname, "", "", "", "", "", "", "", "")
            If reghash <> "" Or reghashU <> "" Then mod_trace("Reg Info is " & reghash & "+" & reghashU, "", "", "", "", "", "", "", "")
            ' Line breaks become semicolons so the options fit on one trace line.
            mod_trace(OPTIONS, Replace(opt.ExportOptions(), vbCrLf, ";"), "", "", "", "", "", "", "")
            For Each dbmod As AQTDatabase In Databases.Databases
                'output info on each database
                'first output databaseinfo
                mod_trace(New String("-"c, 20), "", "", "", "", "", "", "", "")
                mod_trace("DatabaseInfo;" & dbmod.dbobj.DisplayDBInfo, "", "", "", "", "", "", "", "")
                mod_trace("Config=" & dbmod.aqt_type & ";" & dbmod.inifile & ";" & dbmod.adm_inifile & ";", "", "", "", "", "", "", "", "")
                If dbmod.OptProfile IsNot Nothing Then
                    mod_trace("OptionProfile=" & dbmod.OptProfile.ProfileName, "", "", "", "", "", "", "", "")
                End If
                mod_trace("DatabaseOptions;" & dbmod.aqtopt.GetOptions, "", "", "", "", "", "", "", "")
                dbdesc = ""
                For Each cty As ODBC_ColType In dbmod.db_group.ODBC_ColTypes
                    dbdesc = dbdesc & cty.ToString & ";"
                Next
                mod_trace("DataTypes;" & dbdesc, "", "", "", "", "", "", "", "")
            Next
        Catch ex As Exception
        End Try

    End Sub

    Function is_64bit_mode() As Boolean
        ' IntPtr is 4 bytes in a 32-bit process and 8 in a 64-bit one.
        Return IntPtr.Size <> 4
    End Function

End Module
