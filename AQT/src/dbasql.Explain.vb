' Explains a SQL statement on the current connection. do_expl picks an explain command template by
' the connection's type code and fills its placeholders with the statement and a plan number. It
' runs the command, records the plan key, the optional cost and a history entry, and then opens an
' explain window. Some types switch a session setting on before the run and off again afterwards.
' Early exits jump to finex before anything has changed, or to resetschema once a cleared schema
' may need putting back.
Imports System.Data.OleDb
Imports aqtdbinterface
Imports Xceed.Grid

Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the cost text when getcost is set for types "D", "3" and "O". Otherwise it returns
    ''' "SQL Explained" or the error text, and "" for type "E" or an unsupported type. s is ByRef:
    ''' it can come back cleaned and quoted, and for types D/3/O it is overwritten with the schema
    ''' prefix.
    ''' </summary>
    Private Function do_expl(ByRef s As String, ByVal do_history As Boolean, ByVal qr As AQTQueryReq, ByVal getcost As Boolean) As String
        'as per do_sql but for explaining - returns the cost as a string which will be blank unless the explain cost table is filled in
        Dim ec As String 'explain cost found
        Dim comm As String
        Dim cln, aqttype As String
        Dim rc As Short
        Dim exp As Boolean
        Dim plan_num As Long
        Dim n As Integer
        Dim quiet, popup_exp As Boolean
        Dim explain_results As Collection = Nothing
        Dim explain_qcols As Collection = Nothing
        Dim cur_db As String
        'vv 10.1.0.19998
        Dim expl_result As String
        Dim have_db2_explain_schema As Boolean

        ec = ""
        do_expl = ""
        cur_db = ""
        aqttype = db.aqt_type

        popup_exp = False

        'debug! - need to get real return code from execution
        Dim rows_affected As Integer

        ' Passed to disp_colinfo_collection; only the "M" branch sets it, once showplan_all has
        ' been sent.
        Dim showplan_done As Boolean = False

        'sets of various SQLs parameterised to pick up the SQL to be explained 
        Dim db_explain_sql As String
        Dim planno_subst As String
        Dim tab_subst As String
        'end vv

        db_explain_sql = db.db_group.explain_sql
        ' These carry the values for the template's plan-number and plan-table placeholders into
        ' do_expl_replace; they stay empty where a template has no such placeholder.
        planno_subst = ""
        tab_subst = ""
        expl_result = ""

        Select Case aqttype

            Case "O"
                ' The statement id is "aqt" followed by a 14-digit timestamp to the second, so two
                ' explains within the same second share an id; it also becomes the history's
                ' explain key.
                cln = "aqt" & VB6Format(Now, "yyyymmddhhnnss")
                ModHistory.SQLHistory.expl = cln
                ' A template configured for the database group wins; the built-in default applies
                ' only when that is empty.
                If db_explain_sql = "" Then db_explain_sql = "explain plan set statement_id='<id>' for <sql>"
                planno_subst = cln

            Case "3", "D"
                If db_explain_sql = "" Then db_explain_sql = "explain plan set queryno=<queryno> for <sql>"
                planno_subst = CStr(opt.db2explain_queryno(db))


            Case "E"
                comm = "set showplan on"

                ' Showplan is a session mode, so the statement itself then runs unchanged as <sql>
                ' and the mode is switched off after the run.
                expl_result = SQLExecD(db, comm, False, "", True, True, Nothing, 0, Nothing)
                If expl_result <> "" Then
                    MsgBox("Error switching on showplan" & vbCrLf & expl_result)
                    GoTo finex
                End If
                db_explain_sql = "<sql>"

            Case "M"
                comm = "set showplan_all on"

                expl_result = SQLExecD(db, comm, False, "", True, True, Nothing, 0, Nothing)
                showplan_done = True

                If expl_result <> "" Then
                    MsgBox("Error switching on showplan" & vbCrLf & expl_result)
                    GoTo finex
                End If
                db_explain_sql = "<sql>"

            Case "P", "RS"
                db_explain_sql = "explain <sql>"

            Case "C"
                ' Both table names must be set; otherwise the options window opens on its explain
                ' tab and nothing is run.
                If opt.idms_access_plan_name.value = "" Or opt.idms_access_code_name.value = "" Then
                    MsgBox("Before you can use this feature, you must configure AQT with the name of the ACCESS_PLAN and ACCESS_CODE tables to be used")
                    dbaoptions.db = db
                    dbaoptions.start_tab = "explain"
                    dbaoptions.Show()
                    GoTo finex
                End If
                comm = "select max(SECTION) from " & opt.idms_access_plan_name.value
                disp_colinfo_array_new(db, comm, statsql, comabort, True, "", "", "", Nothing, Nothing, -1, "", False)
                If query_results_rows > 0 And query_results_cols > 0 Then
                    plan_num = CLng(Val(query_results(1, 1)))
                Else
                    plan_num = -1
                End If
                ' The next section number is the current maximum plus one: a maximum of 5 gives 6,
                ' no rows gives -1 + 1 = 0, and 32767 wraps to 0.
                If plan_num = 32767 Then
                    plan_num = 0
                Else
                    plan_num = plan_num + 1
                End If

                ' The statement is embedded in the explain command as a literal, so it is cleaned
                ' first and then quoted.
                s = clean_text(s, 0)

                ' The statement is quoted once before being substituted for <sql>.
                s = quote_string(db, s, False)

                If db_explain_sql = "" Then db_explain_sql = "explain statement <sql> " & "statement number <id> " & "into table <plantab>"
                planno_subst = CStr(plan_num)
                tab_subst = opt.idms_access_plan_name(db)
                ModHistory.SQLHistory.expl = CStr(plan_num)

            Case Else
                MsgBox("This function is not available for this database")
                GoTo finex
        End Select

        ' Parameter markers are replaced before the statement goes into the template, so the
        ' explained text carries the substituted values.
        If opt_enable_parms Then s = parms_replace(s)

        'vv 10.1.0.19998
        comm = do_expl_replace(db_explain_sql, s, planno_subst, tab_subst)
        comm = Trim$(comm)

        'the actual explanation here!
        statsql.Text = "Explaining SQL..."
        Cursor.Current = Cursors.WaitCursor

        Dim maxrows As Integer
        maxrows = GetMaxRows(db)

        'vv 10.1.5.24711
        If db.aqt_type = "M" Or db.PostgreSQLType Then
            ' These types return their plan as rows; the collection and its column list are later
            ' handed to the visual explain window.
            explain_results = disp_colinfo_collection(db, comm, statsql, comabort, n, rows_affected, exp, True, explain_qcols, errmsg, showplan_done, Nothing)
        Else
            Dim parm_alt_vals As Collection
            ' A "?" in the template combined with a call-escape command means the explain runs as
            ' a procedure call whose 20 parameter slots are filled by do_expl_parm.
            If InStr(db_explain_sql, "?") > 0 And comm.StartsWith("{") Then
                'we have parms in the explain command, and the SQL has been converted to {?=CALL my_SYSADM_proc.myproc(?)}
                parm_alt_vals = New Collection
                Dim pn As Integer
                For pn = 1 To 20
                    do_expl_parm(db.db_group, pn, s, planno_subst, tab_subst, parm_alt_vals)
                Next
                sql_gotsomeparms = True
                do_sql_new(db, comm, maxrows, opt.maxcol.value, Nothing, "N", exp, expl_result, rows_affected, True, statsql, comabort, Nothing, False, False, False, True, True, Nothing, Nothing, False, False, 1, False, 1, False, False, False, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, parm_alt_vals, Nothing, Nothing, Nothing, "", Nothing)
                ' When do_sql_new reports success its message is discarded; get_expl_rc then
                ' supplies the real return code and text from the parameter values.
                If exp Then expl_result = ""
                get_expl_rc(db.db_group, rc, expl_result, parm_alt_vals)
                ' exp is True only when the returned code is 0.
                exp = rc = 0
                If qr IsNot Nothing Then
                    ' The elapsed time is shown with two decimals, e.g. 1.5 becomes "1.50".
                    elap = qr.elap.ToString("F2")
                Else
                    elap = ""
                End If
            Else
                'do_sql does not take out the trailing ';' - for explain statement it needs to stay in for sybase!
                expl_result = SQLExecD(db, comm, False, "", True, True, Nothing, rc, Nothing)
            End If
        End If
        'vv end

        Cursor.Current = Cursors.Default
        statsql.Text = "SQL Explained"

        If aqttype = "E" Then
            'showplan results are purely textual.. and come back in a curious format!
            expl_result = clean_sybase_explain(expl_result)

            ' This type has no explain window; the cleaned text in this message box is the whole
            ' result.
            msg_box(expl_result, dbamdi, "Explain Plan", False, True, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)

            'turn showplan off again
            comm = "set showplan off"

            ' expl_result now holds only the result of switching showplan off, so an empty value
            ' leaves do_expl as "".
            expl_result = SQLExecD(db, comm, False, "", True, True, Nothing, 0, Nothing)
        Else
            If aqttype = "M" Then
                'turn showplan off again
                comm = "set showplan_all off"

                ' As with type "E", expl_result is replaced by the result of this command before
                ' the error check below.
                expl_result = SQLExecD(db, comm, False, "", True, True, Nothing, 0, Nothing)
            End If

            If expl_result <> "" Then
                statsql.Text = expl_result
                do_expl = expl_result
                ' Code 1 carries on with the text treated as a popup message, so it remains the
                ' return value; any other code skips straight to restoring the schema.
                If rc = 1 Then popup_exp = True Else GoTo resetschema
            End If

            'turn off temporary schema if we set it to something different
            If aqttype = "D" Then
                ' The current schema is remembered and cleared for the follow-up queries;
                ' resetschema puts it back.
                cur_db = get_schema(db)
                If cur_db <> "" Then
                    set_schema(db, "")
                End If
            End If

            ModHistory.SQLHistory.expl = ""

            If aqttype = "D" Or aqttype = "3" Or aqttype = "O" Then
                'get actual space used in explain table here!
                Dim expl_schema As String
                Dim ts As String

                ' The explain-timestamp query locates the plan just written; its <schema>
                ' placeholder is filled below.
                comm = Get_System_Query_Text(db, db.db_group.explain_timestamp)
                expl_schema = get_db2390_explain_schema(db, opt.db2explain_schema(db))
                If expl_schema = "" Then
                    s = ""
                Else
                    s = expl_schema & "."
                End If

                'V 7.1.0.16230 - don't want to use the ato..plan.... tables here..... always explain_operator....
                If db.aqt_type = "D" Then
                    ' Type "D" drops the configured schema and uses either no prefix or
                    ' "SYSTOOLS.", depending on whether the connection's own explain tables exist.
                    If db.ExplainTablesExist() Then s = "" Else s = "SYSTOOLS."
                End If

                comm = Replace(comm, "<schema>", s, 1, -1, CompareMethod.Text)
                If comm <> "" Then
                    disp_colinfo_array_new(db, comm, statsql, comabort, True, "", "", "", Nothing, Nothing, -1, "", False)
                    If query_results_rows > 0 Then ModHistory.SQLHistory.expl = query_results(1, 1) 'should store the queryno used by db2

                    ' try something else!
                    ts = db.dbobj.GetDataOneVal(comm, errmsg)
                    If errmsg = "" Then
                        ModHistory.SQLHistory.expl = ts
                    End If
                End If
            End If

            'cost only available for db2/oracle at present
            If (db.aqt_type = "D" Or db.aqt_type = "O" Or db.aqt_type = "3") And getcost Then
                'the cost can be held in more than one line
                do_expl = GetExplainCost(ModHistory.SQLHistory.expl, 1)
                expl_result = do_expl
            End If


            If do_history Then
                ' ChrW(1) separates lines in the result text and is turned into real line breaks
                ' for the history.
                ModHistory.SQLHistory.result = Replace(expl_result, ChrW(1), vbCrLf)
                If ModHistory.SQLHistory.result = "" Then ModHistory.SQLHistory.result = "SQL explained OK"
                ModHistory.SQLHistory.elapsed = elap
                history_write_one(history_filename_new, ModHistory.SQLHistory.To_String(opt.hist_sql_length.value))
                ModHistory.SQLHistory.have_written_record = True
            End If

            quiet = False
            If Not getcost Then
                If Not popup_exp Then
                    do_expl = "SQL Explained"
                    statsql.Text = "Showing Explain window"
                End If
                ' Types with row-based plans get the visual window fed with the collected results;
                ' other types open the explain dialog modally.
                If db.aqt_type = "D" Or db.aqt_type = "O" Or db.aqt_type = "M" Or db.PostgreSQLType Then
                    dbavisexplain.explain_results = explain_results
                    dbavisexplain.explain_qcols = explain_qcols
                    dbavisexplain.db = db
                    dbavisexplain.Show()
                Else
                    dbaexpl.db = db
                    dbaexpl.ShowDialog()
                End If

            End If
        End If
resetschema:
        'turn off temporary schema if we set it to something different
        If aqttype = "D" And cur_db <> "" Then set_schema(db, cur_db)
finex:
    End Function

    ''' <summary>
    ''' Wraps a single string as the only item of a new Collection.
    ''' </summary>
    Private Function temp_postgres(ByVal s As String) As Collection
        Dim c As New Collection
        c.Add(s)
        Return c
    End Function
End Class
