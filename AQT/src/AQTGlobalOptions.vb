''' <summary>
''' The program's options (opt). Each option is saved in the registry under the section given to
''' New (Options), as a value named after the option, through Get_Setting and Save_Setting.
''' LoadOptionsFromFile then lets a file of name=value lines (aqtoptions.txt) override them.
''' </summary>
Public Class AQTGlobalOptions
    ''' <summary>
    ''' The registry section given to New. LoadOptions and SaveOptions pass it to every option, so
    ''' two instances built with different sections keep separate saved values under the same option
    ''' names.
    ''' </summary>
    Private section As String
    ''' <summary>
    ''' This list must stay declared above the option fields. VB runs field initializers in textual
    ''' order, so each AddOption call below appends to it. If the list were declared after them, it
    ''' would still be Nothing and the first AddOption would throw NullReferenceException. The
    ''' list's order is declaration order, which LoadOptions, SaveOptions, ExportOptions and
    ''' get_option_from_name all follow.
    ''' </summary>
    Private all_options As New List(Of AQTOptionBase)
    ''' <summary>The fixed options as name=value pairs separated by ";" (set_options_fixed_new).</summary>
    Public fixed_options As String = ""

    ' Connection and query
    Public maxrows As AQTOptionBase = AddOption("maxrows", 50)
    Public maxcol As AQTOptionBase = AddOption("maxcol", 200)
    Public timeout As AQTOptionBase = AddOption("timeout", 30)
    Public QueryTimeOut As AQTOptionBase = AddOption("QueryTimeOut", 0)
    Public asyncmode As AQTOptionBase = AddOption("asyncmode", 0)
    ''' <summary>
    ''' Boolean defaults are passed as Boolean objects, not as text. A file line sets them through
    ''' valueS, like every other option, so any parsing of text such as "True" or "1" belongs to
    ''' AQTOptionBase.
    ''' </summary>
    Public autocommit As AQTOptionBase = AddOption("autocommit", True)
    Public uncommitted_read As AQTOptionBase = AddOption("uncommitted_read", False)
    Public AutoReconnect As AQTOptionBase = AddOption("AutoReconnect", 0)
    Public discint As AQTOptionBase = AddOption("discint", 0)
    Public use_odbc_functions As AQTOptionBase = AddOption("use_odbc_functions", False)
    Public useparms As AQTOptionBase = AddOption("useparms", False)
    Public stoponerror As AQTOptionBase = AddOption("stoponerror", True)
    Public safemode As AQTOptionBase = AddOption("safemode", True)
    Public safemode_remembered As AQTOptionBase = AddOption("safemode_remembered", False)
    Public safenum As AQTOptionBase = AddOption("safenum", 1)
    Public enforce_safemode As AQTOptionBase = AddOption("enforce_safemode", False)
    Public readonlymode As AQTOptionBase = AddOption("readonlymode", False)
    Public allow_more_rows As AQTOptionBase = AddOption("allow_more_rows", False)
    Public more_rows_append As AQTOptionBase = AddOption("more_rows_append", False)
    Public add_fetch_rows_for_db2 As AQTOptionBase = AddOption("add_fetch_rows_for_db2", False)
    Public add_top_clause As AQTOptionBase = AddOption("add_top_clause", False)
    Public postgres_setlimit As AQTOptionBase = AddOption("postgres_setlimit", False)
    Public teradata_add_sample_clause As AQTOptionBase = AddOption("teradata_add_sample_clause", False)
    Public rowcount As AQTOptionBase = AddOption("rowcount", False)
    Public execdirect As AQTOptionBase = AddOption("execdirect", False)
    Public deferred_prepare As AQTOptionBase = AddOption("deferred_prepare", True)
    Public CommitAfterEachQuery As AQTOptionBase = AddOption("CommitAfterEachQuery", False)
    Public EnableMultResults As AQTOptionBase = AddOption("EnableMultResults", True)
    Public mult_result_sets As AQTOptionBase = AddOption("mult_result_sets", True)
    Public MsgOnError As AQTOptionBase = AddOption("MsgOnError", False)
    Public cont_on_fetch_err As AQTOptionBase = AddOption("cont_on_fetch_err", False)
    Public bind_as_char As AQTOptionBase = AddOption("bind_as_char", False)
    Public bind_to_char_timestamp As AQTOptionBase = AddOption("bind_to_char_timestamp", False)
    Public use_getdata_all As AQTOptionBase = AddOption("use_getdata_all", False)
    Public support_unsigned_integers As AQTOptionBase = AddOption("support_unsigned_integers", False)
    Public DisplayNumericAsDouble As AQTOptionBase = AddOption("DisplayNumericAsDouble", False)
    Public OracleNumberFix As AQTOptionBase = AddOption("OracleNumberFix", False)
    Public UseOracleDBATables As AQTOptionBase = AddOption("UseOracleDBATables", False)
    Public oracle_tochar_tstamp As AQTOptionBase = AddOption("oracle_tochar_tstamp", True)
    Public oracle_replace_crlf As AQTOptionBase = AddOption("oracle_replace_crlf", True)
    Public as400_show_headers As AQTOptionBase = AddOption("as400_show_headers", False)
    Public as400_sys_naming_convention As AQTOptionBase = AddOption("as400_sys_naming_convention", False)
    Public use_brak_for_noparm_proc As AQTOptionBase = AddOption("use_brak_for_noparm_proc", False)
    Public qualify_unqual_tabname As AQTOptionBase = AddOption("qualify_unqual_tabname", True)
    Public UseSchemasInTableNames As AQTOptionBase = AddOption("UseSchemasInTableNames", True)
    Public quotenames As AQTOptionBase = AddOption("quotenames", False)
    Public use_server_name As AQTOptionBase = AddOption("use_server_name", False)
    Public show_user_in_dbname As AQTOptionBase = AddOption("show_user_in_dbname", False)
    Public DBTitle As AQTOptionBase = AddOption("DBTitle", "")
    Public driverlist As AQTOptionBase = AddOption("driverlist", "")
    Public AltCfgFileSearch As AQTOptionBase = AddOption("AltCfgFileSearch", False)
    ' Unicode and data display
    Public do_unicode As AQTOptionBase = AddOption("do_unicode", True)
    Public unicode_cols As AQTOptionBase = AddOption("unicode_cols", False)
    Public unicode_oracle As AQTOptionBase = AddOption("unicode_oracle", False)
    Public unicode_sqlserver As AQTOptionBase = AddOption("unicode_sqlserver", True)
    Public unicode_sybase As AQTOptionBase = AddOption("unicode_sybase", True)
    Public unicode_sybaseASA As AQTOptionBase = AddOption("unicode_sybaseASA", True)
    Public ebcdic As AQTOptionBase = AddOption("ebcdic", False)
    Public binary_display As AQTOptionBase = AddOption("binary_display", 0)
    Public HexDisplayAddSpace As AQTOptionBase = AddOption("HexDisplayAddSpace", False)
    Public BitDisplayOption As AQTOptionBase = AddOption("BitDisplayOption", 0)
    Public blob_showblob As AQTOptionBase = AddOption("blob_showblob", False)
    Public blob_blob As AQTOptionBase = AddOption("blob_blob", True)
    Public blob_clob As AQTOptionBase = AddOption("blob_clob", False)
    Public blob_char As AQTOptionBase = AddOption("blob_char", False)
    Public LOBSizeLimit As AQTOptionBase = AddOption("LOBSizeLimit", 0)
    Public exclude_blob As AQTOptionBase = AddOption("exclude_blob", False)
    Public showlen As AQTOptionBase = AddOption("showlen", False)
    Public showzerotime As AQTOptionBase = AddOption("showzerotime", False)
    Public showrowid As AQTOptionBase = AddOption("showrowid", False)
    Public showrownum As AQTOptionBase = AddOption("showrownum", False)
    Public showrowvar As AQTOptionBase = AddOption("showrowvar", False)
    Public showgby As AQTOptionBase = AddOption("showgby", True)
    Public numjust As AQTOptionBase = AddOption("numjust", False)
    Public right_trim As AQTOptionBase = AddOption("right_trim", True)
    Public replace_hex00 As AQTOptionBase = AddOption("replace_hex00", False)
    Public replace_nonprintable As AQTOptionBase = AddOption("replace_nonprintable", False)
    Public null_display As AQTOptionBase = AddOption("null_display", AQTNULLB)
    ''' <summary>
    ''' This has the same AQT_YMD default as AQTDatabase.dformat, and time_format below matches
    ''' AQTDatabase.tformat. A connection's own formats and these options therefore start out equal.
    ''' </summary>
    Public date_format As AQTOptionBase = AddOption("date_format", AQT_YMD)
    Public time_format As AQTOptionBase = AddOption("time_format", "HH:mm:ss")
    Public date_format_informix As AQTOptionBase = AddOption("date_format_informix", AQT_YMD)
    Public time_format_informix As AQTOptionBase = AddOption("time_format_informix", "HH:mm:ss")
    Public grid_format As AQTOptionBase = AddOption("grid_format", True)
    Public grid_format_date As AQTOptionBase = AddOption("grid_format_date", False)
    Public grid_sel As AQTOptionBase = AddOption("grid_sel", False)
    Public grid_show_splitter As AQTOptionBase = AddOption("grid_show_splitter", False)
    ''' <summary>
    ''' Colour options take Color objects as defaults. How valueS renders them for ExportOptions and
    ''' parses them back in LoadOptionsFromFile is decided by AQTOptionBase, not here.
    ''' </summary>
    Public grid_fixedcols_back As AQTOptionBase = AddOption("grid_fixedcols_back", Color.LightYellow)
    Public grid_highlighted_row_color As AQTOptionBase = AddOption("grid_highlighted_row_color", Color.Yellow)
    Public group_header_text As AQTOptionBase = AddOption("group_header_text", "")
    Public maxwidth As AQTOptionBase = AddOption("maxwidth", 50)
    Public maxwidthSys As AQTOptionBase = AddOption("maxwidthSys", 30)
    Public minheight As AQTOptionBase = AddOption("minheight", 1)
    Public maxheight As AQTOptionBase = AddOption("maxheight", 200)
    Public db_rowheight As AQTOptionBase = AddOption("db_rowheight", 200)
    ' Windows
    Public newdatawindow As AQTOptionBase = AddOption("newdatawindow", True)
    Public newsqlwindow As AQTOptionBase = AddOption("newsqlwindow", False)
    Public newguiwindow As AQTOptionBase = AddOption("newguiwindow", False)
    Public linkdatawindow As AQTOptionBase = AddOption("linkdatawindow", False)
    Public mult_same_window As AQTOptionBase = AddOption("mult_same_window", False)
    Public mult_same_window2 As AQTOptionBase = AddOption("mult_same_window2", False)
    Public mult_blank As AQTOptionBase = AddOption("mult_blank", True)
    Public dialog As AQTOptionBase = AddOption("dialog", False)
    Public runsql As AQTOptionBase = AddOption("runsql", False)
    Public chartstamps As AQTOptionBase = AddOption("chartstamps", False)
    Public apply_layout_to_query As AQTOptionBase = AddOption("apply_layout_to_query", False)
    Public apply_layout_to_table As AQTOptionBase = AddOption("apply_layout_to_table", False)
    Public close_when_all_windows_closed As AQTOptionBase = AddOption("close_when_all_windows_closed", False)
    Public prompt_to_close As AQTOptionBase = AddOption("prompt_to_close", False)
    Public prompt_query As AQTOptionBase = AddOption("prompt_query", True)
    Public prompt_tran As AQTOptionBase = AddOption("prompt_tran", True)
    Public Save_Session_On_Close As AQTOptionBase = AddOption("Save_Session_On_Close", False)
    Public GroupWindowList As AQTOptionBase = AddOption("GroupWindowList", False)
    Public WindowListBarCloseButton As AQTOptionBase = AddOption("WindowListBarCloseButton", False)
    Public taskbar_cap_width As AQTOptionBase = AddOption("taskbar_cap_width", 15)
    Public UseSystemColors As AQTOptionBase = AddOption("UseSystemColors", False)
    Public backcolor As AQTOptionBase = AddOption("backcolor", Color.White)
    Public dbexplorer_header_backcolor As AQTOptionBase = AddOption("dbexplorer_header_backcolor", SystemColors.Control)
    Public dbexplorer_header_forecolor As AQTOptionBase = AddOption("dbexplorer_header_forecolor", SystemColors.ControlText)
    Public stylesheet_name As AQTOptionBase = AddOption("stylesheet_name", "")
    Public stylesheet_name_dbexplorerM As AQTOptionBase = AddOption("stylesheet_name_dbexplorerM", "")
    Public stylesheet_name_dbexplorerR As AQTOptionBase = AddOption("stylesheet_name_dbexplorerR", "")
    Public db_fontname As AQTOptionBase = AddOption("db_fontname", "Microsoft Sans Serif")
    ''' <summary>
    ''' 8.25F is a Single literal, so this font size default is a Single, while the fontscript
    ''' options beside it default to Integer 0.
    ''' </summary>
    Public db_fontsize As AQTOptionBase = AddOption("db_fontsize", 8.25F)
    Public db_fontscript As AQTOptionBase = AddOption("db_fontscript", 0)
    Public dbadata_fontname As AQTOptionBase = AddOption("dbadata_fontname", "Microsoft Sans Serif")
    Public dbadata_fontsize As AQTOptionBase = AddOption("dbadata_fontsize", 8.25F)
    Public dbadata_fontscript As AQTOptionBase = AddOption("dbadata_fontscript", 0)
    Public enable_drag_select As AQTOptionBase = AddOption("enable_drag_select", True)
    Public DoNotUseFilter As AQTOptionBase = AddOption("DoNotUseFilter", False)
    Public showfav As AQTOptionBase = AddOption("showfav", False)
    Public RememberSchemaFilters As AQTOptionBase = AddOption("RememberSchemaFilters", False)
    Public use_disk_cache_schemas As AQTOptionBase = AddOption("use_disk_cache_schemas", False)
    Public use_disk_cache_objects As AQTOptionBase = AddOption("use_disk_cache_objects", False)
    Public num_hist_entries As AQTOptionBase = AddOption("num_hist_entries", 10)
    Public NumberTabSearchCols As AQTOptionBase = AddOption("NumberTabSearchCols", 3)
    Public adm_hide_adm As AQTOptionBase = AddOption("adm_hide_adm", True)
    Public DefaultQueryUseAllCols As AQTOptionBase = AddOption("DefaultQueryUseAllCols", False)
    ' Editing data
    Public edit_allow_delete As AQTOptionBase = AddOption("edit_allow_delete", True)
    Public edit_check_number As AQTOptionBase = AddOption("edit_check_number", False)
    Public edit_newline_top As AQTOptionBase = AddOption("edit_newline_top", False)
    Public edit_prompt_delete As AQTOptionBase = AddOption("edit_prompt_delete", True)
    Public edit_prompt_insert As AQTOptionBase = AddOption("edit_prompt_insert", False)
    Public edit_prompt_update As AQTOptionBase = AddOption("edit_prompt_update", True)
    Public paste_fix As AQTOptionBase = AddOption("paste_fix", False)
    Public DisableExport As AQTOptionBase = AddOption("DisableExport", False)
    ' Sql window
    Public semidelim As AQTOptionBase = AddOption("semidelim", ";")
    Public sqlclear As AQTOptionBase = AddOption("sqlclear", False)
    Public remove_comments As AQTOptionBase = AddOption("remove_comments", True)
    Public sql_retain_comments_at_top As AQTOptionBase = AddOption("sql_retain_comments_at_top", False)
    Public sql_parse_on_open_query As AQTOptionBase = AddOption("sql_parse_on_open_query", False)
    Public SQL_AutoIndent As AQTOptionBase = AddOption("SQL_AutoIndent", 1)
    Public SQL_TabSize As AQTOptionBase = AddOption("SQL_TabSize", 4)
    Public SQL_TabStops As AQTOptionBase = AddOption("SQL_TabStops", "")
    Public SQL_UseTabs As AQTOptionBase = AddOption("SQL_UseTabs", False)
    Public SQL_ColumnGuides As AQTOptionBase = AddOption("SQL_ColumnGuides", "")
    Public SQL_HighlightTableCols As AQTOptionBase = AddOption("SQL_HighlightTableCols", True)
    Public SQLAlwaysPromptForSave As AQTOptionBase = AddOption("SQLAlwaysPromptForSave", False)
    Public SQLNumRecentEntries As AQTOptionBase = AddOption("SQLNumRecentEntries", 10)
    Public SQLShowDisplayButton As AQTOptionBase = AddOption("SQLShowDisplayButton", True)
    Public dbasql_use_queryname_in_toolbar As AQTOptionBase = AddOption("dbasql_use_queryname_in_toolbar", False)
    Public Intellisense_MaxItems As AQTOptionBase = AddOption("Intellisense_MaxItems", 500)
    Public Intellisense_ShowColumns As AQTOptionBase = AddOption("Intellisense_ShowColumns", True)
    Public Intellisense_ShowTables As AQTOptionBase = AddOption("Intellisense_ShowTables", True)
    Public Intellisense_ShowVals As AQTOptionBase = AddOption("Intellisense_ShowVals", True)
    Public Intellisense_ShowKeywordsOnTab As AQTOptionBase = AddOption("Intellisense_ShowKeywordsOnTab", True)
    Public WrapLimit As AQTOptionBase = AddOption("WrapLimit", 60)
    Public autosave As AQTOptionBase = AddOption("autosave", False)
    Public showsaved As AQTOptionBase = AddOption("showsaved", True)
    Public RememberParms As AQTOptionBase = AddOption("RememberParms", True)
    Public EditorProgram As AQTOptionBase = AddOption("EditorProgram", "notepad.exe")
    ' Files and directories
    Public inidir As AQTOptionBase = AddOption("CfgDir", "")
    ''' <summary>
    ''' AQTAuditInfo.WriteLine writes to this directory plus "\audit" when audit_dir is empty. For
    ''' example, a DefDir of C:\aqt gives C:\aqt\audit, which WriteLine creates if it does not
    ''' exist.
    ''' </summary>
    Public defdir As AQTOptionBase = AddOption("DefDir", "")
    ''' <summary>
    ''' AQTChart.LoadLayoutFile prefixes this directory and "\" to a layout file name in which
    ''' file_dir finds no directory. A bare name such as sales.xcf is therefore looked for here.
    ''' </summary>
    Public querydir As AQTOptionBase = AddOption("QueryDir", "")
    Public histdir As AQTOptionBase = AddOption("histdir", "")
    Public SharedQueryDirectory As AQTOptionBase = AddOption("SharedQueryDirectory", "")
    Public AllowChangeSharedQueries As AQTOptionBase = AddOption("AllowChangeSharedQueries", 1)
    Public LayoutDirectory As AQTOptionBase = AddOption("LayoutDirectory", "")
    Public report_styles_directory As AQTOptionBase = AddOption("report_styles_directory", "")
    Public job_directory As AQTOptionBase = AddOption("job_directory", "")
    Public job_history_fname As AQTOptionBase = AddOption("job_history_fname", "jobhistory.txt")
    Public hist_fname As AQTOptionBase = AddOption("hist_fname", "history.txt")
    Public hist_diffname As AQTOptionBase = AddOption("hist_diffname", False)
    Public prochist_fname As AQTOptionBase = AddOption("prochist_fname", "prochistory.txt")
    Public prochist_diffname As AQTOptionBase = AddOption("prochist_diffname", False)
    Public export_history_fname As AQTOptionBase = AddOption("export_history_fname", "exporthistory.txt")
    Public exporthist_diffname As AQTOptionBase = AddOption("exporthist_diffname", False)
    Public hist_sql_length As AQTOptionBase = AddOption("hist_sql_length", 2000)
    Public batch_sql_length As AQTOptionBase = AddOption("batch_sql_length", 200)
    Public hist_inc_edit As AQTOptionBase = AddOption("hist_inc_edit", True)
    Public hist_inc_find As AQTOptionBase = AddOption("hist_inc_find", True)
    Public hist_inc_gui As AQTOptionBase = AddOption("hist_inc_gui", True)
    Public hist_inc_linked As AQTOptionBase = AddOption("hist_inc_linked", True)
    Public hist_inc_script As AQTOptionBase = AddOption("hist_inc_script", True)
    Public hist_inc_search As AQTOptionBase = AddOption("hist_inc_search", True)
    Public invalid_chars As AQTOptionBase = AddOption("invalid_chars", "")
    ' Audit
    Public audit_on As AQTOptionBase = AddOption("audit_on", False)
    Public audit_date As AQTOptionBase = AddOption("audit_date", False)
    Public audit_results As AQTOptionBase = AddOption("audit_results", False)
    Public audit_sels As AQTOptionBase = AddOption("audit_sels", False)
    Public audit_rows As AQTOptionBase = AddOption("audit_rows", 50)
    ''' <summary>
    ''' WriteLine converts this with Val and, when the result is positive, cuts each written line to
    ''' that many characters. With 1000, a 1500-character statement is written as its first 1000
    ''' characters. A value of 0, or text that Val turns into 0, turns the cut off.
    ''' </summary>
    Public audit_Width As AQTOptionBase = AddOption("audit_Width", 1000)
    ''' <summary>
    ''' WriteLine reads this option, audit_file and audit_Width through value(db), passing the
    ''' connection it was given. An empty result sends the file to DefDir\audit.
    ''' </summary>
    Public audit_dir As AQTOptionBase = AddOption("audit_dir", "")
    ''' <summary>
    ''' WriteLine replaces "yyyymmdd" in this name, in any case, with today's date as eight digits,
    ''' year then month then day. The default therefore gives one file per day, and each call
    ''' appends to that file.
    ''' </summary>
    Public audit_file As AQTOptionBase = AddOption("audit_file", "aqt_audit_yyyymmdd.txt")
    ' Explain
    Public db2explain_schema As AQTOptionBase = AddOption("db2explain_schema", "")
    Public db2explain_queryno As AQTOptionBase = AddOption("db2explain_queryno", "678")
    Public idms_access_plan_name As AQTOptionBase = AddOption("idms_access_plan_name", "")
    Public idms_access_code_name As AQTOptionBase = AddOption("idms_access_code_name", "")
    ' Program
    Public dbug_mode As AQTOptionBase = AddOption("dbug_mode", False)
    Public DebugFileName As AQTOptionBase = AddOption("DebugFileName", "")
    Public ApplicationCulture As AQTOptionBase = AddOption("ApplicationCulture", "")
    ''' <summary>
    ''' When this is set, AQTDatabase.GetConnectScript leaves the encoded password (epwd=) out of
    ''' the connect command. The user id and database are still written.
    ''' </summary>
    Public disable_save_pwd As AQTOptionBase = AddOption("disable_save_pwd", False)
    Public HideShowPassword As AQTOptionBase = AddOption("HideShowPassword", False)
    Public disable_odbc_admin As AQTOptionBase = AddOption("disable_odbc_admin", False)
    Public disable_sysmon As AQTOptionBase = AddOption("disable_sysmon", False)
    Public DisableAccessConnect As AQTOptionBase = AddOption("DisableAccessConnect", False)
    Public DisableDirectConnect As AQTOptionBase = AddOption("DisableDirectConnect", False)
    Public DisableFileDSN As AQTOptionBase = AddOption("DisableFileDSN", False)
    Public UseAlternateEncryption As AQTOptionBase = AddOption("UseAlternateEncryption", False)
    Public EnableCheckForUpdates As AQTOptionBase = AddOption("EnableCheckForUpdates", True)
    Public DLEnableInterface As AQTOptionBase = AddOption("DLEnableInterface", False)
    Public DLExportMustUse As AQTOptionBase = AddOption("DLExportMustUse", False)
    Public DLProfileName As AQTOptionBase = AddOption("DLProfileName", "")
    Public aqtv11user As AQTOptionBase = AddOption("aqtv11user", False)
    Public LicenseServer As AQTOptionBase = AddOption("LicenseServer", "")
    Public LicenseEnforcement As AQTOptionBase = AddOption("LicenseEnforcement", "")
    Public ContactPeriod As AQTOptionBase = AddOption("ContactPeriod", 0)
    Public silent_activation As AQTOptionBase = AddOption("silent_activation", "")
    Public ActivationMode As AQTOptionBase = AddOption("ActivationMode", "")
    Public ActivationOption1 As AQTOptionBase = AddOption("ActivationOption1", "")
    Public ActivationUseSSL As AQTOptionBase = AddOption("ActivationUseSSL", True)
    Public activation_proxy As AQTOptionBase = AddOption("activation_proxy", "")
    Public activation_proxy_credentials As AQTOptionBase = AddOption("activation_proxy_credentials", "")

    ''' <summary>
    ''' By the time this runs, every option field already holds its default. Nothing is read from
    ''' the registry until LoadOptions is called. For a file's values to win over saved ones, call
    ''' LoadOptionsFromFile after LoadOptions.
    ''' </summary>
    Public Sub New(ByVal options_section As String)
        section = options_section
    End Sub

    ''' <summary>
    ''' Only the field initializers call this. An AQTOptionBase created any other way would not be
    ''' in all_options, so loading, saving, export and lookup by name would all pass over it.
    ''' </summary>
    Private Function AddOption(ByVal name As String, ByVal default_value As Object) As AQTOptionBase
        Dim o As New AQTOptionBase(name, default_value)
        all_options.Add(o)
        Return o
    End Function

    ''' <summary>
    ''' A linear search with a case-insensitive compare, so "MAXROWS" finds maxrows. The first match
    ''' in declaration order wins. An unknown name returns Nothing, which LoadOptionsFromFile relies
    ''' on to skip lines.
    ''' </summary>
    Public Function get_option_from_name(ByVal name As String) As AQTOptionBase
        For Each o As AQTOptionBase In all_options
            If StrComp(o.name, name, CompareMethod.Text) = 0 Then Return o
        Next
        Return Nothing
    End Function

    ''' <summary>Reads every option from the registry; an option with no saved value keeps its default.</summary>
    Public Sub LoadOptions()
        ' Each option loads from the same section, in declaration order. An option set earlier by
        ' LoadOptionsFromFile is overwritten here only if its LoadValue finds a saved value.
        For Each o As AQTOptionBase In all_options
            o.LoadValue(section)
        Next
    End Sub

    Public Sub SaveOptions()
        ' Every option is written, including those still at their default and those set only by
        ' LoadOptionsFromFile. Calling SaveOptions after loading a file therefore stores the
        ' file's values in the registry.
        For Each o As AQTOptionBase In all_options
            o.SaveValue(section)
        Next
    End Sub

    ''' <summary>
    ''' Sets the options named in a file of name=value lines (names in any case) and returns how
    ''' many were set, each also added to list when one is given. Lines that name no option are skipped.
    ''' </summary>
    Public Function LoadOptionsFromFile(ByVal fname As String, Optional ByVal list As List(Of AQTOptionBase) = Nothing) As Integer
        Dim n As Integer = 0
        ' The whole file is read at once. A missing or unreadable file raises its exception to the
        ' caller, since nothing here catches it, and in that case no option is set.
        For Each line As String In System.IO.File.ReadAllLines(fname)
            ' InStr gives the 1-based position of the first "=", or 0 if there is none. The pos >
            ' 1 test skips lines with no "=" and lines that begin with "=", such as "=5".
            ' Everything after the first "=" is the value, so "DBTitle=a=b" sets DBTitle to "a=b".
            ' Both sides are trimmed, so " maxrows = 200 " sets maxrows to "200".
            Dim pos As Integer = InStr(line, "=")
            If pos > 1 Then
                Dim o As AQTOptionBase = get_option_from_name(Trim(Left(line, pos - 1)))
                If o IsNot Nothing Then
                    ' The value is set as text through valueS. A name that appears twice in the
                    ' file is set twice, so the last line wins, and it is counted twice and added
                    ' to list twice.
                    o.valueS = Trim(Mid(line, pos + 1))
                    If list IsNot Nothing Then list.Add(o)
                    n += 1
                End If
            End If
        Next
        ' The count includes every matched line, repeats among them, so it can exceed the number
        ' of distinct options changed.
        Return n
    End Function

    ''' <summary>Every option as a name=value line, in the form LoadOptionsFromFile reads.</summary>
    Public Function ExportOptions() As String
        Dim sb As New System.Text.StringBuilder
        For Each o As AQTOptionBase In all_options
            ' Each line ends with vbCrLf, including the last one. LoadOptionsFromFile reads this
            ' form back, trimming name and value, so an exported value with leading or trailing
            ' spaces comes back without them.
            sb.Append(o.name & "=" & o.valueS & vbCrLf)
        Next
        Return sb.ToString
    End Function
End Class
