' Reads column metadata for a table, view or ad hoc query and keeps it in a small cache of tabinfo
' slots, and also looks up a schema object by name. get_colinfo first checks the slots for a match
' on database, table, server and hidden-column setting. On a miss it tries the database group's
' system column queries in turn, then an ODBC column call, and finally runs "select * from" the
' table and reads the result's column descriptions. The chosen slot is then stamped with the table
' identity and a generated SELECT. Errors leave their text in colinfo_err, and the slot number is
' returned to the caller.
Option Explicit On
Imports System.Data.SqlTypes
Imports System
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Collection
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data.OleDb
Imports System.String
Imports System.Math
Imports System.Security.Cryptography

Imports System.Drawing.Printing

Partial Module Module1




    ''' <summary>
    ''' Returns the entry of db.schemalist whose schemaname matches schemaname, compared with
    ''' CompareMethod.Text so case is ignored. An empty or absent list is loaded once through
    ''' get_schemalist. Nothing is returned for a null db, for a list that is still absent after
    ''' loading, when no entry matches, or when an exception is logged.
    ''' </summary>
    Function get_schemaobj(db As AQTDatabase, schemaname As String) As schemaobj


        Dim proc_name As String
        proc_name = "get_schemaobj"

        Dim result As schemaobj
        result = Nothing

        Try


            If db Is Nothing Then
                err_msg_debug(proc_name, "db is nothing", "")
                Exit Function
            End If

            Dim coll As Microsoft.VisualBasic.Collection
            ' A missing list is replaced by an empty Collection so that the Count test below sends
            ' it to get_schemalist as well.
            coll = db.schemalist
            If coll Is Nothing Then
                coll = New Microsoft.VisualBasic.Collection
            End If

            If coll.Count = 0 Then
                err_msg_debug(proc_name, "db.schemalist is empty", "")
                Call get_schemalist(db)
                coll = db.schemalist
            End If

            If coll Is Nothing Then
                err_msg_debug(proc_name, "coll is nothing", "")
                Exit Function
            End If

            Dim obj As schemaobj

            For Each obj In coll
                If AQTStrComp(obj.schemaname, schemaname, CompareMethod.Text) = 0 Then
                    result = obj
                    Exit For
                End If

            Next

        Catch ex As Exception
            err_msg_debug(proc_name, ex.Message, "")
        End Try

        Return result

    End Function

    ''' <summary>
    ''' Returns the tabinfo slot index that holds the columns of the table, or 0 when no slot was
    ''' chosen. The result is 1 when the table name cannot be resolved, and it is also 0 when
    ''' Is_UTUL is defined and the body is compiled out. alwaysget forces a reload into a cached
    ''' slot. sort_columns sorts a slot, including a cached one. tabname beginning with "(" is
    ''' treated as a query instead of a table name.
    ''' </summary>
    Function get_colinfo(ByRef db As AQTDatabase, _
                         ByVal tabname As String, _
                         ByVal creator As String, _
                         ByVal Tname As String, _
                         Optional ByRef dbname As String = "", _
                         Optional ByRef creator_id As String = "", _
                         Optional ByRef tname_id As String = "", _
                         Optional ByRef stat As ToolStripStatusLabel = Nothing, _
                         Optional ByRef ca As System.Windows.Forms.Button = Nothing, _
                         Optional ByRef alwaysget As Boolean = False, _
                         Optional ByRef keep_abort_button_active As Boolean = False, _
                         Optional ByRef sort_columns As Boolean = False, _
                         Optional ByRef called_from As String = "", _
                         Optional ByVal abortbutton As System.Windows.Forms.ToolStripButton = Nothing, _
                         Optional ByVal DoNotAddRowID As Boolean = False, _
                         Optional ByVal tabtype As String = "T", _
                         Optional ByVal TryDescribe As Boolean = True, _
                         Optional ByVal servername As String = "", _
                         Optional ByVal include_hidden_cols_in_sql As Boolean = False _
                         ) As Short

#If Not Is_UTUL Then

        Dim dbgru As AQTDBGroup
        dbgru = db.db_group

        Dim xsp As Microsoft.VisualBasic.Collection = Nothing

        ' Set when the system query returned rows without type or length. The rows are kept in xsp
        ' so their descriptions and defaults can be merged onto columns read from a select *
        ' query.
        Dim set_named_sys_col_vals As Boolean = False

        Dim lastcolname As String = ""
        Dim tcnum As Integer = 0
        Dim sysq As aqtdbinterface.aqtquery = Nothing
        Dim errline As String = ""
        Dim sql_ok As Boolean = False
        Dim sql2 As String = ""
        Dim gotlob As Boolean = False
        Dim id As Short = 0
        Dim colparms As String = ""
        Dim colno As Short = 0
        Dim OrigSql As Boolean = False
        Dim pn As Integer = 0
        Dim LookupType As Short = 0
        Dim flag As Boolean = False
        Dim pc, ptop As Integer
        Dim searchname As String = ""
        Dim procname As String = "get_colinfo"
        get_colinfo = 0

        ' Any runtime error, including the DBErr thrown below when the connection cannot be
        ' opened, jumps to error_handling, which closes sysq and still goes through skip_tabinfo.
        On Error GoTo error_handling

#If Trace_Supported = True Then
        If dbug Then
            mod_trace(procname, AQT_MSG_HIGHLIGHT, get_dbname(db), tabname, servername & ":" & dbname, creator, Tname, CStr(alwaysget), called_from)
        End If
#End If

        If db Is Nothing Then
            Exit Function
        End If

        If Not dbopen(db) Then
            Throw New DBErr
        End If

        colinfo_err = ""

        ' Without a dbms owner, a given creator is used as the table name and creator becomes
        ' empty, so single-part names fill the second query parameter.
        If Len(db.dbms_owner) = 0 And Len(creator) > 0 Then
            Tname = creator
            creator = ""
        End If

        If Left(tabname, 1) = "(" Then
            OrigSql = True
            sql2 = tabname
        End If

        If Len(tabname) = 0 Then
            tabname = get_tabname(db, creator, Tname, False, dbname, True, False, servername)
        End If

        ' An unresolved name resets slot 1, reports "no table name" in colinfo_err, and returns 1
        ' without any query.
        If Len(tabname) = 0 Then
            id = 1
            get_colinfo = id
            tabinfo(id).tname = ""
            tabinfo(id).dbname = db.Name
            tabinfo(id).c = creator
            tabinfo(id).t = ""
            tabinfo(id).database = dbname
            tabinfo(id).tname_quoted = ""
            tabinfo(id).sql = ""
            tabinfo(id).cols.Clear()

            colinfo_err = "no table name"
            tabinfo(id).cols.Clear()
            Exit Function
        End If

        '///Check is table is already in the collection
        '///from prior calls.
        If Len(creator) = 0 And Len(Tname) = 0 And OrigSql = False Then
            Call split_tabname(db, tabname, creator, Tname, False, dbname, "")
        End If

        ' A cache hit needs every identity field stamped at skip_tabinfo to match and at least one
        ' cached column, so slots left empty by a failed lookup are never reused as hits.
        For tcnum = 1 To 4
            If tabinfo(tcnum).dbname <> "" And _
            tabinfo(tcnum).dbname = db.Name And _
            tabinfo(tcnum).tname = tabname And _
            tabinfo(tcnum).database = dbname And tabinfo(tcnum).servername = servername And _
            tabinfo(tcnum).cols.Count > 0 And _
                tabinfo(tcnum).include_hidden_cols_in_sql = include_hidden_cols_in_sql Then
                If alwaysget = True Then
                    id = tcnum
                    get_colinfo = id
                    colinfo_lastslot = tcnum
                    GoTo fill_colinfo
                Else
                    get_colinfo = tcnum
                    colinfo_lastslot = tcnum
#If Trace_Supported = True Then
                    If dbug Then
                        mod_trace(procname & "_exit1", get_dbname(db), tabname, creator, Tname, "slot=" & CStr(tcnum), "numcols=" & CStr(tabinfo(tcnum).cols.Count), "", "")
                    End If
#End If
                    If sort_columns = True Then
                        id = tcnum
                        GoTo skip_tabinfo
                    End If
                    Exit Function
                End If
            End If
        Next

        ' On a miss the round-robin slot pointer advances by one and wraps from 4 back to 1, for
        ' example 2 becomes 3 and 3 becomes 1.
        colinfo_lastslot = colinfo_lastslot + 1

        If colinfo_lastslot = 4 Then colinfo_lastslot = 1

fill_colinfo:
        id = colinfo_lastslot
        get_colinfo = id

        tabinfo(id).cols.Clear()

        ' With no creator on an owner-based database and unqualified names left unqualified, the
        ' system queries are skipped, and skip0 goes straight to the select * fallback.
        If opt.qualify_unqual_tabname(db) = False And Len(creator) = 0 And _
           Len(db.dbms_owner) > 0 And OrigSql = False Then
            tabinfo(id).cols.Clear()
            GoTo skip0
        End If

' Entry point for caller SQL and for the select * fallback built at skip0. Both arrive with sql2
' still wrapped in parentheses.
getcol:
        Dim numrows As Short

        Dim restoreaborttext As Boolean = False
        Dim aborttext As String = ""

        If OrigSql = True Then

            ' Strips the outer parentheses, so "(select * from T)" becomes "select * from T".
            sql2 = Mid(sql2, 2, Len(sql2) - 2)

            If Not stat Is Nothing Then
                restoreaborttext = True
                aborttext = stat.Text
            End If
            Dim cols As Collection = Nothing
            tabinfo(id).cols.Clear()
            ' The query is run only for its result description. The per-column metadata comes back
            ' through cols as aqtcolinfo items, which are converted to column_type below.
            Call do_sql_new(db, sql2, DLIM, opt.maxcol(db), Nothing, "C", sql_ok, last_result, numrows, False, stat, ca, sysq, False, False, restoreaborttext, False, True, Nothing, Nothing, False, False, 1, False, 1, False, False, False, False, True, False, False, False, Nothing, False, False, Nothing, "", cols, Nothing, abortbutton, Nothing, Nothing, "", Nothing)

            Dim num_unmatched As Short = 0

            If Not cols Is Nothing Then
                numrows = cols.Count

                For tcnum = 1 To numrows
                    Dim tcol As aqtdbinterface.aqtcolinfo = cols(tcnum)

                    Dim newcol As New column_type(db)
                    tabinfo(id).cols.Add(newcol)

                    newcol.Name = tcol.colname
                    ' The driver type code is mapped to a type name through the database group.
                    ' Any name containing "lob" sets gotlob, which is later passed to gen_tabsql.
                    newcol.type = col_type(dbgru, tcol.coltype, False)
                    If InStr(1, newcol.type, "lob", CompareMethod.Text) > 0 Then
                        gotlob = True
                    End If
                    newcol.len_Renamed = tcol.colprec
                    newcol.dscale = tcol.colscale
                    newcol.nulls = set_yn(tcol.colnulls, False)

                    newcol.Desc = ""
                    newcol.default_Renamed = ""
                    newcol.quote = "'"
                    newcol.autoval = False
                    newcol.colno = tcnum

                    'Teradata check.
                    If set_named_sys_col_vals = True Then
                        Dim xxsp As column_type

                        For Each xxsp In xsp
                            If xxsp.Name = newcol.Name Then
                                newcol.Desc = xxsp.Desc
                                newcol.default_Renamed = xxsp.default_Renamed
                                num_unmatched = num_unmatched + 1
                                Exit For
                            End If
                        Next
                    End If

                Next tcnum
            End If
            If set_named_sys_col_vals = True And dbug = True Then
                mod_trace(procname, "Teradata fix, num matched=" & num_unmatched, "", "", "", "", "", "", "")
            End If

            ' Status text is only saved and restored when a status label was supplied. A failed
            ' query replaces it with a note that is also stored in colinfo_err.
            If restoreaborttext = True Then
                If sql_ok Then
                    stat.Text = aborttext
                Else
                    errmsg = "Note: unable to find columns for " & tabname & " in database " & db.Name
#If Trace_Supported = True Then
                    If dbug Then
                        mod_trace(procname, errmsg, Strings.Replace(last_result, vbCrLf, ": "), "", "", "", "", "", "")
                    End If
#End If
                    stat.Text = errmsg
                    colinfo_err = errmsg

                End If
            End If

            ' Caller SQL bypasses the system queries and the select * fallback. It is stamped
            ' directly, with OrigSql keeping the query as the slot's SQL.
            GoTo skip_tabinfo
        End If

        ' colno picks which of the group's column queries to try. 1 is used when id values are
        ' supplied, 2 by default, and 3 for "O" databases with creator AQT_PUBLIC. checkaltcall
        ' later escalates to 3 and then 4 when no columns are found.
        colno = 2
        If creator_id <> "" Or tname_id <> "" Then colno = 1
        If db.aqt_type = "O" And creator = AQT_PUBLIC Then
            colno = 3
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

startq:
        LookupType = dbgru.col_query(colno)

        sql2 = Get_System_Query_Text(db, LookupType)

        ' No query text, or the word "describe", means this database has no column query. With
        ' TryDescribe the code falls through to skip0 and the select * fallback; otherwise it ends
        ' without stamping the slot.
        If (Len(sql2) = 0 Or LCase(sql2) = "describe") Then

            tabinfo(id).cols.Clear()

            If TryDescribe = False Then
                GoTo skip_tabinfo_and_end
            End If

        Else

            ' Alter sql code for specific dbms's
            If philc And db.Name = "TEST390" Then
                sql2 = Strings.Replace(sql2, "SYSIBM", "DB2390V6", , , CompareMethod.Text)
            End If

            If db.aqt_type = "H" Then
                sql2 = amend_sqlmx_system_query(db, sql2)
            End If

            If db.aqt_type = "4" And _
                opt.as400_sys_naming_convention(db) = True Then
                sql2 = amend_db2400_system_query(sql2)
            End If

            If philc Then
                If db.aqt_type = "RB" Then
                    sql2 = Strings.Replace(sql2, "RBW_", "RB.RBW_")
                End If
            End If

            If db.aqt_type = "O" Then
                sql2 = amend_oracle_system_query(db, sql2)
            End If

            ' Query text starting with "O", or an ODBC connection, uses getODBCColumns instead of
            ' running the SQL. An empty result tries the next column query through checkaltcall.
            If db.useodbc = True Or Left(sql2, 1) = "O" Then
                Call getODBCColumns(db, id, creator, Tname, dbname, gotlob, stat)

                If tabinfo(id).cols.Count = 0 And OrigSql = False Then
                    tcnum = 0
                    GoTo checkaltcall
                Else
                    GoTo skip0
                End If
            End If


            If Len(dbname) > 0 Then
                sql2 = change_sql_database(db, sql2, dbname, servername)
            End If

            ' col_parms tells how many id-style parameters the query takes. "1" takes tname_id, or
            ' creator_id if tname_id is empty. "2" takes creator_id then tname_id. Anything else
            ' takes creator and the table name with double quotes removed, so "Orders" in quotes
            ' becomes Orders.
            colparms = Strings.Trim(dbgru.col_parms(colno))
            If colparms = "1" Then
                sql_parms_value(2) = ""
                If Not tname_id = "" Then
                    sql_parms_value(1) = tname_id
                Else
                    sql_parms_value(1) = creator_id
                End If
            ElseIf colparms = "2" Then
                sql_parms_value(1) = creator_id
                sql_parms_value(2) = tname_id
            Else
                sql_parms_value(1) = creator
                sql_parms_value(2) = Strings.Trim(Strings.Replace(Tname, Chr(34), ""))
            End If

            ' Databases without owners have no creator, so the table name moves into the first
            ' parameter.
            If Len(db.dbms_owner) = 0 And Len(creator) = 0 Then
                sql_parms_value(1) = sql_parms_value(2)
                sql_parms_value(2) = ""
            End If

            ' When parameters are disabled for the connection or the group, the values are
            ' substituted into the SQL text itself before it runs.
            If opt.useparms(db) = False Or _
               dbgru.useparms = False Then
                Parms(1) = sql_parms_value(1)
                Parms(2) = sql_parms_value(2)
                sql2 = replace_parms(sql2, Parms, numparms, False)
            End If

            tabinfo(id).cols.Clear()

            ' Runs the system query and leaves it open in sysq for row-by-row fetching. numrows is
            ' used below as the number of result columns.
            Call do_sql_new(db, sql2, DLIM, 10000, Nothing, "P", sql_ok, _
                     errline, numrows, False, stat, ca, sysq, True, False, False, _
                     False, False, Nothing, Nothing, True, False, 1, False, _
                     1, False, False, keep_abort_button_active, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, abortbutton, Nothing, Nothing, "", Nothing)


            If db.aqt_type = "Y" Then
                If Not sysq Is Nothing Then
                    sysq.Options.optbin = 0
                End If
            End If


            ' A failed query, or one with no result columns, goes to skip1, which closes sysq and
            ' replaces colinfo_err with the full "Get Columns failed with" message.
            If Not sql_ok Or numrows = 0 Then
                errmsg = "Get Columns failed with: " & errline
#If Trace_Supported = True Then
                If dbug Then
                    mod_trace(procname, errmsg, "", "", "", "", "", "", "")
                End If
#End If
                tabinfo(id).cols.Clear()
                colinfo_err = errline
                GoTo skip1
            End If

            Dim ff() As String
            ' Sized numrows+1 so fields can be addressed by 1-based result position.
            ReDim ff(numrows)

            flag = False

            ' flag is set when any column of the system query definition names a post-processing
            ' function. Each fetched row then has those positions passed through do_func before
            ' use.
            Dim system_query As ExSysQuery
            system_query = Get_System_Query(db, LookupType)
            For Each col As ExSysQueryCol In system_query.cols
                If Not col.func = "" Then
                    flag = True
                    Exit For
                End If
            Next

            tcnum = 0
            ptop = numrows
            lastcolname = ""

            Dim fetchrc As Short
            fetchrc = sysq.FetchOne(ff, opt.maxcol(db), "", False, False, True, False, False, True, "", "", "", False, False)

            Dim colname As String

            Do While fetchrc = 0
                colname = ff(1)
                ' Consecutive rows with the same column name are collapsed, so rows A, A, B
                ' produce two columns, A and B.
                If colname = lastcolname Then
                Else
                    lastcolname = colname
                    tcnum += 1

                    If flag Then
                        For pc = 1 To numrows
                            If pc <= system_query.cols.Count Then
                                If system_query.cols(pc).func <> "" Then
                                    ff(pc) = do_func(db, ff(pc), system_query.cols(pc).func)
                                End If
                            End If
                        Next
                    End If

                    Dim newcol As New column_type(db)
                    tabinfo(id).cols.Add(newcol)
                    newcol.Name = colname

                    newcol.type = Strings.Trim(ff(2))

                    If InStr(1, ff(2), "lob", CompareMethod.Text) > 0 Then
                        gotlob = True
                    End If

                    If db.aqt_type = "H" Then
                        newcol.type = sqlmx_change_type(newcol.type)
                    End If

                    ' The length is capped at the Int32 maximum so that CInt below cannot overflow
                    ' on very large declared lengths.
                    If Val(ff(3)) > 2147483647 Then
                        ff(3) = "2147483647"
                    End If

                    If db.aqt_type = "EX" Then
                        newcol.type = exasol_change_type(newcol.type)
                    End If

                    newcol.len_Renamed = CInt(Val(ff(3)))
                    newcol.dscale = CShort(Val(ff(4)))

                    newcol.nulls = ff(5)

                    ' Optional trailing result columns are read only when the query returned them.
                    ' 6 is the description, 8 the default, 9 the auto-value flag, SQL_ODBC_VER the
                    ' type schema, and the next one the hidden flag. Position 7 is not read.
                    If ptop > 5 Then 'check for extended sysquery here.
                        newcol.Desc = ff(6)
                    End If

                    If ptop > 7 Then
                        newcol.default_Renamed = ff(8)
                    End If

                    If ptop > 8 Then
                        newcol.autoval = (ff(9) = "Y" Or ff(9) = "1" Or ff(9) = "128") '128 is bit for ingres
                    End If

                    If ptop > 9 AndAlso Not isnullstring(ff(SQL_ODBC_VER)) Then
                        newcol.type_schema = ff(SQL_ODBC_VER)
                    End If

                    If ptop > SQL_ODBC_VER Then
                        newcol.HiddenCol = ModString.is_yes(ff(SQL_ODBC_VER + 1))
                    End If

                    ' Marks columns whose length and scale both came back empty, as opposed to
                    ' being zero.
                    newcol.LenScaleNull = (ff(3) = "") And (ff(4) = "")

                    newcol.quote = "'"
                    newcol.colno = tcnum

                End If

                fetchrc = sysq.FetchOne(ff, opt.maxcol(db), "", False, False, True, False, False, True, "", "", "", False, False)
            Loop

            If (fetchrc <> 0 And fetchrc <> 1 And fetchrc <> 100 And fetchrc <> 123) Then

                ' Not success, not success/no more rows, not "No more Rows for Multiset table", not unknown SQL State code

                errline = sysq.GetError()
                errmsg = "Get Columns failed with: " & errline

#If Trace_Supported = True Then
                If dbug Then
                    mod_trace(procname, errmsg, "", "", "", "", "", "", "")
                End If
#End If
                tabinfo(id).cols.Clear()
                colinfo_err = errline
                GoTo skip1
            End If

            If Not sysq Is Nothing Then

                sysq.CloseQuery(procname, True)

#If Trace_Supported = True Then
                ' sysq is cleared only when tracing support is compiled in. Otherwise the closed
                ' query object stays referenced.
                sysq = Nothing
                If dbug Then
                    mod_trace_spacer()
                End If
#End If
            End If

            ' For "R" databases, a first column with no type and zero length means the system
            ' query gave only names and descriptive values. Those rows are saved in xsp, and the
            ' columns are rebuilt from a select * query at skip0.
            If db.aqt_type = "R" Then

                If tabinfo(id).cols.Count > 0 Then

                    Dim firstcol As column_type = tabinfo(id).cols(1)

                    If firstcol.type = "" And firstcol.len_Renamed = 0 Then

                        xsp = New Collection

                        For Each savecol As column_type In tabinfo(id).cols
                            xsp.Add(savecol)
                        Next
                        set_named_sys_col_vals = True

                        tabinfo(id).cols.Clear()
                        GoTo skip0
                    End If

                End If
            End If

' tcnum still holds the number of columns read. When it is zero, the next column query is tried:
' colno 1 or 2 moves to 3, and 3 moves to 4. With colno 4 there is no retry, and the code falls to
' skip0.
checkaltcall:
            If tcnum = 0 And colno < 4 Then
                If colno < 3 Then
                    colno = 3
                Else
                    colno = 4
                End If
                GoTo startq
            End If
        End If

skip0:

        ' Last fallback, run at most once because OrigSql is set. The table is queried as "(select
        ' * from name)" and its result columns are read at getcol. For "O" with AQT_PUBLIC, the
        ' bare table name is used.
        If tabinfo(id).cols.Count = 0 And OrigSql = False Then
            OrigSql = True
            If db.aqt_type = "O" And creator = AQT_PUBLIC Then
                searchname = Tname
            Else
                searchname = tabname
            End If
            sql2 = "(select * from " & searchname & ")"
            GoTo getcol

        End If

skip_tabinfo:


        ' id is still 0 only when an error occurred before a slot was chosen, so no slot is
        ' stamped.
        If id = 0 Then GoTo skip_tabinfo_and_end

        If sort_columns = True Then
            sort_colinfo(id)
        End If

        ' These fields are exactly what the cache check at the top compares, so a later call with
        ' the same identity reuses this slot.
        tabinfo(id).tname = tabname
        tabinfo(id).dbname = db.Name
        tabinfo(id).c = creator
        tabinfo(id).t = Tname
        tabinfo(id).database = dbname
        tabinfo(id).servername = servername
        tabinfo(id).include_hidden_cols_in_sql = include_hidden_cols_in_sql


        ' Query-based slots keep the unwrapped query as their SQL. Table slots get a quoted name
        ' and a SELECT generated from the collected columns.
        If OrigSql Then
            tabinfo(id).tname_quoted = tabname
            tabinfo(id).sql = sql2
        Else
            tabinfo(id).tname_quoted = get_tabname(db, creator, Tname, True, dbname, False, False, "")
            tabinfo(id).sql = gen_tabsql(db, id, tabinfo(id).tname_quoted, gotlob, tabtype, DoNotAddRowID, include_hidden_cols_in_sql)
        End If

#If Trace_Supported = True Then

        If dbug Then
            Dim num As Short
            If tabinfo(id).cols Is Nothing = False Then
                num = tabinfo(id).cols.Count
            Else
                num = -1
            End If
            mod_trace(procname & "_end", get_dbname(db), tabname, creator, Tname, "slot=" & id.ToString, "numcols=" & CStr(num), "", "")

        End If

#End If

skip_tabinfo_and_end:
        ' Restores the cursor set before the system queries. Cache hits return earlier and never
        ' changed it.
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        Exit Function

' Error exit for a failed system query. The query is closed, the message is recorded, and the slot
' is still stamped through skip_tabinfo.
skip1:
        If Not sysq Is Nothing Then

            sysq.CloseQuery(procname & "_error", True) 'close system query if error
#If Trace_Supported = True Then

            sysq = Nothing
            If dbug Then
                mod_trace_spacer()
            End If
#End If
        End If

        colinfo_err = errmsg
        GoTo skip_tabinfo

' Runtime error exit. The message is logged and stored in colinfo_err, any open query is closed,
' and control goes to skip_tabinfo, which skips stamping when no slot was chosen.
error_handling:
        err_msg_debug(procname & "_error", Err.Description, "")
        colinfo_err = Err.Description

        If Not sysq Is Nothing Then

            sysq.CloseQuery(procname, True) 'close system query if error
#If Trace_Supported = True Then

            sysq = Nothing
            If dbug Then
                mod_trace_spacer()
            End If
#End If
        End If

        GoTo skip_tabinfo
#End If

    End Function


End Module
