' Shows catalog information about one database object by looking up a stored system query for
' stmtno and choosing a display path from the query's type code and from gridno. The query text is
' first amended for the database and optional dbname, and the creator, name and id arguments are
' mapped into three slots: schema, table and column. Depending on the case, the result goes to
' column details, a saved query or chart file shown in the editor or chart, ODBC catalog calls, or
' SQL whose rows fill a grid, a tree node or the shared query_results array. Most paths jump to
' the done label, which copies the shared errmsg into gsi_result, clears the grid's current row,
' resets the cursor and restores the database's binary option. The function depends on shared
' module state such as errmsg, Parms, numparms, sql_parms_value and query_results, which its
' callees also read or write.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions

Imports Microsoft.Win32

Imports Syncfusion
Imports Syncfusion.Windows.Forms
Imports Syncfusion.Windows.Forms.Tools
Imports Xceed.Grid
Imports Xceed.Chart

Partial Module Module1
    '----------------------------------------------------------------------------------------
    '   get_system_info_xg  -   display a record of information
    '
    '   Input   :   xg      -   the resultgrid to display it in
    '               gridno  -   the grid number in the display frame
    '               stmtno  -   the statement no to get the information from
    '               db      -   the database to get the information from
    '               creator -   the Tname's creator
    '               Tname   -   the Tname to display information about
    '               dbname  -   the name of the database that is being queried
    '               stat    -   the statusbarstring object
    '               ca      -   the cancel button
    '               showpref -  set if preferences for list displays allow owner display
    '   Output  :   gsi_result - the error message if not successful
    '               have_read_from_cache - set if read from cache during this call
    '               procok  -   set if procedure text was read ok
    '----------------------------------------------------------------------------------------
    Public Function get_system_info_xg(ByRef xg As GridControl, ByRef gridno As Short,
      ByRef stmtno As Short, ByRef db As AQTDatabase, ByRef gsi_result As String,
      Optional ByRef creator As String = "", Optional ByRef Tname As String = "", Optional ByRef dbname As String = "",
      Optional ByRef showpref As Boolean = False, Optional ByRef stat As ToolStripStatusLabel = Nothing, Optional ByRef ca As Button = Nothing,
      Optional ByRef ec As Syncfusion.Windows.Forms.Edit.EditControl = Nothing,
      Optional ByRef creator_id As String = "", Optional ByRef tname_id As String = "",
      Optional ByRef objtype As String = "", Optional ByRef basenode As TreeNode = Nothing,
      Optional ByRef filter_Renamed As String = "", Optional ByVal abortbutton As ToolStripButton = Nothing,
      Optional ByRef xc As ChartControl = Nothing, Optional appendmode As Boolean = False,
      Optional tabtype As String = "T", Optional get_from_cache As Boolean = False,
      Optional ByRef have_read_from_cache As Boolean = False, Optional ByRef procok As Boolean = False,
      Optional ByVal tname_id2 As String = "", Optional UseCache As Boolean = False) As String
        '-----------------------------------------------------------------------------
        'PARAMETERS
        'xg                     - the xpresses sync grid in which columns information will be displayed
        'gridno                 - the display grid containing objects(1 - 4)
        'stmtno                 - the Database Interface statement no to use to get the information
        'db                     - database connection object
        'creator                - the creator of the table displayed
        'Tname                  - the name of the table displayed
        'dbname                 - the name of the database displayed if not the active database
        '-----------------------------------------------------------------------------
        'RETURNS
        ' String containing the window caption; empty string of failure
        '-----------------------------------------------------------------------------
        'DESCRIPTION
        'Displays a object's information in columns in the requested grid.  In general the rows
        'displayed in the grid will be those passed to the get_system_info function from the
        'selected system table or view defined in the current release.
        '-----------------------------------------------------------------------------
        Const ProcName As String = "GetSystemInfo"

        ' Keeps the database's optbin setting so the done block can put it back after the query is
        ' forced to read with optbin = 1.
        Dim savebinary As Short
        ' Set only once optbin has been overwritten, so an exit before that point leaves optbin as
        ' it was.
        Dim cache_b As Boolean
        ' Set only when gridno is not 1; for grid 1 it stays False and disk caching is decided
        ' separately for the tree.
        Dim get_from_memory_cache As Boolean
        ' Never assigned here, so disp_colinfo_tv_new receives 0.
        Dim maxlevel As Integer
        ' Never assigned here, so disp_colinfo_tv_coll receives 0.
        Dim owner1 As Integer
        ' Timer whose elapsed time is traced at the done block when dbug is set.
        Dim tm As New aqttimer(1)
        ' Outputs are reset first so that any early exit returns an empty caption and False flags.
        get_system_info_xg = ""
        have_read_from_cache = False
        procok = False
        'Start Procedure
        Try
            ' This exit skips the done block, so gsi_result keeps the connection message rather
            ' than errmsg.
            If Not dbopen(db) Then
                err_msg_debug(ProcName, "db nothing", "")
                gsi_result = "Unable to display info - no database connection"
                Exit Function
            End If
            Dim db_group As AQTDBGroup = db.db_group
            Dim qry_text As String = ""
            Dim called_sg As Boolean = False 'not called by schemagrid
            Dim grid_type As Short = 0 'table
            Dim result_msg As String = ""
            Dim Colorder As String = "" 'order in the Database Interface system tables is column order
            Dim ncols As Short = 0
            Dim vtext As String = ""
            Dim fk_schema As String = ""
            Dim fk_Tname As String = ""
            Dim fk_column As String = ""
            Dim all_objects As Collection = Nothing
            Dim loadall As Boolean = False
            Dim colerrmsg As String = ""
            Dim dummy As Short
            If dbug Then mod_trace(ProcName, "Query=" & stmtno, "Parms=" & creator & "," &
            Tname & "," & creator_id & "," & tname_id & "," & dbname, "", "", "", "", "", "")
            errmsg = ""
            gsi_result = "" 'Assume success
            Cursor.Current = Cursors.WaitCursor
            ' Without a stored query for stmtno the function returns at once with an empty caption
            ' and an empty gsi_result.
            Dim sq As ExSysQuery = Get_System_Query(db, stmtno)
            If (sq Is Nothing) Then
                Exit Function
            End If
            qry_text = sq.text 'SQL text of query if object is a query that was hardcoded in the release
            Colorder = sq.type 'if object proc object not obtained via a query, tname type is stored in ExSysQuery.qry_tname_text
            ' An empty query text means there is nothing to run; done then reports whatever is in
            ' errmsg.
            If qry_text = "" Then
                GoTo done
            Else
                ' The three slots start as creator, Tname and no column; the owner rules and
                ' parm_type below may move or replace them.
                fk_schema = creator
                fk_Tname = Tname
                fk_column = ""
                ' The query is amended first and then retargeted to dbname, so database-specific
                ' rewriting is applied before the database name is changed.
                qry_text = amend_system_query(db, qry_text, dbname, sq.schemalist_query)
                If Len(dbname) > 0 Then qry_text = change_sql_database(db, qry_text, dbname, "")
                savebinary = db.dbobj.Options.optbin
                ' optbin is forced to 1 for every path below, and cache_b ensures done restores
                ' the saved value.
                db.dbobj.Options.optbin = 1
                cache_b = True
                stat.Text = "Processing query - please wait"
                ' Type "C" shows column details for a table. get_colinfo reports failure through
                ' errmsg, and its column count drives disp_column_info_xg, whose return value
                ' becomes the caption.
                If Colorder = "C" Then 'column info for Table
                    If gridno = 3 Then
                        grid_type = 1
                    Else
                        grid_type = 3
                    End If

                    ncols = get_colinfo(db, "", fk_schema, fk_Tname, dbname,
                    creator_id, tname_id, stat, ca, True, False, False, "", abortbutton,
                    False, tabtype, True, "", False)
                    If Len(errmsg) = 0 Then
                        ' With no grid, column information is still loaded but nothing is shown
                        ' and the caption stays empty.
                        If xg Is Nothing Then GoTo done
                        get_system_info_xg = disp_column_info_xg(db, xg, ncols, fk_schema, fk_Tname)
                    Else
                        ' On error the grid is emptied so rows from an earlier object are not left
                        ' on screen.
                        If Not xg Is Nothing Then xg.DataRows.Clear()
                    End If
                    GoTo done
                End If
                ' When owner display is off and no creator is given, the names shift one slot
                ' left; for example creator "" and Tname "SALES" become schema "SALES" and an
                ' empty table.
                If Not showpref And Len(fk_schema) = 0 Then
                    fk_schema = fk_Tname
                    fk_Tname = fk_column
                    fk_column = ""
                End If
                '01/09/07 Colorder = '0' used to signify that information is owner.  set
                'fk_schema = owner(which is in the fk_Tname parameter)
                If Colorder = "O" And db.dbms_owner = "" Then
                    '01/25/10 set fk_Tname to blank if dbo
                    If Len(fk_schema) > 0 Then
                        fk_Tname = ""
                    Else
                        fk_schema = fk_Tname
                        fk_Tname = ""
                    End If
                End If
                ' The caption is built from the display names before parm_type replaces them with
                ' the id forms below.
                get_system_info_xg = get_window_caption(db, CShort(Val(stmtno)), fk_schema, fk_Tname)
                'Check if someone passed the wrong creator and Tname
                Select Case sq.parm_type
                    Case "1" 'Tname =creator, objectname => objectname
                        fk_Tname = ""
                        If tname_id <> "" Then
                            fk_schema = tname_id
                        Else
                            fk_schema = creator_id
                        End If
                    Case "2", "3" 'creator = objectname
                        fk_schema = creator_id
                        If fk_schema = "" Then fk_schema = creator
                        fk_Tname = tname_id
                    Case "4" 'Tname = basename, tname2 = attrname, creator_id = domainname
                        fk_column = tname_id
                        ' A Nothing tname_id compares equal to vbNullString and is replaced by an
                        ' empty string.
                        If fk_column = vbNullString Then fk_column = ""
                    Case "5" 'creator = classname, Tname = objectname, Tname2 =
                        fk_Tname = tname_id
                        fk_column = tname_id2
                End Select

                ' The AQT_QUERY marker means the object is a query file. Up to MAXQRYTEXT (10240)
                ' bytes of its text go to the editor, and errmsg is reused as the status text
                ' returned through gsi_result.
                If qry_text = AQT_QUERY Then
                    'This is a query to display the query text of a query in a memo
                    Dim MAXQRYTEXT As Integer = 10240
                    If Not stat Is Nothing Then stat.Text = "Reading file..."
                    vtext = get_query_text(tname_id, errmsg, MAXQRYTEXT)
                    ec.Text = vtext
                    ec.MoveToBeginning()
                    If errmsg = "" Then
                        errmsg = "Query text"
                        ' For a file larger than 10240 bytes the message becomes "First 10K bytes
                        ' of the query text shown".
                        If ModFile.FileSize(tname_id) > MAXQRYTEXT Then _
                           errmsg = "First 10K bytes of the " & errmsg.ToLower & " shown"
                    End If
                    result_msg = errmsg
                    GoTo done
                ElseIf Left(qry_text, 3) = AQT_GRD Then
                    Dim gridtype As String = Mid(qry_text, 4, 1)
                    Select Case gridtype
                        Case "1" 'sql text
                            vtext = saved_results_sql(tname_id, False, "", "", 0, 0, "")
                            ec.Text = vtext
                            ec.MoveToBeginning()
                            If errmsg = "" Then errmsg = "SQL Text"
                        Case "2" 'details
                            disp_savedquery_info_xg(xg, tname_id)
                            If errmsg = "" Then errmsg = "Details"
                        Case "3" 'results
                    End Select
                    GoTo done

                ElseIf Left(qry_text, 3) = AQT_XCF Then
                    Dim chartfile_name As String
                    chartfile_name = tname_id
                    If file_dir(chartfile_name) = "" Then chartfile_name = opt.querydir.value & "\" & chartfile_name
                    If Not fileexists(chartfile_name, True) Then
                        errmsg = "Error: chart file " & chartfile_name & " does not exist"
                        GoTo done
                    End If
                    Dim gridtype As String = Mid(qry_text, 4, 1)
                    Select Case gridtype
                        Case "1" 'chart
                            ' The loaded chart object is stored in the chart control's Tag
                            ' together with the file name it came from.
                            Dim chart_rd As AQTChart = New AQTChart(xc)
                            chart_rd.LoadLayoutFile(xc, chartfile_name, True, True, False)
                            chart_rd.saveFileName = chartfile_name
                            xc.Tag = chart_rd
                        Case "2" 'details
                            disp_savedchart_info(xc, Tname, xg, chartfile_name)
                    End Select
                    GoTo done
                End If
                ' On ODBC connections every type except "M" is answered by ODBC catalog helpers
                ' keyed on the type code, instead of executing qry_text as SQL on this path.
                If db.useodbc And Colorder <> "M" Then 'special odbc code for schemas
                    db.last_active = TimeString
                    Select Case Colorder
                        Case "S" 'schemas
                            ' Grid 1 receives schemas as tree nodes under basenode; other grids
                            ' receive the table list for the schema.
                            If gridno = 1 Then
                                GetODBCSchemas(db, qry_text, basenode)
                            Else
                                GetODBCTables_xg(db, xg, fk_schema, qry_text, objtype, filter_Renamed)
                            End If
                        Case "T" 'tables
                            ' With owner display on, tables are limited to the schema; otherwise
                            ' the pattern "%" requests tables from all schemas.
                            If showpref Then
                                get_tab_odbc_xg(db, fk_schema, qry_text, xg, basenode, objtype, filter_Renamed,
                                 showpref)
                            Else
                                get_tab_odbc_xg(db, "%", qry_text, xg, basenode, objtype, filter_Renamed, showpref)
                            End If
                        Case "A" 'table access
                            get_odbc_tabacc_xg(db, xg, fk_schema, fk_Tname, showpref)
                        Case "P" 'table primary keys
                            get_odbc_pk_xg(db, xg, fk_schema, fk_Tname, dbname)
                        Case "B" 'table procedure parameters
                            ' Only aqt_type "I" passes dbname to the procedure parameter lookup;
                            ' other types pass an empty database name.
                            If db.aqt_type = "I" Then
                                get_odbc_procparm_xg(db, xg, fk_schema, fk_Tname, dbname)
                            Else
                                get_odbc_procparm_xg(db, xg, fk_schema, fk_Tname, "")
                            End If
                        Case "F" 'table foreign keys to other tab
                            get_odbc_fk_xg(db, xg, fk_schema, fk_Tname, "D", 0)
                        Case "I" 'table indexs
                            get_odbc_index_xg(db, xg, fk_schema, fk_Tname, 0)
                        Case "R" 'table foreign keys from other tabs
                            get_odbc_fk_xg(db, xg, fk_schema, fk_Tname, "F", 0)
                        ' View definitions are fetched as text. For "Q" and "V" the text is placed
                        ' in cell (1,1) of query_results, so get_viewdef_xg reads it like a
                        ' one-row result; the array is first sized to 500 by 1 if it has no
                        ' columns yet. "X" puts the text straight into the editor.
                        Case "Q", "X", "V" 'views
                            qry_text = get_access_viewdefn(db, Tname)
                            If Colorder = "Q" Or Colorder = "V" Then
                                If query_results_col_limit = 0 Then
                                    query_results_row_limit = 500
                                    query_results_col_limit = 1
                                    ReDim query_results(query_results_row_limit, query_results_col_limit)
                                End If
                                query_results_rows = 1
                                query_results_cols = 1
                                query_results(1, 1) = qry_text
                                get_viewdef_xg(db, xg, gridno, Colorder, creator, Tname, creator_id, tname_id, called_sg,
                                stat, ca, ec, abortbutton)
                            Else
                                ec.Text = qry_text
                                ec.MoveToBeginning()
                            End If
                    End Select
                    ' The status text reports the number of rows now in the grid, for example "3
                    ' objects displayed".
                    stat.Text = format_word("object", xg.DataRows.Count, False) & " displayed"
                    GoTo done
                End If

                loadall = False
                '03/20/13 determine readsys for cast
                If (db.aqt_type = "R") Or (db.aqt_type = "Y") Or (db.aqt_type = "YY") Then
                    If StrComp(Left(qry_text, 5), "show ", CompareMethod.Text) = 0 Then loadall = True
                End If
                numparms = 0
                '03/04/09 if db doesn't permits replaceable parms replace here
                '03/29/17  added session preference to not use parms which is associated with the database group.
                If Not opt.useparms(db) Or Colorder = "O" Or loadall Or
                        Not db_group.useparms Then
                    Parms(1) = fk_schema
                    Parms(2) = fk_Tname
                    Parms(3) = fk_column
                    qry_text = replace_parms(qry_text, Parms, numparms, loadall)
                End If
                ' When exactly one value was substituted, parm_type is blank and both names are
                ' given, the caption is rebuilt from the creator alone.
                If numparms = 1 And Trim(sq.parm_type) = "" And Len(creator) > 0 And Len(Tname) > 0 Then
                    get_system_info_xg = get_window_caption(db, CShort(Val(stmtno)), creator, "")
                End If
                ' Only grid 4 is treated as a call from the schema grid.
                called_sg = gridno = 4

                ' These slots carry the same three values for execution when they are not written
                ' into the SQL text.
                sql_parms_value(1) = fk_schema
                sql_parms_value(2) = fk_Tname
                sql_parms_value(3) = fk_column
                ' Results are converted to hex when the query's flag is "hex", in any letter case.
                Dim tohex As Boolean = sq.flag.ToLower = "hex"

                ' Non-ODBC dispatch: the type code picks how the query's rows are loaded and
                ' shown.
                Select Case Colorder
                    Case "S", "T"
                        ' Schemas and tables are first collected into all_objects and then shown
                        ' in the grid from that collection.
                        disp_colinfo_array_new(db, qry_text, stat, ca, True, "", "", "", all_objects, abortbutton,
                            -1, colerrmsg, tohex)
                        disp_colinfo_detail_xg(xg, called_sg, Colorder, all_objects)
                    Case "X", "W"
                        dummy = disp_colinfo_oneval_xg(db, xg, qry_text, gridno, called_sg, result_msg, stat, ca, ec)
                    Case "V", "Q"
                        ' The view query is loaded under the column name "text" before
                        ' get_viewdef_xg displays the definition.
                        disp_colinfo_array_new(db, qry_text, stat, ca, True, "text", "", "", Nothing, abortbutton,
                            -1, colerrmsg, tohex)
                        get_viewdef_xg(db, xg, gridno, Colorder, creator, Tname, creator_id, tname_id, called_sg, stat,
                            ca, ec, abortbutton)
                    Case "A"
                        '5/25/13 GetUserAccessViews, GetDBMSObjects, and GetUserObjects of postgreSQL dbms type
                        '       don't have permissions since they exist in information_info.
                        If db.aqt_type = "O" Or db.aqt_type = "M" Or db.aqt_type = "E" Or db.PostgreSQLType Then
                            disp_access_grid_xg(db, xg, called_sg, qry_text, stat, ca, objtype)
                        Else
                            dummy = disp_colinfo_xg(db, xg, qry_text, stmtno, gridno, objtype, result_msg,
                               stat, ca, filter_Renamed, Nothing, abortbutton, colerrmsg, False)
                        End If
                    ' For owner queries the first character of qry_text is a code for an ODBC
                    ' catalog helper rather than SQL; the exact text "IC" selects index columns
                    ' rather than indexes.
                    Case "O"
                        Select Case Left(qry_text, 1)
                            Case "S"
                                If Not basenode Is Nothing Then
                                    GetODBCTables_xg(db, xg, fk_schema, qry_text, objtype, filter_Renamed)
                                End If
                            Case "T"
                                If showpref Then
                                    get_tab_odbc_xg(db, Tname, qry_text, xg, basenode, objtype, filter_Renamed, showpref)
                                Else
                                    get_tab_odbc_xg(db, "%", qry_text, xg, basenode, objtype, filter_Renamed, showpref)
                                End If
                            Case "P" 'table pk
                                get_odbc_pk_xg(db, xg, fk_schema, fk_Tname, dbname)
                            Case "D" 'table fk to other table
                                get_odbc_fk_xg(db, xg, fk_schema, fk_Tname, "D", 0)
                            Case "F" 'table fk from other table
                                get_odbc_fk_xg(db, xg, fk_schema, fk_Tname, "F", 0)
                            Case "B" 'table proc params
                                If db.aqt_type = "I" Then
                                    get_odbc_procparm_xg(db, xg, fk_schema, fk_Tname, dbname)
                                Else
                                    get_odbc_procparm_xg(db, xg, fk_schema, fk_Tname, "")
                                End If
                            Case "I" 'index
                                If qry_text = "IC" Then
                                    get_odbc_indexcols_xg(db, xg, fk_schema, fk_Tname, 0)
                                Else
                                    get_odbc_index_xg(db, xg, fk_schema, fk_Tname, 0)
                                End If
                        End Select
                    ' All other types are routed by gridno. Several of the gridno blocks below can
                    ' run in one call, and they share obj_list and all_objects.
                    Case Else
                        Dim obj_list As Collection = Nothing
                        '05/12/17 clear all_objects since was still set from a prior call sometimes
                        all_objects = Nothing
                        ' The object cache is used only when the disk-cache option for objects is
                        ' on and the caller passed UseCache.
                        If gridno <> 1 Then get_from_memory_cache = opt.use_disk_cache_objects(db) And UseCache

                        If get_from_memory_cache Then
                            Dim dc As DiskCache
                            If gridno = 1 Then
                                dc = db.CacheA
                            Else
                                dc = db.CacheB
                            End If
                            obj_list = get_system_info_coll(db, qry_text, stmtno, all_objects, stat, ca, fk_schema,
                         fk_Tname, fk_column, get_from_cache, errmsg, have_read_from_cache, dc,
                         abortbutton)
                            ' Any error discards the cached list, so grid 2 falls back to running
                            ' the query directly.
                            If errmsg <> "" Then obj_list = Nothing
                        End If
                        '01/08/10 exclude gridno 3 too; not sure if schemagrid called it or user selected src settings for schemagrid
                        '         causing the information window to be displayed
                        If gridno > 2 And gridno < 8 Then
                            dummy = disp_colinfo_xg(db, xg, qry_text, stmtno, gridno, objtype, result_msg, stat, ca,
                             filter_Renamed, Nothing, abortbutton, colerrmsg, False)
                            ' For "F" queries on aqt_type "O" that return no rows, the grid falls
                            ' back to the column list of "(select * from name)". For the
                            ' AQT_PUBLIC schema the table name is used without a schema.
                            If Colorder = "F" Then
                                If db.aqt_type = "O" And xg.DataRows.Count = 0 Then
                                    If fk_schema = AQT_PUBLIC Then
                                        qry_text = fk_Tname
                                    Else
                                        qry_text = get_tabname(db, fk_schema, fk_Tname, False, "", False, False, "")
                                    End If
                                    qry_text = "(select * from " & qry_text & ")"
                                    ncols = get_colinfo(db, qry_text, "", "", "", "", "", stat, ca, True, False, False, "",
                                        Nothing, False, "T", True, "", False)
                                    If Len(errmsg) = 0 Then
                                        If Not xg Is Nothing Then
                                            get_system_info_xg = disp_column_info_xg(db, xg, ncols, fk_schema, fk_Tname)
                                        End If
                                    Else
                                        gsi_result = errmsg
                                    End If
                                End If
                            End If
                        End If
                        ' Grid 1 fills the tree under basenode. The database's schemalist is
                        ' passed as the master list only when stmtno is the group's schema query,
                        ' and the schema disk cache is used only with its option and UseCache.
                        If gridno = 1 Then
                            If Not basenode Is Nothing Then
                                Dim masterlist As Collection
                                If stmtno = db.db_group.schema_query Then
                                    masterlist = db.schemalist
                                Else
                                    masterlist = Nothing
                                End If
                                Dim cash_c As DiskCache
                                If opt.use_disk_cache_schemas(db) And UseCache Then
                                    cash_c = db.CacheA
                                Else
                                    cash_c = Nothing
                                End If
                                obj_list = get_system_info_coll(db, qry_text, stmtno, all_objects, stat, ca, fk_schema,
                         fk_Tname, fk_column, get_from_cache, errmsg, have_read_from_cache, cash_c,
                         abortbutton)
                                If check_return_message(db, errmsg) Then

                                End If
                                ' An error stops before the tree is changed, and the message
                                ' reaches gsi_result through done.
                                If errmsg <> "" Then
                                    GoTo done
                                End If
                                ' The list is filtered by filter_Renamed, then added to the tree;
                                ' procok reports whether that step succeeded.
                                obj_list = collection_filter2(obj_list, filter_Renamed)
                                disp_colinfo_tv_coll(db, basenode, obj_list, masterlist, owner1, procok)
                            End If
                        End If
                        ' Grid 2 lists tables. For the group's table query, an Intellisense list
                        ' of up to Intellisense_MaxItems entries is built from the schema object.
                        ' A cached obj_list is shown when present; otherwise the query is run,
                        ' with appendmode passed on.
                        If gridno = 2 Then 'gridno = 2 tables any other grids never use grid1
                            Dim tempgrid As schemaobj
                            Dim Intellisense_list As Collection = Nothing
                            If stmtno = db.db_group.table_query Then
                                tempgrid = get_schemaobj(db, fk_schema)
                                If Not tempgrid Is Nothing Then Intellisense_list =
                              tempgrid(opt.Intellisense_MaxItems.value, False, False)
                            End If

                            If Not obj_list Is Nothing Then
                                dummy = disp_colinfo_coll(db, xg, obj_list, stmtno, all_objects, gridno, objtype,
                                                       result_msg,
                                                       stat, ca, filter_Renamed, Intellisense_list, appendmode)
                            Else
                                dummy = disp_colinfo_xg(db, xg, qry_text, stmtno, gridno, objtype, result_msg, stat, ca,
                                 filter_Renamed, Intellisense_list, abortbutton, colerrmsg, appendmode)
                            End If
                        End If
                        ' Grid 8 fills a tree under basenode straight from the query.
                        If gridno = 8 Then
                            If Not basenode Is Nothing Then
                                dummy = disp_colinfo_tv_new(db, basenode, qry_text, stat, ca, Nothing, maxlevel,
                              procok)
                            End If
                        End If

                        ' Grid 9 only loads results into the shared array; nothing is drawn here.
                        If gridno = 9 Then 'schemagrid
                            disp_colinfo_array_new(db, qry_text, stat, ca, True, "", "", "", Nothing, abortbutton,
                              -1, colerrmsg, False)
                        End If
                End Select
                ' For aqt_type "V", an error with column code "S1000" is reported as "No objects
                ' defined".
                If db.aqt_type = "V" Then
                    If errmsg <> "" And colerrmsg = "S1000" Then errmsg = "No objects defined"
                End If
            End If
            GoTo done

        Catch ex As Exception
            ' The exception is logged, and control falls through to done, which sets gsi_result
            ' from errmsg again.
            err_msg_simple(ProcName, ex, "")
            gsi_result = errmsg
        End Try
' Shared exit for every path except the two early Exit Function statements above.
done:
        gsi_result = errmsg
        If Not xg Is Nothing Then xg.CurrentRow = Nothing
        Cursor.Current = Cursors.Default
        If dbug Then mod_trace(ProcName, tm.GetElapsed, "", "", "", "", "", "", "")
        ' optbin is restored only if it was overwritten, so a run that never reached that point
        ' leaves the setting as it was.
        If cache_b Then db.dbobj.Options.optbin = savebinary
    End Function

End Module
