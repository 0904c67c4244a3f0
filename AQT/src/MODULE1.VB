Imports System.Globalization
Imports System.Text
Imports Microsoft.Office.Interop
Imports System.Diagnostics
Imports System.IO
Imports System.Windows.Forms
Imports System.Security
Imports System.Drawing
Imports System.Math
Imports Syncfusion.Edit.Windows

Partial Module Module1
    Public Const MAXROWSLIMIT As Integer = 10000000
    Public Const MAXCOLSLIMIT As Integer = 100000
    Public aqtver As String
    Public date_expiry_checked As Date
    Public appdir As String
    Public helpfile As String
    Public dbenv As aqtdbinterface.aqtdbenv
    Public global_errors As String
    Public Databases As AQTDatabases
    Public DB_Groups As AQTDBGroups
    Public DatabaseGroups As Collection 'holds all AQTDatabaseGroup objects
    Public datafindopt As datafindoptions
    Public DLIM As Integer
    Public startupmsg As String
    Public startupdisp As String
    Public return_parms As String
    Public hostname As String
    Public cpuID As String
    Public dec_delimiter_is_comma As Boolean
    Public Const aqtcomm As String = "--aqt"
    Public Const AQTFILE As String = "<aqtfile>"  'substituted for aqt file name
    Public Const DQUOTE As String = Chr(&H22) 'double quote
    Public Const EVALROWS As Integer = 50

    Public last_result As String 'text from last line pressed - used to ignore multiple same lines
    Public Const SQUOTE As String = "'" 'single quote
    Public Const YN As String = "YES,NO"
    Public Const AUTO_Renamed As String = "(auto)"
    Public Const WINWHITE As Integer = 80000005
    Public Const ZALVITRA As String = "Zalvitra"
    Public Const OPTIONS As String = "Options"
    Public Const FONTS As String = "Fonts"
    Public Const INIFILES As String = "Inifiles"

    Public Const SETTINGS As String = "Settings"
    Public Const CPRINT As String = "Print"
    Public Const SCREENPOS As String = "Screen Positions V9"
    Public Const NONAME As String = "(noname)"

    Public HaveDoneChartMessage As Boolean = False

    Public Const NUMINDEXCOLS = 40

    Public Const SECMSG As String = "For security reasons, this function can not be run"

    Public Const SYSTEM_BUSY As String = "Note: the system is busy - please wait"

    Public Const READONLY_MSG As String = "Cannot save a Read Only file"
    Public Const FUNC_NOT_AVAIL As String = "Function not available"
    Public Const AQTNULL As String = "NULL"
    Public Const AQTNULLB As String = "(null)"

    Public dbatab_seq As Short
    Public dbasql_seq As Short
    Public dbaqb_seq As Short
    Public dbamon_seq As Short
    Public dbaoraout_seq As Short
    Public dbachart_seq As Short
    Public dbadata_seq As Short

    Public enc_8bit_Ascii As Encoding
    Public FirstTimeAQTRun As Boolean
    Public invalid_chars As String
    Public nonprint_chars() As Char

    Public Const PK_MSG As String = "Could not find the Primary Key for "
    Public Const EDITION As String = "Edition"
    Public Const EXTENDED As String = "Extended"
    Public Const STANDARD As String = "Standard"
    Public Const EVALUATION As String = "Evaluation"
    Public Const REG_ALPHA As String = "NTKMLQGUZBORYHFCXASPJEVDIW"
    Public Const BLANK As String = " "
    Public Const SEMI As String = ";"
    Public Const PARM_MSG As String = "Parameters have not been enabled. Click on Tools > Parameters (in the Run SQL window) to do this"

    Public Const AQT_DATE As String = "DATE"
    Public Const AQT_TIME As String = "TIME"
    Public Const AQT_TIMESTAMP As String = "TIMESTAMP"

    Public Const AQT_SELECT As String = "select"
    Public Const AQT_WITH As String = "with"

    Public Const AQT_FILEOPEN As String = "FILEOPEN"
    Public Const AQT_FILESAVE As String = "FILESAVE"

    Public Const REG_EXPIRED_MSG As String = "AQT has exceeded the trial period and has ceased working. "

    Public aqtlic_coll As Collection
    Public finddata_filename As String
    Public encsalt As String
    Public Const TEMP_REG As String = "TEMP-"


    Public Const REGISTER As String = "Register"
    Public Const NUM_ACTIVATION_SLOTS As Short = 20
    Public Const FAVORITES As String = "Favorites"

    Public numprefs As Short

    Public Const NULLPTR As Integer = 0
    Public Const AQT_DISTINCT As String = "DISTINCT"
    Public Const AQT_PUBLIC As String = "PUBLIC"
    Public Const AQT_SQL As String = "sql"
    Public Const AQT_JSON As String = "json"
    Public Const AQT_XML As String = "xml"
    Public Const AQT_QUERY As String = "query"
    Public Const AQT_XCF As String = "xcf"
    Public Const AQT_GRD As String = "grd"
    Public Const AQT_SCHEMA As String = "schema"
    Public Const AQT_FILTER_MSG As String = "Double-click for a larger filter window"
    Public Const AQT_SCHEMA_MSG As String = "Select a schema from the drop-down box, or enter a new one"
    Public Const AQT_DBATAB As String = "dbatab"
    Public Const AQT_DBASQL As String = "dbasql"
    Public Const AQT_DBADATA As String = "dbadata"
    Public Const AQT_DBAGUI As String = "dbagui"

    Public Const AQT_DBAFIND As String = "dbafind"
    Public Const AQT_ADMMON As String = "admmon"

    Public Const AQT_MSG_HIGHLIGHT As String = "---------->"
    Public Const PERC As String = "%"

    Public Const AQT_CONTAINS As String = "CONTAINS"
    Public Const AQT_CASE As String = "CASE"
    Public Const AQT_WHEN As String = "WHEN"
    Public Const AQT_END As String = "END"
    Public Const AQT_ELSE As String = "ELSE"
    Public Const AQT_THEN As String = "THEN"
    Public Const AQT_IN As String = "IN"
    Public Const AQT_BETWEEN As String = "BETWEEN"
    Public Const AQT_STARTS_WITH As String = "STARTS WITH"
    Public Const AQT_ENDS_WITH As String = "ENDS WITH"
    Public Const AQT_PERCENT As String = "Percent"

    Public Const AQT_EXISTS As String = "EXISTS"
    Public Const AQT_LIKE As String = "LIKE"

    Public Const AQT_NOLIMIT As String = "No limit"

    Public Const JOINTYPE_INNER As String = "Inner"
    Public Const JOINTYPE_LEFT As String = "Left"
    Public Const JOINTYPE_RIGHT As String = "Right"
    Public Const JOINTYPE_FULL As String = "Full"

    Public Const FILTER_MSG As String = "Filter objects"
    Public Const FILTERS_MSG As String = "Filter schemas"
    Public Const FILTER_MSG2 As String = "Filter entries"

    Public Const AQT_FILTER As String = "Filter"
    Public Const AQTGO As String = "go"
    Public Const DB_NOTHING As String = "No database connection"
    Public Const DBOBJ_NOTHING As String = "Not connected"
    Public Const QUERY_BLANK As String = "Query is blank"
    Public Const AQT_ACTIVATED As String = "Activated"
    Public Const AQT_NOTACTIVATED As String = "Not activated"
    Public Const AQT_PAUSE As String = "Pause"
    Public Const AQT_RESUME As String = "Resume"

    Public Const MSGRESYNC As String = "--Note: AQT is unable to generate the SQL for the following change"
    Public Const AQT_YMD As String = "yyyy-MM-dd"
    Public Const AQT_YMDHHMMSS As String = "yyyy-MM-dd HH:mm:ss"
    Public Const AQT_YMDHHMMSS2 As String = "yyyyMMddHHmmss"
    Public Const DEFAULT_FONT As String = "Verdana"
    Public Const NOT_SIGNED_ON As String = "You are not signed onto database "
    Public Const ADM_CANT_FIND_DEFN As String = "AQT admin component cannot find definition of object "

    Public Const NUM_CFG_ENTRIES As Integer = 50
    Public Const AQT_MYSQL As String = "mysql"
    Public Const AQT_DB2 As String = "db2"
    Public Const AQT_SQLSERVER As String = "sqlserver"

    Public Const NOTAUTH As String = "You are not authorized to run this function"

    Public Const DL_MSG1 As String = "Unable to activate Document Locator"
    Public Const DL_MSG2 As String = "Cannot connect to the Document Locator repository "
    Public Const DL_MSG3 As String = "The file that you have selected is not managed by Document Locator.  Please select another file and retry."

    Public Const HIST_SEARCH As String = "Search Table"
    Public Const HIST_SQL As String = "SQL"
    Public Const HIST_QB As String = "Query Builder"
    Public Const HIST_UPD As String = "Row Update"
    Public Const HIST_EDIT As String = "Inline Edit"
    Public Const HIST_SCRIPT As String = "Script"
    Public Const HIST_FIND As String = "Find Data"
    Public Const HIST_LINK As String = "Link Table"

    Public Const REDSHIFT As String = "Redshift"
    Public Const SNOWFLAKE As String = "Snowflake"
    Public Const MARIADB As String = "MariaDB"
    Public Const GREENPLUM As String = "Greenplum"
    Public Const BUBBLE As String = "bubble"

    Public GetEnvVariables As Collection

    Public Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Integer, ByVal dwMilliseconds As Integer) As Integer
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Integer) As Integer
    Public Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Integer, ByVal bInheritHandle As Integer, ByVal dwProcessId As Integer) As Integer
    Public Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)
    Public Const SYNCHRONIZE As Integer = &H100000

    Public Const SQL_BEST_ROWID As Integer = 1
    Public Const SQL_ROWVER As Integer = 2

    '
    ' flags for use with ODBC
    '
    Public Const SQL_INFO_FIRST As Integer = 0
    Public Const SQL_ACTIVE_CONNECTIONS As Integer = 0
    Public Const SQL_ACTIVE_STATEMENTS As Integer = 1
    Public Const SQL_DATA_SOURCE_NAME As Integer = 2
    Public Const SQL_DRIVER_HDBC As Integer = 3
    Public Const SQL_DRIVER_HENV As Integer = 4
    Public Const SQL_DRIVER_HSTMT As Integer = 5
    Public Const SQL_DRIVER_NAME As Integer = 6
    Public Const SQL_DRIVER_VER As Integer = 7
    Public Const SQL_FETCH_DIRECTION As Integer = 8
    Public Const SQL_ODBC_API_CONFORMANCE As Integer = 9
    Public Const SQL_ODBC_VER As Integer = 10
    Public Const SQL_ROW_UPDATES As Integer = 11
    Public Const SQL_ODBC_SAG_CLI_CONFORMANCE As Integer = 12
    Public Const SQL_SERVER_NAME As Integer = 13
    Public Const SQL_SEARCH_PATTERN_ESCAPE As Integer = 14
    Public Const SQL_ODBC_SQL_CONFORMANCE As Integer = 15
    Public Const SQL_DBMS_NAME As Integer = 17
    Public Const SQL_DBMS_VER As Integer = 18
    Public Const SQL_ACCESSIBLE_TABLES As Integer = 19
    Public Const SQL_ACCESSIBLE_PROCEDURES As Integer = 20
    Public Const SQL_PROCEDURES As Integer = 21
    Public Const SQL_CONCAT_NULL_BEHAVIOR As Integer = 22
    Public Const SQL_CURSOR_COMMIT_BEHAVIOR As Integer = 23
    Public Const SQL_CURSOR_ROLLBACK_BEHAVIOR As Integer = 24
    Public Const SQL_DATA_SOURCE_READ_ONLY As Integer = 25
    Public Const SQL_DEFAULT_TXN_ISOLATION As Integer = 26
    Public Const SQL_EXPRESSIONS_IN_ORDERBY As Integer = 27
    Public Const SQL_IDENTIFIER_CASE As Integer = 28
    Public Const SQL_IDENTIFIER_QUOTE_CHAR As Integer = 29
    Public Const SQL_MAX_COLUMN_NAME_LEN As Integer = 30
    Public Const SQL_MAX_CURSOR_NAME_LEN As Integer = 31
    Public Const SQL_MAX_OWNER_NAME_LEN As Integer = 32
    Public Const SQL_MAX_PROCEDURE_NAME_LEN As Integer = 33
    Public Const SQL_MAX_QUALIFIER_NAME_LEN As Integer = 34
    Public Const SQL_MAX_TABLE_NAME_LEN As Integer = 35
    Public Const SQL_MULT_RESULT_SETS As Integer = 36
    Public Const SQL_MULTIPLE_ACTIVE_TXN As Integer = 37
    Public Const SQL_OUTER_JOINS As Integer = 38
    Public Const SQL_OWNER_TERM As Integer = 39
    Public Const SQL_PROCEDURE_TERM As Integer = 40
    Public Const SQL_QUALIFIER_NAME_SEPARATOR As Integer = 41
    Public Const SQL_QUALIFIER_TERM As Integer = 42
    Public Const SQL_SCROLL_CONCURRENCY As Integer = 43
    Public Const SQL_SCROLL_OPTIONS As Integer = 44
    Public Const SQL_TABLE_TERM As Integer = 45
    Public Const SQL_TXN_CAPABLE As Integer = 46
    Public Const SQL_USER_NAME As Integer = 47
    Public last_save_time As Double

    Declare Function ShellExecute Lib "shell32.dll" Alias "ShellExecuteA" (ByVal hwnd As Integer, ByVal loperation As String,
      ByVal lpfile As String, ByVal lpparameters As String, ByVal lpdirectory As String, ByVal nshowcmd As Integer) As Integer
    Public Declare Auto Function GetOpenClipboardWindow Lib "user32" Alias _
      "GetOpenClipboardWindow" () As IntPtr
    Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As IntPtr,
        ByVal lpString As StringBuilder, ByVal cch As Integer) As Integer
    Public Const INFINITE As Short = -1

    Public Declare Function GetTempPath Lib "kernel32.dll" Alias "GetTempPathA" (
    ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer

    Public Declare Function SQLInstallerError Lib "ODBCCP32.DLL" (ByVal iError As Integer,
   ByVal pfErrorCode As Integer, ByVal lpszErrorMsg As String, ByVal cbErrorMsgMax As Integer,
   ByRef pcbErrorMsg As Integer) As Integer

    Public uses_large_fonts As Boolean
    Public fonts_changed As Collection
    Public sql_toolbar_onerow As Boolean
    Public sql_toolbar_width As Integer
    Public db_comp As AQTDatabase
    Public title_comp As String
    Public schema_comp As String
    Public tabname_comp As String
    Public realuser As String
    Public signon_uid As String
    Public signon_pwd As String
    Public signon_dbs As String
    Public quotestrings As Boolean
    Public txtdetail As String

    Public new_smode As String
    Public query_sql As String
    Public msgbox_fontname As String
    Public msgbox_fontsize As Short
    Public sql_fontname As String
    Public sql_fontsize As Short
    Public sql_fontbold As Boolean

    Public savedirs As Collection
    Public savetabs As Collection
    Public saveinsert_fname As Collection
    Public savequerys As Collection
    Public philc As Boolean
    Public testuser As Boolean
    Public aqtv11user As Boolean
    Public dbugfile As String
    Public doing_click As Boolean
    Public colinfo_err As String
    Public days_left_in_ee_trial As Short
    Public sql_keywords_file As String
    Public sql_keywords_Intell_file As String
    Public ExitCode As Integer
    Public frmquery_savespecs(,) As String
    Public frmquery_tabname As String
    Public frmquery_query As String
    Public frmquery_CloseOnSearch As Boolean
    Public dbadate_result As String
    Public reg_start_date As String
    Public fname_export As String
    Public last_query_results() As String
    Public last_parms() As String
    Public dbatab_dividorpos1 As Integer
    Public dbatab_dividorpos2 As Integer
    Public licensed_for_this_release As Boolean
    Public bmok As Bitmap
    Public bmcan As Bitmap
    Public bmtab1 As Bitmap
    Public bmtab2 As Bitmap

    Public dbalog_file As Boolean
    Public dbalog_run As Boolean
    Public dbalog_fname As String
    Public dbahist_return As Boolean
    Public dbacompform_f As dbadata
    Public dbaselrel_return As QTabJoin

    Public dbarename_file As String

    Public dbatabfilt_value As String

    Public sqlexec_numrows As Integer
    Public diagrec As String
    Public dodiag As Boolean
    Public lobfileseq As Short
    Public lobfiledir As String
    Public copylobdir As String

    Public batchmode As Boolean
    Public batch_setexitcode As Boolean
    Public batchlog As String
    Public startup_dbs As String
    Public batchfile As String
    Public batch_fdir As String
    Public startupmode As Short
    Public startupfile As String
    Public oem_mode As Boolean
    Public batchapp As String
    Public batchfilein As String
    Public batchfileout As String
    Public batchfileintime As String
    Public changeconfig As Boolean
    Public changeadmconfig As Boolean
    Public errplace As String
    Public sortmsg As String
    Public setting_up As String
    Public numtabs As Short
    Public tabnum As Short
    Public savesql As String
    Public history_error As String
    Public last_window_created As dbadata
    Public last_tab_created As TabPage
    Public abort As Boolean
    Public abort2 As Boolean
    Public pause As Boolean
    Public formload As Boolean
    Public parms_done As String
    Public dbug As Boolean
    Public savepatt As String
    Public dbasave_ok As Boolean
    Public dbasave_runfromfile As Boolean
    Public dbasave_fname As String
    Public dbasave_numfiles As Short
    Public dbasave_multfiles As String
    Public numparms As Short
    Public words() As String
    Public words_count As Short
    Public gotparms As Boolean
    Public dbamsgwrap As Boolean
    Public copycoldelim As String
    Public copyrowdelim As String
    Public copyhead As Short
    Public copytype As Short
    Public copysgrid As Xceed.Grid.GridControl
    Public copyquote As Short
    Public copyoptions_changed As Boolean
    Public copyoptions_replacex00 As Boolean
    Public copyoptions_transpose As Boolean
    Public msgfilename As String
    Public genfilename As String
    Public pk_tabname As String
    Public pk_dbname As String
    Public wintempdir As String

    Public query_results(,) As String
    Public query_colnames() As String
    Public query_results_rows As Short
    Public query_results_cols As Short
    Public query_results_row_limit As Short
    Public query_results_col_limit As Short
    Public query_results_rows_basic As Short
    Public query_results_cols_basic As Short
    Public query_results_basic(10, 10) As String
    Public proc_sql As String
    Public proc_rc As Short
    Public modjoinno As Short
    Public dbasqlcol_calltype As String
    Public getsavedquery As String
    Public lastop As String
    Public laststmt As Integer
    Public dbasource_text As String
    Public sql_layoutfile As String
    Public monclosemsg As Boolean
    Public default_ini As Collection
    Public tablesonly As Boolean
    Public doexit As Boolean

    Public xw As Microsoft.Office.Interop.Excel.Workbook
    Public xa As Microsoft.Office.Interop.Excel.Application
    Public xlalreadyopen As Boolean
    Public xlfirsttime As Boolean

    Public prevop As String
    Public prevlevel As Short
    Public showhelper As Boolean


    Public comresult As String
    Public dbanewtab_tabonly As Boolean
    Public dbanewtab_schemaonly As Boolean
    Public dbanewtab_type As String
    Public dbanewtab_dbname As String
    Public dbanewtab_tabname As String
    Public dbanewtab_query As String
    Public dbanewtab_schema As String
    Public dbanewtab_db As AQTDatabase
    Public dbanewtab_tabname_quoted As String
    Public dbanewtab_tname As String
    Public dbanewtab_tablelist As Collection
    Public dbanewtab_schema_id As String
    Public dbanewtab_tabname_id As String
    Public dbanewtab_show_objects As Boolean

    Public seljoins As Collection

    Public msgboxshowlen As Boolean
    Public msgflag(10) As Boolean

    Public xgPG As Xceed.Grid.GridControl

    Public dbarowcol_return As Boolean
    Public dbarowcol_val As String
    Public dbarowcol_selected_fromlist As Boolean

    Public datasearch_string As String
    Public datasearch2_string As String
    Public datasearch_style As Short
    Public datasearch_return As Short

    Public search_string As String
    Public search_case As Integer
    Public search_fwd As Integer
    Public search_whole As Integer
    Public search_return As Boolean
    Public search_repl As Boolean
    Public find_sql As dbasql

    Public syntax_numtabs As Short
    Public syntax_tabs As Short
    Public syntax_autoindent As Short
    Public syntax_words(100) As String

    Public include_fname As String
    Public include_delim As String
    Public batch_delim As String

    Public dbapk_return As Boolean
    Public dbatabexp_ok As Boolean
    Public lstsql_array(30) As String
    Public lstop_array(30) As String
    Public fwords(10) As String
    Public rwords(10) As String
    Public function_name As String
    Public get_directory_init As String

    Public beta_tester As Boolean
    Public CurrentUserRegName As String
    Public LocalMachineRegName As String

    Public xgRelLoading As Boolean
    Public Parms(9) As String
    Public window_info(42) As AQTWindowInfo
    Public tabinfo(4) As table_info
    Public parmval(20) As String
    Public opt As AQTGlobalOptions
    Public OptionProfiles As Collection
    Public OptionProfiles_Locked As Boolean

    Public optexpldet As Boolean
    Public optexpldetpos As Integer
    Public opt_backimage As String
    Public optauthname As String
    Public opt_num_recent_databases As Short
    Public optsql_listboxpos As Short
    Public optsql_showdata As Boolean
    Public optsql_changed As Boolean
    Public optsql_linenumbers As Boolean
    Public optsql_wrapmode As Boolean
    Public optsql_tab As Short
    Public opt_always_prompt As Short
    Public opt_use_xp_toolbar As String
    Public opt_always_use_period_delim As Boolean
    Public optsql_cols_sorted As Short
    Public optcompdbs As String
    Public optcomp_compareby As Short
    Public opt_enable_parms As Boolean
    Public opt_parms_char As String
    Public opt_fixed_options As String
    Public optsavesorted As Boolean
    Public optsavesortkey As Short
    Public optsavesortorder As Short
    Public opt_plain_menus As Boolean
    Public opt_log_show_state As Boolean
    Public opt_log_show_num As Boolean
    Public opt_script_blank As Boolean

    Public opt_errcodes As String
    Public got_errcodes As Boolean
    Public history_filename_new As String
    Public history_filename_proc_new As String
    Public history_filename_export_new As String

    Public history_filename_DL As String
    Public history_filename_proc_DL As String

    Public hist_show_sql As String
    Public sql_tab_pkcols(20, 20) As String
    Public pivot_file As String
    Public optexp_simple_menus As Boolean
    Public optexp_admin_toolbar_location As String
    Public CurrentCulture As CultureInfo
    Public LastExcelFileType As String
    Public LastExcelFileTypeLoad As String
    Public ClosingAQT As Boolean

    Public recentdbs As Collection
    Public audit As AQTAuditInfo
    Public mdimax As Boolean

    Public Const NUMCOLSLOTS As Short = 4
    Public colinfo_lastslot As Short

    Public procparmnum As Short
    Public procparmnum_disp As Short
    Public procname As String
    Public procnamefull As String
    Public procretval As Boolean
    Public proc_db As AQTDatabase

    Public pivot_options As pivot_options_type

    Public stmt_types As Collection
    Public xdb_join As xdb_join_type

    Public pass_where_return As Boolean
    Public pass_where_action As String
    Public sql_newtab_return As Short
    Public dbajoin_return As Boolean

    Public sql_gui_closing As Boolean

    Public sql_where_ops_count As Short
    Public sql_where_ops(20) As String

    Public dbanewtab_comfrom As String
    Public sql_linestyle As Boolean
    Public sql_joinlines As Boolean
    Public opt_chgtabs As Boolean
    Public gui_setting_up As Boolean
    Public old_screen_msgid As String
    Public seltabsnum As Short

    Public seltabs(20) As seltab_type

    Public f_keys As Collection
    Public fk_tabname As String
    Public fk_dbname As String
    Public ix_schema As String
    Public ix_dbname As String
    Public ix_tabname As String
    Public ix_list As Collection
    Public indkeyname(4) As String
    Public indname(4, 40) As String
    Public coldbnum(4) As Short
    Public indnum(4) As Short
    Public pkname(4) As String
    Public indunique(4) As Boolean
    Public index_tabname(4) As String
    Public index_dbname(4) As String
    Public history_filename As String
    Public history_filename_proc As String

    '-------------------------------------------------------------
    ' Parameter arrays
    '-------------------------------------------------------------
    Public parms_desc() As String
    Public parms_value() As String
    Public parms_type() As String
    Public parms_len() As Integer
    Public parms_dropdown() As String

    Public parms_filedir() As String
    Public parms_filetype() As String

    Public parms_idparms() As String
    Public parms_idparmvalue() As String

    Public sql_parms_value() As String
    Public sql_parms_ptype() As Short
    Public sql_parms_dtype() As String
    Public sql_gotparms() As Integer
    Public sql_parms_outfile() As String
    Public sql_gotsomeparms As Boolean

    '-------------------------------------------------------------
    ' Global avariables
    '-------------------------------------------------------------

    Public x As Short
    Public opt_flag As String

    '----OPTIONS FORM-----------------------------------------
    Public optmdialign As Short
    Public optmdisize As Short
    Public oldoptmdialign As Short
    Public optmwrap As Boolean
    Public optmdishrink As Boolean
    Public optmdicap As Short

    Public opt_display_windowlist_icon As Boolean
    '
    '--------------------------------------------------
    ' REGISTRATION STUFF
    '--------------------------------------------------
    Public outlen As Short
    Public flag1 As Boolean
    Public regtype As String
    Public regnameU As String
    Public regname As String
    Public regnameV As String
    Public reg_trial_expiry_date As Date = Nothing
    Public version_trial_expired As Boolean
    Public regnameU_expired As Boolean
    Public regname_expired As Boolean
    Public regnameV_expired As Boolean
    Public regkeyU As String
    Public regkey As String
    Public regkeyV As String
    Public regkey1 As String = "MhTrDZsaWplOy"
    Public regkey2 As String = "0123456789-"
    Public regtdays As Short
    Public regdate As Integer
    Public reghashU As String
    Public reghash As String
    Public reghashV As String
    Public usercode As String
    Public syscode As String
    Public ddlfname As String
    Public ddlouttype As String
    Public ddldir As String
    Public ddlmask As String
    Public ddlopt As ddl_options
    Public loaddatagrid As Boolean
    Public batch_stoponerror As Boolean
    Public fd_start As Integer
    Public copymsg As String
    Public nonreg_msg As String
    Public unreg As String
    Public unreg2 As String
    Public printtit As String
    Public outseq As Short
    Public ddlschema As String

    Public copy_msg As String
    Public sqlfilter As String
    Public osqlfilter As String
    Public get_vals_db As AQTDatabase
    Public get_vals_tname As String
    Public get_vals_cname As String
    Public get_vals_where As String
    Public get_vals_val1 As String
    Public get_vals_val2 As String
    Public get_vals_opt As Short
    Public get_vals_numitems As Integer
    Public get_vals_coltype As String
    Public TS_SelectColor As Color
    Public TS_SelectColorBorder As Color
    Public TS_CheckedColor As Color
    Public TS_CheckedColorBorder As Color
    Public TS_PressedColor As Color
    Public TS_PressedColorBorder As Color
    Public TS_BackColor As Color
    Public batch_parms As Collection
    Public batch_parms_filename As String
    Public batch_parms_changed As Boolean
    Public batch_script_file As String
    Public Const TwipsPerMM As Double = 56.7

    Public sendto(10) As sendto_type

    Public Sub StartProcessAndWait(ByVal fileName As String, Optional ByVal winStyle As ProcessWindowStyle = ProcessWindowStyle.Normal)
        Try
            Dim startInfo As New ProcessStartInfo()
            Dim proc As New Process()
            startInfo.FileName = fileName
            startInfo.WindowStyle = winStyle
            proc = Process.Start(startInfo)
            proc.WaitForExit()
        Catch ex As Exception
            err_msg_simple("code > StartProcessAndWait: ", ex.Message, "")
        End Try
    End Sub

    Public Sub StartProcess(ByVal fileName As String, Optional ByVal winStyle As ProcessWindowStyle = ProcessWindowStyle.Normal)
        Try
            Dim startInfo As New ProcessStartInfo()
            Dim proc As New Process()
            startInfo.FileName = fileName
            startInfo.WindowStyle = winStyle
            proc = Process.Start(startInfo)
        Catch ex As Exception
            err_msg_simple("code > StartProcess: ", ex.Message, "")
        End Try
    End Sub

    Sub check_date_expired()
        date_expiry_checked = Today

        'If the person does not exist, then check that the trial period is in force
        If regtype = "F" And version_trial_expired = False Then
            get_trial_days()
            If regtdays > 90 Then
                MsgBox(REG_EXPIRED_MSG, vbCritical)
            End If
        End If

        'Check if the reguser is an expired temporary registration code
        If reghash <> "" Then
            If check_user_type(regname, _
            LCase(Mid(reghash, 4, 1)), reghash, #1/1/2007#, True, False) = False Then
                End
            End If
        End If

        If (regtype = "R" Or regtype = "X") And licensed_for_this_release = False Then
            If get_upgrade_days() > 30 Then
                regtype = "F"
                opt.maxrows.value = EVALROWS
            End If
        End If


    End Sub

End Module
