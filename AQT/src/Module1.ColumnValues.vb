' Fetches the distinct values of one column from a table or parenthesised subselect, and returns
' them as a Collection or loads them into an Xceed combo box. Progress and result messages go to a
' status label, and a module-level abort flag is checked before each row. The get_vals_extended
' variants show the dbavals dialog first, then read the module-level get_vals_* fields and run the
' fetch only when get_vals_db is set. Helpers also reset query, table-list and connection records
' to empty defaults, and flatten a TreeView depth-first. The remaining helpers load, delete and
' match registry-stored option profiles, and open a chart layout file into a chart control.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Xceed.Chart
Imports aqtdbinterface

Partial Module Module1

    'only displays the collection of values and doesnt let user select fields
    Public Function get_vals_coll(ByRef db As AQTDatabase, ByRef cname As String, ByRef stat As ToolStripStatusLabel, ByRef comabort As Button, ByRef valtname As String, Optional ByRef wclause As String = "", Optional ByRef numrows As Integer = 500, Optional ByVal coltype As String = "", Optional ByRef return_coltype As Short = 0, Optional use_colname_asis As Boolean = False, Optional ByVal abortbutton As ToolStripButton = Nothing, Optional ByRef return_collen As Integer = 0, Optional ByVal alt_msg As Boolean = False, Optional ByVal actual_colname As String = "") As Collection

        ' Any runtime error jumps to err_handler, which reports it and then falls through to
        ' exit_sub, so the query is still closed and the collection built so far is returned.
        On Error GoTo err_handler
        Dim i As Short
        Dim procname As String = "get_vals_coll"

        Dim sql As String

        Dim qstring As String = ""
        Dim q As New Collection
        Dim ok As Boolean
        Dim rowsread As Integer
        Dim cn As String
        Dim vals() As String
        Dim val1 As String
        Dim vq As aqtquery = Nothing
        Dim linecount As Integer
        Dim coldelim As String 'col delim is by table
        ok = False

        sql = ""
        linecount = 0
        coldelim = ""
        Cursor.Current = Cursors.WaitCursor

        Dim asyncmsg As String
        ' The status text offers the Abort hint only when the database is in async mode.
        If opt.asyncmode(db) Then
            asyncmsg = ". Click on Abort to cancel."
        Else
            asyncmsg = ""
        End If

        stat.Text = "Getting values for column " & cname & " in table " & valtname & asyncmsg

        ' Lets the status label repaint before the query runs.
        DoEvents()

        If dbug Then mod_trace(procname, cname, valtname)
        ' abort is module-level state that the row loop checks, so it is cleared here to stop a
        ' leftover abort from ending this fetch at once.
        abort = False

        Dim tabnameinsql As String = valtname 'determine actual name to put in sql
        ' A table name starting with "(" is a subselect and gets the alias a, so "(select x from
        ' t)" becomes "(select x from t) a ".
        If VB.Left(tabnameinsql, 1) = "(" Then 'can use a subselect in a table list... must give it a name
            tabnameinsql = tabnameinsql & " a "
        End If

        ' Unless use_colname_asis is set, the name is formatted for this database; in both cases
        ' format_col_name_add_function then applies coltype. wclause is pasted in unchanged, so it
        ' must carry its own WHERE keyword: with column price and wclause "WHERE price > 0" the
        ' statement is SELECT DISTINCT price FROM t WHERE price > 0 ORDER BY 1.
        If Not use_colname_asis Then
            cn = format_col_name(db, cname)
        Else
            cn = cname
        End If
        cn = format_col_name_add_function(db, cn, coltype)

        'order by limits how many rows actually retrieved so only 1 value per column
        'output from each table is generated
        sql = "SELECT DISTINCT " & cn & " FROM " & tabnameinsql & " " & wclause & " ORDER BY 1"

        'get ALL values of returnval
        If do_sql_new(db, sql, numrows, opt.maxcol(db), Nothing, "P", ok, qstring, i, False, stat, comabort, vq, True, False, False, False, False, Nothing, Nothing, True, False, 1, False, 1, False, False, False, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, abortbutton) = False Then

        End If
        ' The Boolean result of do_sql_new is ignored; success is judged by ok and by i, which
        ' then sizes the fetch buffer. On failure the status shows qstring and the empty
        ' collection is returned.
        If Not ok Or i = 0 Then
            stat.Text = "Get Values failed with: " & qstring
            GoTo exit_sub
        End If

        ' FetchOne fills vals by column, and only element 1, the single selected column, is read
        ' below.
        ReDim vals(i)
        ' The first result column's type and precision are handed back through the ByRef
        ' return_coltype and return_collen.
        return_coltype = vq.Columns(1).coltype
        return_collen = vq.Columns(1).colprec
        If Not comabort Is Nothing Then comabort.Enabled = True

        rowsread = 0
        ' Stops when FetchOne returns nonzero (no more rows or an error) or after numrows rows,
        ' 500 by default.
        Do While vq.FetchOne(vals, opt.maxcol(db), , True) = 0 And rowsread < numrows
            ' Checked before the row is counted, so the message reports only rows already added;
            ' the flag is reset so the next fetch is not aborted at once.
            If abort Then
                abort = False
                stat.Text = "Get Values aborted after " & rowsread & " rows"
                GoTo exit_sub
            End If
            rowsread = rowsread + 1

            ' A NULL value is replaced by the database's configured null display text, and other
            ' values lose trailing spaces.
            If VB.IsNothing(vals(1)) Then
                val1 = opt.null_display(db)
            Else
                val1 = RTrim(vals(1))
            End If

            ' Added without a key, so the collection keeps the query's order and allows repeated
            ' strings.
            q.Add(val1)
        Loop

        ' A non-empty qstring from do_sql_new is shown instead of the count message.
        If VB.Len(qstring) > 0 Then
            stat.Text = qstring
        Else
            ' Reading exactly numrows rows counts as truncated: with numrows 500 and 500 rows
            ' read, the text is "First 500 values", even if the column has exactly 500 distinct
            ' values.
            If rowsread < numrows Then
                stat.Text = format_word("value", rowsread)
            Else
                stat.Text = "First " & numrows & " values"
            End If
            stat.Text = stat.Text & " retrieved for column "
            ' alt_msg names actual_colname and the qualified table.column instead of just cname.
            If alt_msg Then
                stat.Text = stat.Text & actual_colname & " from " & valtname & "." & cname
            Else
                stat.Text = stat.Text & cname
            End If
        End If
        GoTo exit_sub

err_handler:
        err_msg_simple(procname, Err.Description, "")
        stat.Text = "Get Values failed with: " & errmsg

exit_sub:
        ' exit_sub is reached on success, failure, abort and error alike, so the query is closed
        ' whenever one was opened.
        If VB.IsNothing(vq) = False Then
            vq.CloseQuery(procname)
            If dbug Then mod_trace_spacer()
        End If
        Cursor.Current = Cursors.Default
        If Not comabort Is Nothing Then comabort.Enabled = False
        Return q
    End Function

    ''' <summary>
    ''' Fills lstval through get_vals or, when cbe is given, fills cbe through get_vals_xg. The
    ''' table, column, where clause, item count and type come from the get_vals_* fields as they
    ''' stand after the dialog closes, not from the arguments.
    ''' </summary>
    Public Sub get_vals_extended(ByRef db As AQTDatabase, ByRef cname As String, ByRef lstval As ListBox, ByRef stat As ToolStripStatusLabel, ByRef comabort As Button, ByRef valtname As String, ByRef frm As Form, Optional ByRef cbe As Xceed.Editors.WinComboBox = Nothing, Optional ByRef coltype As String = "", Optional ByVal abortbutton As ToolStripButton = Nothing)
        'get out the tablename
        If get_vals_tname = valtname And get_vals_cname = cname Then
            ' The dialog is preloaded with the previous val1, val2 and opt only when the same
            ' table and column are asked for again; otherwise opt starts at 0.
            dbavals.val1 = get_vals_val1
            dbavals.val2 = get_vals_val2
            dbavals.opt = get_vals_opt
        Else
            dbavals.opt = 0
        End If
        dbavals.db = db
        dbavals.cname = cname
        dbavals.ToolStripStatusLabel1 = stat
        dbavals.comabort = comabort
        dbavals.valtname = valtname
        ' Cleared before the dialog so that an earlier where clause is not carried into this
        ' fetch.
        get_vals_where = ""

        dbavals.ShowDialog()

        ' coltype is ByRef, so the caller receives the type chosen through the dialog.
        coltype = get_vals_coltype

        ' When get_vals_db is Nothing after the dialog, nothing is fetched and the target list is
        ' left as it was.
        If VB.IsNothing(get_vals_db) = False Then
            If VB.IsNothing(cbe) Then
                get_vals(get_vals_db, get_vals_cname, lstval, stat, comabort, get_vals_tname, get_vals_where, get_vals_numitems, coltype, abortbutton)
            Else
                get_vals_xg(get_vals_db, get_vals_cname, cbe, stat, comabort, get_vals_tname, get_vals_where, get_vals_numitems, coltype, abortbutton)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same flow as the ListBox overload, except that get_vals receives an extra trailing 0.
    ''' </summary>
    Public Sub get_vals_extended(ByRef db As AQTDatabase, ByRef cname As String, ByRef lstval As ComboBox, ByRef stat As ToolStripStatusLabel, ByRef comabort As Button, ByRef valtname As String, ByRef frm As Form, Optional ByRef cbe As Xceed.Editors.WinComboBox = Nothing, Optional ByRef coltype As String = "", Optional ByVal abortbutton As ToolStripButton = Nothing)
        'get out the tablename
        If get_vals_tname = valtname And get_vals_cname = cname Then
            dbavals.val1 = get_vals_val1
            dbavals.val2 = get_vals_val2
            dbavals.opt = get_vals_opt
        Else
            dbavals.opt = 0
        End If
        dbavals.db = db
        dbavals.cname = cname
        dbavals.ToolStripStatusLabel1 = stat
        dbavals.comabort = comabort
        dbavals.valtname = valtname
        get_vals_where = ""

        dbavals.ShowDialog()

        coltype = get_vals_coltype

        If VB.IsNothing(get_vals_db) = False Then
            If VB.IsNothing(cbe) Then
                get_vals(get_vals_db, get_vals_cname, lstval, stat, comabort, get_vals_tname, get_vals_where, get_vals_numitems, coltype, abortbutton, 0)
            Else
                get_vals_xg(get_vals_db, get_vals_cname, cbe, stat, comabort, get_vals_tname, get_vals_where, get_vals_numitems, coltype, abortbutton)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the fetched Collection, or Nothing when get_vals_db is unset after the dialog. A
    ''' failed fetch instead returns an empty collection, so callers can tell the two cases apart.
    ''' </summary>
    Public Function get_vals_extended_coll(ByRef db As AQTDatabase, ByRef cname As String, ByRef stat As ToolStripStatusLabel, ByRef comabort As Button, ByRef valtname As String, ByRef frm As Form, Optional ByRef coltype As String = "", Optional ByVal abortbutton As ToolStripButton = Nothing, Optional ByVal alt_msg As Boolean = False, Optional ByVal actual_colname As String = "") As Collection
        'get out the tablename
        If get_vals_tname = valtname And get_vals_cname = cname Then
            dbavals.val1 = get_vals_val1
            dbavals.val2 = get_vals_val2
            dbavals.opt = get_vals_opt
        Else
            dbavals.opt = 0
        End If
        dbavals.db = db
        dbavals.cname = cname
        dbavals.ToolStripStatusLabel1 = stat
        dbavals.comabort = comabort
        dbavals.valtname = valtname
        get_vals_where = ""

        dbavals.ShowDialog()

        coltype = get_vals_coltype

        If VB.IsNothing(get_vals_db) = False Then
            ' Passes 0 for return_coltype and return_collen, so the column type and length are not
            ' handed back to this function's caller.
            Return get_vals_coll(get_vals_db, get_vals_cname, stat, comabort, get_vals_tname, get_vals_where, get_vals_numitems, coltype, 0, False, abortbutton, 0, alt_msg, actual_colname)
        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' Runs the same DISTINCT query as get_vals_coll but always formats the column name, defaults
    ''' to 200 rows, and adds each value as a one-cell row of cbe.
    ''' </summary>
    Public Sub get_vals_xg(ByRef db As AQTDatabase, ByRef cname As String, ByRef cbe As Xceed.Editors.WinComboBox, ByRef stat As ToolStripStatusLabel, ByRef comabort As Button, ByRef valtname As String, Optional ByRef wclause As String = "", Optional ByRef numrows As Integer = 200, Optional ByVal coltype As String = "", Optional abortbutton As ToolStripButton = Nothing, Optional ByVal alt_msg As Boolean = False, Optional ByVal actual_colname As String = "")
        On Error GoTo err_handler
        Dim i As Short

        Dim sql As String

        Dim qstring As String = ""
        Dim ok As Boolean
        Dim rowsread As Integer
        Dim cn As String
        Dim vals() As String
        Dim val1 As String
        Dim vq As aqtdbinterface.aqtquery = Nothing
        ok = False

        sql = ""
        rowsread = 0
        Cursor.Current = Cursors.WaitCursor
        If dbug Then mod_trace("get_vals", cname, valtname)
        abort = False

        Dim tabnameinsql As String = valtname 'determine actual name to put in sql
        ' The combo is emptied before the query, so a failed or aborted fetch leaves it empty or
        ' partial.
        cbe.Items.Clear()
        If VB.Left(tabnameinsql, 1) = "(" Then 'can use a subselect in a table list... must give it a name
            tabnameinsql = tabnameinsql & " a "
        End If

        cn = format_col_name(db, cname)
        cn = format_col_name_add_function(db, cn, coltype)

        'order by limits how many rows actually retrieved so only 1 value per column
        'output from each table is generated
        sql = "SELECT DISTINCT " & cn & " FROM " & tabnameinsql & " " & wclause & " ORDER BY 1"

        'get ALL values of returnval
        If do_sql_new(db, sql, numrows, opt.maxcol(db), Nothing, "P", ok, qstring, i, False, stat, comabort, vq, True, False, False, False, False, Nothing, Nothing, True, False, 1, False, 1, False, False, False, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, abortbutton) = False Then

        End If
        If Not ok Or i = 0 Then
            stat.Text = "Get Values failed with: " & qstring
            GoTo exit_sub
        End If

        ReDim vals(i)

        rowsread = 0
        ' This loop stops at numrows rows. The "First N values" message below depends on this
        ' same limit.
        Do While vq.FetchOne(vals, opt.maxcol(db), , True) = 0 And rowsread < numrows
            ' comabort is used here and at exit_sub without a Nothing check, so callers must pass
            ' a button.
            If abort Then
                abort = False
                stat.Text = "Get Values aborted after " & rowsread & " rows"
                GoTo exit_sub
            End If
            rowsread = rowsread + 1
            ' The abort button is enabled only once the first row has arrived.
            If rowsread = 1 Then
                comabort.Enabled = True
            End If

            If IsNothing(vals(1)) Then
                val1 = opt.null_display(db)
            Else
                val1 = RTrim(vals(1))
            End If

            ' Values that are empty or all spaces appear as "(blank)" so they remain selectable.
            If Len(Trim(val1)) = 0 Then
                cbe.Items.Add(New Object() {"(blank)"})
            Else
                cbe.Items.Add(New Object() {val1})
            End If
            ' Processes pending UI events after each row so that an Abort click can set the flag
            ' before the next fetch.
            Application.DoEvents()
        Loop
        If stat Is Nothing Then Exit Sub 'stat and other gui items may have closed meanwhile

        If Len(qstring) > 0 Then
            stat.Text = qstring
        Else
            If rowsread < numrows Then
                stat.Text = format_word("value", rowsread)
            Else
                stat.Text = "First " & numrows & " values"
            End If
            stat.Text = stat.Text & " retrieved for column "
            If alt_msg Then
                stat.Text = stat.Text & actual_colname & " from " & valtname & "." & cname
            Else
                stat.Text = stat.Text & cname
            End If
        End If
        GoTo exit_sub

err_handler:
        err_msg_simple("get_vals", Err.Description, "")
        ' stat may already be gone, so it is checked before writing the failure message.
        If Not stat Is Nothing Then stat.Text = "Get Values failed with: " & errmsg

exit_sub:
        If VB.IsNothing(vq) = False Then
            vq.CloseQuery("get_vals")
            ' Releasing vq here means a later pass through exit_sub does not close it again.
            vq = Nothing
            If dbug Then mod_trace_spacer()
        End If
        Cursor.Current = Cursors.Default
        comabort.Enabled = False
    End Sub

    ''' <summary>
    ''' Creates qi when it is Nothing, which reaches the caller through ByRef, and resets every
    ''' field, giving it a fresh, empty table_list.
    ''' </summary>
    Public Sub init_query_info_type(ByRef qi As query_info) 'as in qi = init()
        If qi Is Nothing Then qi = New query_info
        qi.sql = ""
        qi.db = Nothing
        qi.stmt_type = ""
        qi.type = ""
        qi.procquery = False
        qi.procname = ""
        qi.tabname = ""
        qi.tabname_quoted = ""
        qi.wrapper = ""
        qi.tabs_count = 0
        qi.groupquery = False
        qi.distinct = False
        qi.into = ""
        qi.tablist = ""
        qi.collist = ""
        qi.Where = ""
        qi.group = ""
        qi.having = ""
        qi.order = ""
        qi.numtabs = 0
        qi.ReadOnly_Renamed = False
        qi.tab1 = ""
        qi.tab1_quoted = ""
        qi.pos_sel = 0
        qi.pos_from = 0
        qi.pos_having = 0
        qi.pos_order = 0
        qi.pos_where = 0
        qi.pos_group = 0
        qi.pos_collist = 0
        qi.table_list = New VB.Collection
    End Sub

    ''' <summary>
    ''' Same reset pattern for a table-list entry, with a new empty cols collection.
    ''' </summary>
    Public Sub unused_init_tablist_type(ByRef tt As tablist_type) 'as in tt = init()
        If tt Is Nothing Then tt = New tablist_type
        tt.dbname = ""
        tt.correl = ""
        tt.tabname = ""
        tt.tabname_quoted = ""
        tt.unqual_tabname = ""
        tt.unqualified_tabname = ""
        tt.quoted = False
        tt.got_cols = False
        tt.got_pks = False
        tt.got_fks = False
        tt.Left_Renamed = 0
        tt.Width = 0
        tt.Top = 0
        tt.Height = 0
        tt.f = Nothing
        tt.deleted_flag = False
        tt.qual_tabname = ""
        tt.subselect = ""
        tt.genned = False
        tt.db = Nothing
        tt.cols = New VB.Collection
    End Sub

    ''' <summary>
    ''' Unlike the other initializers, this creates no instance and only clears the five fields.
    ''' </summary>
    Public Sub init_sql_tabs(ByRef st As sqlcolumn_type)
        st.colname = ""
        st.coltype = ""
        st.coldesc = ""
        st.pkcol = False
        st.insql = False
    End Sub

    ''' <summary>
    ''' Creates the record if needed and clears its connection fields, credentials included.
    ''' </summary>
    Public Sub init_DB_list_type(ByRef db As DB_list_type) 'as in db = init()
        If db Is Nothing Then db = New DB_list_type
        db.dbs = ""
        db.uid = ""
        db.pwd = ""
        db.database = ""
        db.prompt_type = 0
        db.oracle_priv = ""
        db.Desc = ""
        db.connect_string = ""
        db.connect_on_start = False
    End Sub

    Public Sub unused_init_colexpression_type(ByRef ce As String) 'as in ce = init()
    End Sub


    ''' <summary>
    ''' Collects nodes depth-first, each parent before its children: top node A with children B and
    ''' C, and B with child D, gives A, B, D, C.
    ''' </summary>
    Public Function get_all_nodes(ByVal tv As Windows.Forms.TreeView) As Collection
        Dim toplevel_node As Windows.Forms.TreeNode
        Dim tmpcoll As New Collection
        For Each toplevel_node In tv.Nodes
            tmpcoll.Add(toplevel_node)
            get_all_nodes_of_node(toplevel_node, tmpcoll)
        Next
        get_all_nodes = tmpcoll
    End Function

    ''' <summary>
    ''' Recursion depth equals tree depth, and every level appends to the same coll.
    ''' </summary>
    Private Sub get_all_nodes_of_node(ByVal nod As Windows.Forms.TreeNode, ByVal coll As Collection)
        Dim newnode As Windows.Forms.TreeNode
        For Each newnode In nod.Nodes
            coll.Add(newnode)
            get_all_nodes_of_node(newnode, coll)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds OptionProfiles from the registry. A machine-level Profiles key, if present,
    ''' replaces the per-user one and marks every loaded profile locked; with neither key, the
    ''' collection stays empty.
    ''' </summary>
    Public Sub LoadOptionProfiles()
        Dim pf As AQTOptionProfile
        Dim i As Short
        Dim svys() As String
        Dim svy As String
        Dim subkey As String
        Try
            OptionProfiles = New Collection
            OptionProfiles_Locked = False
            subkey = "Profiles" 'if Options.Profile is locked, it overrides =current user= profile list
            Dim myKey As RegistryKey = Registry.LocalMachine.OpenSubKey(LocalMachineRegName & subkey)
            If myKey Is Nothing Then
                myKey = Registry.CurrentUser.OpenSubKey(CurrentUserRegName & subkey) 'subkey name is profile name
                If myKey Is Nothing Then Exit Sub
                OptionProfiles_Locked = False
            Else
                OptionProfiles_Locked = True
            End If
            ' Each value's data is passed to the AQTOptionProfile constructor, and its value name
            ' becomes the collection key.
            Dim ss As Short = myKey.ValueCount
            If ss > 0 Then
                svys = myKey.GetValueNames()
                For i = 0 To ss - 1
                    svy = svys(i)
                    ' Skips the key's unnamed default value.
                    If svy <> "" Then 'profile
                        pf = New AQTOptionProfile(myKey.GetValue(svy), OptionProfiles_Locked)
                        pf.LoadProfileOptions()
                        OptionProfiles.Add(pf, svy)
                    End If
                Next
            End If
            myKey.Close()
        Catch ex As Exception
            err_msg_simple("Code > LoadOptionProfiles: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Opens, or creates, the per-user Profiles key and removes every named value. The
    ''' machine-level key and the in-memory OptionProfiles collection are left untouched.
    ''' </summary>
    Public Sub DeleteOptionProfiles()
        Dim i As Short
        Dim svys() As String

        Try
            Dim myKey As RegistryKey = Registry.CurrentUser.CreateSubKey(CurrentUserRegName & "Profiles") 'subkey name is profile name
            If myKey Is Nothing Then Exit Sub
            Dim ss As Short = myKey.ValueCount
            If ss > 0 Then
                svys = myKey.GetValueNames()
                For i = 0 To ss - 1
                    If svys(i) <> "" Then
                        myKey.DeleteValue(svys(i))
                    End If
                Next
            End If
            myKey.Close()
        Catch ex As Exception
            err_msg_simple("Code > DelOptProf: ", ex.Message, "")
        End Try

    End Sub

    'find first matching option profile if any match this database
    Public Function GetProfileForDbs(ByVal db As AQTDatabase) As AQTOptionProfile
        ' An empty profile field acts as a wildcard, and non-empty fields must match
        ' case-insensitively. The first matching profile in collection order wins, so a profile
        ' with DSN "Sales" and all other fields empty matches a connection to SALES under any
        ' user. An exception leaves the result Nothing.
        GetProfileForDbs = Nothing
        Try
            For Each cc As AQTOptionProfile In OptionProfiles
                Dim matches As Boolean = True
                ' The DSN test sets matches outright, and each later test can only clear it.
                If cc.DSN <> "" Then matches = (StrComp(cc.DSN, db.dsn_name, CompareMethod.Text) = 0)
                If cc.DBType <> "" Then matches = matches And (StrComp(cc.DBType, db.aqt_type, CompareMethod.Text) = 0)
                If cc.Database <> "" Then matches = matches And (StrComp(cc.Database, db.logon_database, CompareMethod.Text) = 0)
                If cc.UserId <> "" Then matches = matches And (StrComp(cc.UserId, db.uid, CompareMethod.Text) = 0)
                If cc.OraclePriv <> "" Then matches = matches And (StrComp(cc.OraclePriv, db.oracleuser, CompareMethod.Text) = 0)
                If matches Then
                    GetProfileForDbs = cc
                    Exit For
                End If
            Next
        Catch ex As Exception
            If dbug Then mod_trace("GetProfForDBs", ex.Message)
        End Try
    End Function
    'find Name of profile matching a db connection. call only after connection is verified
    Public Function GetProfileName(ByVal db As AQTDatabase) As String
        ' Returns "" when either db or its OptProfile is Nothing.
        GetProfileName = ""
        If VB.IsNothing(db) = False Then If VB.IsNothing(db.OptProfile) = False Then GetProfileName = db.OptProfile.ProfileName
    End Function

    'open and display xac chart file directly without need to display scripts pane
    Public Sub do_chart(ByVal xc As ChartControl, ByVal chartfile As String)
        Dim ac As aqtchart
        Try
            ' The chart control is wrapped in aqtchart, and any failure in creating or loading is
            ' reported rather than raised.
            ac = New aqtchart(xc)
            ' The control is shown before loading, so it stays visible even if the layout fails to
            ' load. Any error is reported.
            xc.Visible = True
            Call ac.LoadLayoutFile(xc, chartfile, True, True)
        Catch ex As Exception
            err_msg_simple("do_chart", ex.Message, "")
        End Try
    End Sub

End Module
