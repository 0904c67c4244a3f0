' Wraps a per-connection interface object (db.dbobj) and its query objects to run, prepare,
' commit, roll back and cancel SQL, read catalog metadata, and reconnect after a dropped
' connection. Most routines treat SQL_SUCCESS and SQL_SUCCESS_WITH_INFO as success and return an
' empty string, or return the driver's error text on failure. Results are handed back through
' shared state: the query_results array and its row and column counts, tabinfo column lists, the
' errmsg string, odbc_numparms and the abort flag. do_prepare may switch transaction mode on
' through db_trans before executing and always switches it off again at its common exit.
' getODBCColumns retries through check_autoconnect, which allows only one reconnect per retry
' sequence.
Imports System.ComponentModel
Imports Xceed.Grid
Imports Xceed.Grid.Editors

Module Database

    ''' <summary>
    ''' Type codes with the same values as the ODBC SQL data type constants of the same names.
    ''' </summary>
    Public Const SQL_CHAR As Integer = 1
    Public Const SQL_INTEGER As Integer = 4
    Public Const SQL_SMALLINT As Integer = 5

    ''' <summary>
    ''' Time held as three Short fields, matching the hour, minute and second layout of the ODBC
    ''' time structure.
    ''' </summary>
    Public Class time_type
        Public hh As Short
        Public nn As Short
        Public ss As Short
    End Class


    ''' <summary>
    ''' Date held as three Short fields for year, month and day, matching the ODBC date structure.
    ''' </summary>
    Public Class date_type
        Public yy As Short
        Public mm As Short
        Public dd As Short
    End Class


    ''' <summary>
    ''' Timestamp with separate Short date and time parts plus an Integer fraction, matching the
    ''' ODBC timestamp structure, followed by an extra Integer filler.
    ''' </summary>
    Public Class timestamp_type
        Public yy As Short
        Public mm As Short
        Public dd As Short
        Public hh As Short
        Public nn As Short
        Public ss As Short
        Public fraction As Integer
        Public filler As Integer
    End Class

    ''' <summary>
    ''' Return codes with ODBC values; callers below accept both 0 and 1 as a successful call.
    ''' </summary>
    Public Const SQL_ERROR As Integer = (-1)
    Public Const SQL_INVALID_HANDLE As Integer = (-2)
    Public Const SQL_NO_DATA_FOUND As Integer = (100)
    Public Const SQL_SUCCESS As Integer = 0
    Public Const SQL_SUCCESS_WITH_INFO As Integer = 1

    ''' <summary>
    ''' Finds the running query by its tag in dbenv and asks it to abort. The shared abort flag is
    ''' set even when the tag matches no query.
    ''' </summary>
    Public Sub AbortQuery(ByVal db As AQTDatabase, ByVal querytag As String)

        Dim q As aqtdbinterface.aqtquery

        q = dbenv.GetQuery(querytag)
        If Not q Is Nothing Then q.AbortQuery()
        abort = True
    End Sub


    ''' <summary>
    ''' Same behaviour as the overload above, for callers that have only the query tag.
    ''' </summary>
    Public Sub AbortQuery(ByVal querytag As String)

        Dim q As aqtdbinterface.aqtquery

        q = dbenv.GetQuery(querytag)
        If Not q Is Nothing Then q.AbortQuery()
        abort = True
    End Sub


    ''' <summary>
    ''' Unlike AbortQuery, an unknown tag leaves all state unchanged, and no shared flag is set on
    ''' pause.
    ''' </summary>
    Public Sub PauseQuery(ByVal querytag As String)
        Dim q As aqtdbinterface.aqtquery

        q = dbenv.GetQuery(querytag)
        If q Is Nothing Then Exit Sub
        q.PauseQuery()

    End Sub

    ''' <summary>
    ''' Commits on the connection object and returns "" on success or when no connection object
    ''' exists, otherwise the driver's error text. A failed commit is audited whenever auditing is
    ''' on for the database, but a successful one only when doaudit is also True.
    ''' </summary>
    Public Function db_commit(ByRef db As AQTDatabase, Optional ByRef doaudit As Boolean = True, Optional ByRef do_mess As Boolean = False) As String

        Dim dbobj As aqtdbinterface.aqtdb
        Dim errno As Short
        Dim messstr As String
        Dim mystr As String
        Dim context As String

        dbobj = db.dbobj
        context = "Commit"

        db_commit = ""

        If dbobj Is Nothing Then Exit Function

        ' The confirmation text is built before the commit runs, and it is shown only after a
        ' successful commit when do_mess is True.
        messstr = do_msg(2, db)

        errno = dbobj.Commit()
        If errno <> SQL_SUCCESS And errno <> SQL_SUCCESS_WITH_INFO Then
            db_commit = dbobj.GetError()
            If opt.audit_on(db) Then
                Call do_audit_end(db, context, "Failed " & db_commit, "", -1, True)
            End If
        Else
            If doaudit And opt.audit_on(db) Then
                Call do_audit_end(db, context, "Successful", "", -1, True)
            End If

            If do_mess Then MsgBox(messstr)

        End If

    End Function


    ''' <summary>
    ''' Maps the flag to an isolation level (True gives ReadUncommitted, False gives ReadCommitted).
    ''' Returns "" when db or its connection object is missing or the call succeeds, otherwise
    ''' driver text or the exception message.
    ''' </summary>
    Public Function db_isolation(ByRef db As AQTDatabase, ByRef uncommitted_read As Boolean) As String

        Dim dbobj As aqtdbinterface.aqtdb
        Dim isolation As aqtdbinterface.aqtdb.TransactionIsolation
        Dim errno As Short

        db_isolation = ""

        Try
            If db Is Nothing Then Exit Function
            dbobj = db.dbobj
            If dbobj Is Nothing Then Exit Function

            If uncommitted_read Then
                isolation = aqtdbinterface.aqtdb.TransactionIsolation.ReadUncommitted
            Else
                isolation = aqtdbinterface.aqtdb.TransactionIsolation.ReadCommitted
            End If

            errno = dbobj.SetIsolationMode(isolation)
            If errno <> SQL_SUCCESS And errno <> SQL_SUCCESS_WITH_INFO Then db_isolation = dbobj.GetError()

        Catch ex As Exception
            db_isolation = ex.Message
        End Try

    End Function


    ''' <summary>
    ''' Mirrors db_commit for rollback, with the same return and audit rules, and also writes a
    ''' trace line when debugging is on.
    ''' </summary>
    Public Function db_rollback(ByRef db As AQTDatabase, Optional ByRef doaudit As Boolean = True, Optional ByRef do_mess As Boolean = False) As String

        Dim dbobj As aqtdbinterface.aqtdb
        Dim errno As Short
        Dim messstr As String
        Dim context As String

        dbobj = db.dbobj
        context = "Rollback"

        db_rollback = ""

        If dbobj Is Nothing Then Exit Function

        If dbug Then
            Call mod_trace(context, dbobj.Properties.Name, "", "", "", "", "", "", "")
        End If

        messstr = do_msg(3, db)

        errno = dbobj.Rollback()
        If errno <> SQL_SUCCESS And errno <> SQL_SUCCESS_WITH_INFO Then
            db_rollback = dbobj.GetError()
            If opt.audit_on(db) Then
                Call do_audit_end(db, context, "Failed " & db_rollback, "", -1, True)
            End If
        Else
            If doaudit And opt.audit_on(db) Then
                Call do_audit_end(db, context, "Successful", "", -1, True)
            End If

            If do_mess Then MsgBox(messstr)

        End If

    End Function


    ''' <summary>
    ''' Switches the connection's transaction mode on or off. The audit context embeds the flag
    ''' through CStr, so seton = True is recorded as "Transaction mode set True".
    ''' </summary>
    Public Function db_trans(ByRef db As AQTDatabase, ByRef seton As Boolean, Optional ByRef doaudit As Boolean = True) As String

        Dim dbobj As aqtdbinterface.aqtdb
        Dim errno As Short

        dbobj = db.dbobj

        db_trans = ""

        If dbobj Is Nothing Then Exit Function

        errno = dbobj.SetTransMode(seton)
        If errno <> SQL_SUCCESS And errno <> SQL_SUCCESS_WITH_INFO Then
            db_trans = dbobj.GetError()
            If opt.audit_on(db) Then
                Call do_audit_end(db, "Transaction mode set " & CStr(seton), "Failed " & db_trans, "", -1, True)
            End If
        Else
            If doaudit And opt.audit_on(db) Then
                Call do_audit_end(db, "Transaction mode set " & CStr(seton), "Successful", "", -1, True)
            End If
        End If

    End Function


    ''' <summary>
    ''' Configures the query object (row limit, async mode, cursor, read-only concurrency, deferred
    ''' prepare, timeout), then runs either ExecDirect or Prepare. Returns "" on success, otherwise
    ''' a message, and fills numrows, sqlstate and diaginfo ByRef. Every failure, runtime error and
    ''' cancellation passes through a label that sets the message and then jumps to end_prep, so
    ''' cleanup happens in one place.
    ''' </summary>
    Public Function do_prepare(ByVal db As AQTDatabase, ByVal q As aqtdbinterface.aqtquery, ByVal sql As String, ByVal maxrows As Long, ByVal storedproc As Boolean _
        , ByVal syntaxcheck As Boolean, ByVal always_sync As Boolean, ByVal doexec As Boolean, ByVal do_sqlserver_explain As Boolean, ByRef diaginfo As String _
        , ByRef sqlstate As String, ByVal smode As Boolean, ByRef numrows As Integer, ByVal qi As query_info) As String

        On Error GoTo err_h

        Dim rc As Integer
        Dim errmess As String
        Dim funcname As String
        Dim setmax As Boolean
        Dim timeout As Integer
        Dim in_trans As Boolean

        ' The outputs are reset first so that a caller never sees values from an earlier call
        ' after an early error.
        do_prepare = ""
        sqlstate = ""
        numrows = 0

        Dim context As String = "prepare"
        Dim trans_set As Boolean = False

        If doexec Then
            funcname = "SQLExecDirect"
        Else
            funcname = "SQLPrepare"
        End If

        ' The shared parameter count is cleared on every call and set again further down only
        ' after a plain prepare that gets past the earlier checks.
        odbc_numparms = 0
        diaginfo = ""

        ' a limit clause in the sql overrides the maximum rows setting
        setmax = True
        ' For type "Y" any occurrence of the text "limit" in the SQL, even inside a name, stops
        ' the row limit from being applied to the query object.
        If db.aqt_type = "Y" Then
            If InStr(1, sql, "limit") > 0 Then
                setmax = False
            End If
        End If

        ' For example, maxrows = 500 calls SetMaxRows(500), while maxrows of 0 or exactly 10000000
        ' applies no limit. Explain runs also skip the limit.
        If maxrows > 0 And Not do_sqlserver_explain And setmax And Not maxrows = 10000000 Then
            rc = q.SetMaxRows(maxrows)
        End If

        If always_sync And Not do_sqlserver_explain Then
            rc = q.SetAsyncMode(0)
        End If

        If Not do_sqlserver_explain Then
            ' Cursor type 2 is chosen only for direct execution on type "M" with the
            ' allow_more_rows option set and a statement type other than "SEL". Every other
            ' non-explain call gets type 0.
            If doexec And db.aqt_type = "M" And opt.allow_more_rows(db) And qi.type <> "SEL" Then
                rc = q.SetCursorType(2)
            Else
                rc = q.SetCursorType(0)
            End If
        End If

        ' Read-only concurrency is requested on every call, including explain runs.
        rc = q.SetConcurrencyReadOnly()

        ' Deferred prepare is turned off when the database allows syntax checking and either this
        ' call asks for a check or the deferred-prepare option is off. If the driver refuses,
        ' db.syntaxchk is cleared for good, so later calls stop trying, and the warning is shown
        ' only for an explicit interactive check.
        If db.syntaxchk And (syntaxcheck Or Not opt.deferred_prepare.value) Then
            rc = q.SetDeferredPrepare(False)
            If rc <> 0 Then
                If db.syntaxchk And syntaxcheck And Not batchmode Then
                    MsgBox("Warning: syntax check may not be available for this database")
                End If
                db.syntaxchk = False
            End If
        End If

        ' A timeout is applied only when the option is positive, so 0 leaves the driver default in
        ' place.
        timeout = opt.QueryTimeOut(db)
        If timeout > 0 Then
            rc = q.SetQueryTimeout(timeout)
        End If

        ' The transaction state is captured before db_trans can change it, and it is passed to
        ' do_safe_mode below so that routine knows whether the transaction existed before this
        ' call.
        in_trans = db.dbobj.InTransaction()

        ' In safe mode, a direct execution outside any transaction first turns transaction mode
        ' on. trans_set records that this call owns it and must switch it off at end_prep.
        If doexec And smode And Not db.dbobj.InTransaction() Then
            Call db_trans(db, True, False)
            trans_set = True
        End If

        If doexec Then
            rc = q.ExecDirect(sql)
        Else
            rc = q.Prepare(sql)
        End If

        ' SQL_NO_DATA_FOUND (100) also lands in this failure branch. Its error text is returned,
        ' but it does not trigger the rollback that other failures get when this call opened the
        ' transaction.
        If rc <> SQL_SUCCESS And rc <> SQL_SUCCESS_WITH_INFO Then
            errmess = q.GetError()
            sqlstate = q.GetSQLState()
            do_prepare = errmess
            If trans_set And Not rc = SQL_NO_DATA_FOUND Then
                Call db_rollback(db, False, False)
            End If
            GoTo prep_err
        End If

        ' Diagnostic text is collected only when the shared dodiag flag is on.
        If rc = SQL_SUCCESS_WITH_INFO And dodiag Then
            diaginfo = q.GetDiagInfo()
        End If

        ' The abort check comes after the call returns, so an aborted execution is reported as
        ' "Execution cancelled" with sqlstate "cancel" rather than as an error.
        If q.IsAborted() Then
            GoTo prep_cancel
        End If

        If doexec Then
            numrows = q.GetNumRows()
        End If

        ' do_safe_mode receives the affected row count and the earlier transaction state. Any
        ' non-empty reply is treated as an error and returned.
        If doexec And smode Then
            errmess = do_safe_mode(db, numrows, in_trans, sql)
            If errmess <> "" Then
                do_prepare = errmess
                GoTo prep_err
            End If
        End If

        ' Syntax-check calls skip everything below, so they end after the prepare and the
        ' safe-mode and abort checks.
        If Not syntaxcheck Then
            If rc = SQL_SUCCESS_WITH_INFO Then
                ' Interactive runs that return state "01616" ask the user whether to go on, and
                ' answering No returns "resource limit exceeded". In batch mode the warning passes
                ' without a prompt.
                If q.GetSQLState() = "01616" And Not batchmode Then
                    If MsgBox("Warning: you have exceeded a resource limit threshold. " & vbCrLf & "Do you wish to continue processing your SQL?", vbYesNo + vbQuestion) = vbNo Then
                        errmess = "resource limit exceeded"
                        do_prepare = errmess
                        GoTo prep_err
                    End If
                End If
            End If

            If Not doexec Then
                odbc_numparms = q.numparms
            End If

            ' Stored procedures skip parameter discovery and go straight to cleanup.
            If storedproc Then
                GoTo end_prep
            End If

            rc = q.GetParmInfo()
            If rc <> SQL_SUCCESS And rc <> SQL_SUCCESS_WITH_INFO Then
                do_prepare = q.GetError()
                GoTo prep_err
            End If

            ' A warning from GetParmInfo replaces any diagnostic text captured after the prepare.
            If rc = SQL_SUCCESS_WITH_INFO And dodiag Then
                diaginfo = q.GetError()
            End If
        End If

end_prep:

        ' Reached on every path, including errors and cancellation, so transaction mode opened by
        ' this call is always switched back off.
        If trans_set Then
            Call db_trans(db, False, False)
        End If

        If dbug And do_prepare <> "" Then
            Call mod_trace("do_prepare", "Ended with error", do_prepare, "", "", "", "", "", "")
        End If

        Exit Function

prep_err:

        ' Ensures a failure path never returns "", which callers would read as success.
        If do_prepare = "" Then
            do_prepare = "Undiagnosed error in SQLPrepare"
        End If
        GoTo end_prep

err_h:

        ' Runtime errors are returned with an "SQLPrepare: " prefix and still go through end_prep
        ' cleanup.
        do_prepare = "SQLPrepare: " & Err.Description
        GoTo end_prep

prep_cancel:

        do_prepare = "Execution cancelled"
        sqlstate = "cancel"
        GoTo end_prep

    End Function


    ''' <summary>
    ''' Loads stored-procedure parameter metadata into the shared query_results array, one row per
    ''' kept parameter. The columns are: 1 name, 2 parameter type, 3 data type code, 4 length capped
    ''' at 20000, 5 formatted type, 6 scale, 7 nullable Y/N. It then sets the shared row, column and
    ''' parameter counts.
    ''' </summary>
    Public Sub getODBCProcCols(ByRef db As AQTDatabase, ByVal creator As String, ByVal Tname As String, ByVal dbname As String)
        On Error GoTo err_h

        Dim colname As String, coltypeC As String
        Dim description As String
        Dim dbtype As Integer
        Dim errno As Short
        Dim cattype As Short = 4
        Dim precision As Integer, scale As Short
        Dim context As String = "getODBCProcCols"
        Dim dbinfo As aqtdbinterface.aqtdb
        Dim procparms As Microsoft.VisualBasic.Collection
        Dim parm As aqtdbinterface.aqtdb_ProcedureParm
        Dim i As Short
        Dim groupname As AQTDBGroup

        If dbug Then
            Call mod_trace(context, creator, Tname, dbname, "", "", "", "", "")
        End If

        If db Is Nothing Then
            Call err_msg_debug(context, "No database connection", "")
            Exit Sub
        End If

        If db.dbobj Is Nothing Then
            Call err_msg_debug(context, "Not connected", "")
            Exit Sub
        End If

        ' The array is reallocated only when it has fewer than 7 columns. ReDim without Preserve
        ' discards any earlier contents and gives 500 rows by 8 columns.
        If query_results_col_limit < 7 Then
            query_results_col_limit = 8
            query_results_row_limit = 500
            ReDim query_results(query_results_row_limit, query_results_col_limit)
        End If

        groupname = db.db_group
        dbinfo = db.dbobj
        db.last_active = TimeOfDay


        'default entries to be the same as the database name and owner
        'currently not set but may need to be in the future

        colname = Space$(255)

        ' if proc name has no owner (mssql server) then set table name, with the alternate creator name
        ' if wanting just this schema.  This voodoo is used here because get columns does not require
        ' an owner whereas get table does.

        If Tname = "" And creator <> "" Then
            ' Example: creator "p1" with Tname "" becomes Tname "p1" and creator "".
            Tname = creator
            creator = ""
        End If

        ' For type "I", an empty database name falls back to db.switchdbs.
        If db.aqt_type = "I" And dbname = "" Then dbname = db.switchdbs
        procparms = dbinfo.GetProcedureParms(dbname, creator, Tname, errmsg)

        If errmsg <> "" Then
            description = errmsg
            MsgBox(errmsg)
        Else
            i = 0
            ' i counts stored rows, not parameters read, and the loop stops once a 501st row would
            ' be needed.
            For Each parm In procparms

                i = i + 1
                If i > 500 Then Exit For

                'load pname into first query_results column
                query_results(i, 1) = parm.ParmName

                'load ptype into second query_results column
                errno = parm.ParmType

                ' Type "E" adjusts parameter types: 0 becomes 1, and a parameter named
                ' RETURN_VALUE is forced to 5 so the check below drops it.
                If db.aqt_type = "E" Then
                    If errno = 0 Then errno = 1
                    If query_results(i, 1) = "RETURN_VALUE" Then errno = 5
                End If

                query_results(i, 2) = errno.ToString

                ' Type 5 is always dropped, and type 3 is dropped for types "V", "S" and "Q".
                ' Decrementing i lets the next parameter overwrite the partly written row.
                If errno = 5 Or ((db.aqt_type = "V" Or db.aqt_type = "S" Or db.aqt_type = "Q") And errno = 3) Then
                    i = i - 1
                    Continue For
                End If

                'load datatype and ctype into next 2 query_results array columns

                errno = parm.ParmDataType
                ' errno is reused here to hold the data type code rather than a status.
                query_results(i, 3) = errno
                coltypeC = parm.ParmTypeC

                ' When the driver gives no type name, one is looked up from the database group by
                ' data type code.
                If coltypeC = "" Then
                    coltypeC = col_type(groupname, errno, False)
                End If

                ' Length

                dbtype = parm.ParmPrec

                ' for text fields set the length to max 20000

                If dbtype > 20000 Then
                    ' Example: precision 2147483647 is stored as "20000", while 255 is stored as
                    ' "255". format_col_type below still receives the uncapped precision.
                    query_results(i, 4) = "20000"
                Else
                    query_results(i, 4) = CStr(dbtype)
                End If
                ' Scale

                scale = parm.ParmScale

                ' now calculate datatype information if a compound field

                query_results(i, 5) = format_col_type(coltypeC, dbtype, scale)

                query_results(i, 6) = scale

                ' A True ParmNull flag is stored as "Y".
                query_results(i, 7) = IIf(parm.ParmNull, "Y", "N")
            Next
        End If

end_scan:

        ' err_h also jumps here, so after a runtime error the counts cover the rows stored before
        ' it.
        query_results_cols = 7
        query_results_rows = i

        procparmnum = i
        procparmnum_disp = procparmnum

        ' For type "I" the displayed count stops before the first row of parameter type "3".
        ' Example: types 1, 1, 3 give procparmnum 3 and procparmnum_disp 2. With no "3", both
        ' counts stay equal.
        If db.aqt_type = "I" Then

            ' determine the last real parameter

            For i = 1 To procparmnum
                If query_results(i, 2) = "3" Then
                    procparmnum_disp = i - 1
                    Exit For
                End If
            Next
        End If

        If dbug Then
            Dim tstr As String = ""

            ' The debug trace joins every row's fields into one semicolon-separated string.
            For i = 1 To procparmnum
                tstr = tstr & "name=" & query_results(i, 1) & " ptype=" & query_results(i, 2) & " clen=" & query_results(i, 4) & " cscale=" & query_results(i, 6) & " dtype=" & query_results(i, 3) & " ctype=" & query_results(i, 5) & ";"
            Next i

            Call mod_trace(context, tstr, "", "", "", "", "", "", "")
        End If

        Exit Sub

err_h:

        Call err_msg_simple(context, Err.Description, "")
        GoTo end_scan

    End Sub


    ''' <summary>
    ''' Clears the list box and adds one entry per driver name from dbenv. An error shows a message
    ''' and leaves the list as far as it had been filled.
    ''' </summary>
    Public Sub load_drivers(ByRef lstdriver As ListBox)

        ' lists all available odbc drivers in a listbox

        Dim drivers As Collection
        Dim driverlist As aqtdbinterface.aqtdb_Driver

        On Error GoTo err_h

        lstdriver.Items.Clear()

        If dbug Then
            Call mod_trace("Calling Load Drivers.....", "", "", "", "", "", "", "", "")
        End If

        drivers = dbenv.GetDrivers

        For Each driverlist In drivers
            lstdriver.Items.Add(driverlist.DriverName)
        Next

        Exit Sub

err_h:

        Call err_msg_simple("load_drivers", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Runs a statement that returns no rows on a new query object. Unlike do_prepare, any return
    ''' code other than SQL_SUCCESS, including SQL_SUCCESS_WITH_INFO, produces returned text. The
    ''' raw code goes to return_code, and the affected row count goes to the audit trail.
    ''' </summary>
    Public Function SQLExecD(ByRef db As AQTDatabase, ByRef sql As String, Optional ByRef doaudit As Boolean = True, Optional ByRef sqlstate As String = "", Optional ByRef check_query_already_running As Boolean = True, Optional ByRef do_dbug As Boolean = True _
         , Optional ByVal ca As Windows.Forms.Button = Nothing, Optional ByRef return_code As Integer = 0, Optional ByVal abortbutton As Windows.Forms.ToolStripButton = Nothing) As String

        ' execute a sql statement that does not return rows, e.g. creates, drops, deletes etc

        Dim description As String = ""
        Dim context As String
        Dim numrows, cursor_no As Integer
        Dim rc As Integer

            Dim dbobj As aqtdbinterface.aqtdb

            Dim q As aqtdbinterface.aqtquery

            Dim sqlrows As Long
            Dim sqlerrors As Long
            Dim lockweight As Single
            Dim rowsinserted As Single
            Dim rowsupdated As Single
            Dim rowsdeleted As Single
            Dim orderbys As Single
            Dim tempscans As Single
            Dim tablescans As Single
            Dim sortscans As Single

        On Error GoTo err_h

        errmsg = "" : diagrec = ""
        context = "SQLExecD"
        SQLExecD = ""
        sqlstate = ""
        return_code = 0

        ' The audit start is recorded before the connection check.
        If opt.audit_on(db) And doaudit Then
            Call do_audit_start(db, sql, True)
        End If

        If db.dbobj Is Nothing Then Exit Function
        dbobj = db.dbobj

        q = dbobj.CreateQuery(-1)

        ' No button has been enabled yet at this point, so returning directly needs no cleanup.
        If q Is Nothing Then
            Return dbobj.GetError
        End If

        ' While the statement runs, each supplied button is enabled and holds the query's key in
        ' Tag. Both are disabled again at end_ex.
        If Not ca Is Nothing Then
            ca.Enabled = True
            ca.Tag = q.GetKey()
        End If

        If Not abortbutton Is Nothing Then
            abortbutton.Enabled = True
            abortbutton.Tag = q.GetKey
        End If

        rc = q.ExecDirect(sql)

        If rc <> SQL_SUCCESS Then
            SQLExecD = q.GetError()
            ' With dodiag on, a warning returns the diagnostic text instead of the error text.
            If rc = SQL_SUCCESS_WITH_INFO And dodiag Then SQLExecD = q.GetDiagInfo()
            sqlstate = q.GetSQLState()
        End If

        ' The row count is read whatever the outcome of the execution.
        numrows = q.GetNumRows()

        return_code = rc
        ' Of the returned statistics, only lockweight is used afterwards, formatted as the audited
        ' elapsed time.
        Call q.GetQueryStats(sqlrows, cursor_no, sqlerrors, lockweight, rowsinserted, rowsupdated, rowsdeleted, orderbys, tempscans, tablescans, sortscans)

        ' The query is closed before auditing, so auditing works only from values already copied
        ' out.
        q.CloseQuery(context, True)

        If opt.audit_on(db) And doaudit Then

            Dim totaltimestr As String = format_elapsed(lockweight)

            description = SQLExecD
            If description = "" Then description = "SQL executed OK"
            Call do_audit_end(db, sql, description, totaltimestr, 0, numrows)
            If numrows > -1 Then description = description & ". Number of rows affected=" & CStr(numrows)

        End If
        GoTo end_ex

err_h:

        Call err_msg_simple(context, Err.Description, "")

        ' The returned message uses the shared errmsg, which was cleared at the start of this
        ' function.
        SQLExecD = "Processing error during " & context & ": " & errmsg

end_ex:
        ' Both the success path and the error path end here, so the buttons never stay enabled.
        If Not ca Is Nothing Then ca.Enabled = False

        If Not abortbutton Is Nothing Then abortbutton.Enabled = False

        Exit Function


    End Function

    ''' <summary>
    ''' Collects up to eight ODBC installer error records, each cut to its reported length and ended
    ''' with CRLF, and stops at the first call that does not succeed. Exceptions are swallowed, so
    ''' whatever was gathered is returned.
    ''' </summary>
    Public Function SQLInstallErr(ByRef errplace As String) As String

        Dim i As Integer
        Dim errstr As String = ""
        Dim s As String
        Dim r As Integer
        Dim pcbError As Integer
        Dim cbErrorMsg As Integer

        Try

            ' Preallocated 255-character buffer, matching the buffer size passed to the installer
            ' call.
            s = New String(Chr(0), 255)

            For i = 1 To 8

                r = ODBC.SQLInstallerError(i, pcbError, s, 255, cbErrorMsg)

                If r = SQL_SUCCESS Then
                    errstr = errstr & Left(s, cbErrorMsg) & vbCrLf
                Else
                    Exit For
                End If

            Next

            If dbug Then
                Call mod_trace("SQLInstallErr", errplace, clean_text(errstr, 200), "", "", "", "", "", "")
            End If

        Catch ex As Exception

        End Try

        Return errstr

    End Function


    ''' <summary>
    ''' Replaces the column list of tabinfo(slotno) with one column_type per column returned by the
    ''' connection. hasblob is set True when any type name contains "lob" in any letter case, and it
    ''' is never reset here.
    ''' </summary>
    Public Sub getODBCColumns(ByRef db As AQTDatabase, ByRef slotno As Short, ByVal creator As String, ByVal Tname As String _
        , ByVal dbname As String, ByRef hasblob As Boolean, ByVal stat As ToolStripStatusLabel)

        ' slotno is the offset into the tabinfo array (with table descriptions) which is to hold the column names and their
        ' characteristics. db is the database connection through ODBC to the RDBMS.

        Dim errstr As String
        Dim ncols As Short
        Dim colname As String, coltypeC As String
        Dim title As String
        Dim dbtype As Integer
        Dim errno As Short
        Dim cattype As Short
        Dim precision As Integer, scale As Short
        Dim context As String = "getODBCColumns"
        Dim numreconnects As Short
        Dim cols As Collection
        Dim col As aqtdbinterface.aqtdb_Column

        On Error GoTo err_h

' Retry point: after a successful reconnect, check_autoconnect has raised numreconnects to 1, so a
' second failure is reported instead of looping.
retry_get_cols:

        If dbug Then
            Call mod_trace(context, CStr(slotno), get_dbname(db), creator, Tname, dbname, "", "", "")
        End If

        If db Is Nothing Then
            Call err_msg_debug("getODBCColumns", "No database connection", "")
            Exit Sub
        End If

        If db.dbobj Is Nothing Then
            Call err_msg_debug("getODBCColumns", "Not connected", "")
            Exit Sub
        End If

        db.last_active = CDate(TimeString)

        'default entries to be the same as the database name and owner
        'currently not set but may need to be in the future

        errstr = ""

        dbname = Trim(dbname)
        creator = Trim(creator)
        Tname = Trim(Tname)
        ' The list is emptied before the fetch, so a failed fetch leaves no columns behind.
        tabinfo(slotno).cols.Clear()

        If db.aqt_type = "I" And dbname = "" Then dbname = db.switchdbs

        cols = db.dbobj.GetColumns(dbname, creator, Tname, db.aqt_type <> "Y", errstr)


        If errstr <> "" Then
            If check_autoconnect(db, stat, numreconnects, errstr) Then GoTo retry_get_cols

            Call err_msg_simple("getODBCColumns", errstr, "")
            Exit Sub
        End If

        For Each col In cols

            ' Each column is added to the list before its fields are set, and the fields are then
            ' filled in through the same reference.
            Dim cl As New column_type(db)

            tabinfo(slotno).cols.Add(cl)
            ' Values are quoted with ' by default. For type "A", any type starting with DATE, such
            ' as "DATETIME", uses #.
            cl.quote = "'"

            cl.Name = col.ColName
            coltypeC = col.ColType
            cl.type = UCase(coltypeC)

            If InStr(1, coltypeC, "lob", CompareMethod.Text) > 0 Then hasblob = True

            If db.aqt_type = "A" Then
                If StrComp(Left(coltypeC, 4), "DATE", CompareMethod.Text) = 0 Then
                    cl.quote = "#"
                End If
            End If

            If db.aqt_type = "VE" Then
                cl.type = vertica_change_type(cl.type)
            End If

            ' For type "I", the type name passes through removeinbrak.
            If db.aqt_type = "I" Then cl.type = removeinbrak(cl.type)

            cl.len_Renamed = col.ColPrec
            cl.dscale = col.ColScale
            cl.Desc = col.ColDesc
            ' A True ColNull flag is stored as "N", and False as "Y".
            cl.nulls = IIf(col.ColNull, "N", "Y")
            cl.default_Renamed = col.ColDefault
            cl.colno = col.Colno
        Next

end_getcols:

        If dbug Then
            Call mod_trace("getODBCColumns ended", CStr(tabinfo(slotno).cols.Count), "", "", "", "", "", "", "")
        End If

        Exit Sub
err_h:

        'tabinfo(slotno).colnum added 20/2/10 so that the auto refresh of tables during
        'schema build ensures that columns are always returned. The error flag will still
        'be active to inform the user that something happened, but the reset of the column
        'info means that the columns will always refresh.

        tabinfo(slotno).cols.Clear()
        Call err_msg_simple("getODBCColumns", Err.Description, "")
        GoTo end_getcols

    End Sub

    ''' <summary>
    ''' Fills the grid with one row per table (icon, indented name, type and, except for type "Y",
    ''' description). For a "TABLE,VIEW" request it also rebuilds a schematab list, then applies the
    ''' optional text filter and resizes the grid.
    ''' </summary>
    Public Sub GetODBCTables_xg(ByRef db As AQTDatabase, ByRef xg As Xceed.Grid.GridControl, ByRef Schema As String, ByRef tabletype As String, ByRef objtype As String, ByRef filter_Renamed As String)
        Dim tname, tnamew, type As String
        Dim numrows As Integer
        Dim context As String = "GetODBCTables"
        Dim others() As String = New String(2) {}

        Dim dbobj As aqtdbinterface.aqtdb
        Dim filterfirst As Boolean, exclude As Boolean
        Dim imagename, prevtabtype As String
        Dim groupname As AQTDBGroup
        Dim bmphandle As System.Drawing.Bitmap = Nothing
        Dim tablist As Collection
        Dim tabtyp As schemaobj

        On Error GoTo err_h
        prevtabtype = ""
        numrows = 0

        imagename = ""
        tnamew = ""
        tname = ""
        type = ""
        numprefs = 0

        If dbug Then
            Call mod_trace("GetODBCTables", Schema, tabletype, "", "", "", "", "", "")
        End If

        If db Is Nothing Then
            Call err_msg_debug("GetODBCTables", "No database connection", "")
            Exit Sub
        End If


        If db.dbobj Is Nothing Then
            Call err_msg_debug("GetODBCTables", "Not connected", "")
            Exit Sub
        End If

        filterfirst = False

        ' The placeholder text "Filter objects" counts as no filter. A leading "." marks an
        ' exclusion filter and is removed before use.
        If Len(filter_Renamed) > 0 And filter_Renamed <> "Filter objects" Then
            filterfirst = True

            ' note recursive - filter does not go through grid
            exclude = Left(filter_Renamed, 1) = "."
            If exclude Then filter_Renamed = Mid(filter_Renamed, 2)
            If filter_Renamed <> "" Then filterfirst = True
        End If

        tablist = Nothing

        ' The cached table list is rebuilt only for requests starting with "TABLE,VIEW". It comes
        ' from the connection when there is no dbms_owner, and otherwise from the schema object
        ' for Schema.
        If strLeft(tabletype, 10) = "TABLE,VIEW" Then
            If db.dbms_owner = "" Then
                tablist = db.tablist
            Else
                tabtyp = get_schemaobj(db, Schema)
                If Not tabtyp Is Nothing Then
                    tablist = tabtyp(opt.Intellisense_MaxItems.value, True, False)
                End If
            End If
        End If

        If Not tablist Is Nothing Then tablist.Clear()
        groupname = db.db_group

        If Not xg Is Nothing Then xg.DataRows.Clear()

        Dim request_type = tabletype
        ' System requests for type "L" ask for all table types. Each row is then classed as
        ' "Worksheet" when its type starts with "SYS", otherwise as "Range", and single quotes are
        ' removed from its name.
        If db.aqt_type = "L" And Left(tabletype, 3) = "SYS" Then
            request_type = ""
        End If
        Dim tabs = db.dbobj.GetTables(Schema, request_type, db.aqt_type <> "Y", errmsg)

        For Each tab As aqtdbinterface.aqtdb_Table In tabs

            ' For type "O", rows from any schema other than the requested one are skipped when a
            ' schema was given.
            If db.aqt_type = "O" Then
                If Len(Schema) > 0 And Schema <> tab.SchemaName Then
                    GoTo next_tab_xg
                End If
            End If

            tnamew = ""

            tname = tab.TableName
            type = tab.TableType

            If db.aqt_type = "L" Then
                If Left(type, 3) = "SYS" Then
                    type = "Worksheet"
                Else
                    type = "Range"
                End If
                tname = removechar(tname, "'", False)
            End If

            others(1) = tname
            others(2) = type

            tnamew = get_objtype_fromgrid(groupname, objtype, 2, others)

            ' The icon is looked up again only when the object type changes from the previous row.
            ' bmphandle is cleared at the same time so the new image is loaded.
            If tnamew <> "" Then
                If tnamew <> prevtabtype Or prevtabtype = "" Then
                    imagename = grid_get_cell_icon_xg(groupname, tnamew).ToLower
                    prevtabtype = tnamew
                    bmphandle = Nothing
                End If
            End If

            If Not xg Is Nothing Then

                Dim grs As Xceed.Grid.DataRow

                grs = xg.DataRows.AddNew()


                If tnamew <> "" Then
                    grid_set_image(grs.Cells(0), imagename, bmphandle)
                End If

                grs.Tag = tnamew

                ' The leading spaces leave room for the image drawn in the same cell.
                grs.Cells(0).Value = "    " & tname
                grs.Cells(1).Value = type

                If db.aqt_type <> "Y" Then
                    grs.Cells(2).Value = tab.TableDesc
                End If

                grs.EndEdit()

                grs = Nothing

            End If


            ' The list entry keeps the name and icon even when no grid is supplied.
            If Not tablist Is Nothing Then
                Dim stab As New schematab()
                stab.tabname = tname
                stab.imagename = imagename
                tablist.Add(stab)
            End If

next_tab_xg:

        Next

end_get_tabs:
        ' The filter, the Tag count and the resizing run on the normal path and the error path
        ' alike.
        If Not xg Is Nothing Then
            If filterfirst Then Call do_filter_xg(filter_Renamed, xg, Nothing, 0, numrows, "object", -1, -1, "")
            xg.Tag = numrows
            Call resize_grid_xg(xg, 1.4)
            Call grid_resize_rows_xg(xg, db)
        End If

        Exit Sub

err_h:

        ' Errors are stored in the shared errmsg, and the grid is still finished off.
        errmsg = Err.Description
        GoTo end_get_tabs


    End Sub

    ''' <summary>
    ''' Fetches the schema names, sorts them, and adds one tree node per schema under basenode. Each
    ''' node's Tag holds an aqt_objtree with the schema as creator. Node keys are "C", then
    ''' basenode's name minus its first character, a dot and the index, so base "D3" yields "C3.0",
    ''' "C3.1" and so on.
    ''' </summary>
    Public Sub GetODBCSchemas(ByRef db As AQTDatabase, ByRef tabletype As String, ByRef basenode As TreeNode)


        Dim cnode As TreeNode
        Dim numrows As Integer = 0, numtrees As Integer
        Dim Schema As String
        Dim errstr As String = ""
        Dim context As String = "GetODBCSchemas"

        Dim dbobj As aqtdbinterface.aqtdb
        Dim schemalist As Collection
        Dim key As String
        Dim schemas As Collection
        Dim objtab As schemaobj
        Dim tabobj As aqt_objtree
        Dim tlist1 As Collection

        On Error GoTo err_h

        If dbug Then
            Call mod_trace("GetODBCSchemas", tabletype, "", "", "", "", "", "", "")
        End If

        key = Mid(basenode.Name, 2)


        If db Is Nothing Then
            Call err_msg_debug("GetODBCSchemas", "No database connection", "")
            Exit Sub
        End If

        If db.dbobj Is Nothing Then
            Call err_msg_debug("GetODBCSchemas", "Not connected", "")
            Exit Sub
        End If

        schemalist = db.schemalist
        ' db.schemalist is rebuilt from scratch when present; when it is Nothing only the tree is
        ' filled.
        If Not schemalist Is Nothing Then schemalist.Clear()


        schemas = db.dbobj.GetSchemas(tabletype, errstr)

        If errstr <> "" Then
            Call err_msg_simple(context, errstr, "")
            Exit Sub
        End If

        tlist1 = New Collection

        For Each sch As aqtdbinterface.aqtdb_Schema In schemas
            tlist1.Add(sch.SchemaName)
        Next

        tlist1 = collection_sort(tlist1, True)

        For Each s As String In tlist1
            Schema = s

            ' An empty schema name is shown as "(noschema)". When it is the first entry after
            ' sorting, dbms_owner on the connection is also cleared.
            If Schema = "" Then
                Schema = "(noschema)"
                If numrows = 0 Then db.dbms_owner = ""
            End If

            cnode = basenode.Nodes.Add("C" & key & "." & CStr(numrows), Schema, "closed", "open")

            Dim schobj As schemaobj

            If Not schemalist Is Nothing Then
                schobj = New schemaobj
                schobj.schemaname = Schema
                schobj.db = db
                schemalist.Add(schobj)
            End If

            tabobj = New aqt_objtree()
            tabobj.creator = Schema
            tabobj.creatorid = ""
            tabobj.is_parentitem = False
            tabobj.objkey = 0
            cnode.Tag = tabobj
            cnode.EnsureVisible()
            numrows = numrows + 1

        Next
        Exit Sub

err_h:

        Call err_msg_simple(context, Err, "")

    End Sub


    ''' <summary>
    ''' Returns the connection's table types joined with ", ". When an exception occurs, its message
    ''' is returned in place of the list.
    ''' </summary>
    Public Function getodbcTableTypes(ByRef db As AQTDatabase) As String

        ' get the list of all the tables types for the current db

        Dim tablist As Collection
        Dim description As String

        Dim context As String = "getodbcTableTypes"

        Try

            getodbcTableTypes = ""

            If db Is Nothing Then
                Call err_msg_debug(context, "No database connection", "")
                Exit Function
            End If

            If db.dbobj Is Nothing Then
                Call err_msg_debug(context, "Not connected", "")
                Exit Function
            End If


            description = ""
            tablist = db.dbobj.GetTableTypes(description)

            getodbcTableTypes = delimited_list_obj(tablist, ", ", False)

        Catch ex As Exception

            getodbcTableTypes = ex.Message

        End Try

    End Function

    ''' <summary>
    ''' Example: i = 250 with a pause button shows "Fetching data - 250 rows fetched so far. Click
    ''' on Abort to cancel or Pause to pause the query." Nothing is shown in batch mode or without a
    ''' label.
    ''' </summary>
    Public Sub fetch_message(ByVal stat As ToolStripLabel, ByVal i As Long, Optional ByVal HasPauseButton As Boolean = False)
        Dim mess As String
        If HasPauseButton Then
            mess = " or Pause to pause the query."
        Else
            mess = "."
        End If
        If Not batchmode And Not stat Is Nothing Then
            stat.Text = "Fetching data - " & CStr(i) & " rows fetched so far. Click on Abort to cancel" & mess
        End If
    End Sub

    ''' <summary>
    ''' Picks a query per database type and reads the first cell of the shared query_results array,
    ''' storing it in db.logon_database. Unlisted types return "" and leave logon_database
    ''' unchanged.
    ''' </summary>
    Public Function get_db_name(ByRef db As AQTDatabase, ByVal ToolStripStatusLabel1 As ToolStripStatusLabel,
                                ByVal abortbutton As Button) As String

        Dim sql As String = ""
        Dim prefix1 As String

        Try

            get_db_name = ""

            Select Case db.aqt_type
                Case "M", "E"
                    sql = "select db_name()"
                Case "Y"
                    sql = "select database()"
                ' Type "H" parses the stored connection string instead of querying. Example:
                ' "DSN=x;CATALOG=sales;UID=u" gives "sales". Without a CATALOG= entry, "" is both
                ' returned and stored.
                Case "H"
                    prefix1 = "CATALOG="
                    If InStr(db.dbinfo, prefix1) > 0 Then
                        get_db_name = text_between(db.dbinfo, prefix1, ";")
                    End If
                    db.logon_database = get_db_name
                    Exit Function
                Case "N"
                    sql = "select database from admin._v_database where objid = current_db"
                Case "SF"
                    sql = "select current_database()"
                Case Else
                    Exit Function
            End Select

            Call disp_colinfo_array_new(db, sql, ToolStripStatusLabel1, abortbutton, True, "", "", "", Nothing, Nothing, -1, "", False)

            If query_results_rows > 0 And query_results_cols > 0 Then
                get_db_name = query_results(1, 1)
                db.logon_database = query_results(1, 1)
            End If
        Catch ex As Exception
            Call err_msg_simple("dbatnew > get_db_name: ", ex.Message, "")
            Return ""
        End Try
    End Function


    ''' <summary>
    ''' Reconnects only when no reconnect has happened yet in this retry sequence and the
    ''' AutoReconnect option is positive. Returns True only after a successful reconnect, and on
    ''' failure rewrites result with the reason.
    ''' </summary>
    Public Function check_autoconnect(ByVal db As AQTDatabase, ByVal s As ToolStripStatusLabel, ByRef numreconnects As Short, ByRef result As String) As Boolean

        ' do an automatic reconnect if allowed

        Dim rc, istat As Short
        Dim code As String
        Dim prefix As String
        Dim context As String = " check_autoconnect"

        Try
            If numreconnects = 0 And opt.AutoReconnect(db) > 0 Then

                check_autoconnect = False

                ' if database no longer connected or there is a disconnect error
                If Not db.dbobj.Connected Then
                    check_autoconnect = True
                Else
                    ' A connection still marked as connected counts as dropped when result
                    ' contains, in any letter case, any code from the group's comma-separated list
                    ' or the fixed text added below.
                    Dim errcodes_coll = splitup_line_coll(db.db_group.disconnect_errcodes, ",", True, False, False, "", False, False, False, False, False)
                    errcodes_coll.Add("Database connection does not exist")
                    For Each code In errcodes_coll
                        If InStr(result, code, CompareMethod.Text) > 0 Then check_autoconnect = True
                    Next
                End If

                If check_autoconnect Then
                    ' Option value 1 asks the user first; batch mode and higher values reconnect
                    ' without asking.
                    If opt.AutoReconnect(db) = 1 And Not batchmode Then
                        If MsgBox("Your database connection has failed, do you wish to reconnect?", vbYesNo + vbQuestion) = vbNo Then
                            check_autoconnect = False
                        End If
                    End If

                    If check_autoconnect Then
                        If dbug Then Call mod_trace(context, "Doing automatic reconnect", "", "", "", "", "", "", "")
                        If Not s Is Nothing Then
                            s.Text = "Note: connection has failed, trying automatic reconnect...."
                            ' DoEvents lets the status text repaint before the reconnect call
                            ' blocks.
                            DoEvents()
                        End If
                        rc = db.dbobj.ReConnect(dbamdi, db.logon_database)

                        If rc = SQL_SUCCESS Then
                            ' Raising the counter makes the next check_autoconnect call with the
                            ' same counter return False at once.
                            numreconnects = numreconnects + 1
                            db.have_disconnected = False
                            Return True
                        Else
                            result = "Unable to reconnect to your database. " & db.dbobj.GetError()
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Call err_msg_debug(context, ex.Message, "")
        End Try

        Return False

    End Function

    ''' <summary>
    ''' Returns a system-information result set from the disk cache when get_from_cache is set and
    ''' the cache file exists. Otherwise it runs the query and writes the results to the cache
    ''' whenever a Cache object is given. An exception returns Nothing with its text in errmsg.
    ''' </summary>
    Public Function get_system_info_coll(ByVal db As AQTDatabase, ByVal sql As String, ByVal queryno As Short, ByRef querycols As Collection _
        , ByRef stat As ToolStripStatusLabel, ByRef ca As Button, ByVal parm1 As String, ByVal parm2 As String, ByVal parm3 As String, ByVal get_from_cache As Boolean _
        , ByRef errmsg As String, ByRef have_read_from_cache As Boolean, ByVal Cache As DiskCache, ByVal abortbutton As ToolStripButton) As Microsoft.VisualBasic.Collection

        ' get the results for a system information query

        Dim resultstr As String
        Dim sql_numrows As Long
        Dim rows As Short, cols As Short
        Dim allfetched As Boolean
        Dim resultlist As Collection
        Dim cache_file As String
        Dim sql_temp As String
        Dim results As Collection

        have_read_from_cache = False

        errmsg = ""

        Try
            If Not Cache Is Nothing Then
                cache_file = Cache.GetFilename(db, queryno, parm1, parm2, parm3)
            Else
                cache_file = ""
            End If

            If get_from_cache Then

                ' do the query and format the data

                If fileexists(cache_file, True) Then
                    ' The cache path writes to stat without a Nothing check.
                    stat.Text = "Fetching data from cache..."
                    DoEvents()
                    ' load no params set
                    results = Cache.cache_read(cache_file, querycols, errmsg)
                    have_read_from_cache = True
                    Return results
                End If

            End If

            sql_numrows = 0

            results = disp_colinfo_collection(db, sql, stat, ca, sql_numrows, rows, allfetched, True, querycols, errmsg, False, abortbutton)

            If Not Cache Is Nothing Then
                Cache.cache_write(cache_file, querycols, results)
            End If
            Return results

        Catch ex As Exception
            ' Exceptions return Nothing with the exception text in errmsg.
            errmsg = ex.Message
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Checks only that the connection objects exist, not that the link is still open. Messages can
    ''' be suppressed with showmsg, and an exception still returns True.
    ''' </summary>
    Public Function check_db_active(ByVal db As AQTDatabase, Optional ByVal showmsg As Boolean = True) As Boolean

        ' return true if database is in a fit state to take an SQL command on

        Try

            If db Is Nothing Then
                If showmsg Then MsgBox("No database connection")
                Return False
            End If

            If db.dbobj Is Nothing Then
                If showmsg Then MsgBox("The connection to your database has been closed")
                Return False
            End If


        Catch ex As Exception

        End Try
        Return True

    End Function

End Module
