' Sets up and reads the program's configuration: a fixed table of database-type entries written
' through config_add_entry, history file paths built from options, and load options parsed from a
' stored string. Lookup helpers turn an object-type code into its position or description within a
' database group's object_types, and get_objtype_fromgrid derives a type code from grid row text,
' either by first-letter rules or through the group's xref entries. get_tabsql chooses between a
' plain select and the column-aware SQL that get_colinfo leaves in tabinfo. History records are
' flattened into one line with Chr(3) between fields, and Chr(1) and Chr(2) replace CR and LF
' inside text fields. get_options_hist fills the history_filename_* variables that
' history_write_savedas later writes to.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc

Imports System.Text.RegularExpressions

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Xceed.Grid
Imports Xceed.Editors
Imports Xceed.Chart

Imports Syncfusion.Windows.Forms.Edit
Imports Xceed.Grid.Editors
Imports Xceed.Utils

Partial Module Module1

    ''' <summary>
    ''' Writes the default table of 41 entries (indexes 0 to 40) only when no "dbs0" setting is
    ''' stored yet or loadnew is True, so an existing stored table is left as it is on a normal
    ''' call.
    ''' </summary>
    Public Sub config_get_options(ByRef loadnew As Boolean)
        On Error GoTo L0
        Dim txt As String

        Dim i As Short


        ' The first slot's setting acts as the marker that a table has already been stored.
        txt = Get_Setting(INIFILES, "dbs0", "", False, False)
        If txt = "" Or loadnew = True Then

            i = 0
            ' Several names share a start (indexes 3 to 5 all begin with "DB2"), and several names
            ' map to the same second and fourth values, such as indexes 11 and 12 or 20 and 21.
            config_add_entry(i, "DB2/4", "db2400", "db2400_adm", "4")
            i = 1
            config_add_entry(i, "DB2 UDB", "db2400", "db2400_adm", "4")
            i = 2
            config_add_entry(i, "AS", "db2400", "db2400_adm", "4")
            i = 3
            config_add_entry(i, "DB2/MVS", "db2390", "db2390_adm", "3")
            i = 4
            config_add_entry(i, "DB2/", "db2udb", "db2udb_adm", "D")
            i = 5
            config_add_entry(i, "DB2", "db2390", "db2390_adm", "3")
            i = 6
            config_add_entry(i, "ORA", "oracle", "oracle_adm", "O")
            i = 7
            config_add_entry(i, "SQL Server", "sybasee", "sybasee_adm", "E")
            i = 8
            config_add_entry(i, "Microsoft SQL", AQT_SQLSERVER, "sqlserver_adm", "M")
            i = 9
            config_add_entry(i, "Sybase SQL Any", "sybasea", "sybasea_adm", "S")

            i = 10
            config_add_entry(i, "MySQL", AQT_MYSQL, "mysql_adm", "Y")
            i = 11
            config_add_entry(i, "SQLBASE", "sqlbase", "sqlbase_adm", "B")
            i = 12
            config_add_entry(i, "Gupta", "sqlbase", "sqlbase_adm", "B")
            i = 13
            config_add_entry(i, "INFORMIX", "informix", "informix_adm", "I")
            i = 14
            config_add_entry(i, "Adaptive Server", "sybasea", "sybasea_adm", "S")
            i = 15
            config_add_entry(i, "Pervasive", "pervasive", "pervasive_adm", "V")
            i = 16
            config_add_entry(i, "Postgres", "postgresql", "postgresql_adm", "P")
            i = 17
            ' The second argument is empty for this entry, and several later entries pass an empty
            ' third argument.
            config_add_entry(i, "Access", "", "access_adm", "A")
            i = 18
            config_add_entry(i, "XDB", "db2390", "db2390_adm", "X")
            i = 19
            config_add_entry(i, "Sybase SQL IQ", "sybaseiq", "sybaseiq_adm", "Q")
            i = 20
            config_add_entry(i, "Firebird", "interbase", "", "F")
            i = 21
            config_add_entry(i, "Interbase", "interbase", "", "F")
            i = 22
            config_add_entry(i, "MaxDB", "maxdb", "", "Z")
            i = 23
            config_add_entry(i, "SAP IQ", "sapiq", "sapiq_adm", "SQ")
            i = 24
            config_add_entry(i, "SAP", "maxdb", "", "Z")
            i = 25
            config_add_entry(i, "Netezza", "netezza", "", "N")
            i = 26
            config_add_entry(i, "SQL Anywhere", "sybasea", "sybasea_adm", "S")
            i = 27
            config_add_entry(i, "CA-IDMS", "idms", "", "C")
            i = 28
            config_add_entry(i, "*SQL/MX", "hpsqlmx", "", "H")
            i = 29
            config_add_entry(i, "Tandem NonStop SQL", "hpsqlmp", "", "MP")
            i = 30
            config_add_entry(i, "RedBrick", "redbrick", "", "RB")
            i = 31
            config_add_entry(i, "OpenEdge", "progress", "", "PR")
            i = 32
            config_add_entry(i, "EXASol", "exasol", "", "EX")
            i = 33
            config_add_entry(i, "Teradata", "teradata", "", "R")
            i = 34
            config_add_entry(i, "Sybase IQ", "sybaseiq", "sybaseiq_adm", "Q")
            i = 35
            config_add_entry(i, "SQLite", "sqlite", "sqlite_adm", "SL")
            i = 36
            config_add_entry(i, "ingres", "ingres", "ingres_adm", AQT_IN)
            i = 37
            config_add_entry(i, GREENPLUM, "greenplum", "postgresql_adm", "G")
            i = 38
            config_add_entry(i, MARIADB, "mariadb", "", "YY")
            i = 39
            config_add_entry(i, SNOWFLAKE, "snowflake", "", "SF")
            i = 40
            ' Both values are derived from the one constant: a name of "Abc" would give "abc" and
            ' "abc_adm".
            config_add_entry(i, REDSHIFT, REDSHIFT.ToLower, REDSHIFT.ToLower & "_adm", "RS")

        End If


        ' On a reload, slots 41 to 50 get a placeholder entry and their dbs, ini, adm and type
        ' settings are then deleted, so nothing stays stored beyond the 41 defaults.
        If loadnew = True Then
            ' DeleteSetting raises an error when the key is absent, so Resume Next keeps the loop
            ' going over slots that were never stored.
            On Error Resume Next

            For i = 41 To 50
                config_add_entry(i, "x", "x", "", "x")
                DeleteSetting(ZALVITRA, INIFILES, "dbs" & i)
                DeleteSetting(ZALVITRA, INIFILES, "ini" & i)
                DeleteSetting(ZALVITRA, INIFILES, "adm" & i)
                DeleteSetting(ZALVITRA, INIFILES, "type" & i)

            Next
        End If

        Exit Sub
' Entries written before the error remain stored; the error is only reported.
L0:
        err_msg_simple("Config_get_options", Err, "")

    End Sub
    ''' <summary>
    ''' Returns the 1-based position of the first object_types entry whose type equals s, so a match
    ''' on the third entry gives 3; an empty s or no match gives 0.
    ''' </summary>
    Public Function get_objnumber(ByRef dbg As AQTDBGroup, ByRef s As String) As Short
        Dim j As Short
        Dim obj As AQTCfgObjectTypes

        get_objnumber = 0
        If Len(s) = 0 Then Exit Function

        j = 0
        For Each obj In dbg.object_types

            j += 1
            If s = obj.type Then
                get_objnumber = j
                Exit Function
            End If
        Next obj

    End Function
    ''' <summary>
    ''' Returns the desc of the first object_types entry whose type equals s; if none matches, "grd"
    ''' and "xcf" get fixed labels and any other s comes back unchanged, and an empty s comes back
    ''' empty. A group entry of type "grd" or "xcf" wins over the fixed labels.
    ''' </summary>
    Public Function get_objname(ByRef dbg As AQTDBGroup, ByRef s As String) As String
        Dim obj As AQTCfgObjectTypes

        get_objname = s
        If Len(s) = 0 Then Exit Function
        For Each obj In dbg.object_types
            If s = obj.type Then
                get_objname = obj.desc
                Exit Function
            End If
        Next
        If s = "grd" Then get_objname = "Saved Results"
        If s = "xcf" Then get_objname = "Chart"
        Exit Function

    End Function
    Public Function get_background_color(ByVal db As AQTDatabase) As Color
        Return opt.backcolor(db)
    End Function
    ''' <summary>
    ''' Three paths: a "Z" type on grid 2 is resolved from the row text, a numeric type is resolved
    ''' through the group's xref entry, and any other type is returned as passed. Any runtime error
    ''' lands at L21 and yields "T".
    ''' </summary>
    Function get_objtype_fromgrid(ByRef dbg As AQTDBGroup, ByRef objtype As String, ByRef gridno As Short, ByRef sqldata() As String) As String
        Dim s As String
        Dim i As Short
        Dim j As Short
        Dim testno As Short
        Dim configxref As AQTCfgObjectxref
        Dim testlen As Short

        On Error GoTo L21
        ' this is called whenever we are displaying text from a grid field.
        get_objtype_fromgrid = ""
        If objtype = "Z" And gridno = 2 Then

            ' sqldata must have an element 2; otherwise the error handler returns "T".
            s = UCase(Trim(sqldata(2)))

            ' Letters not listed below keep "Z". Example: "SYNONYM" starts with "S" and "SYN",
            ' giving "S", while "SYSTEM" gives "T".
            get_objtype_fromgrid = "Z" ' may have been a mis-assigned grid?
            Select Case Left(s, 1)
                Case "T"
                    get_objtype_fromgrid = "T"

                Case "V"
                    get_objtype_fromgrid = "V"

                Case "A"
                    get_objtype_fromgrid = "S"
                Case "S"
                    get_objtype_fromgrid = "T"
                    If Left(s, 3) = "SYN" Then get_objtype_fromgrid = "S"
                Case "P"
                    get_objtype_fromgrid = "J"

                Case "L"
                    get_objtype_fromgrid = "K"

                Case "N"
                    get_objtype_fromgrid = "NN"

                Case "W"

                    get_objtype_fromgrid = "T" 'changed nicks from z to t

                Case "R"
                    get_objtype_fromgrid = "V"


                ' A leading "B" becomes "T" only when the second character is "T"; otherwise the
                ' result stays "Z".
                Case "B" ' could be DBM (Query management, data system)
                    If Mid(s, 2, 1) = "T" Then get_objtype_fromgrid = "T"

            End Select
            Exit Function
        End If

        If IsNumeric(objtype) Then
            testno = Val(objtype)
            ' This code appears not to get used or tested.
            configxref = dbg.FindXrefEntry(testno)
            ' Both early exits here return the empty string set at the start.
            If configxref Is Nothing Then Exit Function
            j = configxref.colno
            ' colno picks which sqldata element is tested and must lie in 1 to 10.
            If j < 1 Or j > 10 Then Exit Function

            ' Does field match Indicator; if not, default to table

            For i = 1 To 12
                ' Up to 12 test values are tried in order, stopping at the first empty one.
                testlen = Len(configxref.testval(i))
                If testlen = 0 Then Exit For
                If Not sqldata Is Nothing Then
                    ' Compares a prefix the length of the test value, ignoring case: with
                    ' testval(2) = "VI" and sqldata(j) = "view", Left gives "vi", which matches,
                    ' so objtype(2) is returned.
                    If StrComp(Left(sqldata(j), testlen), configxref.testval(i), CompareMethod.Text) = 0 Then Return configxref.objtype(i)
                End If

            Next i
            ' With no match, or when sqldata is Nothing, the first xref type is the default.
            Return configxref.objtype(1)
        End If

        Return objtype
L21:
        If dbug Then mod_trace("get_objtype_fromgrid", objtype, Err.Description, "", "", "", "", "", "")
        get_objtype_fromgrid = "T"
    End Function

    Public Sub get_options_editing()
        Dim txt, s, s1 As String
        ' Failures are reported through err_msg_simple instead of being raised to the caller.
        Try
            s = Get_Setting(OPTIONS, "editing", "0001000", False, False)
        Catch ex As Exception
            s = "Code > get_options_editing: "
            s1 = ex.Message
            txt = ""
            err_msg_simple(s, s1, txt)
        End Try

    End Sub
    ''' <summary>
    ''' Builds the full paths of the SQL, procedure and export history files, all in one directory;
    ''' i records the step reached so the error message shows where it failed.
    ''' </summary>
    Public Sub get_options_hist()
        Dim txt, s, s1 As String
        Dim dir As String
        Dim i As Short
        Try
            i = 0
            If opt Is Nothing Then
                s = "Error: AQT options not initialized2" : err_msg(s) : Exit Sub
            End If

            i = 0
            txt = opt.hist_fname.value
            i = 1
            ' Only the main history name gets a default name and a ".txt" extension: "hist"
            ' becomes "hist.txt".
            If txt = "" Then txt = opt.hist_fname.defaultval
            If file_ext(txt) = "" Then txt += ".txt"
            i = 2
            ' When the option is set, Replace_Datespec rewrites the name before the directory is
            ' added.
            If opt.hist_diffname.value = True Then txt = Replace_Datespec(txt)
            dir = opt.histdir.value

            ' Directory fallback order is histdir, then defdir, then the program folder, and a
            ' trailing backslash is added, so "C:\work" plus "hist.txt" gives "C:\work\hist.txt".
            If dir = "" Then dir = opt.defdir.value
            If dir = "" Then dir = My.Application.Info.DirectoryPath
            If Not dir.EndsWith("\") Then dir = dir & "\"
            history_filename_new = dir & txt


            i = 3
            ' The procedure and export names get only the date replacement, not the default name
            ' or extension step.
            txt = opt.prochist_fname.value
            If opt.prochist_diffname.value = True Then txt = Replace_Datespec(txt)
            history_filename_proc_new = dir & txt

            i = 4
            txt = opt.export_history_fname.value
            If opt.exporthist_diffname.value = True Then txt = Replace_Datespec(txt)
            history_filename_export_new = dir & txt

            ' check whether history files are in the DLFILES table
            If IsDLFile(history_filename_new) = True Then
                ' The repository name is kept in the _DL variable, and _new is replaced by the
                ' path DLGetFileFromRepository returns; the export history file gets no such
                ' check.
                history_filename_DL = history_filename_new
                history_filename_new = DLGetFileFromRepository(history_filename_DL, errmsg, True)
            End If
            If IsDLFile(history_filename_proc_new) = True Then
                history_filename_proc_DL = history_filename_proc_new
                history_filename_proc_new = DLGetFileFromRepository(history_filename_proc_DL, errmsg, True)
            End If


        Catch ex As Exception
            ' i shows the last step reached, 0 to 4.
            s = "Code > get_options_hist: " & i & " "
            s1 = ex.Message
            txt = ""
            err_msg_simple(s, s1, txt)

        End Try

    End Sub
    Public Sub get_options_load()
        Dim txt, s, s1 As String
        Try
            ' An empty stored string means defaults; otherwise the string is parsed by FromString.
            txt = Get_Setting(SETTINGS, "Loadopts", "", False, False)
            If txt = "" Then
                load_options.SetDefaults()
            Else
                load_options.FromString(txt, True)
            End If
        Catch ex As Exception
            s = "Code > get_options_load: "
            s1 = ex.Message
            txt = ""
            err_msg_simple(s, s1, txt)
        End Try

    End Sub

    ''' <summary>
    ''' Returns "Select * from" plus tabname unless row ids are shown, the database type is "O", "L"
    ''' or "H", blob exclusion is on, or the group has display column types; in those cases it asks
    ''' get_colinfo for column info and returns the SQL stored in tabinfo.
    ''' </summary>
    Public Function get_tabsql(ByRef db As AQTDatabase, ByRef tabname As String, ByRef Schema As String, ByRef Tname As String, Optional ByRef dbname As String = "", Optional ByRef schema_id As String = "", _
                               Optional ByRef name_id As String = "", Optional ByRef stat As ToolStripStatusLabel = Nothing, Optional ByRef ca As Button = Nothing, Optional ByVal abortbutton As ToolStripButton = Nothing, Optional tabtype As String = "") As String
        Dim rowid_flag As Boolean
        Dim extended_blob_type As Boolean ' DB uses extended table names (IMS/VSAM)
        Dim i As Short
        Dim sqlstr As String
        Dim dbg As AQTDBGroup

        On Error GoTo L0
        dbg = db.db_group
        sqlstr = "Select * from " & tabname
        ' For type "3" with tabtype "SN", the formatted Tname is used in place of tabname.
        If db.aqt_type = "3" And tabtype = "SN" Then sqlstr = "Select * from " & format_col_name(db, Tname, False, False)

        ' Showing row ids only counts when the database has a rowid_name.
        rowid_flag = opt.showrowid(db) And ((db.rowid_name) <> "")
        extended_blob_type = (db.aqt_type = "O") ' base code on type, not postfix

        If Not rowid_flag And (Not extended_blob_type) And (db.aqt_type <> "L") And (db.aqt_type <> "H") And (Not opt.exclude_blob(db)) And dbg.display_coltypes.Count = 0 Then
            get_tabsql = sqlstr
            Exit Function
        End If


        ' get_colinfo returns an index into tabinfo, with 0 meaning no info; both 0 and an entry
        ' with no columns fall back to the plain select.
        i = get_colinfo(db, tabname, Schema, Tname, dbname, schema_id, name_id, stat, ca, False, False, False, "", abortbutton, False, tabtype, True, "", False)
        If i = 0 Then
            get_tabsql = sqlstr
            Exit Function
        End If
        If tabinfo(i).cols.Count = 0 Then
            get_tabsql = sqlstr
            Exit Function
        End If

        get_tabsql = tabinfo(i).sql
        Exit Function
' Errors are reported and the plain select is returned.
L0:
        err_msg_simple("get_tabsql", Err.Description, "")
        get_tabsql = sqlstr

    End Function
    ''' <summary>
    ''' Joins eight procedure history fields with Chr(3) in a fixed order (time, elapsed, result,
    ''' creator, name, parms, dbs, pname_id); whatever reads the line back must split in that order.
    ''' An empty pname yields an empty string.
    ''' </summary>
    Public Function history_proc_record_to_string() As String
        Dim retval, repstr As String
        retval = ""
        If Len(ProcHistory.pname) = 0 Then Return retval
        retval = ProcHistory.time
        retval = retval & Chr(3) & ProcHistory.elapsed
        ' Only result and parms have CR and LF replaced, by Chr(1) and Chr(2).
        repstr = Replace(ProcHistory.result, vbCr, Chr(1))
        repstr = Replace(repstr, vbLf, Chr(2))
        retval = retval & Chr(3) & repstr
        retval = retval & Chr(3) & ProcHistory.pcreator
        retval = retval & Chr(3) & ProcHistory.pname
        repstr = Replace(ProcHistory.Parms, vbCr, Chr(1))
        repstr = Replace(repstr, vbLf, Chr(2))
        retval = retval & Chr(3) & repstr

        retval = retval & Chr(3) & ProcHistory.dbs
        retval = retval & Chr(3) & ProcHistory.pname_id
        history_proc_record_to_string = retval

    End Function
    ''' <summary>
    ''' Joins eleven SQL history fields with Chr(3); an empty sqltext yields an empty string.
    ''' </summary>
    Public Function history_record_to_string_unused(ByRef Hist As SQL_History) As String
        Dim retval, repstr As String
        retval = ""
        If Len(Hist.sqltext) = 0 Then Return retval
        retval = Hist.time & Chr(3) & Hist.elapsed
        repstr = Replace(Hist.result, vbCr, Chr(1))
        repstr = Replace(repstr, vbLf, Chr(2))
        ' The result is cut to 1000 characters after the newline replacement.
        retval = retval & Chr(3) & Left(repstr, 1000)
        retval = retval & Chr(3) & Hist.savedas

        ' Because Hist is ByRef, the cleaned sqltext is written back into the caller's record; the
        ' text is then cut to hist_sql_length before CR and LF are replaced.
        Hist.sqltext = clean_text_start(Hist.sqltext)
        repstr = Left(Hist.sqltext, opt.hist_sql_length.value)
        repstr = Replace(repstr, vbCr, Chr(1))
        repstr = Replace(repstr, vbLf, Chr(2))
        retval = retval & Chr(3) & repstr
        retval = retval & Chr(3) & Hist.dbs
        retval = retval & Chr(3) & Hist.query
        retval = retval & Chr(3) & Hist.expl
        retval = retval & Chr(3) & Hist.querytime
        retval = retval & Chr(3) & Hist.key
        retval = retval & Chr(3) & Hist.runfrom
        history_record_to_string_unused = retval

    End Function

    ''' <summary>
    ''' Appends a "save" record to the main history file, using the path get_options_hist stored in
    ''' history_filename_new.
    ''' </summary>
    Public Sub history_write_savedas(ByRef sqlsave_entry As String, ByRef grdfilename As String)
        Dim outstr As String = history_savedas_tostring(sqlsave_entry, grdfilename)
        save_file_history(history_filename_new, outstr)
    End Sub
    Public Function history_savedas_tostring(ByRef sqlsave_entry As String, ByRef grdfilename As String) As String
        ' Three Chr(3)-separated fields: the literal "save", the entry and the grid file name.
        Dim outstr As String = "save" & Chr(3) & sqlsave_entry & Chr(3) & grdfilename
        Return outstr
    End Function
    Public Sub init_menubar(ByRef mn As ToolStrip)
        ' "c", "o" and "x" pick system, professional or custom-colored rendering; any other value
        ' leaves the strip's render mode unchanged.
        Select Case opt_use_xp_toolbar  ' set from load options

            Case "c"
                mn.RenderMode = ToolStripRenderMode.System
            Case "o"
                mn.RenderMode = ToolStripRenderMode.Professional
            Case "x"
                mn.RenderMode = ToolStripRenderMode.ManagerRenderMode

                ' Assigning Renderer switches RenderMode to Custom, so the line before it is
                ' overridden.
                mn.Renderer = New ToolStripProfessionalRenderer(New Toolstrip_Colors)
        End Select

    End Sub
    Public Sub init_menubar(ByRef mn As MenuStrip)
        Select Case opt_use_xp_toolbar  ' set from load options

            Case "c"
                mn.RenderMode = ToolStripRenderMode.System
            Case "o"
                mn.RenderMode = ToolStripRenderMode.Professional
            Case "x"
                mn.RenderMode = ToolStripRenderMode.ManagerRenderMode

                mn.Renderer = New ToolStripProfessionalRenderer(New Toolstrip_Colors)
        End Select
        ' Runs after the switch, so UseSystemColors overrides any choice made above; opt may be
        ' Nothing here, and then the check is skipped.
        If Not opt Is Nothing Then
            If opt.UseSystemColors.value Then mn.RenderMode = ToolStripRenderMode.System
        End If


    End Sub
    Public Sub load_system_info_convert_v6(ByRef dbgroup As Short)


    End Sub

End Module
