' Sets up per-database catalog defaults, fetches table contents or row counts into a grid, and
' runs application start-up. load_system_odbc rebuilds default_ini as semicolon-delimited strings:
' menus, query definitions, function and constant templates, object codes and search templates,
' chosen by aqt_type and the driver support flags. get_tab_cont_xg and get_table_count build SQL
' and pass it, with a grid, to do_sql_new. init_Options loads options and sets dbug, which
' init_AQT then reads while it creates dbenv, loads recent databases, handles the command line,
' records registration settings and sets the DLIM data limit.
Imports System.io
Imports Xceed.Grid
Imports Xceed.Editors
Imports System.Environment
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.text
Imports System.Reflection
Imports Microsoft.VisualBasic.Information
Imports System.Math
Imports System.xml
Imports System.Runtime.CompilerServices
Imports Xceed.Chart.Core
Imports System.Data.Odbc
Imports System.Threading.Thread
Imports Xceed.Chart
Imports Syncfusion.Edit.Windows
Imports System.Data.OleDb
Imports System.Management
Imports syncfusion.Windows.Forms.Tools


Partial Module Module1

    'Mostly saved options as of V6.5.

    Public Sub load_system_odbc(ByRef db As AQTDatabase)
        ' Any runtime error jumps to the handler, so default_ini can be left holding only the
        ' entries added before the failure.
        On Error GoTo hell

        Dim procname As String = "load_system_odbc"

        Dim dbname As String = get_dbname(db)
        Dim table As String = ""
        Dim column As String = ""
        Dim ctx As String = ""
        Dim ref As String = ""
        Dim pcol As String = ""
        Dim key As String = ""
        Dim msg As String = ""
        mod_trace(procname, dbname, table, column, ctx, ref, pcol, key, msg)

        ' default_ini is replaced by a new Collection on every call, so entries built for an
        ' earlier database do not carry over.
        default_ini = New Collection
        default_ini.Add("menu1;Show")

        ' aqt_type "L" gets an "All objects" list and ranges/worksheets items; every other type
        ' gets tables, views and system tables.
        If db.aqt_type <> "L" Then
            default_ini.Add("Tables and Views;1;1;Z;")
            default_ini.Add("System Tables;6;2;T;")
            ' A "menuN" entry opens a numbered menu group. The entries after it give a label and
            ' the number of a query defined under "queries;". For example, "Tables only;11;"
            ' points to "11;S;Tables;TABLE;...".
            default_ini.Add("menu2;1;Table List;")
            default_ini.Add("Tables and Views;1;")
            default_ini.Add("Tables only;11;")
            default_ini.Add("Views only;12;")
        Else
            default_ini.Add("All objects;6;1;Z;")
            default_ini.Add("menu2;1;Table List;")
            default_ini.Add("Ranges and Worksheets;6;")
            default_ini.Add("Ranges only;1;")
        End If
        default_ini.Add("menu2;2;System Table List;")
        default_ini.Add("Table Names;6;")
        ' menu3 groups end with a letter (T, V, S) that matches the letter codes in the "obj;"
        ' entries further down.
        default_ini.Add("menu3;1;Table Info;T;")
        default_ini.Add("Columns;3;")
        default_ini.Add("Contents (first 30 rows);5;")
        default_ini.Add("Primary Key;7;")
        If db.supports_SQLStatistics = True Then
            default_ini.Add("&Indexes;10;1;")
        Else
            ' Without SQLStatistics an empty entry takes the Indexes slot. The access-list and
            ' foreign-key items below are simply left out when their support flag is off.
            default_ini.Add("")
        End If
        If db.supports_SQLTablePrivileges = True Then
            default_ini.Add("Access List;4;")
        End If
        If db.supports_SQLForeignKeys = True Then
            default_ini.Add("Referenced Tables (foreign keys);8;1;") '8 and 9 are foreign keys on the current table - parent/child connections
            default_ini.Add("Dependent Tables;9;1;")
        End If

        default_ini.Add("menu3;2;View Info;V;")
        default_ini.Add("Columns;3;")
        default_ini.Add("Contents (first 30 rows);5;")
        ' The view-definition items 14-16 appear only for aqt_type "A". Queries 14-16 are defined
        ' under the same condition, so this menu only names queries that exist.
        If db.aqt_type = "A" Then
            default_ini.Add("-;1;")

            default_ini.Add("View Definition;14;")
            default_ini.Add("View Definition (formatted);16;")
            default_ini.Add("View as Query;15;")
        End If

        default_ini.Add("menu3;3;Synonym Info;S;")
        default_ini.Add("Columns;3;")
        default_ini.Add("Contents (first 30 rows);5;")

        'First value is the AQT query number
        'Second value is the query type
        default_ini.Add("queries;")

        ' Each query entry holds its number, a type letter, a title and a fourth field, which for
        ' "S" queries is a comma list of object types. After that come pairs of a column heading
        ' and a number.
        default_ini.Add("1;S;Tables and Views;TABLE,VIEW,ALIAS,SYNONYM;Name;10;Type;10;Desc;10;")
        default_ini.Add("2;S;Tables and Views;T;Name;10;Type;10;Desc;10;")
        default_ini.Add("3;C;Column List for;C;Name;10;Type;10;Length;10;Scale;10;Nulls;10;Desc;10;Default;10;")
        default_ini.Add("4;A;Access List for;A;Grantor;10;Grantee;10;Privilege;10;Grantable;10;")
        default_ini.Add("5;D;First 30 rows of;d;Column1;10;")

        default_ini.Add("6;S;System tables;SYSTEM TABLE;Name;10;Type;10;Desc;10;")
        default_ini.Add("7;P;Primary Key for;i;Column;10;")

        ' The two branches differ only in the number after the "Index Schema"/"Schema" heading: 10
        ' when dbms_owner is set, 1 when it is empty.
        If db.dbms_owner <> "" Then
            default_ini.Add("10;I;Indexes on;o;Index Schema;10;Index Name;10;Unique?;10;Columns;10;")
            default_ini.Add("8;R;Referenced Tables for;o;Schema;10;Table;10;Cols(PK);10;FK in Dep Tab;10;")
            default_ini.Add("9;F;Dependent tables;o;Schema;10;Table;10;Cols(FK);10;PK in Ref Tab;10;")
        Else
            default_ini.Add("10;I;Indexes on;o;Index Schema;1;Index Name;10;Unique?;10;Columns;10;")
            default_ini.Add("8;R;Referenced Tables for;o;Schema;1;Table;10;Cols(PK);10;FK in Dep Tab;10;")
            default_ini.Add("9;F;Dependent tables;o;Schema;1;Table;10;Cols(FK);10;PK in Ref Tab;10;")
        End If

        default_ini.Add("11;S;Tables;TABLE;Name;10;Type;1;Desc;10;")
        default_ini.Add("12;S;Views;VIEW;Name;10;Type;1;Desc;10;")

        If db.aqt_type = "A" Then
            default_ini.Add("14;X;View definition;VIEW;Text;10;") 'dbadata
            default_ini.Add("15;Q;View definition;VIEW;Text;10;") 'dbasql
            default_ini.Add("16;V;View definition;VIEW;View Column;10;Column Definition;10;") 'dbagui
        End If

        'func;{type};{textvalue,functionname}
        default_ini.Add("func;CHAR;mid(:,1,5);;lcase(:);;ucase(:);;rcase(:);;left(:,5);;right(:,5);;instr(:,'x');INTEGER;trim(:);;len(:);INTEGER;")
        default_ini.Add("func;TEXT;mid(:,1,5);;lcase(:);;ucase(:);;rcase(:);;left(:,5);;right(:,5);;instr(:,'x');INTEGER;trim(:);;len(:);INTEGER;")
        default_ini.Add("func;DATE;dateadd('d',:,1);;datediff('d',:,now);;year(:);INTEGER;month(:);INTEGER;day(:);INTEGER;weekday(:);INTEGER;hour(:);INTEGER;minute(:);INTEGER;second(:);INTEGER;format(:,'yyyy-mm-dd');CHAR;")
        default_ini.Add("func;LONG;abs(:);;sgn(:);;str(:);char;")
        default_ini.Add("func;COUNTER;abs(:);;sgn(:);;str(:);char;")
        default_ini.Add("func;CURRENCY;abs(:);;sgn(:);;round(:,2);;")
        default_ini.Add("func;DOUBLE;abs(:);;sgn(:);;")
        default_ini.Add("func;INTEGER;abs(:);;sgn(:);;str(:);char;")
        default_ini.Add("func;SHORT;abs(:);;sgn(:);;str(:);char;")
        default_ini.Add("func;BIT;str(:);char;iif(:,'True','False');char;")

        ' A "const" entry lists literal expressions offered for the named type, such as date() and
        ' now() for DATE.
        default_ini.Add("const;CHAR;'value';chr(10);")
        default_ini.Add("const;TEXT;'value';chr(10);")
        default_ini.Add("const;DATE;date();now();dateserial(2001,1,23);")
        default_ini.Add("const;BIT;True;False;")

        ' "obj" entries give a display name, a letter code and a number. The "objval" pairs differ
        ' by type: "L" maps W and R onto V and T, while other types also carry SYS and S.
        If db.aqt_type = "L" Then
            default_ini.Add("obj;Table;T;1;")
            default_ini.Add("obj;View;V;2;")
            default_ini.Add("objval;1;2;W=V;R=T;")
        Else
            default_ini.Add("obj;Table;T;1;")
            default_ini.Add("obj;View;V;2;")
            default_ini.Add("obj;Synonym;S;3;")
            default_ini.Add("objval;1;2;T=T;V=V;SYS=T;S=S;")
        End If

        ' The keyword list and the "disconnect" error texts (a comma list of error descriptions)
        ' are added only for aqt_type "A".
        If db.aqt_type = "A" Then
            default_ini.Add("keywords;DATE,DATABASE;")
        End If

        If db.aqt_type = "A" Then
            default_ini.Add("disconnect;Invalid database object reference,Disk or network error;")
        End If

        ' ct is a shared prefix: "datafind;numeric;" followed by wildcard type patterns. Each
        ' entry adds a label, two "y" flags and a template using <colname> and <value>. For
        ' example, "equals" with column Qty and value 5 gives "Qty = 5".
        Dim ct As String = "datafind;numeric;*int,*dec*,*num,*doub,counter;"
        If db.aqt_type = "A" Then
            ' For "A", the like-based templates wrap the column in iif(... is null,'',...). For
            ' example, contains on Qty with 5 gives "iif(Qty is null,'',Qty) like '%5%'".
            Dim p1 As String = "iif(<colname> is null,'',<colname>) like "
            default_ini.Add(ct + "contains;y;y;" + p1 + "'%<value>%';")
            default_ini.Add(ct + "starts with;y;y;" + p1 + "'<value>%';")
            default_ini.Add(ct + "ends with;y;y;" + p1 + "'%<value>';")
        End If
        default_ini.Add(ct + "equals;y;y;<colname> = <value>;")
        default_ini.Add(ct + "greater than;y;y;<colname> > <value>;")
        default_ini.Add(ct + "less than;y;y;<colname> < <value>;")

        Exit Sub

' The handler restores the default cursor and reports the error number and description through
' err_msg. The error is not raised again.
hell:   Cursor.Current = Cursors.Default
        msg = "Error while loading system info in file" +
            " Code=" + Str(Err.Number) +
            " Desc=" + Err.Description
        err_msg(msg)
    End Sub

    ''' <summary>
    ''' Sets DLIM by regtype and clears query_sql, procname and procnamefull. It then adds four
    ''' character-search datafind types to dbg. Each later type is a Clone of df with only
    ''' searchtype and searchstring changed, so all four share the display name, the "*char" pattern
    ''' and the case-independent flag.
    ''' </summary>
    Public Sub load_system_init_unused(ByRef dbg As AQTDBGroup)
        On Error GoTo hell

        If regtype = "R" Or regtype = "X" Then
            ' This is the same limit rule init_AQT applies: 500000 for regtype "R" or "X", 1000
            ' for anything else.
            DLIM = 500000
        Else
            DLIM = 1000
        End If

        query_sql = ""
        procname = ""
        procnamefull = ""

        Dim dt As String = "character"
        Dim ta As String = "*char"
        Dim df As New AQTDBGroup.datafind_column_type
        Dim df1 As New AQTDBGroup.datafind_column_type
        df.displayname = dt
        df.coltypes.Add(ta)
        df.searchtype = "Contains"
        df.CanDoCaseIndependentSearch = True
        df.searchstring = "<colname> like '%<value>%'"
        dbg.datafind_types.Add(df)
        df1 = df.Clone
        df1.searchtype = "Equals"
        df1.searchstring = "<colname> = '<value>'"
        dbg.datafind_types.Add(df1)
        df1 = df.Clone
        df1.searchtype = "Starts with"
        df1.searchstring = "<colname> like '<value>%'"
        dbg.datafind_types.Add(df1)
        df1 = df.Clone
        df1.searchtype = "Ends with"
        df1.searchstring = "<colname> like '%<value>'"
        dbg.datafind_types.Add(df1)


        Exit Sub
hell:
        ' Resume Next skips any failing statement and carries on, with no message.
        Resume Next
    End Sub

    ''' <summary>
    ''' Returns a caption for the fetched contents, or the result text when do_sql_new reports one.
    ''' If name2 is empty it returns "" and runs nothing. Otherwise it resolves tabname through
    ''' get_tabname when blank, builds the SQL with get_tabsql, picks the caption and useupdlkmode
    ''' from numrows, then runs the query into xg.
    ''' </summary>
    Public Function get_tab_cont_xg( _
         ByRef xg As GridControl, _
         ByRef db As AQTDatabase, _
         ByRef showmode As String, _
         ByRef colgroup As Short, _
         ByVal tabname As String, _
         ByRef name1 As String, _
         ByRef name2 As String, _
         ByRef dbname As String, _
         ByRef result As String, _
         ByRef numrows As Integer, _
         ByVal button_id As String, _
         ByRef stat As ToolStripStatusLabel, _
         ByRef ca As Button, _
         ByRef name1_id As String, _
         ByRef name2_id As String, _
         Optional ByVal abortbutton As ToolStripButton = Nothing, _
         Optional ByVal pausebutton As ToolStripButton = Nothing, _
         Optional ByVal tabtype As String = "") As String

        Dim rc As Integer
        On Error GoTo hell

        Dim sql_error As Boolean = False
        result = ""
        Dim tabsql As String = ""
        Dim useupdlkmode As Boolean = False
        Dim aqt As AQTQueryReq = New AQTQueryReq
        aqt.button_id = button_id
        get_tab_cont_xg = ""

        Cursor.Current = Cursors.WaitCursor

        Dim function_name As String
        If dbug Then
            function_name = "get_tab_cont"
            mod_trace(function_name, name1, name2, dbname, showmode, "", "", "", "")
        End If

        If Len(name2) <> 0 Then

            ' Clears the module-wide abort flag, which would otherwise still hold whatever an
            ' earlier operation left in it.
            abort = False

            result = ""

            If tabname = "" Then
                tabname = get_tabname(db, name1, name2, True, "", False, False, "")
            End If

            tabsql = get_tabsql(db, tabname, name1, name2, dbname, name1_id, name2_id, stat, ca, _
                abortbutton, tabtype)

            ' A row limit equal to SQL_MAX_COLUMN_NAME_LEN counts as a sample: the caption reads
            ' "Sample contents of" and useupdlkmode stays False. Any other limit gives "Contents
            ' of" and passes True.
            If numrows = SQL_MAX_COLUMN_NAME_LEN Then
                get_tab_cont_xg = "Sample contents of " + tabname
                useupdlkmode = False
            Else
                get_tab_cont_xg = "Contents of " + tabname
                useupdlkmode = True
            End If

            ' The font is set only when a grid is supplied. do_sql_new is still called when xg is
            ' Nothing.
            If xg IsNot Nothing Then
                set_font_xg(xg, opt.dbadata_fontname.value, opt.dbadata_fontsize.value, False, True, opt.dbadata_fontscript.value)
            End If
            do_sql_new(db, tabsql, numrows, opt.maxcol(db), xg, showmode, sql_error, result, rc, False, _
                stat, ca, Nothing, False, False, False, False, True, Nothing, Nothing, _
                False, False, 1, False, 1, False, False, False, False, useupdlkmode, _
                False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, _
                abortbutton, pausebutton, aqt, "", Nothing)
            ' A non-empty result replaces the caption as the return value and is also shown in the
            ' status label.
            If result <> "" Then
                get_tab_cont_xg = result
                stat.Text = result
            End If
        End If

        Cursor.Current = Cursors.Default

        Exit Function

' The function returns whatever caption was assigned before the error, or "" if none was. The
' description is saved and restored around err_msg_simple.
hell:
        Dim m As String, c As String = "get_tab_cont"
        m = Err.Description
        err_msg_simple(c, m, "")
        Err.Description = m
    End Function

    ''' <summary>
    ''' Runs a row count on tabname into the grid, with showmode "Y" and SQL_ODBC_VER as the row
    ''' limit, and shows any result text in the status label.
    ''' </summary>
    Public Sub get_table_count(ByRef xg As GridControl, _
                          ByRef db As AQTDatabase, _
                          ByVal tabname As String, _
                          ByRef dbname As String, _
                          ByRef result As String, _
                          ByRef stat As ToolStripStatusLabel, _
                          ByRef ca As Button, _
                          Optional ByVal abortbutton As ToolStripButton = Nothing, _
                          Optional ByVal pausebutton As ToolStripButton = Nothing _
                          )

        Dim rc As Integer
        On Error GoTo hell

        Dim sql_error As Boolean = False
        result = ""
        Dim tabsql As String = ""
        Dim useupdlkmode As Boolean = False
        Dim aqt As AQTQueryReq = New AQTQueryReq

        Cursor.Current = Cursors.WaitCursor

        If dbug Then
            Dim function_name As String = "get_table_count"
            mod_trace(function_name, tabname, dbname, "", "", "", "", "", "")
        End If

        abort = False

        result = ""

        ' The doubled quotes give a quoted alias. For example, tabname "orders" yields: Select
        ' count(*) as "#Rows" from orders.
        tabsql = "Select count(*) as ""#Rows"" from " + tabname

        useupdlkmode = False
        If xg IsNot Nothing Then
            set_font_xg(xg, opt.dbadata_fontname.value, opt.dbadata_fontsize.value, False, True, opt.dbadata_fontscript.value)
        End If

        do_sql_new(db, tabsql, SQL_ODBC_VER, opt.maxcol(db), xg, "Y", sql_error, result, rc, False, _
            stat, ca, Nothing, False, False, False, False, True, Nothing, Nothing, _
            False, False, 1, False, 1, False, False, False, False, useupdlkmode, _
            False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, _
            abortbutton, pausebutton, aqt, "", Nothing)
        If result <> "" Then stat.Text = result
        Cursor.Current = Cursors.Default

        Exit Sub

hell:
        Dim m As String, c As String = "get_table_count"
        m = Err.Description
        err_msg_simple(c, m, "")
        Err.Description = m
    End Sub

    ''' <summary>
    ''' Resets variables, finds the application folder, creates and loads the global options, and
    ''' loads option profiles. If aqtoptions.txt exists beside the executable, options from that
    ''' file are loaded on top.
    ''' </summary>
    Public Sub init_Options()

        init_var()
        appdir = GetAppDir()
        opt = New AQTGlobalOptions(OPTIONS)
        opt.LoadOptions()
        LoadOptionProfiles()

        dbug = opt.dbug_mode.value
        set_debug_file()
        Dim profile_filename As String = My.Application.Info.DirectoryPath & "\aqtoptions.txt"
        If fileexists(profile_filename, True) Then

            ' dbug is read again before and after the file load, so tracing follows the latest
            ' value. If the file turns debug mode on, only the second "Loaded n options" message
            ' is traced.
            dbug = opt.dbug_mode.value
            Dim msg As String, n As Integer
            If dbug Then
                msg = "Loading options from file " & profile_filename
                mod_trace(msg, "", "", "", "", "", "", "", "")
            End If
            n = opt.LoadOptionsFromFile(profile_filename)
            dbug = opt.dbug_mode.value
            If dbug Then
                msg = "Loaded " & n & " options from file " & profile_filename
                mod_trace(msg, "", "", "", "", "", "", "", "")
            End If

        End If

    End Sub

    Public Sub init_AQT()

        Dim newline As String = ""

        ' Any error is traced when dbug is set, and Resume Next moves on, so one failing start-up
        ' step does not stop the rest.
        On Error GoTo oops

        Dim tmp_time As System.TimeSpan
        Dim i As Short
        tmp_time = Now.TimeOfDay : batchmode = False
        days_left_in_ee_trial = -1

        Const XP_STYLE As String = "XPStyle"
        opt_use_xp_toolbar = Get_Setting("Toolbars", XP_STYLE, "x", False, False)

        'Instantiate aqt dbe driver instance
        dbenv = New aqtdbinterface.aqtdbenv()

        Dim s As String
        dbenv.SetLicense(ZALVITRA, 416960)
        If dbug Then
            init_dbug()
            dbenv.SetDebug(dbug, dbugfile)
        End If

        FirstTimeAQTRun = False
        ' A missing LastDate setting marks the first run. This check must come before LastDate is
        ' saved further down, or no run would ever look like the first.
        If Get_Setting(SETTINGS, "LastDate", "", False, False) = "" Then

            'Flag indicating that this is the first time aqt is run
            FirstTimeAQTRun = True
            dbalic.ShowDialog()

        End If

        ' The recent-database count is clamped to 1..100. For example, a stored "0" becomes 1 and
        ' "250" becomes 100.
        opt_num_recent_databases = CShort(Get_Setting(OPTIONS, "NumRecent", "10", False, False))
        If opt_num_recent_databases < 1 Then opt_num_recent_databases = 1
        If opt_num_recent_databases > 100 Then opt_num_recent_databases = 100

        Dim recent_dbs_string As String = "" 'Concatenation of all database list entries for error message if db not found
        recentdbs = New Collection
        Dim cmdline As String

        ' Reads settings dbs1..dbsN and skips empty ones, so gaps are allowed. A duplicate key
        ' makes Collection.Add raise an error, which the handler skips, so that entry is not added
        ' but its dbs text is still appended to recent_dbs_string.
        For i = 1 To opt_num_recent_databases

            Dim valuename = "dbs" + CStr(i)
            s = Get_Setting(recent_signon_entry(), valuename, "", False, False)
            If s <> "" Then
                Dim dbl As New DB_list_type
                dbl.FromString(s)
                dbl.registry_key = valuename 'Allow access to corresponding elements
                dbl.driver = get_driver_for_dbs(dbl.dbs)
                recentdbs.Add(dbl, dbl.key)
                recent_dbs_string = recent_dbs_string & dbl.dbs & ";"

            End If
        Next
        If dbug Then
            Dim endstr As String = "" : Dim msg As String = ""
            msg = "init_AQT"
            mod_trace(msg, recent_dbs_string, endstr, "", "", "", "", "", "")
        End If

        'Start processing the commands given on the command line
        cmdline = Command()
        ' A command line starting with "-" but not "-e" is kept for a batch run after
        ' initialisation. Any other command line goes to check_batch_run at once.
        If Len(cmdline) > 0 Then
            If cmdline.StartsWith("-") And Not cmdline.StartsWith("-e") Then
                newline = cmdline
            Else
                check_batch_run(cmdline)
            End If

        End If

        realuser = Environment.UserName
        signon_uid = Get_Setting("Signon", "Uid", realuser, False, False)
        signon_dbs = Get_Setting("Signon", "Dbs", "", False, False)
        ' The password is always blank at start-up; only the user id and database come from
        ' settings.
        signon_pwd = ""

        'Record the date aqt is run
        Save_Setting(SETTINGS, "LastDate", Now.ToString(AQT_YMD), False, False, False)

        check_stuff()
        ' regtype is set to "?" here. The Select after check_reg maps "R" to STANDARD, "X" to
        ' EXTENDED and anything else, including "?", to EVALUATION.
        regtype = "?"

        get_options()
        get_options_load()
        get_options_hist()

        init()
        ' In batch mode the startup command runs and End stops the process. The registration
        ' check, the RegType/RegV10 settings, DLIM and mdimax are never set on that path.
        If newline <> "" Then
            batchmode = True
            run_startup_command(newline)

            'unload program after the initial batch process
            End

        End If

        check_reg()
        date_expiry_checked = Today

        Dim t As String
        Select Case regtype
            Case "R"
                t = STANDARD
            Case "X"
                t = EXTENDED
            Case Else
                t = EVALUATION
        End Select
        Save_Setting(SETTINGS, "RegType", t, False, False, False)
        Save_Setting(SETTINGS, "RegV10", set_yn(licensed_for_this_release, False), False, False, False)
        ' 500000 for registered types "R" and "X", otherwise 1000, the same rule as in
        ' load_system_init_unused.
        If regtype = "R" Or regtype = "X" Then
            DLIM = 500000
        Else
            DLIM = 1000
        End If

        ' mdimax is True only when the stored value is exactly "Y". A missing setting defaults to
        ' "Y".
        mdimax = Get_Setting(SCREENPOS, "ChildFormsMaximised", "Y", False, False) = "Y"


        Exit Sub

oops:
        If dbug Then
            mod_trace("Init_AQT", Err.Description, "", "", "", "", "", "", "")
        End If
        Resume Next

    End Sub


End Module
