Option Explicit On
Imports Xceed.Grid

''' <summary>
''' System Monitor: a monitor display of the admin configuration (an action of type "mon") for a
''' database. Its first query is run and each parameter's value is taken from the result: a source
''' "&lt;Q1.col&gt;" gives the column of the first row, "&lt;Q1.col:func&gt;" (max, min, sum, avg, count)
''' a summary of the column over the rows, any other source the skeleton filled from the first row.
''' Numbers past a parameter's warning or critical level are marked. The display's monitor objects
''' ("mon" entries) list the rows of their own query. Refreshed on demand or every few seconds.
''' </summary>
Friend Class admmon
    Inherits System.Windows.Forms.Form

    Public db As AQTDatabase
    Public dbg As AQTDBGroup
    Public admmon_dbs_changed As Boolean
    Public dbs_closed As Boolean

    Private adm As admobj
    Private action_no As Short
    Private pass_parms() As String
    Private loading As Boolean

    '--Opened from the Tools menu: the monitor displays of the database to choose from.
    Public Sub setvars()
        setvars(db, 0, Nothing)
    End Sub

    '--Opened for one monitor display (actno) of the admin configuration, with the passed parameters.
    Public Sub setvars(ByVal indb As AQTDatabase, ByVal actno As Short, ByVal parms() As String)
        db = indb
        dbg = db.db_group
        pass_parms = parms
        action_no = actno
        Me.MdiParent = dbamdi
        ' The parameter grid has two text columns, Caption and Value, 220 and 180 wide; the
        ' monitor-object grid gets its columns later, from each query it runs.
        grid_setup_xg(xg, True, False, "simple")
        grid_setcols_xg(xg, "Caption,Value", "220,180", False, "s,s")
        grid_setup_xg(xgmon, True, False, "simple")
        ' The database list comes first, and load_actions relies on dbg having been set just
        ' above.
        load_dbs()
        load_actions()
    End Sub

    Private Sub load_dbs()
        loading = True
        Databases.LoadComboBox(cmbdbs, db)
        loading = False
        admmon_dbs_changed = False
    End Sub

    '--The monitor displays of the database's admin configuration that hold for it.
    Private Sub load_actions()
        Dim act As admactionobj
        ' A value of -1 means no listed display has the requested number, so the first one in the
        ' list is chosen.
        Dim sel As Integer = -1
        loading = True
        cmbact.Items.Clear()
        For Each act In dbg.actions.admactions
            ' When another entry points to this one as its system_entry, only that customised copy
            ' is listed, so a display never appears twice.
            If is_customised(act) Then Continue For
            If (act.actiontype = "mon" Or act.menu_group = "mon") AndAlso sysadmin.adm_showif(db, act.ShowIf) Then
                ' The action number is kept as text in s2 and read back with CShort when a display
                ' is chosen.
                cmbact.Items.Add(New twovals(act.title, CStr(act.actionno)))
                If act.actionno = action_no Then sel = cmbact.Items.Count - 1
            End If
        Next
        loading = False
        If cmbact.Items.Count = 0 Then
            ToolStripStatusLabel1.Text = "The admin configuration of " & db.Name & " holds no monitor displays"
            Me.Text = "System Monitor - " & db.Name
            Exit Sub
        End If
        If sel < 0 Then sel = 0
        loading = True
        cmbact.SelectedIndex = sel
        loading = False
        ' This is read again because the chosen display may be the fallback rather than the number
        ' that was asked for.
        action_no = CShort(CType(cmbact.SelectedItem, twovals).s2)
        load_display()
    End Sub

    '--True for a system display that a customised copy (admmoncust) stands in for.
    Private Function is_customised(ByVal act As admactionobj) As Boolean
        ' Every action is scanned once for each candidate, so the cost grows with the square of
        ' the number of actions.
        For Each other As admactionobj In dbg.actions.admactions
            If other.system_entry Is act Then Return True
        Next
        Return False
    End Function

    '--A display customised in admmoncust is read again from the configuration, under its new number.
    Private Sub reload_customised()
        If Not sysadmin.admmoncust_changed Then Exit Sub
        ' The shared flag is cleared before reloading, so a later Activated event does not reload
        ' again.
        sysadmin.admmoncust_changed = False
        ' adm is the object handed to admmoncust, so its ActionNo, not the old action_no, picks
        ' the display that is reselected.
        If adm IsNot Nothing Then action_no = adm.ActionNo
        load_actions()
    End Sub

    Private Sub load_display()
        adm = New admobj
        If Not adm.get_parms(dbg, db, action_no) Then
            ' With adm left at Nothing, refresh_display and comcust do nothing until another
            ' display loads.
            adm = Nothing
            ToolStripStatusLabel1.Text = "The admin configuration has no monitor display " & action_no
            Exit Sub
        End If
        If pass_parms IsNot Nothing Then sysadmin.adm_get_passparms(adm, pass_parms, False)
        Me.Text = "System Monitor - " & db.Name & " - " & adm.title
        loading = True
        cmbmon.Items.Clear()
        For Each m As admmonobj In adm.MonObjs
            If sysadmin.adm_showif(db, m.ShowIf, adm) Then cmbmon.Items.Add(New ListItemObj(m.Caption, m))
        Next
        loading = False
        ' The monitor-object combo, its grid and its label show only when at least one "mon" entry
        ' passes its ShowIf.
        cmbmon.Visible = cmbmon.Items.Count > 0
        xgmon.Visible = cmbmon.Visible
        Label3.Visible = cmbmon.Visible
        comflags.Visible = dbg.monitor_switches > 0
        ' Items were just cleared, so refresh_display does not reach refresh_monobj here; setting
        ' the index on the next line fires the cmbmon handler, which loads the first object once.
        refresh_display()
        If cmbmon.Items.Count > 0 Then cmbmon.SelectedIndex = 0
    End Sub

    '--Runs the display's query and shows each parameter that is not hidden.
    Private Sub refresh_display()
        Dim m1, m2 As Boolean
        Dim numrows As Integer, numcols As Short, procok As Boolean
        Dim qcols As Collection = Nothing, emsg As String = ""
        Dim rows As New Collection
        ' The arrays are 1-based, and index 0 is unused; with no query, numcols stays 0 and every
        ' "<Q1.…>" source finds no column.
        Dim colnames(0) As String
        Dim firstrow(0) As String
        Dim dr As Xceed.Grid.DataRow
        Dim v As String

        If adm Is Nothing Then Exit Sub
        ' Membership in the open databases is checked only after dbs_closed has been set; choosing
        ' another database clears that flag.
        If dbs_closed AndAlso Not Databases.Databases.Contains(db.key) Then
            chkauto.Checked = False
            ToolStripStatusLabel1.Text = "The database has been closed"
            Exit Sub
        End If
        If adm.queries.Count > 0 Then
            Dim q As admquery = adm.queries.Item(1)
            ' Each non-empty skeleton of the first query fills its slot of sql_parms_value before
            ' get_sql builds the statement; an empty one leaves its slot unchanged.
            For i As Short = 1 To 4
                If q(i) <> "" Then sql_parms_value(i) = sysadmin.adm_gen_sql_obj(db, q(i), adm, m1, m2)
            Next
            rows = disp_colinfo_collection(db, q.get_sql(db, dbg), ToolStripStatusLabel1, Nothing, numrows, numcols, procok, True, qcols, emsg)
            If Not procok Then
                ToolStripStatusLabel1.Text = emsg
                Exit Sub
            End If
            ReDim colnames(numcols)
            ReDim firstrow(numcols)
            For c As Integer = 1 To numcols
                colnames(c) = CType(qcols(c), aqtdbinterface.aqtcolinfo).colname
                ' A cell that is Nothing in the first row becomes "".
                If rows.Count > 0 Then firstrow(c) = If(CType(rows(1), Collection)(c), "")
            Next
        End If
        xg.DataRows.Clear()
        For Each p As admparm In adm.Parameters
            v = parm_value(p.source, rows, colnames, firstrow, numcols)
            ' The value is stored before the hidden check, so hidden ("nnnn") parameters still
            ' carry a value for later skeletons.
            p.Value = v
            If p.showparm = "nnnn" Then Continue For
            dr = xg.DataRows.AddNew()
            dr.Cells(0).Value = p.parmname
            ' For data type "p", for example, "85" is shown as "85%"; an empty value stays empty.
            dr.Cells(1).Value = IIf(p.DataType = "p" And v <> "", v & "%", v)
            ' Critical before warning: a number at or past the level is marked.
            If p.DataType <> "c" And IsNumeric(v) Then
                ' With crit 90 and warn 75, a value of 95 turns the row salmon, 80 turns it yellow
                ' and 60 leaves it as it is; type "c" is never marked.
                If p.crit <> "" AndAlso IsNumeric(p.crit) AndAlso Val(v) >= Val(p.crit) Then
                    dr.BackColor = Color.Salmon
                ElseIf p.warn <> "" AndAlso IsNumeric(p.warn) AndAlso Val(v) >= Val(p.warn) Then
                    dr.BackColor = Color.Yellow
                End If
            End If
            dr.EndEdit()
        Next
        ToolStripStatusLabel1.Text = "Refreshed at " & VB6Format(Now, "hh:nn:ss")
        ' The chosen monitor object runs again, so its query sees the parameter values just set.
        If cmbmon.SelectedItem IsNot Nothing Then refresh_monobj()
    End Sub

    '--The value of a parameter source from the rows of the first query.
    Private Function parm_value(ByVal source As String, ByVal rows As Collection, ByVal colnames() As String, ByVal firstrow() As String, ByVal numcols As Short) As String
        Dim m1, m2 As Boolean
        Dim col As String = "", func As String = ""
        Dim c As Integer, n As Integer
        Dim total As Double, best As Double
        If Not (source.StartsWith("<Q1.") And source.EndsWith(">")) Then
            ' A source that is not of the "<Q1.…>" form is filled like a skeleton, with the first
            ' row and its column names as the values it can refer to.
            Return sysadmin.adm_gen_sql_obj(db, source, adm, m1, m2, 0, Nothing, Nothing, False, False, 1, firstrow, colnames, numcols)
        End If
        ' For "<Q1.CPU:max>" (12 characters), Mid from position 5 for 7 characters gives
        ' "CPU:max", which splits into column "CPU" and function "max".
        split_two(Mid(source, 5, Len(source) - 5), ":", col, func, True)
        For c = 1 To numcols
            If StrComp(colnames(c), col, CompareMethod.Text) = 0 Then Exit For
        Next
        ' The column name is matched without regard to case; when nothing matches, the loop ends
        ' with c at numcols + 1, so "" is returned, also when there are no columns at all.
        If c > numcols Then Return ""
        If LCase(func) = "count" Then Return CStr(rows.Count)
        ' With no function, or no rows, the first-row value is returned; this also keeps avg from
        ' dividing by zero.
        If func = "" Or rows.Count = 0 Then Return firstrow(c)
        n = 0
        For Each r As Collection In rows
            ' Val turns a Nothing or non-numeric cell into 0, and that 0 still counts towards sum
            ' and avg.
            Dim x As Double = Val(If(r(c), ""))
            n = n + 1
            total = total + x
            ' The first value seeds best, so max and min also work when every value is negative.
            If n = 1 Then
                best = x
            ElseIf LCase(func) = "max" Then
                best = Math.Max(best, x)
            ElseIf LCase(func) = "min" Then
                best = Math.Min(best, x)
            End If
        Next
        Select Case LCase(func)
            Case "sum" : Return CStr(total)
            ' For the values 10, 20 and 25, the total is 55 and n is 3, giving 18.33.
            Case "avg" : Return CStr(Math.Round(total / n, 2))
            Case "max", "min" : Return CStr(best)
        End Select
        ' An unknown function falls back to the first-row value.
        Return firstrow(c)
    End Function

    '--The rows of the chosen monitor object's query: its parameters filled from the display's values, its where clause added.
    Private Sub refresh_monobj()
        Dim m As admmonobj = CType(cmbmon.SelectedItem, ListItemObj).data
        Dim m1, m2 As Boolean
        Dim sql As String
        Dim i As Short = 0
        ' The query number comes from Val, so text that is not a number looks up query 0; the
        ' lookup is tried with the flag True, then with False.
        sql = sysadmin.adm_get_query_text(dbg, CShort(Val(m.Query)), True)
        If sql = "" Then sql = sysadmin.adm_get_query_text(dbg, CShort(Val(m.Query)), False)
        If sql = "" Then
            ToolStripStatusLabel1.Text = "The admin configuration has no query " & m.Query
            Exit Sub
        End If
        If m.Where <> "" Then sql = sql & " where " & sysadmin.adm_gen_sql_obj(db, m.Where, adm, m1, m2)
        ' Slots are numbered by non-empty entries only, so "a,,b" fills slots 1 and 2.
        For Each p As String In Split(m.Parms, ",")
            If Trim(p) = "" Then Continue For
            i = i + 1
            sql_parms_value(i) = sysadmin.adm_gen_sql_obj(db, Trim(p), adm, m1, m2)
        Next
        grid_load_xg(sql)
    End Sub

    Private Sub grid_load_xg(ByVal sql As String)
        Dim numrows As Integer, numcols As Short, procok As Boolean
        Dim qcols As Collection = Nothing, emsg As String = ""
        Dim rows As Collection = disp_colinfo_collection(db, sql, ToolStripStatusLabel1, Nothing, numrows, numcols, procok, True, qcols, emsg)
        Dim names As String = ""
        If Not procok Then
            ToolStripStatusLabel1.Text = emsg
            Exit Sub
        End If
        For c As Integer = 1 To numcols
            names = concat(names, CType(qcols(c), aqtdbinterface.aqtcolinfo).colname, ",")
        Next
        ' The grid's columns are rebuilt from the names the query returns, joined with commas,
        ' each time it runs.
        grid_setcols_xg(xgmon, names)
        For Each r As Collection In rows
            Dim dr As Xceed.Grid.DataRow = xgmon.DataRows.AddNew()
            For c As Integer = 1 To numcols
                ' Row fields are 1-based and grid cells are 0-based.
                dr.Cells(c - 1).Value = r(c)
            Next
            dr.EndEdit()
        Next
    End Sub

    Private Sub cmbact_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbact.SelectedIndexChanged
        If loading Or cmbact.SelectedItem Is Nothing Then Exit Sub
        action_no = CShort(CType(cmbact.SelectedItem, twovals).s2)
        load_display()
    End Sub

    Private Sub cmbmon_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbmon.SelectedIndexChanged
        If loading Or cmbmon.SelectedItem Is Nothing Then Exit Sub
        refresh_monobj()
    End Sub

    Private Sub cmbdbs_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbdbs.SelectedIndexChanged
        Dim newdb As AQTDatabase = Databases.GetComboItem(cmbdbs)
        ' Choosing the database already shown, or an event during loading, changes nothing.
        If loading Or newdb Is Nothing OrElse Object.Equals(newdb, db) Then Exit Sub
        db = newdb
        dbg = db.db_group
        dbs_closed = False
        adm = Nothing
        xg.DataRows.Clear()
        ' The old action_no is kept, so a display with the same number is reselected if the new
        ' database's configuration lists it; otherwise the first one is.
        load_actions()
    End Sub

    Private Sub admmon_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        ' The database list is reloaded only once admmon_dbs_changed has been set, and load_dbs
        ' clears it again.
        If admmon_dbs_changed Then load_dbs()
        reload_customised()
    End Sub

    Private Sub comref_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comref.Click
        refresh_display()
    End Sub

    Private Sub chkauto_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkauto.CheckedChanged, nudint.ValueChanged
        ' Both the checkbox and the interval spinner land here; the interval is in seconds, so 10
        ' gives 10000 ms.
        tmrmon.Interval = CInt(nudint.Value) * 1000
        tmrmon.Enabled = chkauto.Checked
    End Sub

    Private Sub tmrmon_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrmon.Tick
        ' A refresh still running (or a query on the connection) waits for the next tick.
        If db.doingquery Then Exit Sub
        ' The timer is off while the refresh runs and comes back on only if automatic refresh is
        ' still checked.
        tmrmon.Enabled = False
        refresh_display()
        tmrmon.Enabled = chkauto.Checked
    End Sub

    Private Sub comcust_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comcust.Click
        If adm Is Nothing Then Exit Sub
        Dim f As New admmoncust
        f.adm = adm
        f.db = db
        f.ShowDialog()
        ' Any change made in the dialog is picked up as soon as it closes, without waiting for the
        ' next Activated event.
        reload_customised()
    End Sub

    Private Sub comflags_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comflags.Click
        Dim f As New dbamonflags
        f.db = db
        f.ShowDialog()
    End Sub

    Private Sub comclose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles comclose.Click
        Me.Close()
    End Sub

    Private Sub admmon_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' Stopping the timer keeps a tick from refreshing a form that has closed.
        tmrmon.Enabled = False
    End Sub
End Class
