Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Security.Permissions

Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports AQT.modunicode
Imports System.Runtime.InteropServices
Imports Syncfusion.Windows.Forms.Tools

Partial Module Module1

    Sub init_var()
        ' A failing statement jumps to the handler, and Resume Next goes on with the statement
        ' after it. A variable whose reset fails keeps its previous value.
        On Error GoTo init_var_exit
        dbanewtab_schema_id = ""
        dbanewtab_tname = ""
        dbanewtab_tabname = ""
        dbanewtab_tabname_id = ""
        dbanewtab_db = Nothing
        dbanewtab_schema = ""
        dbanewtab_dbname = ""
        ' The help file is expected beside the executable, not in the data directory.
        helpfile = My.Application.Info.DirectoryPath & "\aqtv10.chm"
        regtype = "?" 'P=pro(f), O=options , N = nt
        startupmsg = ""
        startupdisp = ""
        ' Code page 1252 is the Windows Western European single-byte code page.
        enc_8bit_Ascii = Encoding.GetEncoding(1252)

        dbatab_seq = 0
        dbasql_seq = 0
        dbaqb_seq = 0
        dbamon_seq = 0
        dbaoraout_seq = 0
        dbachart_seq = 0
        dbadata_seq = 0
        monclosemsg = False

        Databases = New AQTDatabases
        DatabaseGroups = New Collection 'should be collection classes?
        DB_Groups = New AQTDBGroups 'local groups

        ' ReDim gives 1001 elements, 0 to 1000, before init_array fills them.
        ReDim words(1000)
        ModString.init_array(words)

        sql_toolbar_onerow = False
        sql_toolbar_width = 0


        ' An empty string cannot equal a real version, so the first version comparison always sees
        ' a change.
        aqtver = "" 'to make sure not the same as new version
        ' OA date 0 stands for "not checked yet" and cannot match a real check date.
        date_expiry_checked = Date.FromOADate(0) 'to make sure not same as first set

        DLIM = 0
        errmsg = ""

        return_parms = ""
        ' The loop counters are Short, so every loop bound used with them has to stay within
        ' 32767.
        Dim c As Short = 0
        Dim b As Short = 0
        Dim d As Short = 0
        hostname = ""
        dec_delimiter_is_comma = False
        last_result = ""
        numprefs = 0

        regstartkey = CDbl(0)
        regstartkeyU = CDbl(0)
        regstartkeyV = CDbl(0)
        regcarry = CDbl(0)
        regcarryU = CDbl(0)
        regcarryV = CDbl(0)

        'COMPARE
        schema_comp = ""
        title_comp = ""
        tabname_comp = ""

        'SIGNON
        signon_uid = ""
        signon_pwd = ""
        realuser = ""
        signon_dbs = ""

        quotestrings = False
        ModString.init_array(lstsql_array)
        ModString.init_array(lstop_array)
        txtdetail = "" '255 chars max on tooltip
        part1 = CDbl(0)
        part2 = CDbl(0)
        part1U = CDbl(0)
        part2U = CDbl(0)
        part1V = CDbl(0)
        part2V = CDbl(0)
        new_smode = ""
        query_sql = ""
        msgbox_fontname = ""
        msgbox_fontsize = 0
        sql_fontname = ""
        sql_fontsize = 0
        sql_fontbold = False

        ' New collections replace the old ones. Any other reference to an old collection keeps its
        ' old contents.
        savedirs = New Collection
        savetabs = New Collection
        saveinsert_fname = New Collection
        savequerys = New Collection

        philc = False

        'EDIT TABLE_ Triggers
        aqtv11user = False

        dbugfile = "" 'aqtboot.aqa path

        doing_click = False
        colinfo_err = ""

        days_left_in_ee_trial = 0

        sql_keywords_file = ""
        sql_keywords_Intell_file = ""

        ExitCode = 0 'exit code from external program

        frmquery_tabname = ""
        frmquery_query = ""

        dbadate_result = ""
        last_save_time = CDbl(0)

        reg_start_date = "" 'start date of trial_or either valid date or "no-trial"

        fname_export = ""

        licensed_for_this_release = False
        init_array_bool(msgflag)
        dbalog_file = False
        dbalog_run = False
        dbalog_fname = ""
        dbahist_return = False
        dbaselrel_return = Nothing
        dbarename_file = "" 'with rename(filename)-not dbarename/db,user,schema
        dbatabfilt_value = ""
        sqlexec_numrows = 0

        diagrec = ""
        dodiag = False
        lobfileseq = 0
        lobfiledir = "" 'lob support
        copylobdir = ""
        batchmode = False
        startup_dbs = Nothing 'database collection 
        batchlog = "" 'name of commands log file
        batchfile = "" 'this is the batch script file (win and/or sql)
        batch_fdir = "" 'if default called from file in dir, default to current dir
        startupmode = 0 '1=win,2=mdi,3=toolbar,0=toolbar,msgbox(default)
        oem_mode = False

        batchapp = ""
        batchfilein = "" 'name of input file 
        batchfileout = "" 'name of file to record results in
        batchfileintime = "" 'file save time when batch input file was loaded

        changeconfig = False
        changeadmconfig = False

        errplace = ""
        sortmsg = ""
        setting_up = ""
        numtabs = 0
        tabnum = 0
        savesql = ""

        history_error = ""

        abort = False
        abort2 = False
        formload = False
        parms_done = ""

        dbug = False
        init_array(Parms)
        savepatt = ""

        dbasave_ok = False
        dbasave_fname = ""
        dbasave_runfromfile = False
        dbasave_numfiles = 0
        dbasave_multfiles = ""

        init_array(indkeyname)

        ' Only indices 1 to 4 and 1 to 40 are cleared. Row and column 0 keep whatever they held.
        For c = 1 To 4
            For b = 1 To 40
                indname(c, b) = ""
            Next b
        Next c

        init_array_int(coldbnum)
        init_array_int(indnum)

        init_array(pkname)
        For c = 1 To 4
            indunique(c) = False
        Next c

        numparms = 0
        words_count = 0
        gotparms = False '=true-if found word and look at no of parms
        dbamsgwrap = False
        copycoldelim = ""
        copyrowdelim = ""
        copyhead = 0
        copytype = 0
        copyquote = 0
        copyoptions_changed = False

        msgfilename = ""
        genfilename = "" 'list of all tables and cols in one file

        init_array(index_tabname)
        init_array(index_dbname)
        pk_tabname = ""
        pk_dbname = ""
        wintempdir = ""

        query_results_rows = 0
        query_results_cols = 0
        query_results_col_limit = 0
        b = 0
        ' Both dimensions are cleared from 1 to SQL_ODBC_VER. Index 0 is not touched.
        For c = 1 To SQL_ODBC_VER
            For b = 1 To SQL_ODBC_VER
                query_results_basic(c, b) = ""
            Next b
        Next c
        query_results_rows_basic = 0
        query_results_cols_basic = 0

        proc_sql = ""
        proc_rc = 0
        modjoinno = 0


        '**SQL COLUMN SELECT **
        dbasqlcol_calltype = ""

        '*SQL UNION*
        getsavedquery = ""

        '*SQL Open Newtab only*
        lastop = ""
        laststmt = 0
        init_array(syntax_words)
        dbasource_text = ""
        sql_layoutfile = ""
        monclosemsg = False

        tablesonly = False
        doexit = False
        xlalreadyopen = False
        xlfirsttime = False

        'For Intellisense
        prevop = ""
        prevlevel = 0

        showhelper = False
        comresult = ""

        'new dba_object list
        dbanewtab_tabonly = False
        dbanewtab_schemaonly = False
        dbanewtab_type = ""
        dbanewtab_tabname = ""
        dbanewtab_query = ""
        dbanewtab_db = Nothing
        dbanewtab_dbname = ""
        dbanewtab_schema = ""
        dbanewtab_tabname_quoted = "" '868
        dbanewtab_tablelist = Nothing
        dbanewtab_tname = ""
        dbanewtab_schema_id = ""
        dbanewtab_tabname_id = ""
        dbanewtab_show_objects = False

        msgboxshowlen = False

        dbarowcol_return = False 'dbarowcol
        dbarowcol_val = ""
        dbarowcol_selected_fromlist = False 'dbarowcol
        datasearch_string = "" 'dba datasearch
        datasearch2_string = ""
        datasearch_style = 0
        datasearch_return = 0

        'dbafind
        search_string = ""
        search_case = 0
        search_fwd = 0
        search_whole = 0
        search_return = False
        search_repl = False
        init_array(fwords)
        init_array(rwords)

        'mhelp
        syntax_tabs = 0
        syntax_numtabs = 0
        syntax_autoindent = 0

        'dba edit include file
        include_fname = ""
        include_delim = ""

        dbapk_return = False 'key of rowcol in array or table
        dbatabexp_ok = False 'table export
        function_name = ""
        get_directory_init = "" 'initial dir for saves
        optexpldet = False
        optexpldetpos = 0

        opt_backimage = ""
        optauthname = ""
        opt_num_recent_databases = 0

        'options-SQL
        optsql_listboxpos = 0
        optsql_showdata = False
        optsql_changed = False
        optsql_linenumbers = False
        optsql_wrapmode = False
        optsql_tab = 0
        opt_use_xp_toolbar = ""

        opt_always_use_period_delim = False

        optsql_cols_sorted = 0

        'OPTIONS
        optcompdbs = ""
        optcomp_compareby = 0

        opt_enable_parms = False
        opt_parms_char = ""
        optsavesorted = True
        optsavesortkey = 0
        optsavesortorder = 0

        opt_plain_menus = False

        'control-log
        opt_log_show_state = False
        opt_log_show_num = False


        'script options
        opt_script_blank = False

        opt_errcodes = "" 'set to "" if not OEM or any val (list of codes separated with spaces) if OEM
        got_errcodes = False
        'new history
        history_filename_new = ""
        history_filename_proc_new = ""
        hist_show_sql = ""
        pivot_file = ""

        keywords1_file = My.Application.Info.DirectoryPath & "\keywords.txt"
        ' The flag is computed once here. Code that reads it later does not check the file again.
        keywords1_exists = fileexists(keywords1_file, True) 'filename should be in AQTUSENG.ZIP

        'file for system commands for programs which we don't want to force
        'to be on the path (which this file will be) 
        batch_script_file = ""

        ModLoad.load_options = New AQTLoadOptions(False) 'initialise it
        audit = New AQTAuditInfo

        ' An existing SQLHistory object is kept and blanked rather than replaced, so other holders
        ' of the same reference see the reset values.
        If SQLHistory Is Nothing Then SQLHistory = New SQL_History

        SQLHistory.key = ""
        SQLHistory.sqltext = ""
        SQLHistory.time = Date.FromOADate(0)
        SQLHistory.result = ""
        SQLHistory.elapsed = ""
        SQLHistory.savedas = "" 'directory name where last saved
        SQLHistory.query = "" 'where query issued
        SQLHistory.querytime = ""
        SQLHistory.dbs = ""
        SQLHistory.expl = ""

        SQLHistory.runfrom = ""

        ' Every slot is replaced by a new AQTWindowInfo first. Sizing the SQL_QUALIFIER_TERM slot
        ' before this loop would be thrown away.
        For c = 0 To window_info.GetUpperBound(0)
            window_info(c) = New AQTWindowInfo
        Next c
        window_info(SQL_QUALIFIER_TERM).Width = 870
        window_info(SQL_QUALIFIER_TERM).Height = 700
        mdimax = False
        b = 0
        colinfo_lastslot = 0

        ' The same applies as for SQLHistory: the existing object is reused and blanked.
        If ProcHistory Is Nothing Then ProcHistory = New proc_history_type
        ProcHistory.pcreator = "" 'procedure creator
        ProcHistory.pname = ""
        ProcHistory.dbs = ""
        ProcHistory.time = Date.FromOADate(0)
        ProcHistory.elapsed = ""
        ProcHistory.Parms = ""
        ProcHistory.result = ""

        '*proc* service
        procparmnum = 0
        procparmnum_disp = 0
        init_array(parmval)
        procname = ""
        procnamefull = ""
        procretval = False
        proc_db = Nothing

        'For sendto programs - these used in send_to with Outlook lookup
        For c = 0 To SQL_ODBC_VER
            If (sendto(c) Is Nothing) Then sendto(c) = New sendto_type
            sendto(c).descr = ""
            sendto(c).fType = ""
            sendto(c).prog = ""
            sendto(c).default_Renamed = False
        Next c

        ' Pivot table options
        If pivot_options Is Nothing Then pivot_options = New pivot_options_type
        pivot_options.group_cols_num = 0
        ' group_cols is cleared after Initialize, so the loop works on whatever Initialize leaves.
        ' Keep these two steps in this order.
        pivot_options.Initialize()
        For c = 0 To SQL_ODBC_VER
            pivot_options.group_cols(c) = ""
        Next c
        pivot_options.pivot_col = ""
        pivot_options.analysis_col = ""
        pivot_options.sort_cols = False
        pivot_options.do_pivot = False
        pivot_options.no_anal_col = False
        pivot_options.pivot_col_type = ""
        pivot_options.use_buckets = False
        pivot_options.num_buckets = 0
        pivot_options.buckets_inc_null = False
        pivot_options.buckets_inc_last = False
        pivot_options.tabulation = False

        'Cross-database join
        If xdb_join Is Nothing Then xdb_join = New xdb_join_type

        pass_where_return = False
        pass_where_action = ""
        ' Unlike query_results_basic, this clears from index 0 in both dimensions.
        For c = 0 To SQL_ACCESSIBLE_PROCEDURES
            For b = 0 To SQL_ACCESSIBLE_PROCEDURES
                sql_tab_pkcols(c, b) = ""
            Next b
        Next c
        sql_newtab_return = 0
        dbajoin_return = False
        sql_gui_closing = False

        init_array(sql_where_ops)
        sql_where_ops_count = 0

        dbanewtab_comfrom = ""
        sql_linestyle = False '=true single line,single tab, false=multiple, multiple
        sql_joinlines = False
        opt_chgtabs = False 'true if changed tables clause for new query
        gui_setting_up = False
        'quicked bar options
        old_screen_msgid = ""

        'used in normal and ddl mode
        For c = 0 To SQL_ACCESSIBLE_PROCEDURES
            If (seltabs(c) Is Nothing) Then seltabs(c) = New seltab_type
            seltabs(c).Name = ""
            seltabs(c).rownum = 0
            seltabs(c).tabnum = 0
            seltabs(c).Schema = ""
            seltabs(c).tabname = ""
            seltabs(c).tabname_quoted = ""
            seltabs(c).schema_id = ""
            seltabs(c).tabname_id = ""
            seltabs(c).objtype = ""
            seltabs(c).joinwhere = "" '866
        Next c
        seltabsnum = 0 'number of tables selected
        fk_tabname = ""
        fk_dbname = ""
        ix_dbname = ""
        ix_schema = ""
        ix_tabname = ""

        history_filename = "" 'set in win_setup/readonly unless change
        history_filename_proc = "" 'history file for procedures

        sql_gotsomeparms = False
        x = 0 'for register
        opt_flag = ""
        optmdialign = 0 'top
        optmdisize = 0
        optmwrap = False
        optmdishrink = False
        optmdicap = 0
        opt_display_windowlist_icon = False
        flag1 = False

        ' regtype was set to "?" earlier in this routine. This later assignment is the value it
        ' keeps.
        regtype = "" 'register type
        regname = ""
        regnameU = ""
        regnameV = ""
        reg_trial_expiry_date = Date.FromOADate(0) 'expiry date of registration
        version_trial_expired = False
        regname_expired = False 'default - true only if computer clock reset
        regnameU_expired = False
        regnameV_expired = False 'default - true only if computer clock reset
        regkey = "" 'key in registry
        regtdays = 0 'days of trial from registration
        regdate = 0 'date of registration(truncated) since 1974
        regkeyU = "" 'key in registry
        regkeyV = "" 'key in registry
        reghash = "" 'hash values for checking if user is real
        reghashU = "" 'hash values for checking if user is real
        reghashV = "" 'hash values for checking if user is real
        usercode = ""
        syscode = ""

        ddlfname = ""
        ddlouttype = ""
        loaddatagrid = False 'dataset if sure should be

        outlen = 0 'save length of msgbox print
        batch_stoponerror = False
        fd_start = 0 'file dialog start

        nonreg_msg = ""
        unreg = ""
        copymsg = ""
        unreg2 = ""
        printtit = ""

        outseq = 0
        ddlschema = ""

        copy_msg = ""
        sqlfilter = "" 'SQL Trigger filters
        osqlfilter = ""
        get_vals_db = Nothing
        get_vals_tname = ""
        get_vals_cname = ""
        get_vals_where = ""
        get_vals_val1 = ""
        get_vals_val2 = ""
        get_vals_opt = 0 '1=dba Custom from, 2=dba custom to
        get_vals_numitems = 0 'last choice 
        get_vals_coltype = "" '"D"=date
        batch_parms = New Collection
        batch_parms_filename = "" 'if save to new file name and any parms changed here
        batch_parms_changed = False
        beta_tester = False
        sysadmin.init_admin()


        'some FARPOINT colors
        TS_SelectColor = Color.FromArgb(193, 210, 238)
        TS_SelectColorBorder = Color.FromArgb(49, 106, 197)
        TS_CheckedColor = Color.FromArgb(225, 230, 232)
        TS_CheckedColorBorder = TS_SelectColorBorder
        TS_PressedColor = Color.FromArgb(152, 181, 226)
        TS_PressedColorBorder = TS_SelectColorBorder
        TS_BackColor = SystemColors.ButtonFace

        ModLoad.load_files = New Collection 'No of import files in csv
        ModLoad.load_tables = New Collection 'collectn of file tabnames or tabids
        ModLoad.load_tables_source = New Collection 'collectn of file tabnames or tabids
        ModLoad.load_files_excel = New Collection 'vals=xlspecname,filename,dbid
        sysadmin.abortddl = False

        LocalMachineRegName = "SOFTWARE\Zalvitra\AQT\"
        CurrentUserRegName = "Software\VB and VBA Program Settings\Zalvitra\"

        ' ReDim discards the old contents and leaves two elements, 0 and 1.
        ReDim last_parms(1)
        ReDim last_query_results(1)
        global_errors = "" 'list of errors put up to user

        ' The array is resized first, then each slot c gets the character with code c, for example
        ' nonprint_chars(9) = Chr(9), a tab.
        ReDim nonprint_chars(SQL_MAX_OWNER_NAME_LEN - 1)
        For c = 0 To SQL_MAX_CURSOR_NAME_LEN
            nonprint_chars(c) = Chr(c)
        Next c

        encsalt = "<ENCRYPTION_SALT>"

        ' Without this exit, the normal path would fall into the handler and run Resume Next when
        ' there is no error.
        Exit Sub
init_var_exit:
        Resume Next
    End Sub

    ''' <summary>
    ''' This restyles the form's controls to system colours only when the option is on or the caller
    ''' forces it. The icon and menu bar are set either way.
    ''' </summary>
    Sub initialise_form(ByRef f As Form, Optional ByVal AlwaysUseSystemColors As Boolean = False)
        'called from form activated
        On Error Resume Next

        f.Icon = dbamdi.Icon

        If f.MainMenuStrip IsNot Nothing Then init_menubar(f.MainMenuStrip)
        If dbug Then Call mod_trace("form_init", f.Name, "", "", "", "", "", "", "")

        Dim colfc As Collection 'list of form components
        colfc = New Collection
        Dim expTemplate As System.Drawing.Font
        ' Controls are collected only five container levels deep. Anything nested deeper is not
        ' recoloured.
        For Each ctrl1 As Control In f.Controls
            colfc.Add(ctrl1)
            For Each ctrl2 As Control In ctrl1.Controls
                colfc.Add(ctrl2)
                For Each ctrl3 As Control In ctrl2.Controls
                    colfc.Add(ctrl3)
                    For Each ctrl4 As Control In ctrl3.Controls
                        colfc.Add(ctrl4)
                        For Each ctrl5 As Control In ctrl4.Controls
                            colfc.Add(ctrl5)
                        Next
                    Next
                Next
            Next
        Next

        expTemplate = New Drawing.Font("Comic Sans MS", 8)

        If opt.UseSystemColors.value Or AlwaysUseSystemColors Then

            f.BackColor = System.Drawing.SystemColors.Window 'define form backcolor to system
            f.ForeColor = System.Drawing.SystemColors.WindowText
            For Each ctrl As Control In colfc

                If ctrl.Name = "chkuseschemas" Then
                    ctrl = ctrl
                End If
                If TypeOf ctrl Is CheckBox Then
                    Dim c As CheckBox = CType(ctrl, CheckBox)
                    ' This is cleared so the visual-style background does not take priority over
                    ' the back colour set below.
                    c.UseVisualStyleBackColor = False
                End If
                ' Input controls are tested first, so a white text box never falls into the grey
                ' branch below.
                If TypeOf ctrl Is ComboBox Or TypeOf ctrl Is ListBox Or TypeOf ctrl Is TextBox Then
                    'we don't want the user to get confused with fields with no lines - use normal white space
                    ctrl.BackColor = System.Drawing.SystemColors.Window
                    ctrl.ForeColor = System.Drawing.SystemColors.WindowText
                ElseIf TypeOf ctrl Is Label And ctrl.ForeColor = System.Drawing.Color.Blue And (ctrl.BackColor = System.Drawing.Color.White Or ctrl.BackColor = System.Drawing.Color.Transparent) Then
                    ctrl.ForeColor = System.Drawing.SystemColors.HighlightText
                    ctrl.BackColor = System.Drawing.SystemColors.Highlight

                ElseIf (ctrl.ForeColor = System.Drawing.Color.Black Or ctrl.ForeColor = System.Drawing.SystemColors.WindowText Or ctrl.ForeColor = System.Drawing.SystemColors.ControlText) And (ctrl.BackColor = System.Drawing.Color.White Or ctrl.BackColor = System.Drawing.SystemColors.Window Or ctrl.BackColor = System.Drawing.Color.Transparent) Then

                    ctrl.BackColor = System.Drawing.SystemColors.Control
                    ctrl.ForeColor = System.Drawing.SystemColors.ControlText
                End If
                ' This runs after the If chain and overrides whatever it set for a userlabel.
                If TypeOf ctrl Is userlabel Then
                    Dim u As userlabel = CType(ctrl, userlabel)
                    u.ForeColor = System.Drawing.SystemColors.ControlText
                    u.BackColor = System.Drawing.SystemColors.Control

                    u.MouseOverColor = System.Drawing.SystemColors.MenuHighlight
                    u.CheckedColor = System.Drawing.SystemColors.MenuHighlight
                    u.BaseColor = System.Drawing.SystemColors.Control

                    u.ForeColor = System.Drawing.SystemColors.ControlText
                    u.CheckedForeColor = System.Drawing.SystemColors.HighlightText
                    u.MouseOverForeColor = System.Drawing.SystemColors.HighlightText

                    ' init_colors is called last so it picks up all the colour properties set
                    ' above.
                    u.init_colors()
                End If
            Next

        End If
        expTemplate.Dispose()
    End Sub

    Sub initialise_tooltip(ByVal tt As ToolTip)
        'sets default tooltip options
        tt.IsBalloon = False
    End Sub

    Public Function load_system_get_unused_query(ByRef dbg As AQTDBGroup) As Short
        'finds the lowest unused query number in this group (0 if none is free)
        'any changes to code here must check that applies as well. 
        Dim new_query As Short
        Dim q As ExSysQuery
        ' This gives 501 slots, 0 to 500. Slot 0 is never used, so 0 can stand for "no free
        ' number".
        Dim used(500) As Boolean
        new_query = 0
        Dim c As Short
        Dim n As Short
        For c = 1 To 500
            used(c) = False
        Next
        ' Numbers outside 1 to 500 are ignored, and duplicates just mark the same slot again. For
        ' example, with queries 1, 2 and 4 in use the result is 3.
        For Each q In dbg.sysqueries
            n = q.querynum
            If n > 0 And n <= 500 Then used(n) = True
        Next
        For c = 1 To 500
            If Not used(c) Then
                new_query = c : Exit For
            End If
        Next
        load_system_get_unused_query = new_query
    End Function

    ''' <summary>
    ''' Each call adds three details and six system queries. On an empty group they get numbers 1 to
    ''' 6. Calling it twice for the same group adds the set again under new numbers.
    ''' </summary>
    Public Sub load_system_sql(ByRef dbg As AQTDBGroup)
        'adds the system object details (query, grid results, chart) to this group
        'together with the system queries that show them
        On Error GoTo ex
        Dim new_query As Short
        Dim sysquery As ExSysQuery
        Dim d As AQTCfjObjDetail
        d = New AQTCfjObjDetail
        dbg.ObjDetails.Add(d)
        d.header = AQT_QUERY
        d.obj_type(1) = AQT_QUERY
        Dim de As AQTCfgObjDetailEntry
        de = New AQTCfgObjDetailEntry
        d.ObjDetailEntry.Add(de)
        de.title = "SQL Text"
        ' Each call scans dbg.sysqueries, so the query that used the previous number must already
        ' be added to the group before the next call. Otherwise the same number is handed out
        ' twice.
        new_query = load_system_get_unused_query(dbg)
        ' When no number is free, the detail and entry added above stay in the group with no query
        ' set, and the remaining details are not added.
        If new_query = 0 Then Exit Sub
        de.query = new_query
        sysquery = New ExSysQuery
        sysquery.querynum = new_query
        sysquery.label = "Text for query"
        sysquery.text = AQT_QUERY

        sysquery.type = "X"
        sysquery.cols.Add(New ExSysQueryCol("Text"))
        dbg.sysqueries.Add(sysquery)

        '2nd entry: contents
        de = New AQTCfgObjDetailEntry
        d.ObjDetailEntry.Add(de)
        de.title = "Contents (first 30 rows)"
        new_query = load_system_get_unused_query(dbg)
        If new_query = 0 Then Exit Sub
        de.query = new_query
        sysquery = New ExSysQuery
        sysquery.querynum = new_query
        sysquery.label = ""
        sysquery.text = AQT_QUERY

        sysquery.type = "D"
        sysquery.cols.Add(New ExSysQueryCol("Query"))
        dbg.sysqueries.Add(sysquery)


        'GRD
        d = New AQTCfjObjDetail
        dbg.ObjDetails.Add(d)
        d.header = AQT_GRD
        d.obj_type(1) = AQT_GRD
        de = New AQTCfgObjDetailEntry
        d.ObjDetailEntry.Add(de)
        de.title = "SQL Text"
        new_query = load_system_get_unused_query(dbg)
        If new_query = 0 Then Exit Sub
        de.query = new_query
        sysquery = New ExSysQuery
        sysquery.querynum = new_query
        sysquery.label = "SQL for"
        sysquery.text = "grd1"
        sysquery.type = "X"
        sysquery.cols.Add(New ExSysQueryCol(HIST_SQL))
        dbg.sysqueries.Add(sysquery)

        'results
        de = New AQTCfgObjDetailEntry
        d.ObjDetailEntry.Add(de)
        de.title = "Details of Saved Results"
        new_query = load_system_get_unused_query(dbg)
        If new_query = 0 Then Exit Sub
        de.query = new_query
        sysquery = New ExSysQuery
        sysquery.querynum = new_query
        sysquery.label = "Details of"
        sysquery.text = "grd2"
        sysquery.type = "S" 'sql with grid details
        sysquery.cols.Add(New ExSysQueryCol("Parameter"))
        sysquery.cols.Add(New ExSysQueryCol("Value"))
        dbg.sysqueries.Add(sysquery)


        'XCF
        d = New AQTCfjObjDetail
        dbg.ObjDetails.Add(d)
        d.header = AQT_XCF
        d.obj_type(1) = AQT_XCF
        de = New AQTCfgObjDetailEntry
        d.ObjDetailEntry.Add(de)
        de.title = "Chart"
        new_query = load_system_get_unused_query(dbg)
        If new_query = 0 Then Exit Sub
        de.query = new_query
        sysquery = New ExSysQuery
        sysquery.querynum = new_query
        sysquery.label = "Chart for"
        sysquery.text = "xcf1"
        sysquery.type = "CH" 'chart type
        sysquery.cols.Add(New ExSysQueryCol("chart"))
        dbg.sysqueries.Add(sysquery)

        'results
        de = New AQTCfgObjDetailEntry
        d.ObjDetailEntry.Add(de)
        de.title = "Details of Chart"
        new_query = load_system_get_unused_query(dbg)
        If new_query = 0 Then Exit Sub
        de.query = new_query
        sysquery = New ExSysQuery
        sysquery.querynum = new_query
        sysquery.label = "Details of"
        sysquery.text = "xcf2"
        sysquery.type = "S"
        sysquery.cols.Add(New ExSysQueryCol("Parameter"))
        sysquery.cols.Add(New ExSysQueryCol("Value"))
        dbg.sysqueries.Add(sysquery)

        Exit Sub
ex:     err_msg_simple("load_system_sql", Err.Description, "")
        Resume Next
    End Sub
    ''' <summary>
    ''' This must run after opt is loaded, because both the file name and defdir come from it.
    ''' </summary>
    Sub set_debug_file()
        'debugfile - set here as opt may overwrite the debugfile.value
        'we need defdir from opt
        Dim dbog As String 'file name from opt
        dbog = opt.DebugFileName.value
        ' An empty option falls back to the default file name.
        If dbog = "" Then dbog = "aqtdebug.txt"
        ' Any backslash means the value is used as given. For example, "log.txt" with defdir
        ' "C:\aqt" becomes "C:\aqt\log.txt". A path using only forward slashes is treated as a
        ' bare name.
        If InStr(dbog, "\") > 0 Then 'full path name remains as given
            dbugfile = dbog
        Else
            dbugfile = opt.defdir.value & "\" & dbog
        End If
    End Sub

    Public Sub unused_set_options_fixed(ByRef f As dbaoptions)
    End Sub
End Module
