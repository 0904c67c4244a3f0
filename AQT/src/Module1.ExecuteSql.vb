' Runs one SQL statement against an AQTDatabase connection and sends its outcome to a data grid
' window, an export file, a status label or a result string, returning True on success. The single
' function first rewrites the SQL (parameter substitution, row-limit clauses, character
' reformatting). It then prepares the statement through the aqtquery created by db.dbobj, binds
' parameters (prompting through the dbaparms form when values are missing), executes it and loops
' over each result set via NextResults. Errors jump to errbut or errout, which both fall into
' skiperr, where the query is closed, buttons are reset, audit and history are written, and a
' database error may restart the whole function at again after check_autoconnect. Much state
' passes through variables declared outside this function, such as sql_parms_value, errmsg,
' diagrec, return_parms, new_smode and abort, so callers see effects beyond the ByRef arguments.
Option Explicit On

Imports System.IO
Imports Xceed.Grid
Imports Xceed.Grid.Reporting
Imports Xceed.Utils
Imports Xceed.Editors
Imports Xceed.Chart
Imports System.Math
Imports System.Management
Imports aqtdbinterface.DBTypesEnum
Imports aqtdbinterface.PROGIDEnum
Imports aqtdbinterface.CURSORTYPEEnum
Imports aqtdbinterface.CONCURRENCYEnum

Partial Module Module1

    ''' <summary>
    ''' Returns procok and puts the message or error text in result. showgrid selects the path the
    ''' code takes. "C" stops once column info is known, "LE" and "LI" stop after parameters are set
    ''' and leave the query open, and "P" stops after columns are bound. "S", "A" and "T" fill a
    ''' grid, while values starting with "F", and "W", write through get_data_file. "N" reports that
    ''' a result set cannot be shown. startrow above 1 resumes fetching on the query already held in
    ''' q.
    ''' </summary>
    Public Function do_sql_new(ByRef db As AQTDatabase, ByVal sqlline As String,
        ByRef maxrows As Integer, ByRef maxcollen As Integer, Optional ByRef xg As GridControl = Nothing, Optional ByVal showgrid As String = "",
        Optional ByRef procok As Boolean = False, Optional ByRef result As String = "", Optional ByRef numcols As Integer = 0,
        Optional ByRef storedproc As Boolean = False, Optional ByRef s As ToolStripStatusLabel = Nothing, Optional ByRef ca As Button = Nothing, Optional ByRef q As aqtdbinterface.aqtquery =
            Nothing, Optional ByRef gotparms As Boolean = False, Optional ByRef syntaxcheck As Boolean = False,
            Optional ByRef showmsgs As Boolean = False, Optional ByRef always_sync As Boolean = False, Optional ByVal showblobsasfiles As Boolean = True, Optional ByRef dbasql_form As dbasql = Nothing,
            Optional ByRef dbadata_form As dbadata = Nothing, Optional ByRef systemquery As Boolean = False,
            Optional ByRef allowmult As Boolean = False, Optional ByRef fetchgroup As Short = 1,
            Optional ByVal doexec As Boolean = False, Optional ByRef startrow As Integer = 1,
            Optional ByVal do_sql_history As Boolean = False, Optional ByRef do_sqlserver_explain As Boolean = False,
            Optional ByRef keep_abort_button_active As Boolean = False, Optional ByRef get_first_result_set As Boolean = False,
            Optional ByRef enable_get_more_rows As Boolean = True,
            Optional ByRef always_show_blobs_as_files As Boolean = False, Optional ByRef use_pass_parm_info As Boolean = False,
            Optional ByRef do_not_replace_parms As Boolean = False, Optional ByRef dbagui_form As dbagui = Nothing,
            Optional ByRef append_data As Boolean = False, Optional ByRef called_from_dbalog As Boolean = False,
            Optional ByRef newdb As AQTDatabase = Nothing, Optional ByRef layoutfile As String = "",
            Optional ByRef querycols As Collection = Nothing, Optional ByVal queryparms As Collection = Nothing, Optional ByVal abortbutton As ToolStripButton = Nothing, Optional ByVal PauseButton As ToolStripButton = Nothing, Optional ByVal qr As AQTQueryReq = Nothing, Optional ByRef sqlstate As String = "", Optional ByRef export_options As ModExport.export_options_type = Nothing) As Boolean

        'Comments:
        'called from bas_execute and dbadata
        'xg parm holds grid if already created, eg if from dba

        Dim l As Integer
        Dim parmcount As Short
        ' Any runtime error jumps to errout. There, an "Automation error" resumes at the next
        ' statement and every other error ends the call with procok False.
        On Error GoTo errout
        Dim numrows, i2, t, distpos As Integer
        Dim i As Short
        Dim checkoutsql As Boolean
        Dim elapsed2, fname, tempoldsql As String
        Dim gr As dbadata
        Dim newwin, doneset_ok As Boolean
        Dim msg, querycaption, shortmsg As String
        Dim firstwindow, bo_sp, p1 As Boolean
        Dim outstring, outputstring As String
        Dim sqlform As dbasql
        Dim webflag, bindchars As Boolean
        Dim setnum As Short
        Dim more_rows, dberror, mult, mentotals, same_window, sqla, proc_parms_inout As Boolean
        Dim setrowcounts, startfetch, norecs, bo_format As Boolean
        Dim fetchcount As Long
        Dim webdata As aqtdbinterface.aqtdb
        Dim parm As aqtdbinterface.aqtparminfo
        Dim lobtypeinfo As Boolean
        Dim xgshort As GridControl
        Dim eb1, ee1 As TimeSpan
        Dim elap_part As Double
        Dim stmt As String
        Dim qi As query_info
        Dim ans As Short
        Dim numlastparms As Short
        Dim intrans, dbusetrans As Boolean
        Dim outx As String

        Dim thisproc As String = "do_sql"
        ' Declared before the again label, so its value survives a reconnect retry. It is handed
        ' to check_autoconnect on every database error.
        Dim auto_disconnect_checked As Short = 0

' Retry entry point after check_autoconnect succeeds. Every working variable and several ByRef
' outputs are reset here, so a retry starts from the same state as a first call.
again:
        numrows = 0
        numcols = 0
        checkoutsql = False
        fname = ""
        elapsed2 = ""
        tempoldsql = ""
        newwin = False
        doneset_ok = False
        msg = ""
        querycaption = ""
        firstwindow = False
        shortmsg = ""
        bo_sp = False
        p1 = False
        outstring = ""
        outputstring = ""
        webflag = False
        bindchars = False
        setnum = 0
        more_rows = False
        dberror = False
        mult = False
        mentotals = False
        same_window = False
        sqla = False
        proc_parms_inout = False
        i2 = 0
        setrowcounts = False
        startfetch = False
        t = 0
        norecs = False
        ' Cleared so that a failing call never hands back the columns of an earlier query.
        querycols = Nothing
        Dim bo_plan As Boolean = False
        ' Caller-supplied parameters are kept only for stored procedures or when
        ' use_pass_parm_info is set. Otherwise the list is taken from the prepared query later.
        If Not storedproc And Not use_pass_parm_info Then
            queryparms = Nothing
        End If
        ' Without a status label there is nowhere to show progress text, so the later s.Text
        ' writes guarded by showmsgs are switched off.
        If s Is Nothing Then
            showmsgs = False
        End If
        xgshort = Nothing
        stmt = ""

        sqlstate = ""
        procok = True
        setnum = 1
        outstring = ""
        bo_sp = False
        errmsg = ""
        diagrec = ""
        return_parms = ""

        ' The explain request always runs directly. When doexec is True, the separate Execute step
        ' further down is skipped and do_prepare receives the flag instead.
        If do_sqlserver_explain Then
            doexec = True
        End If

        ' Column-info mode clears doexec even if the explain request set it, so the statement is
        ' prepared without the direct-execution flag.
        If showgrid = "C" Then
            doexec = False
        End If

        lobtypeinfo = False
        ' For example, startrow 501 makes startfetch True. The function then jumps straight to
        ' getcaption, skipping all rewriting, preparing and binding, and relies on q still holding
        ' the open query from the earlier call.
        startfetch = startrow > 1
        elap_part = 0

        If db Is Nothing Then
            procok = False
            result = DB_NOTHING
            Return procok
        End If

        ' db.dbobj is the live connection object. It is Nothing once the database is closed, and
        ' every query is created from it.
        webdata = db.dbobj
        If webdata Is Nothing Then
            procok = False
            result = "Database has been closed"
            Return procok
        End If

        ' A request object always exists from here on, so qr.elap, qr.lobfileseq and qr.queryname
        ' can be used later without null checks.
        If qr Is Nothing Then
            qr = New AQTQueryReq
        End If

        qi = New query_info
        ' File output (showgrid starting with "F") disables every automatic row-limit clause
        ' below, so exports are not cut short by maxrows.
        bo_format = Microsoft.VisualBasic.Left(showgrid, 1) = "F"

        gr = Nothing

        ' The expiry check runs at most once per calendar day, whenever date_expiry_checked
        ' differs from Today.
        If date_expiry_checked <> Today Then
            check_date_expired()
        End If

        ' "LE" only pushes fresh parameter values into the existing query and skips all
        ' preparation. The array is filled from index 1; for example, two parameters give x(1) and
        ' x(2), with x(0) unused.
        If showgrid = "LE" Then
            numparms = queryparms.Count
            If numparms > 0 Then
                Dim x(numparms) As String
                l = 0
                For Each parm In queryparms
                    l = l + 1
                    x(l) = parm.parmvalue
                Next
                q.SetParms(x)
            End If
        Else

            ' When the philc flag is set, two schema prefixes are rewritten for the connection
            ' whose Name matches this literal.
            If philc And db.Name = "Netezza" Then
                sqlline = Replace(sqlline, "admin._", "netezza.")
                sqlline = Replace(sqlline, " _v_", " netezza.v_")
            End If

            same_window = False
            ' "A" with an existing grid becomes "S" in same-window mode. Results are added to the
            ' caller's grid and its dbadata form instead of opening a new window.
            If showgrid = "A" Then
                If xg IsNot Nothing Then
                    showgrid = "S"
                    same_window = True
                    If dbadata_form IsNot Nothing Then
                        gr = dbadata_form
                    End If
                End If
            End If

            If startfetch Then GoTo getcaption

            ' User parameter markers are replaced only for interactive, non-system statements.
            If opt_enable_parms And Not systemquery And Not batchmode Then sqlline = parms_replace(sqlline)

            ' Built-in commands never reach the database query path. interpret_aqtcomm returns
            ' empty text on success, in which case msg becomes the result; any other text is an
            ' error. include_fname is cleared first so a stale file name cannot trigger a batch
            ' run, and a batch run's outcome replaces procok.
            If isaqtcomm(sqlline) Then
                include_fname = ""
                result = interpret_aqtcomm(sqlline, db, newdb, msg, s, ca, abortbutton, export_options)
                If Len(result) = 0 Then
                    result = msg
                Else
                    procok = False
                End If
                If include_fname <> "" Then
                    procok = process_batch_file(newdb, include_fname, include_delim, 1, export_options, False)
                End If
                Return procok
            End If

            If Microsoft.VisualBasic.Left(showgrid, 1) = "F" Then
                showblobsasfiles = False
            End If

            ' A statement starting with this five-character prefix (any case) loses the prefix
            ' (Mid from position 6) and goes to run_db2_command. The result is errmsg and procok
            ' is always True.
            If StrComp(strLeft(sqlline, 5), "(db2)", CompareMethod.Text) = 0 Then
                sqlline = Mid(sqlline, 6)
                run_db2_command(db, sqlline, s, True, "", batchmode)
                new_smode = ""
                result = errmsg
                procok = True
                Return procok
            End If

            ' With the execdirect option, a statement containing no "?" marker is run directly
            ' instead of being prepared and then executed.
            If opt.execdirect.value(db) Then
                If InStr(sqlline, "?") = 0 Or bo_sp Then doexec = True
            End If

            db.last_active = TimeString
            If philc And db.Name = "TEST390" Then
                sqlline = Replace(sqlline, "SYSIBM", "DB2390V6", , , CompareMethod.Text)
            End If
            ' "T" behaves like "S" except that firstwindow is set, which later keeps the data
            ' window locked.
            If showgrid = "T" Then
                showgrid = "S"
                firstwindow = True
            Else
                firstwindow = False
            End If
            result = ""
            abort = False
            elapsed2 = ""

            ' Repeating the last recorded statement for the same database, when it has not been
            ' saved under a name, is not written to history again. SQLHistory is still
            ' re-initialised, so it describes the current run.
            If do_sql_history Then
                If SQLHistory.sqltext = Trim(sqlline) And SQLHistory.dbs = db.Name And SQLHistory.savedas = "" Then
                    ' ignore dupe
                    do_sql_history = False
                End If
                SQLHistory.Init(db, sqlline, "", "")
            End If

            ' System queries skip parsing and are always treated as selects. For aqt_type "Y" or
            ' "YY", a statement starting with "show " sets bo_sp, which forces parameter
            ' replacement below.
            If systemquery Then
                qi.type = "SEL"
                qi.sql = sqlline
                If db.aqt_type = "Y" Or db.aqt_type = "YY" Then
                    If StrComp(Microsoft.VisualBasic.Left(sqlline, 5), "show ", CompareMethod.Text) = 0 Then
                        bo_sp = True
                    End If
                End If
            Else
                ' sqlline is saved and restored around the parse, so only the query_info fields
                ' (type, procedure name, table, union flag) are taken from it.
                tempoldsql = sqlline
                splitsql_queryinfo(db, sqlline, qi, False, False)
                If Not storedproc And qi.procquery Then
                    procname = qi.procname
                End If
                sqlline = tempoldsql
            End If

            ' For aqt_type "YY", any statement not starting with the select keyword sets bo_plan,
            ' which forces fetchcount to 0 before preparing.
            If db.aqt_type = "YY" And Not sqlline.StartsWith(AQT_SELECT, StringComparison.CurrentCultureIgnoreCase) Then
                bo_plan = True
            End If

            If db.aqt_type = "C" Then

                If qi.type = "EXP" Then
                    sqlline = clean_text(sqlline, 0)
                End If

            End If

            ' Worked example: maxrows 200 turns "select * from t" into "select * from t Fetch
            ' First 200 Rows Only Optimize for 200 Rows". The clause is not added if the text
            ' already contains "fetch", "optimize" or "with ur" anywhere, if more rows may be
            ' fetched later, or for file output.
            If opt.add_fetch_rows_for_db2.value(db) And db.db2type And Not systemquery And Not opt.allow_more_rows.value(db) And Not bo_format Then
                sqla = False
                If maxrows > 0 And StrComp(Microsoft.VisualBasic.Left(sqlline, 6), AQT_SELECT, CompareMethod.Text) = 0 Then
                    If systemquery Then
                        sqla = True
                    Else
                        sqla = InStr(1, sqlline, "fetch", CompareMethod.Text) = 0 And InStr(1, sqlline, "optimize", CompareMethod.Text) = 0 And InStr(1, sqlline, "with ur", CompareMethod.Text) = 0
                    End If
                    If sqla Then
                        sqlline = sqlline + " Fetch First " & CStr(maxrows) & " Rows Only Optimize for " & CStr(maxrows) & " Rows"
                    End If
                End If
            End If

            ' The server row count becomes 0 for system queries, for MAXROWSLIMIT, or when more
            ' rows may be fetched later; otherwise it is maxrows. set_rowcount runs only when the
            ' value differs from db.last_rowcount. setrowcounts lets the export path reset the
            ' count later.
            If opt.rowcount(db) And db.sqltype And Not bo_format Then
                If systemquery Or maxrows = MAXROWSLIMIT Then
                    i2 = 0
                Else
                    i2 = maxrows
                End If
                If opt.allow_more_rows.value(db) And maxrows <> MAXROWSLIMIT Then
                    i2 = 0
                End If
                If db.last_rowcount <> i2 Then  ' only set if necessary
                    set_rowcount(db, i2)
                End If
                setrowcounts = True
            End If

            ' Example: maxrows 100 turns "select a from t" into "select a from t limit 100". If "
            ' limit " is already followed by a purely numeric tail, the text is left unchanged.
            If opt.postgres_setlimit.value(db) And (db.PostgreSQLType Or db.MySQLType Or db.aqt_type = "SF") And Not systemquery And Not opt.allow_more_rows.value(db) And Not bo_format Then
                If maxrows > 0 And StrComp(Microsoft.VisualBasic.Left(sqlline, 6), AQT_SELECT, CompareMethod.Text) = 0 Then
                    sqla = True
                    t = InStr(1, sqlline, " limit ", CompareMethod.Text)
                    If t > 0 Then
                        If IsNumeric(Mid(sqlline, t + 7)) Then
                            sqla = False
                        End If
                    End If
                    If sqla Then
                        sqlline = sqlline + " limit " & CStr(maxrows)
                    End If
                End If
            End If

            ' Applies only to statements starting with "sel". The sample branch works like the
            ' limit check above, using " sample " and an offset of 8.
            If db.TOPClauseAllowed And Not systemquery And Not opt.allow_more_rows.value(db) And Not bo_format Then
                If maxrows > 0 And StrComp(Microsoft.VisualBasic.Left(sqlline, 3), "sel", CompareMethod.Text) = 0 Then
                    If opt.teradata_add_sample_clause.value(db) And db.aqt_type = "R" And Not qi.is_union Then
                        sqla = True
                        t = InStr(1, sqlline, " sample ", CompareMethod.Text)
                        If t > 0 Then
                            If IsNumeric(Mid(sqlline, t + 8)) Then
                                sqla = False
                            End If
                        End If
                        If sqla Then
                            sqlline = sqlline + " Sample " & CStr(maxrows)
                        End If
                    Else
                        ' Example: maxrows 10 and "select a from t". t is 7, the first space, so
                        ' Left 6 plus " Top 10" plus Mid from 7 gives "select Top 10 a from t".
                        ' Nothing is inserted if a top keyword is already present.
                        If opt.add_top_clause.value(db) Then
                            t = FindKeyword(sqlline, "top", 1, True, True)
                            If t = 0 Then
                                ' must set t as is used for top clause location insertion
                                t = InStr(sqlline, " ")
                                ' When the distinct keyword is found, the insertion point moves 8
                                ' characters past where it was found, so the top clause follows
                                ' it.
                                distpos = FindKeyword(sqlline, AQT_DISTINCT, 1, True, True)
                                If distpos > 0 Then
                                    t = distpos + 8
                                End If
                                sqlline = Microsoft.VisualBasic.Left(sqlline, t - 1) + " Top " + CStr(maxrows) + Mid(sqlline, t)
                            End If
                        End If
                    End If
                End If
            End If

            If dbug Then
                mod_trace_spacer()
                mod_trace(thisproc, showgrid, get_dbname(db), db.Name, clean_text(sqlline, 1000), "", "", "", "")
                If gotparms Then
                    ' Only the first four parameter values are traced.
                    For i = 1 To 4
                        If sql_parms_value(i) <> "" Then
                            mod_trace(thisproc, "parm" & i & "='" & sql_parms_value(i) & "'", "", "", "", "", "", "", "")
                        End If
                    Next i
                End If
            End If

            ' doneset_ok marks this statement as audited, which also decides whether do_audit_end
            ' runs at the end. If the audit file cannot be written, the SQL is not run, yet procok
            ' stays True.
            If Not systemquery Then
                If opt.audit_on.value(db) Then
                    doneset_ok = opt.audit_sels.value(db) Or qi.type <> "SEL"
                    If doneset_ok Then
                        result = do_audit_start(db, sqlline, True)
                        If result <> "" Then
                            result = "SQL not run as failed to write to audit file" + vbCrLf + result
                            procok = True
                            GoTo skiperr
                        End If
                    End If
                End If
            Else
                doneset_ok = False
            End If

            ' check_db_options can refuse non-select statement types. Any returned text ends the
            ' call with procok False.
            If Not systemquery Then
                If qi.type <> "SEL" Then
                    result = check_db_options(db, qi.type)
                    If Len(result) > 0 Then
                        procok = False
                        GoTo skiperr
                    End If
                End If
            End If

            ' Commit and rollback use the connection helpers without creating a query. A syntax
            ' check returns "Syntax checked OK" instead of committing or rolling back.
            If qi.type = "COM" Then
                If syntaxcheck Then GoTo checkout
                result = db_commit(db, True, False)
                If Len(result) = 0 Then
                    result = "Commit processed OK"
                End If
                Return procok
            End If
            If qi.type = "ROL" Then
                If syntaxcheck Then GoTo checkout
                result = db_rollback(db, True, False)
                If Len(result) = 0 Then
                    result = "Rollback processed OK"
                End If
                Return procok
            End If

            If db.aqt_type = "O" And opt.oracle_replace_crlf.value(db) Then
                sqlline = Replace(sqlline, vbCrLf, vbLf)
            End If

            ' Directly executed statements get parameter values substituted into the text, because
            ' no separate bind step follows for them.
            If (doexec Or bo_sp) And Not do_not_replace_parms Then
                sqlline = replace_parms(sqlline, sql_parms_value, 3, bo_sp)
            End If

            If systemquery And db.db_group IsNot Nothing Then
                If Not opt.useparms.value(db) Or Not db.db_group.useparms Then
                    sqlline = replace_parms(sqlline, sql_parms_value, parmcount, False)
                End If
            End If

            ' Character reformatting depends on aqt_type and the matching option. Note that type
            ' "E" reuses unicode_oracle_reformat, passing its own type code.
            If opt.do_unicode.value(db) And Not systemquery Then
                Select Case db.aqt_type
                    Case "O"
                        If opt.unicode_oracle.value(db) Then
                            sqlline = unicode_oracle_reformat(sqlline, db.aqt_type)
                        End If
                    Case "M"
                        If opt.unicode_sqlserver.value(db) Then
                            sqlline = unicode_sqlserver_reformat(sqlline)
                        End If
                    Case "E"
                        If opt.unicode_sybase.value(db) Then
                            sqlline = unicode_oracle_reformat(sqlline, db.aqt_type)
                        End If
                    Case "S"
                        If opt.unicode_sybaseASA.value(db) Then
                            sqlline = unicode_sybaseASA_reformat(sqlline, gotparms)
                        End If
                End Select
            End If

            ' The object from New is replaced by the one from CreateQuery. A Nothing result
            ' carries the connection's error text into errbut.
            q = New aqtdbinterface.aqtquery
            q = webdata.CreateQuery(-1)
            If q Is Nothing Then
                result = "Unable to create query: " & webdata.GetError()
                GoTo errbut
            End If

            ' Commit-on-close is requested only when no transaction is open, so an explicit user
            ' transaction is never committed by closing the query.
            If opt.CommitAfterEachQuery.value(db) Then
                If Not webdata.InTransaction() Then
                    q.SetCommitOnQueryClose(True)
                End If
            End If

            ' In async mode the cancel controls are enabled and their Tag holds the query key.
            ' Both are disabled and cleared again once fetching ends, unless
            ' keep_abort_button_active is set.
            If webdata.Options.AsyncMode <> 0 Then
                If ca IsNot Nothing Then
                    ca.Enabled = True
                    ca.Tag = q.GetKey()
                End If
                If abortbutton IsNot Nothing Then
                    abortbutton.Enabled = True
                    abortbutton.Tag = q.GetKey()
                End If
            End If

            If s IsNot Nothing Then
                q.SetQueryStatusLabel(s)
            End If

            ' Safe mode applies only to update, delete and truncate (truncate not for aqt_type
            ' "N") on connections with txn_capable above 0. It wraps execution in a transaction
            ' that do_safe_mode then decides on.
            If opt.safemode.value(db) And Not batchmode Then
                checkoutsql = (qi.type = "UPD" Or qi.type = "DEL" Or (qi.type = "TRU" And db.aqt_type <> "N")) And db.txn_capable > 0
            Else
                checkoutsql = False
            End If
            If showmsgs Then
                s.Text = "Preparing SQL - please wait"
            End If

            ' fetchcount 0 is passed for file output, when more rows may be fetched later, for
            ' aqt_type "M" non-selects, and for bo_plan statements. Otherwise it is maxrows.
            If bo_format Or opt.allow_more_rows.value(db) Then
                fetchcount = 0
            Else
                fetchcount = maxrows
            End If
            If db.aqt_type = "M" And qi.type <> "SEL" Then
                fetchcount = 0
            End If
            If bo_plan Then
                fetchcount = 0
            End If
            ' do_prepare returns error text, which goes to errbut. Any statement text it returns
            ' in stmt becomes diagrec, which is later shown with the result.
            result = do_prepare(db, q, sqlline, fetchcount, storedproc, syntaxcheck, always_sync, doexec, do_sqlserver_explain, stmt, sqlstate, checkoutsql, numrows, qi)
            If stmt <> "" Then diagrec = stmt
            If Len(result) > 0 Then
                GoTo errbut
            End If

            ' And binds tighter than Or here: the query's own parameter list is used unless this
            ' is a stored procedure, or caller-passed info is present.
            If Not (storedproc Or use_pass_parm_info And Not (queryparms Is Nothing)) Then
                queryparms = q.Parms
            End If

            If syntaxcheck Then GoTo checkout

            ' Column-info mode accepts status 0 or 1. It ends as soon as the statement reports at
            ' least one column; with zero columns it goes on to execute.
            If showgrid = "C" Then
                ans = q.GetColInfo(numcols)
                If ans <> 0 And ans <> 1 Then
                    result = q.GetError()
                    GoTo errbut
                End If
                querycols = q.Columns
                If numcols > 0 Then
                    GoTo skiperr
                End If
            End If

            If Not doexec Then
                odbc_numparms = q.numparms
            End If

            ' The list is copied into tempparms before q.ClearParms, so it survives clearing, and
            ' each parameter is re-added with its name, type, precision, scale, nullability and
            ' direction. sql_parms_value is refilled from index 1 in the same order.
            If (storedproc Or use_pass_parm_info) Then
                Dim param1 As aqtdbinterface.aqtparminfo
                Dim tempparms As New Collection

                For Each param1 In queryparms
                    tempparms.Add(param1, Nothing, Nothing, Nothing)
                Next
                q.ClearParms()
                l = 0
                For Each param1 In tempparms
                    q.AddParm(param1.parmname, param1.parmtype, param1.parmprec, param1.parmscale, param1.parmnulls, param1.parmptype)
                    l = l + 1
                    sql_parms_value(l) = param1.parmvalue
                Next
            End If

            odbc_numparms = q.numparms
            numparms = odbc_numparms

            ' Partially supplied values count only if every slot 1..odbc_numparms has sql_gotparms
            ' set. Any gap clears sql_gotsomeparms, and the dbaparms dialog then asks for all
            ' values, after the type and length arrays are grown to fit.
            If (Not storedproc) And odbc_numparms > 0 And Not gotparms Then
                If sql_gotsomeparms Then
                    For l = 1 To odbc_numparms
                        If Not sql_gotparms(l) Then
                            sql_gotsomeparms = False
                            Exit For
                        End If
                    Next l
                End If
                If Not sql_gotsomeparms Then
                    If numparms > parms_type.Length Then
                        resize_parms(numparms)
                    End If
                    For l = 1 To numparms
                        parm = q.Parms.Item(l)
                        parms_type(l) = format_col_type(col_type(db.db_group, parm.parmtype, False), parm.parmprec, parm.parmscale)
                        parms_len(l) = parm.parmprec
                    Next
                    My.Forms.dbaparms.db = db

                    My.Forms.dbaparms.called_from_dosql = True
                    ' Time the user spends in the dialog is kept in elap_part and subtracted from
                    ' the reported query time. For example, a query time of 12.5 with 10 seconds
                    ' in the dialog reports "2.50".
                    eb1 = Now.TimeOfDay
                    My.Forms.dbaparms.ShowDialog()
                    ee1 = Now.TimeOfDay
                    ee1 = ee1.Subtract(eb1)
                    elap_part = ee1.TotalSeconds
                    ' parms_done "c" means the dialog was cancelled. sqlstate is set to "cancel"
                    ' so callers can tell a cancel from a failure.
                    If parms_done = "c" Then
                        result = "SQL cancelled"
                        sqlstate = "cancel"
                        GoTo skiperr
                    End If
                    gotparms = True
                    For l = 1 To numparms
                        sql_parms_value(l) = parms_value(l)
                    Next
                End If
            End If

            ' A direction of 0 defaults to 1, and any other value marks the call as having output
            ' parameters. A query-level data type overrides the driver's type and scale, while
            ' precision is replaced only when the override gives a positive value.
            If sql_gotsomeparms Then
                For l = 1 To odbc_numparms
                    parm = q.Parms.Item(l)
                    If sql_parms_ptype(l) = 0 Then sql_parms_ptype(l) = 1
                    If l <= queryparms.Count Then
                        Dim p As aqtdbinterface.aqtparminfo
                        p = queryparms.Item(l)
                        p.parmptype = sql_parms_ptype(l)
                        parm.parmptype = sql_parms_ptype(l)
                        If sql_parms_ptype(l) <> 1 Then
                            proc_parms_inout = True
                        End If

                        ' override db parmtype with query level info
                        If sql_parms_dtype(l) <> "" Then
                            col_type_full_rev(db.db_group, sql_parms_dtype(l), p.parmtype, p.parmprec, p.parmscale)
                            parm.parmtype = p.parmtype
                            If p.parmprec > 0 Then parm.parmprec = p.parmprec
                            parm.parmscale = p.parmscale
                        End If

                        parm.OutFile = sql_parms_outfile(l)

                    End If
                Next
            End If
            ' Cleared so that values collected for this statement are not treated as pre-supplied
            ' for the next one.
            sql_gotsomeparms = False
            If odbc_numparms > 0 Then

                ' The length of sql_parms_value includes slot 0, so l must be below it. For
                ' example, a length of 5 holds values 1 to 4, and a fifth parameter is bound as
                ' Nothing.
                Dim size As Short
                size = sql_parms_value.Length

                For l = 1 To odbc_numparms

                    If l <= queryparms.Count Then

                        Dim p As aqtdbinterface.aqtparminfo
                        p = queryparms.Item(l)
                        If l < size Then
                            p.parmvalue = sql_parms_value(l)
                            ans = q.SetParmValue(l, sql_parms_value(l))
                        Else
                            p.parmvalue = Nothing
                            ans = q.SetParmValue(l, Nothing)
                        End If

                    End If

                Next

                ' Mode "LI" binds without the character flag and then stops with the query left
                ' open, because skiperr does not close it in that mode.
                bindchars = showgrid <> "LI"
                ans = q.BindParms(bindchars)

                If ans <> 0 And ans <> 1 Then
                    result = q.GetError()
                    GoTo errbut
                End If

            End If

            If showgrid = "LI" Then GoTo skiperr

        End If


        If Not doexec Then

            ' Whether a transaction was already open is recorded before safe mode possibly starts
            ' one, so do_safe_mode can tell the two cases apart.
            intrans = db.dbobj.InTransaction()
            If checkoutsql And Not db.dbobj.InTransaction() Then
                db_trans(db, True, False)
                dbusetrans = True
            Else
                dbusetrans = False
            End If
            If showmsgs Then
                s.Text = "Processing SQL - please wait"
            End If

            ' Status 0 or 1 is success. On other codes, a safe-mode transaction is rolled back
            ' (except for status 100) and ended. The codes tested below are then treated as
            ' success with an empty result, unless the query was aborted.
            ans = q.Execute(False)

            If ans <> 0 And ans <> 1 Then
                result = q.GetError()
                If dbusetrans Then
                    If ans <> 100 Then
                        db_rollback(db, False, False)
                    End If
                    db_trans(db, False, False)
                End If
                sqlstate = q.GetSQLState()
                If (sqlstate = "01004" Or sqlstate = "00000" Or InStr(result, "SQL0100W") > 0 Or ans = 100) And Not q.IsAborted() Then
                    result = ""
                Else
                    GoTo errbut
                End If
            End If
            numrows = q.GetNumRows()

            ' do_safe_mode receives the affected row count and may return text, which aborts with
            ' that message. The transaction this function opened is ended either way.
            If checkoutsql Then
                result = do_safe_mode(db, numrows, intrans, sqlline)
                If dbusetrans Then
                    db_trans(db, False, False)
                End If
                If result <> "" Then
                    GoTo errbut
                End If
            End If
        End If

        ' Parameters whose direction is not 1 are read back after execution. A relative OutFile
        ' name is placed in the database's default directory. Output lines read like "parmno=2
        ' value=abc", joined with CRLF.
        If proc_parms_inout Or storedproc Then
            procparmnum_disp = odbc_numparms
            For l = 1 To odbc_numparms
                parm = q.Parms.Item(l)

                If parm.parmptype <> 1 Then
                    If l <= queryparms.Count Then
                        Dim p As aqtdbinterface.aqtparminfo
                        p = queryparms.Item(l)
                        p.parmvalue = q.GetParmValue(l)
                        If opt.replace_hex00.value(db) Or opt.replace_nonprintable.value Then
                            p.parmvalue = replace_hex00(p.parmvalue)
                        End If

                        outx = p.OutFile
                        If outx <> "" Then
                            ' if outx has no dir then prefix with default db dir
                            If file_dir(outx) = "" Then
                                outx = opt.defdir.value(db) + "\" + outx
                            End If

                            save_file(outx, p.parmvalue, False, True, False, False, False, False)
                        End If
                        If proc_parms_inout Then
                            If outx = "" Then
                                return_parms = concat(return_parms, "parmno=" & l & " value=" & RTrim(p.parmvalue), vbCrLf)
                            Else
                                return_parms = concat(return_parms, "parmno=" & l & " written to file " & outx, vbCrLf)
                            End If
                        End If
                    End If
                End If
            Next
        End If

        ' The parameter values are kept in last_parms, indexed from 1, for later reuse.
        If queryparms IsNot Nothing Then

            numlastparms = queryparms.Count
            If numlastparms > 0 Then
                ReDim last_parms(numlastparms)
                For l = 1 To numlastparms
                    parm = queryparms.Item(l)
                    last_parms(l) = parm.parmvalue
                Next
            End If

        End If

        ' "LE" ends here with the query still open for another parameter set.
        If showgrid = "LE" Then GoTo skiperr

        If ca IsNot Nothing And Not keep_abort_button_active Then
            ca.Enabled = False
            ca.Tag = ""
        End If

        If abortbutton IsNot Nothing And Not keep_abort_button_active Then
            abortbutton.Enabled = False
            abortbutton.Tag = ""
        End If

        ' abort is set outside this function while a run is in progress; no results are fetched
        ' once it is set.
        If abort Then
            GoTo skiperr
        End If

        If storedproc Then
            qi.procquery = True
            qi.ReadOnly_Renamed = True
        End If

' Re-entered once per result set when multiple results are enabled, so setnum counts the sets
' handled.
again2:
        ' Unlike the column-info check earlier, any non-zero status here is an error.
        ans = q.GetColInfo(numcols)
        If ans <> 0 Then
            result = q.GetError()
            GoTo errbut
        End If
        querycols = q.Columns

        If showgrid = "C" Then
            GoTo skiperr
        End If

        ' No columns means a non-select or an empty set. For example, 3 affected rows give "SQL
        ' executed OK. Number of rows affected=3". Diagnostic text, when present, replaces the
        ' default phrase, and a negative count is left out.
        If numcols = 0 Then
            If setnum > 1 Then
                numrows = q.GetNumRows()
                If dbug Then
                    mod_trace("SQLRowCount", numrows.ToString(), "", "", "", "", "", "", "")
                End If
            End If
            stmt = q.GetDiagInfo()
            If stmt <> "" Then
                diagrec = concat(diagrec, stmt, " ")
            End If
            sqlexec_numrows = numrows
            If storedproc Then
                msg = "Procedure executed OK"
            Else
                msg = "SQL executed OK"
            End If
            If diagrec <> "" Then
                msg = diagrec
                diagrec = ""
            End If
            If numrows >= 0 Then
                msg = msg & ". Number of rows affected=" & CStr(numrows)
            End If
            outstring = concat(outstring, msg, vbCrLf)
            elapsed2 = (q.GetQueryTime() - elap_part).ToString("F2")
            GoTo go_non_select_code
        End If

        ' The last argument repeats the file-output test, so binding differs between export and
        ' grid display. lobtypeinfo reports whether large-object columns are present.
        ans = q.BindCols("do_sql_new", maxcollen, showblobsasfiles, lobtypeinfo, always_show_blobs_as_files, (Microsoft.VisualBasic.Left(showgrid, 1) = "F"))
        If ans <> 0 Then
            result = q.GetError()
            GoTo errbut
        End If

        ' The sequence cycles 1 to 99: after 99 the increment reaches 100 and is reset to 1.
        If lobtypeinfo Then
            lobfileseq = lobfileseq + 1
            If lobfileseq = 100 Then
                lobfileseq = 1
            End If
            q.SetLobFileSeq(lobfileseq)
        End If
        If qr IsNot Nothing Then
            qr.haslobfiles = lobtypeinfo
            qr.lobfileseq = lobfileseq
        End If

        ' "P" stops once columns are bound. Jumping to skiperr2 bypasses closing, so the query
        ' stays open.
        If showgrid = "P" Then GoTo skiperr2

' Also the entry point for resumed fetches. A named request supplies the caption; otherwise it is
' built from the query info and set number, and sets after the first get a suffix such as " (2)".
getcaption:
        If Len(qr.queryname) > 0 Then
            querycaption = get_short_queryname(qr.queryname)
            shortmsg = querycaption
        Else
            querycaption = get_query_caption(db, qi, procname, setnum, shortmsg)
        End If

        If setnum > 1 And Not same_window Then
            shortmsg = shortmsg & " (" & CStr(setnum) & ")"
        End If

        If same_window And Not startfetch Then
            querycaption = "Mult Results"
            qi.sql = "Multiple Statements"
            If showgrid = "S" And gr IsNot Nothing Then
                My.Forms.dbamdi.set_dbadata_caption(gr, querycaption, querycaption)
            End If
            querycaption = "Multiple Results"
        End If

        ' A mode set earlier in new_smode overrides showgrid for this result set. It is cleared
        ' after a grid or file result set is handled.
        If new_smode <> "" Then
            showgrid = new_smode
        End If

        If Microsoft.VisualBasic.Left(showgrid, 1) = "F" Or showgrid = "W" Then

            ' For "FP", on the first output only, the dbaoutput dialog lets the user set export
            ' options, and its time is added to elap_part. Other "F" modes and "W" set flag1
            ' directly.
            If showgrid = "FP" And outseq = 0 Then
                If export_options Is Nothing Then
                    export_options = New ModExport.export_options_type(False)
                    export_options.GetSavedOptions(False)
                End If

                tempoldsql = sqlline

                Dim dboutput As New dbaoutput
                dboutput.db = db
                dboutput.sql = sqlline
                dboutput.Tname = qi.tab1_quoted
                dboutput.queryname = querycaption
                dboutput.numcols = numcols
                dboutput.querycols = q.Columns
                dboutput.export_options = export_options

                eb1 = Now.TimeOfDay
                dboutput.ShowDialog()
                ee1 = Now.TimeOfDay
                ee1 = ee1.Subtract(eb1)
                elap_part = elap_part + ee1.TotalSeconds
                s.Text = ""
            Else
                flag1 = True
            End If

            If Microsoft.VisualBasic.Left(showgrid, 1) = "F" Then

                If flag1 Then

                    ' For exports, the server row count is switched to the export's maxrows so the
                    ' file is not limited by the grid setting.
                    If setrowcounts Then
                        If db.last_rowcount <> export_options.maxrows Then
                            set_rowcount(db, export_options.maxrows)
                        End If
                    End If

                    If showmsgs Then
                        s.Text = "Fetching data - please wait, or click on Abort"
                    End If

                    msg = get_data_file(export_options, db, q, q.Columns, procok,
                        maxrows, s, ca, showgrid, fname, querycaption, qi.tab1_quoted, , abortbutton, qi)
                    result = msg

                Else
                    result = "Cancel was selected from the Export Data window"
                    procok = False
                    s.Text = result
                End If

            Else
                ' "W" writes the data through get_data_file and then opens the written file in an
                ' SQL form.
                msg = get_data_file(export_options, db, q, q.Columns, procok,
                    maxrows, s, ca, showgrid, fname, querycaption, qi.tab1_quoted, , abortbutton, qi)
                If Len(fname) > 0 Then
                    sqlform = My.Forms.dbamdi.getsqlform(True, True)
                    sqlform.setvars(fname, db, "", "", "", "", "", False, True, True, 0, False, True)
                End If
            End If

            elapsed2 = (q.GetQueryTime() - elap_part).ToString("F2")

            If s IsNot Nothing Then
                s.Text = msg & " (" & elapsed2 & " secs)"
            End If
            diagrec = q.GetDiagInfo()
            If diagrec <> "" Then
                outstring = concat(outstring, diagrec, vbCrLf)
                diagrec = ""
            End If

            outstring = outstring & msg

        Else
            If showgrid = "N" Then
                result = "Warning: SQL returns a result-set, but cannot display it"
                procok = False
            Else

                ' Rows are appended to the existing grid when this is a later result set with
                ' mult_same_window on and grid_format off, or in same-window mode, and only if a
                ' grid exists. Because norecs is False on the first pass, an empty grid then
                ' cancels appending.
                mentotals = (setnum > 1 And opt.mult_same_window.value(db) And Not opt.grid_format.value(db) Or same_window) And xg IsNot Nothing

                If mentotals Then
                    If Not norecs And xg.DataRows.Count = 0 Then
                        mentotals = False
                    End If
                End If

                norecs = True

                ' A new grid is looked up from the SQL, query-builder and find windows in that
                ' order, each later match overriding an earlier one. If none supplies a grid, a
                ' dbadata form is created or the caller's form is reused. newwin is False for the
                ' first displayed set and True afterwards.
                If showgrid = "S" And (Not mentotals Or gr Is Nothing) Then
                    xgshort = Nothing
                    newwin = p1
                    If qr IsNot Nothing Then
                        If qr.sql_window IsNot Nothing Then
                            If mentotals Then
                                xgshort = xg
                            Else
                                xgshort = qr.sql_window.get_display_grid(newwin, querycaption, shortmsg, gr, qr)
                            End If
                        End If
                        If qr.qb_window IsNot Nothing Then
                            If mentotals Then
                                xgshort = xg
                            Else
                                xgshort = qr.qb_window.get_display_grid(newwin, querycaption, shortmsg, gr, qr)
                            End If
                        End If
                        If qr.find_window IsNot Nothing Then
                            xgshort = qr.find_window.get_display_grid(newwin, querycaption, shortmsg, gr, qr)
                        End If
                    End If
                    If xgshort Is Nothing Then
                        If dbadata_form Is Nothing Then
                            Dim bid As String
                            If qr IsNot Nothing Then
                                bid = qr.button_id
                            Else
                                bid = ""
                            End If
                            gr = My.Forms.dbamdi.getform(newwin, querycaption, tempoldsql, shortmsg, bid)
                        Else
                            gr = dbadata_form
                            My.Forms.dbamdi.set_dbadata_caption(gr, querycaption, shortmsg)
                        End If
                    Else
                        ' A grid owned by another window cannot fetch more rows later.
                        enable_get_more_rows = False
                    End If
                End If

                If showgrid = "S" Then
                    If gr IsNot Nothing Then
                        If Not same_window Then gr.cleanup_lobfiles()
                        xgshort = gr.GetXG()
                    End If
                    ' When the caller passed no grid, xg is filled, so later result sets and the
                    ' caller can reuse it.
                    If xg Is Nothing Then
                        xg = xgshort
                    End If
                Else
                    xgshort = xg
                End If

                If gr IsNot Nothing Then last_window_created = gr

                s.Text = "Fetching data - please wait"

                If gr IsNot Nothing Then
                    gr.aqtq = q
                    If Not mentotals Then gr.setup_grid_cols()
                End If

                ' get_data_xg fills the grid and sets webflag when rows remain unfetched.
                ' more_rows keeps that only when allow_more_rows and enable_get_more_rows both
                ' allow it.
                msg = get_data_xg(db, q, xgshort, maxrows, numcols, s,
                    ca, storedproc, procok, webflag, startrow, mentotals, gr, abortbutton, PauseButton, qr, qi)

                more_rows = webflag
                If Not opt.allow_more_rows.value(db) Or Not enable_get_more_rows Then
                    more_rows = False
                End If

                ' A large negative elapsed time is shifted by one day (86,400 seconds). For
                ' example, -86390 becomes 10.
                If qr.elap < -10 Then
                    qr.elap = qr.elap + 24 * 60 * 60
                End If

                elapsed2 = (qr.elap - elap_part).ToString("F2")
                outputstring = msg & " (" & elapsed2 & " secs)"

                s.Text = outputstring

                If showgrid = "S" And gr IsNot Nothing Then
                    gr.dbadata_dbasql = dbasql_form
                    gr.dbadata_dbagui = dbagui_form
                    ' The window is locked when the newdatawindow option is on, for "T" requests,
                    ' or while more rows are pending. Footer value rows are hidden after setup.
                    gr.dbadata_locked = opt.newdatawindow.value(db) Or firstwindow Or more_rows
                    If opt.linkdatawindow.value(db) Then
                        If dbasql_form IsNot Nothing Then dbasql_form.dbasql_dbadata = gr
                        If dbagui_form IsNot Nothing Then dbagui_form.dbadata_form = gr
                    End If

                    gr.more_rows = more_rows
                    gr.setvars(q, db, elapsed2, querycaption, mentotals And Not startfetch, layoutfile, False, Nothing)

                    If gr.mentotals IsNot Nothing Then
                        gr.mentotals.Checked = False
                    End If

                    For Each rowf As Row In gr.GetXG().FixedFooterRows
                        If TypeOf rowf Is ValueRow Then
                            rowf.Visible = False
                        End If
                    Next

                    If Not same_window Then
                        gr.Show()
                        gr.Activate()
                    End If
                End If

                diagrec = q.GetDiagInfo()
                If diagrec <> "" Then
                    outstring = concat(outstring, diagrec, vbCrLf)
                    diagrec = ""
                End If

                outstring = concat(outstring, msg, vbCrLf)

            End If
        End If
        new_smode = ""
        ' p1 marks that a result set was displayed. It sets newwin for later sets and lets
        ' NextResults unbind the previous columns.
        p1 = True

' Reached after both grid and non-select results. mult decides whether to look for another result
' set, and it is always off while more rows are pending, so the query stays positioned.
go_non_select_code:
        mult = procok And Not systemquery And opt.EnableMultResults.value(db)

        If numcols = 0 And get_first_result_set Then
            mult = True
        End If

        If more_rows Then
            mult = False
        End If

        If (db.sqltype Or db.aqt_type = "R") And mult Then
            If webflag And Not opt.mult_result_sets.value(db) And qi.type <> "PROC" And Not get_first_result_set Then
                mult = False
            End If
        End If

        ' Past 30000 result sets, multiple results are switched off and the option is saved, so
        ' later runs also stop looping.
        If setnum >= 30000 Then
            mult = False
            opt.EnableMultResults.value = False
            opt.EnableMultResults.SaveValue(OPTIONS)
        End If

        If mult Then
            If q.NextResults() Then
                setnum = setnum + 1
                If p1 Then
                    q.UnBindCols()
                End If
                GoTo again2
            End If
        End If

        If return_parms <> "" Then
            outstring = outstring + ". Parms returned: " + return_parms
        End If

        If Len(outstring) > 0 Then
            result = outstring
        End If

' The query is closed and the buttons reset, unless rows remain to fetch or an "LI" or "LE" query
' must stay open; in that case only db.doingquery is cleared.
skiperr:

        If Not more_rows And showgrid <> "LI" And showgrid <> "LE" Then

            If q IsNot Nothing Then
                q.CloseQuery("do_sql_new", True)
                If dbug Then
                    mod_trace_spacer()
                End If
                q = Nothing
            End If

            If ca IsNot Nothing And Not keep_abort_button_active Then
                ca.Enabled = False
                ca.Tag = ""
            End If

            If abortbutton IsNot Nothing And Not keep_abort_button_active Then
                abortbutton.Enabled = False
                abortbutton.Tag = ""
            End If

        Else
            db.doingquery = False
        End If

skiperr2:

        ' Final elapsed time, audit, diagnostics and history are handled here for every outcome,
        ' including errors and early stops.
        If q IsNot Nothing Then
            elapsed2 = (q.GetQueryTime() - elap_part).ToString("F2")
        End If
        If qr IsNot Nothing Then
            qr.elap = Val(elapsed2)
        End If

        If doneset_ok Then
            do_audit_end(db, sqlline, result, elapsed2, numrows, False)
        End If

        ' Diagnostic text is added to the result only when no error message was raised.
        If errmsg = "" And diagrec <> "" Then
            result = concat(result, diagrec, vbCrLf)
        End If

        If do_sql_history Then
            SQLHistory.result = result
            SQLHistory.elapsed = elapsed2
            history_write_one(history_filename_new, SQLHistory.To_String(opt.hist_sql_length.value))
        End If

        If opt.discint(db) > 0 Then db.last_active = TimeString
        Cursor.Current = Cursors.Default

        ' After a database error, check_autoconnect may reconnect, and the whole function then
        ' restarts at again with the original arguments.
        If dberror Then
            If check_autoconnect(db, s, auto_disconnect_checked, result) Then GoTo again
        End If

        Return procok

' result is taken from errmsg after err_msg_simple reports the error, and then cleanup runs at
' skiperr.
errout:
        If Err.Description = "Automation error" Then
            If dbug Then
                mod_trace("SQL_Prep", "Cancel task could not be started", "", "", "", "", "", "", "")
            End If
            Resume Next
        End If
        procok = False
        err_msg_simple("do_sql_new", Err.Description, "")
        result = errmsg
        GoTo skiperr
' Database errors record the elapsed time, set procok False and set dberror, which lets the
' reconnect check run after cleanup.
errbut:
        If q IsNot Nothing Then
            elapsed2 = (q.GetQueryTime() - elap_part).ToString("F2")
        End If
        procok = False
        dberror = True
        GoTo skiperr
checkout:
        result = "Syntax checked OK"
        GoTo skiperr
        Resume Next
    End Function


End Module
