' Shows the explain plans stored in the current database and lets the user browse, annotate,
' delete and analyse them. On load the form sets which controls are visible for the connection's
' type code. It fills cmbq with labelled explain queries, keeping cmbq_query in step, and then
' fills cmbexpl with plan ids through load_cmbexpl. Each change of plan or query calls get_cost,
' get_explain (into xgex) and get_sql (into txtsql) in turn. xgdet then shows the current xgex row
' as column/value pairs. The loading flag blocks these event cascades while the form is loading,
' and the temp files from an index advisor run are deleted on close.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.Odbc
Imports System.Data
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Friend Class dbaexpl
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection whose aqt_type ("O", "D", "3", "C") picks every SQL text below; it must be set
    ''' before the form loads, since Load reads it straight away.
    ''' </summary>
    Public db As AQTDatabase
	Private is_oracle As Boolean
	Private is_db2 As Boolean
    ''' <summary>
    ''' True for type "O", type "D", or any group that defines its own cost query; only then does a
    ''' plan change call get_cost.
    ''' </summary>
    Private showcost As Boolean
	''' <summary>
	''' fname, fname2 and fname3 are the advisor's batch file, SQL input file and output report, all
	''' in wintempdir; FormClosed deletes them only if doneadv is set.
	''' </summary>
	Private fname2 As String
	Private fname As String
	Private fname3 As String
	Private doneadv As Boolean
	''' <summary>
	''' True while dbaexpl_Load runs, so that cmbq_SelectedIndexChanged and xgdet_Load return at
	''' once while items and selections are being filled in.
	''' </summary>
	Private loading As Boolean
	''' <summary>
	''' Set only for type "3" in Load; this is the qualified plan table name, and the schema alone
	''' becomes the &lt;schema&gt; prefix in replace_sql_parms.
	''' </summary>
	Private db2390_plan_table As String
	Private db2390_plan_schema As String
	''' <summary>
	''' Position in cmbq_query of the chosen explain query; Load sets it to 0, and -1 (no cmbq
	''' selection) makes get_explain do nothing.
	''' </summary>
	Private optexplq As Short
	''' <summary>
	''' Explain query number for each entry in cmbq, in the same order.
	''' </summary>
	Private cmbq_query As New System.Collections.Generic.List(Of Short)
	
	''' <summary>
	''' Puts the first cell of the cost query's first row into txtcost. A query defined for the
	''' group takes priority over the built-in SQL for each type.
	''' </summary>
	Private Sub get_cost(ByRef id As String)
		Dim sql As String
        On Error GoTo get_cost_Error


        sql = ""
		If db.db_group.explain_cost > 0 Then
            sql = Get_System_Query(db, db.db_group.explain_cost).Text
		Else
			Select Case db.aqt_type
				Case "O"
					sql = "select position, optimizer from plan_table where statement_id='" & Replace(id, "'", "''") & "' and id=0"
				Case "D"
					sql = "Select trunc(TOTAL_COST,2) from <schema>EXPLAIN_STATEMENT WHERE EXPLAIN_TIME='" & Replace(id, "'", "''") & "' AND EXPLAIN_LEVEL = 'P'"
				' Type "3" has no built-in cost query, so sql stays empty unless the group defines
				' one.
				Case "3"
			End Select
		End If

        ' Fills in the plan id and the <schema> placeholder, as all queries in this form do before
        ' they run.
        sql = replace_sql_parms(db, sql, id)

        disp_colinfo_array_new(db, sql, ToolStripStatusLabel1, comabort)

        If query_results_rows > 0 Then
            ' Val then a grouped two-decimal format; for example a first cell of "1234.5" shows as
            ' "1,234.50".
            txtcost.Text = VB6Format(Val(query_results(1, 1)), "###,###,###.00")
        Else
            txtcost.Text = ""
        End If

        ' txtcost is empty only when the query returned no rows, so for Oracle this explains a
        ' missing cost row.
        If (db.aqt_type = "O" And txtcost.Text = "") Then
            lblmsg.Text = "The COST is blank because Oracle is using RULES-based optimisation, rather than COST-based. See HELP for a discussion on this."
        Else
            lblmsg.Text = ""
        End If


        Exit Sub
get_cost_Error: 
        err_msg_simple("get_cost", Err.Description)
	End Sub
	
	''' <summary>
	''' Runs one of three fixed queries on the DB2 explain tables for one explain time and puts the
	''' result in xgex. Index 0 reads the instance row, 1 the objects used, and 2 the stream steps
	''' joined to their source and target operators and ordered by cost.
	''' </summary>
	Private Sub get_db2_explain(ByRef index As Short, ByRef id As String)
		Dim sql As String
        Dim ok As Boolean

        Dim errmsg As String

        Dim ignore_integer As Integer

        Try

            sql = ""
            ok = False
            errmsg = ""
            Select Case index
                Case 0

                    sql = "select * from <schema>EXPLAIN_INSTANCE where explain_time=?"

                Case 1


                    sql = "select OBJECT_SCHEMA, OBJECT_NAME, " & _
                                      "OBJECT_TYPE, STATISTICS_TIME, " & _
                                      "COLUMN_COUNT, ROW_COUNT  " & _
                                      "from <schema>explain_object where " & _
                                      "explain_time=?"

                Case 2


                    sql = "SELECT  s.target_id as ""Step Id"", " & _
                             "NOP.OPERATOR_TYPE as ""Step Type"", " & _
                        "case S.SOURCE_ID when -1 then s.object_schema || '.' || s.object_name else 'Step '  || char(S.SOURCE_ID) end AS ""Step Input"", " & _
                        " TRUNC(NOP.TOTAL_COST,2) AS ""Cummulative Cost"", " & _
                        "S.COLUMN_NAMES as ""Columns input to step"", " & _
                        "trunc(S.STREAM_COUNT,1) as ""Estimated Rows input to step"" " & _
                        "FROM     <schema>EXPLAIN_STREAM S " & _
                        " LEFT OUTER JOIN <schema>EXPLAIN_OPERATOR POP " & _
                           "ON S.SOURCE_ID=POP.OPERATOR_ID " & _
                           "AND S.EXPLAIN_TIME=POP.EXPLAIN_TIME " & _
                        " LEFT OUTER JOIN <schema>EXPLAIN_OPERATOR NOP " & _
                           "ON S.EXPLAIN_TIME=NOP.EXPLAIN_TIME " & _
                           "AND S.TARGET_ID=NOP.OPERATOR_ID " & _
                        "WHERE S.EXPLAIN_TIME = ? order by 4"
            End Select
            ' Each "?" is already replaced here by the quoted id, so the later call mostly
            ' resolves <schema> and <queryno>.
            sql = Replace(sql, "?", "'" & Replace(id, "'", "''") & "'")

            sql = replace_sql_parms(db, sql, id)

            If dbug Then
                mod_trace("explain", "---------->", "", "", "", "", "", "", "")
            End If

            ' Results go into the xgex grid, the same target get_explain uses.
            do_sql_new(db, sql, 100, 100, xgex, "Y", ok, errmsg, ignore_integer, False, _
                                                   ToolStripStatusLabel1, comabort, Nothing, False, False, False, False, True)


            If Len(errmsg) > 0 Then
                ToolStripStatusLabel1.Text = errmsg

            End If

        Catch ex As Exception
            err_msg_simple("dbaexlp > get_db2_explain", ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Fills txtsql with the text for one plan id. For type "D" the radio buttons choose the
    ''' source: _optsql_2 gives the instance remarks, _optsql_0 the statement at level 'O', and
    ''' anything else level 'P'. Other types take the text from SQL history.
    ''' </summary>
    Private Sub get_sql(ByRef explainid As String)
        Dim sql As String
        Dim sql_type As String
        Dim ok As Boolean
        Dim ignore As String

        On Error GoTo get_sql_err

        txtsql.Text = ""
        ' An empty id, such as when the plan list is empty, leaves txtsql cleared.
        If explainid = "" Then
            Exit Sub
        End If

        If db.aqt_type = "D" Then
            If _optsql_2.Checked Then
                sql = "Select REMARKS from <schema>EXPLAIN_INSTANCE WHERE explain_time='" & Replace(explainid, "'", "''") & "'"
            Else
                If _optsql_0.Checked Then
                    sql_type = "O"
                Else
                    sql_type = "P"
                End If
                sql = "Select STATEMENT_TEXT from <schema>EXPLAIN_STATEMENT WHERE EXPLAIN_LEVEL = '" & sql_type & "' AND explain_time='" & Replace(explainid, "'", "''") & "'"
            End If
            sql = replace_sql_parms(db, sql, explainid)

            disp_colinfo_array_new(db, sql, ToolStripStatusLabel1, comabort)

            If query_results_rows > 0 Then
                txtsql.Text = query_results(1, 1)
            End If
        Else
            ' The most recent explain is held in SQLHistory, so it is read from there without a
            ' history lookup.
            If explainid = SQLHistory.expl Then
                txtsql.Text = SQLHistory.sqltext
            Else
                txtsql.Text = history_get_sql_with_explainid(explainid)
            End If
        End If
        Exit Sub

get_sql_err:
        err_msg_simple("get_sql", Err.Description)

    End Sub

	
	''' <summary>
	''' Rebuilds cmbexpl from the plan-id query and selects its first entry. That selection fires
	''' cmbexpl_SelectedIndexChanged, which loads the cost, plan and SQL for that entry.
	''' </summary>
	Private Sub load_cmbexpl()

        On Error GoTo load_cmbexpl_err

        ' Purpose: Load the explain plans for
        ' the cmbexpl drop down box.

        Dim expl_list_query_num As Short


        Dim sql As String

        Dim ignore As String
        Dim ignore2 As String
        Dim ignore3 As String

        Dim i As Short
        Dim j As Short


        Dim ignore4 As String

        sql = ""

        ' j marks how far the routine got and is passed to the error message, so a failure can be
        ' traced to the step that raised it.
        j = 0

        cmbexpl.Items.Clear()

        If db.db_group.explain_list > 0 Then

            j = 2
            ' If the user has a SQL query defined for this, then use it.
            sql = Get_System_Query(db, db.db_group.explain_list).text


        Else
            j = 3
            ' If no SQL query, then try to work out the SQL.

            Select Case db.aqt_type
                Case "O"

                    ' Only statement ids starting with "aqt" are listed; descending order puts the
                    ' highest id first, and that entry is selected below.
                    sql = "select distinct statement_id from plan_table" & _
                         " where statement_id like 'aqt%' order by 1 desc"

                Case "3"
                    sql = "select distinct char(timestamp)" & _
                      " from " & db2390_plan_table & _
                           " where queryno = " & opt.db2explain_queryno.item(db) & _
                           " order by 1 desc"


                Case "D"

                    j = 4

                    ' Lists explain times for the configured query number; the <schema>
                    ' placeholder is resolved by replace_sql_parms.
                    sql = "select distinct char(EXPLAIN_TIME)" & _
                          " from <schema>EXPLAIN_STATEMENT" & _
                           " where queryno = " & opt.db2explain_queryno.item(db) & _
                           " order by 1 desc"


                Case "C"
                    sql = "select distinct SECTION" & _
                          " from " & opt.idms_access_plan_name.value & _
                           " order by 1 desc"

            End Select

        End If

        j = 4

        sql = replace_sql_parms(db, sql)

        j = 5


        disp_colinfo_array_new(db, sql, ToolStripStatusLabel1, comabort)

        j = 6


        For i = 1 To query_results_rows
            ' Blank result cells are skipped so the list holds no empty ids.
            If query_results(i, 1) <> "" And Not query_results(i, 1) Is Nothing Then
                cmbexpl.Items.Add((query_results(i, 1)))
            End If
        Next

        j = 7

        If cmbexpl.Items.Count > 0 Then
            ' Setting SelectedIndex raises the change event, which loads the plan; with no items
            ' nothing is loaded and the grids keep their old content.
            cmbexpl.SelectedIndex = 0
        End If

        If errmsg <> "" Then
            ToolStripStatusLabel1.Text = errmsg
        End If

        Exit Sub

load_cmbexpl_err:

        err_msg_simple("dbaexlp > load_cmbexpl", Err.Description, CStr(j))

    End Sub

    ''' <summary>
    ''' Builds a command line from a template. Text between the first "[" and "]" is dropped when
    ''' the connection has no password, and text between the first "{" and "}" is dropped when
    ''' explain tables exist. Any remaining brackets and braces are removed, and then the
    ''' placeholders are substituted. For example, "-d &lt;dbname&gt; [-a &lt;uid&gt;/&lt;pwd&gt;]
    ''' {-n SYSTOOLS} -i &lt;infile&gt;" with no password and existing tables becomes "-d alias -i
    ''' infile". Returns "" on an exception.
    ''' </summary>
    Private Function replace_dbparms(ByVal s As String, ByRef infile As String, ByRef outfile As String, ByRef timestamp As String, ByRef expschema As String, ByRef expsource As String) As String

        Dim b As Short
        Dim c As Short


        Try

            If db.pwd = "" Then

                b = InStr(s, "[")
                If b > 0 Then
                    ' The search for "]" starts at "[", so only the first bracketed section is
                    ' removed; later brackets are just stripped by the Replace calls.
                    c = InStr(b, s, "]")
                    If c > 0 Then
                        s = VB.Left(s, b - 1) & Mid(s, c + 1)
                    End If
                End If
            End If

            s = Replace(s, "[", "")
            s = Replace(s, "]", "")

            ' Handle optional {} clauses. These are only included if there is no
            ' explain or advisor table present in the database.

            If db.ExplainTablesExist Then

                b = InStr(s, "{")
                If b > 0 Then
                    c = InStr(b, s, "}")
                    If c > 0 Then
                        s = VB.Left(s, b - 1) & Mid(s, c + 1)

                    End If
                End If
            End If

            s = Replace(s, "{", "")
            s = Replace(s, "}", "")

            s = Replace(s, "<dbname>", get_db2_alias(db))

            s = Replace(s, "<uid>", db.uid, 1, -1)
            s = Replace(s, "<pwd>", db.pwd, 1, -1)
            s = Replace(s, "<infile>", infile)
            s = Replace(s, "<outfile>", outfile)
            s = Replace(s, "<user>", db.dbms_user)
            s = Replace(s, "<timestamp>", timestamp)
            s = Replace(s, "<expsource>", expsource)
            s = Replace(s, "<expschema>", expschema)

            replace_dbparms = s

        Catch ex As Exception
            err_msg_simple("dbaexlp > replace_dbparms", ex.Message)
            replace_dbparms = ""
        End Try

    End Function
	
	
	''' <summary>
	''' Enables the previous and next buttons by position. At index 0 only next is enabled; with an
	''' empty list SelectedIndex is -1, and -1 &lt; -1 is false, so both are off.
	''' </summary>
	Public Sub set_lr()
		
		comleft.Enabled = cmbexpl.SelectedIndex > 0
		comright.Enabled = cmbexpl.SelectedIndex < cmbexpl.Items.Count - 1
		
	End Sub
	
    ''' <summary>
    ''' Refreshes the whole view for the selected plan in a fixed order: cost, plan grid, SQL text,
    ''' navigation buttons. Selecting the first grid row then fires xgex_CurrentRowChanged, which
    ''' fills the detail grid.
    ''' </summary>
    Private Sub cmbexpl_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbexpl.SelectedIndexChanged
        Dim myinput As String

        Try

            If showcost Then

                myinput = cmbexpl.Text
                get_cost(myinput)
            End If
            ' The ByRef arguments are loaded from cmbexpl.Text before each call, so every routine
            ' gets the current plan id.
            myinput = cmbexpl.Text
            get_explain(myinput)
            myinput = cmbexpl.Text
            get_sql(myinput)
            set_lr()
            If xgex.DataRows.Count > 0 Then
                xgex.CurrentRow = xgex.DataRows(0)
            End If

        Catch ex As Exception
            err_msg_simple("dbaexlp > cmbexpl_SelectedIndexChanged", ex.Message)
        End Try

    End Sub
	
	
    ''' <summary>
    ''' Runs the chosen explain query for one plan id into xgex. The system query number comes from
    ''' cmbq_query when optexplq is inside it. Otherwise it comes from the 1-based expl_queries list
    ''' at optexplq + 1, so with no cmbq list (cmbq_query empty, optexplq 0) the group's first query
    ''' is used.
    ''' </summary>
    Private Sub get_explain(ByRef id As String)
        Dim sql As String
        Dim sql_type As String
        Dim ok As Boolean
        Dim errmsg As String
        Dim rows_affected As Integer
        Dim s As Short

        On Error GoTo get_explain_err


        sql = ""
        errmsg = ""
        ok = False

        s = 0

        ' This routine gets the explain plan information

        If optexplq < 0 Then
            Exit Sub
        End If

        If optexplq < cmbq_query.Count Then
            s = cmbq_query(optexplq)
        Else
            s = db.db_group.expl_queries.Item(optexplq + 1)
        End If

        sql = Get_System_Query_Text(db, s)

        ' Replaces "?" with the quoted id, or the raw id for type "C", and resolves <schema> and
        ' <queryno>.
        sql = replace_sql_parms(db, sql, id)

        do_sql_new(db, sql, 100, 100, _
                  xgex, "Y", ok, errmsg, rows_affected, False, _
                                               ToolStripStatusLabel1, comabort, Nothing, False, False, False, False, False)

        xgex.BorderStyle = BorderStyle.FixedSingle

        If Len(errmsg) > 0 Then
            ToolStripStatusLabel1.Text = errmsg

        End If

        ' Refreshes the detail grid for whatever row is current; this does nothing while the form
        ' is still loading.
        Call xgdet_Load()
        Exit Sub

get_explain_err:
        err_msg_simple("get_explain", Err.Description)

    End Sub

    ''' <summary>
    ''' Ignored during Load, where items are added and the text is set. Otherwise it records the new
    ''' query and reruns the full refresh for the current plan.
    ''' </summary>
    Private Sub cmbq_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbq.SelectedIndexChanged
        If loading Then
            Exit Sub
        End If

        optexplq = cmbq.SelectedIndex

        Call cmbexpl_SelectedIndexChanged(cmbexpl, New System.EventArgs())

    End Sub


    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        ' Sets the global abort flag; comabort is passed to the query routines above along with
        ' the status label.
        abort = True
    End Sub

    ''' <summary>
    ''' Runs the index advisor for the plan's original SQL. It writes txtsql plus ";" to fname2,
    ''' writes a batch file whose command comes from the group's template or the default, runs the
    ''' batch and waits, then opens the output report in the configured editor.
    ''' </summary>
    Private Sub comadv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comadv.Click

        Dim i As Short
        Dim cmd As String

        Dim db2advis As String

        Dim f As AQTDBGroup
        f = db.db_group

        ' Errors are ignored while the previous report is deleted, so a missing or locked file
        ' does not stop the run.
        On Error Resume Next

        If fname3 <> "" And IO.File.Exists(fname3) Then
            Kill(fname3)
        End If

        On Error GoTo comadv_err

        If db.uid <> "" Then
            If opt.disable_save_pwd.value Then
                MsgBox("For security reasons, this function can not be run")
                Exit Sub
            End If
        End If

        ' Set before the checks below, so FormClosed deletes the temp files even when this run
        ' exits early.
        doneadv = True

        ' Selecting the original-statement option fires optsql_CheckedChanged, which reloads
        ' txtsql with that text when the option was not already checked.
        _optsql_0.Checked = True


        If Len(Trim(txtsql.Text)) = 0 Then
            MsgBox("Unable to determine SQL")
            Exit Sub
        End If

        fname = wintempdir & "aqtdb2.bat"

        fname2 = wintempdir & "aqtdb2.sql"

        fname3 = wintempdir & "aqtout.txt"

        cmd = "rem Running DB2 Index Advisor" & (vbCrLf)

        db2advis = f.db2advis
        If db2advis = "" Then
            ' In this default template the square-bracketed login and the braced schema option are
            ' kept or dropped by replace_dbparms, as that function describes.
            db2advis = "db2advis -d <dbname> [-a <uid>/<pwd>] {-n SYSTOOLS} " & _
                  "-i <infile> > <outfile>"
        End If


        cmd = cmd & replace_dbparms(db2advis, fname2, fname3, "", "", "")

        i = FreeFile()

        FileOpen(i, fname2, OpenMode.Output)

        PrintLine(i, txtsql.Text & ";")
        FileClose(i)

        ' The pause keeps the console open until the user presses enter; WaitForExit blocks this
        ' form until then.
        cmd = cmd & vbCrLf & "echo Finished... hit enter to see the results" & vbCrLf & "pause"

        FileOpen(i, fname, OpenMode.Output)

        PrintLine(i, cmd)

        FileClose(i)


        Dim startInfo As New ProcessStartInfo
        Dim myp As New Process

        startInfo.FileName = fname
        startInfo.WindowStyle = ProcessWindowStyle.Normal


        If IO.File.Exists(fname) Then

            myp = Process.Start(startInfo)
            myp.WaitForExit()

        Else
            MessageBox.Show(fname & " does not exist.")
            Exit Sub
        End If

        ' open the report in an editor
        startInfo = New ProcessStartInfo
        myp = New Process

        startInfo.FileName = opt.EditorProgram.value
        startInfo.Arguments = fname3
        startInfo.WindowStyle = ProcessWindowStyle.Normal

        If IO.File.Exists(fname3) Then

            myp = Process.Start(startInfo)

        Else
            MessageBox.Show(fname3 & " does not exist.")
            Exit Sub
        End If

        ' Only the batch file is deleted here; the SQL file and report stay until the form closes.
        On Error Resume Next

        If IO.File.Exists(fname) Then
            Kill(fname)

        End If

        Exit Sub

comadv_err:

        ' Releases the file number if an error happened between FileOpen and FileClose.
        FileClose(i)

        MsgBox("Error during processing" & Err.Description.ToString())

    End Sub
	''' <summary>
	''' Index 0 deletes the selected plan. Index 1 deletes the other plans instead: for Oracle, the
	''' other "aqt" statement ids; for "3" and "D", rows whose query number is the configured one or
	''' 666. After a successful delete, load_cmbexpl runs again.
	''' </summary>
	Private Sub comdelthis_Click(ByVal index As Integer)
		Dim sql As String
		Dim errmsg As String
        Dim get_save_oabend2 As Boolean

        On Error GoTo comdelthis_Click_err

		
		sql = ""
		If index = 0 Then
			Select Case db.aqt_type
                Case "O"
                    sql = "delete from plan_table where statement_id='" & Replace(cmbexpl.Text, "'", "''") & "' "
                Case "3"
                    sql = "delete from " & db2390_plan_table & _
                                " where timestamp='" & Replace(cmbexpl.Text, "'", "''") & "'"
                Case "D"
                    sql = "delete from <schema>EXPLAIN_INSTANCE where explain_time='" & Replace(cmbexpl.Text, "'", "''") & "'"
                Case "C"
                    ' For type "C" the SECTION value from the list is inserted without quotes.
                    sql = "delete from " & opt.idms_access_plan_name.value & " where SECTION=" & cmbexpl.Text

            End Select
        Else
            Select Case db.aqt_type
                Case "O"
                    sql = "delete from plan_table where statement_id like 'aqt%' and statement_id<>'" & Replace(cmbexpl.Text, "'", "''") & "' "
                Case "3"

                    sql = "delete from " & db2390_plan_table & " " & _
                       "where queryno in (" & opt.db2explain_queryno.item(db) & ", 666) " & _
                       "and timestamp<>'" & Replace(cmbexpl.Text, "'", "''") & "'"

                Case "D"

                    ' For type "D", rows are removed from EXPLAIN_INSTANCE by explain time, picked
                    ' through EXPLAIN_STATEMENT's query number.
                    sql = "delete from <schema>EXPLAIN_INSTANCE where explain_time in" & _
                        " (select distinct explain_time from <schema>EXPLAIN_STATEMENT" & _
                           " where queryno in (" & opt.db2explain_queryno.item(db) & ", 666)" & _
                           " and explain_time <> '" & Replace(cmbexpl.Text, "'", "''") & "')"

                Case "C"
                    sql = "delete from " & opt.idms_access_plan_name.value & _
                          " where SECTION <> " & cmbexpl.Text

            End Select

        End If

        sql = replace_sql_parms(db, sql)

        errmsg = SQLExecD(db, sql, get_save_oabend2)

        If errmsg = "" Then
            ToolStripStatusLabel1.Text = "Plan(s) deleted OK"
            ' Reloading the list selects its first entry, which refreshes the plan display.
            load_cmbexpl()
        Else
            MsgBox("Delete failed" & (vbCrLf) & errmsg)
        End If

        Exit Sub
comdelthis_Click_err:
        err_msg_simple("dbaexlp > comdelthis_Click", Err.Description)

    End Sub
	
	Private Sub comleft_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comleft.Click
		' set_lr disables this button at index 0, so the index stays in range.
		cmbexpl.SelectedIndex = cmbexpl.SelectedIndex - 1
	End Sub
	
	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		Me.Close()
	End Sub
	
	Private Sub comright_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comright.Click
        ' set_lr disables this button at the last entry.
        cmbexpl.SelectedIndex = cmbexpl.SelectedIndex + 1
	End Sub
	
	''' <summary>
	''' Saves txtsql as the remarks of the selected explain instance. Single quotes are removed from
	''' the text, not doubled. The button is enabled only while the remarks option is selected.
	''' </summary>
	Private Sub comset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comset.Click
		
		Dim sql As String
		Dim errmsg As String
		Dim ignore As Boolean
		
		Try
		
		    sql = "update <schema>EXPLAIN_INSTANCE set remarks='" & (VB.Replace(txtsql.Text, "'", "")) & "' WHERE explain_time='" & VB.Replace(cmbexpl.Text, "'", "''") & "'"

            sql = replace_sql_parms(db, sql)

            errmsg = SQLExecD(db, sql)
		
		    If errmsg <> "" Then
			    MsgBox("Comments cannot be updated." & (vbCrLf) & errmsg)
		    Else
			    Call flash_caption(comset)
		    End If
		
		Catch ex As Exception
		    err_msg_simple("dbaexlp > comset_Click", ex.Message)
		End Try
		
	End Sub
	
	''' <summary>
	''' Resets the type flags, the temp file names and doneadv to their starting values.
	''' </summary>
	Private Sub Form_Initialize_Renamed()
		
		is_oracle = False
		is_db2 = False
		showcost = False
		fname = ""
		fname2 = ""
		fname3 = ""
		doneadv = False
		
	End Sub
	
    ''' <summary>
    ''' Sets up the form for the connection type, fills the query and plan lists, then shows details
    ''' for the first plan row. The loading flag covers all of this so the change events do not
    ''' start partial refreshes.
    ''' </summary>
    Private Sub dbaexpl_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim ind As Short
        Dim r As ExSysQuery
        Dim f As AQTDBGroup

        On Error GoTo dbaexpl_Load_err

        loading = True


        initialise_form(Me, False)

        is_oracle = db.aqt_type = "O"
        is_db2 = db.aqt_type = "D"
        ' The SQL source options, the advisor and comex apply only to type "D".
        frmsql.Visible = is_db2
        comadv.Visible = is_db2
        comex.Visible = is_db2

        showcost = is_oracle Or is_db2 Or db.db_group.explain_cost > 0

        txtcost.Visible = showcost
        Label2.Visible = showcost

        window_setpos_simple(Me, 3, 11)


        grid_setup_xg(xgex, True, False)
        grid_setup_xg(xgdet, False, True)

        ' The detail grid has two columns; xgdet_Load fills one row for each column of xgex.
        grid_setcols_xg(xgdet, "Column,Value", "160,160", False)

        If db.aqt_type = "3" Then
            db2390_plan_schema = get_db2390_explain_schema(db, opt.db2explain_schema.item(db))
            db2390_plan_table = concat(db2390_plan_schema, _
                                "plan_table", ".")

        End If

        xgdet.Visible = optexpldet
        menvd.Checked = optexpldet

        ' DB2 and Oracle can have multiple queries.
        ' Check if this is relevant, and if there are any
        ' labels and SQL queries for the user.
        f = db.db_group

        ' The query selector is shown only when the group has more than one explain query.
        ' cmbq_query gets an entry only when its system query exists, so it stays index-aligned
        ' with cmbq.Items.
        If f.expl_queries.Count > 1 Then

            lblq.Visible = True
            cmbq.Visible = True

            cmbq.Items.Clear()

            For i = 1 To f.expl_queries.Count
                ind = f.expl_queries.Item(i)
                r = Get_System_Query(db, ind)
                If Not r Is Nothing Then
                    cmbq.Items.Add((r.label))
                    cmbq_query.Add(ind)
                    If i = 1 Then
                        cmbq.Text = r.label
                    End If
                End If
            Next

        Else
            cmbq.Visible = False
            lblq.Visible = False
        End If

        ' Starts on the first query; get_explain falls back to expl_queries when cmbq_query is
        ' empty.
        optexplq = 0

        load_cmbexpl()

        set_lr()

        loading = False

        ' xgdet_Load was skipped while loading was true, so the first row's details are loaded
        ' here once loading is cleared.
        If xgex.DataRows.Count > 0 Then
            xgex.CurrentRow = xgex.DataRows(0)
            Call xgdet_Load()
        End If

        Exit Sub

dbaexpl_Load_err:

        err_msg_simple("dbaexlp > dbaexpl_Load", Err.Description)


    End Sub
	
    ''' <summary>
    ''' Saves the window position and, if the advisor ran, deletes its three temp files.
    ''' </summary>
    Private Sub dbaexpl_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        Try
            window_savepos_simple(Me, 3, 11)

            If doneadv Then
                If IO.File.Exists(fname) Then
                    Kill(fname)
                End If
                If IO.File.Exists(fname2) Then
                    Kill(fname2)
                End If

                If IO.File.Exists(fname3) Then
                    Kill(fname3)
                End If

            End If

        Catch ex As Exception
            err_msg_simple("dabexpl > dbaexpl_FormClosed: ", ex.Message)
        End Try


    End Sub

    Private Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
		Me.Close()
	End Sub
	
	Private Sub menhlp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhlp.Click
		show_help(260)
	End Sub
	
	Private Sub menpg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
	End Sub
	
	''' <summary>
	''' Stores the choice in optexpldet, which Load reads the next time the form opens.
	''' </summary>
	Private Sub menvd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menvd.Click
        menvd.Checked = Not menvd.Checked
        optexpldet = menvd.Checked
        SplitContainer2.Panel2Collapsed = Not menvd.Checked
        xgdet.Visible = menvd.Checked
    End Sub
	
	''' <summary>
	''' CheckedChanged fires for the option being cleared and for the one being set; last_state
	''' keeps only the newly checked one. Only the remarks option (index 2) makes txtsql editable
	''' and enables saving.
	''' </summary>
	Private Sub optsql_CheckedChanged(ByVal last_state As Boolean, ByVal index As Integer)
		
		Dim myinput As String
		
		
		If last_state Then
			myinput = cmbexpl.Text
			Call get_sql(myinput)
			If index = 2 Then
				txtsql.ReadOnly = False
				comset.Enabled = True
			Else
				txtsql.ReadOnly = True
				comset.Enabled = False
			End If
		End If
		
	End Sub

    Private Sub xgex_CurrentRowChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xgex.CurrentRowChanged
        Call xgdet_Load()
    End Sub

    ''' <summary>
    ''' Transposes the current xgex row into xgdet, with one row per xgex column holding the column
    ''' title and the cell value. A plan row with 6 columns gives 6 detail rows, and empty cells
    ''' show as "".
    ''' </summary>
    Private Sub xgdet_Load()

        ' populate the details grid view

        Dim i As Integer

        Try
            If loading Then
                Exit Sub
            End If

            ' With no plan rows or no current row there is nothing to show, and the old details
            ' are left as they are.
            If xgex.DataRows.Count < 1 Then
                Exit Sub
            End If

            If xgex.CurrentRow Is Nothing Then
                Exit Sub
            End If

            Dim rw As Xceed.Grid.DataRow = xgex.CurrentRow

            xgdet.DataRows.Clear()
            For i = 0 To xgex.Columns.Count - 1

                Dim dr As Xceed.Grid.DataRow = xgdet.DataRows.AddNew()

                dr.Cells(0).Value = xgex.Columns(i).Title

                If rw.Cells(i).Value Is Nothing Then
                    dr.Cells(1).Value = ""
                Else
                    dr.Cells(1).Value = rw.Cells(i).Value.ToString
                End If

                dr.EndEdit()

                dr = Nothing


            Next
        Catch ex As Exception
            err_msg_simple("xgdet_load", ex.Message)
        End Try

    End Sub

    Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.Click
        ' Status messages longer than 30 characters open in a message box so they can be read in
        ' full.
        If Len(ToolStripStatusLabel1.Text) > 30 Then
            msg_box(ToolStripStatusLabel1.Text, My.Forms.dbamdi)
        End If


    End Sub

    ''' <summary>
    ''' Shows the double-clicked cell in a message box only when its text is longer than 10
    ''' characters; an empty cell uses the grid's NullText.
    ''' </summary>
    Private Sub xgdet_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles xgdet.MouseDoubleClick


        Dim c As Xceed.Grid.Cell
        Dim s As String


        c = xgdet.CurrentCell

        If xgdet.DataRows.Count < 1 Then
            Exit Sub
        End If

        If c Is Nothing Then
            Exit Sub
        End If


        If Not TypeOf xgdet.CurrentRow Is Xceed.Grid.DataRow Then
            Exit Sub
        End If

        If IsNothing(c.Value) Then
            s = c.NullText
        Else
            s = c.Value.ToString
        End If

        If Len(s) > 10 Then
            MsgBox(s)
        End If

    End Sub

    ''' <summary>
    ''' Same rule as in xgdet: values longer than 10 characters open in a message box.
    ''' </summary>
    Private Sub xgex_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles xgex.MouseDoubleClick


        Dim c As Xceed.Grid.Cell
        Dim s As String


        c = xgex.CurrentCell

        If xgex.DataRows.Count < 1 Then
            Exit Sub
        End If

        If c Is Nothing Then
            Exit Sub
        End If


        If Not TypeOf xgex.CurrentRow Is Xceed.Grid.DataRow Then
            Exit Sub
        End If

        If IsNothing(c.Value) Then
            s = c.NullText
        Else
            s = c.Value.ToString
        End If

        If Len(s) > 10 Then
            MsgBox(s)
        End If

    End Sub

    Private Sub _menpg_0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menpg_0.Click
        Call Grid_Print(xgex)
    End Sub

    Private Sub _menpg_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _menpg_1.Click
        Call Grid_Print(xgdet)
    End Sub

    ''' <summary>
    ''' Resolves placeholders in an explain SQL text. For "D" and "3" it replaces &lt;queryno&gt;
    ''' and &lt;schema&gt;, ignoring case. For "C" the text goes through amend_idms_explain_sql.
    ''' Last, each "?" becomes the id, raw for "C" and quoted with doubled quotes otherwise, so an
    ''' id of O'X becomes 'O''X'.
    ''' </summary>
    Public Function replace_sql_parms(ByVal db As AQTDatabase, ByVal sql As String, Optional ByVal id As String = "") As String

        Dim prep As String

        ' Set before the error handler is armed, so a failure still returns the text as far as it
        ' was resolved, not an empty result.
        replace_sql_parms = sql
        On Error GoTo replace_sql_parms_err


        Select Case db.aqt_type
            Case "D", "3"
                replace_sql_parms = Replace(replace_sql_parms, "<queryno>", opt.db2explain_queryno.item(db), compare:=CompareMethod.Text)

                ' For type "3" the prefix is the plan schema plus a dot, or nothing when the
                ' schema is empty.
                If db2390_plan_schema = "" Then
                    prep = ""
                Else
                    prep = db2390_plan_schema & "."
                End If

                ' For type "D" the schema prefix ignores the type "3" setting: it is empty when
                ' the user's explain tables exist and "SYSTOOLS." otherwise.
                If db.aqt_type = "D" Then
                    If db.ExplainTablesExist Then
                        prep = ""
                    Else
                        prep = "SYSTOOLS."
                    End If
                End If


                replace_sql_parms = Replace(replace_sql_parms, "<schema>", prep, compare:=CompareMethod.Text)

            Case "C"

                replace_sql_parms = amend_idms_explain_sql(sql, opt.idms_access_plan_name.item(db), opt.idms_access_code_name.item(db))

        End Select


        If db.aqt_type = "C" Then
            prep = id
        Else
            ' With the default empty id, "?" becomes an empty quoted literal ''.
            prep = "'" & Replace(id, "'", "''") & "'"
        End If
        replace_sql_parms = Replace(replace_sql_parms, "?", prep)

        Exit Function


replace_sql_parms_err:
        err_msg_simple("replace_sql_parms", Err.Description)

    End Function

    ''' <summary>
    ''' Each option button passes its checked state and its index to the shared handler.
    ''' </summary>
    Private Sub _optsql_0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _optsql_0.CheckedChanged
        Call optsql_CheckedChanged(_optsql_0.Checked, 0)
    End Sub

    Private Sub _optsql_1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _optsql_1.CheckedChanged
        Call optsql_CheckedChanged(_optsql_1.Checked, 1)
    End Sub

    Private Sub _optsql_2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _optsql_2.CheckedChanged
        Call optsql_CheckedChanged(_optsql_2.Checked, 2)
    End Sub

    ''' <summary>
    ''' Button 0 deletes the selected plan, and button 1 deletes the other plans.
    ''' </summary>
    Private Sub _comdelthis_0_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _comdelthis_0.Click
        Call comdelthis_Click(0)
    End Sub

    Private Sub _comdelthis_1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _comdelthis_1.Click
        Call comdelthis_Click(1)
    End Sub

End Class
