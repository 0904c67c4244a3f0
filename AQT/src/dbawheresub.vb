''' <summary>
''' Dialog that builds or edits a bracketed subselect, either for comparing against a column in a
''' where clause or as a column expression, depending on IsWhereClause. The caller sets db, qb,
''' pass_sql and IsWhereClause before showing it. On load, set_subselect_value parses pass_sql into
''' the table, column, function and where fields, or falls back to raw query text when the SQL has
''' more than one table or column. Helper buttons open the shared table picker, text editor and join
''' dialogs, which pass data back through module-level variables such as txtdetail, seltabs and
''' seljoins. Save rebuilds the SQL with set_subselect into pass_sql and sets pass_rc to 1; cancel
''' changes neither.
''' </summary>
Friend Class dbawheresub
    Inherits System.Windows.Forms.Form

    Friend db As AQTDatabase
    Friend qb As aqtQB
    Public pass_sql As String
    ''' <summary>
    ''' Set to 1 only by save, so after a cancel it keeps whatever value the caller gave it.
    ''' </summary>
    Public pass_rc As Short
    Public IsWhereClause As Boolean

    Private Sub comstab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comstab.Click
        dbanewtab_tabonly = False
        dbanewtab_schemaonly = False
        ' The table picker is configured through module-level flags and its own fields, and it
        ' returns its results in seltabs, seltabsnum and seljoins.
        dbanewtab_comfrom = "C"
        dbanewtab.showdblist = False
        dbanewtab.allow_diffdb = False
        dbanewtab.showcopy = False
        dbanewtab.db = db
        dbanewtab.dbg = db.db_group
        dbanewtab.QB = qb
        dbanewtab.title = "Select Table"
        dbanewtab_type = ""
        dbanewtab.ShowDialog()
        ' Only the first picked table is used. Passing "" as the column name makes load_collist
        ' select the first column, which fires cmbscol_SelectedIndexChanged and fills the function
        ' list.
        If seltabsnum > 0 Then
            txtstab.Text = seltabs(1).tabname_quoted
            Call load_collist(seltabs(1).Schema, seltabs(1).tabname, "")
        End If
        ' The where text comes from the first returned join, with each join column prefixed by the
        ' correlation "a".
        If seljoins.Count > 0 Then
            Dim jn As QTabJoin = seljoins(1)
            Dim jc As QTabJoinCol
            Dim joinrel As String = ""
            For Each jc In jn.JoinCols
                joinrel = joinrel & "a." & jc.colname & " = " & jc.rel_colname
            Next jc
            txtsw.Text = joinrel
        End If
    End Sub

    Private Sub comself_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comself.Click
        ' dbatxtdetail edits the shared txtdetail variable, which is copied back after the modal
        ' dialog closes; the next two handlers use the same pattern.
        txtdetail = cmbsfunc.Text
        dbatxtdetail.ShowDialog()
        cmbsfunc.Text = txtdetail
    End Sub

    Private Sub comdetsw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdetsw.Click
        txtdetail = txtsw.Text
        dbatxtdetail.ShowDialog()
        txtsw.Text = txtdetail
    End Sub

    Private Sub comquery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comquery.Click
        txtdetail = txtquery.Text
        dbatxtdetail.ShowDialog()
        txtquery.Text = txtdetail
    End Sub

    Private Sub cmbscol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbscol.SelectedIndexChanged
        'put selected column into the function select test
        On Error GoTo err_handler
        If cmbscol.SelectedItem Is Nothing Then Exit Sub
        Dim ci As ListItemObj = cmbscol.SelectedItem
        Dim cname As String = ci.Data

        ' Rebuilds the function choices using the selected item's Data value.
        build_func_combobox(db, cmbsfunc, cname, True, "", True)

        Exit Sub
err_handler:
        Call err_msg_simple("cmbscol_sic", Err.Description, "")
    End Sub

    Private Sub load_collist(ByVal schema As String, ByVal tname As String, ByRef cname As String)
        Dim TRc As Short
        Dim cnametrim As String
        Dim icol As Short
        Dim tabnum As Short
        Dim li As ListItemObj

        ' get_colinfo returns an index into tabinfo. An error is only reported in statmsg, and the
        ' column loop still runs on that entry.
        tabnum = get_colinfo(db, "", schema, tname, "", "", "", statmsg, comabort, False, False, False, "", Nothing, False, "T", True, "", False)
        If colinfo_err <> "" Then
            statmsg.Text = "Cannot get columns for table: " & colinfo_err
        End If
        icol = 0
        cmbscol.Items.Clear()
        For Each c As column_type In tabinfo(tabnum).cols
            cnametrim = c.Name
            li = New ListItemObj(cnametrim, c.type)
            cmbscol.Items.Add(li)
            ' A match is remembered in icol, but a selection is applied below only when cname is
            ' empty, so icol is then 0 and the first column is chosen.
            If cnametrim = cname Then
                icol = cmbscol.Items.Count - 1
            End If
        Next c
        If (cname = "") And (cmbscol.Items.Count > 0) Then
            cmbscol.SelectedIndex = icol
        End If
    End Sub

    Private Sub chksq_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chksq.CheckedChanged
        ' The checkbox switches between the builder panel and the free-text query box and its
        ' editor button.
        Dim nof As Boolean = Not chksq.Checked
        pnlsubs.Enabled = nof
        txtquery.Enabled = Not nof
        comquery.Enabled = Not nof
    End Sub

    Private Sub comcan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comcan.Click
        Me.Close()
    End Sub

    Private Sub comabort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comabort.Click
        ' comabort is also handed to get_colinfo, so this button can abort that lookup through its
        ' Tag.
        Call AbortQuery(db, comabort.Tag)
    End Sub

    Private Sub dbawheresub_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call initialise_form(Me, False)
        Call set_backcolor(Me, db)
        statmsg.Text = ""
        ' The fields are filled from pass_sql before the mode-specific labels and title are set.
        Call set_subselect_value(pass_sql)
        If IsWhereClause Then
            Label3.Text = "Use a SubSelect to compare to a column in another table"
            Label4.Visible = False
            Me.Text = "Build SubSelect Clause"
        Else
            Label3.Text = "Use a SubSelect to select a column from another table"
            Label4.Visible = True
            Me.Text = "Build Column SubSelect expression"
        End If
    End Sub

    Private Function set_subselect() As String
        ' Returns "" in builder mode when the table or column is blank, so saving then passes back
        ' an empty pass_sql.
        set_subselect = ""
        Dim subq As String
        If chksq.Checked Then
            subq = txtquery.Text
        Else
            If (txtstab.Text = "") Or (cmbscol.Text = "") Then
                Exit Function
            End If
            subq = "select"
            If (chksd.Checked) Then subq = subq & " DISTINCT"
            Dim colname As String = cmbscol.Text
            colname = format_col_name(db, colname, False, False)
            Dim subfun As String = cmbsfunc.Text
            ' ":" in the function text marks where the column goes, e.g. "max(:)" with column
            ' price gives "max(price)".
            If subfun <> "" Then
                colname = Replace(subfun, ":", colname)
            End If
            subq = subq & " " & colname
            subq = subq & " from " & txtstab.Text
            If txtsw.Text.Trim <> "" Then
                subq = subq & " where " & txtsw.Text
            End If
        End If
        ' Example: table orders, column id, distinct checked, where "a.c = b.c" gives "(select
        ' DISTINCT id from orders where a.c = b.c)", assuming format_col_name leaves id unchanged.
        set_subselect = "(" & subq & ")"
    End Function

    Private Sub set_subselect_value(ByVal inquery As String)
        Dim qc As QCol
        Dim qt As QTab
        Dim qtc As QTabCol
        ' All fields are cleared first, so empty or non-select input leaves a blank builder.
        txtstab.Text = ""
        cmbscol.Text = ""
        cmbsfunc.Text = ""
        cmbscol.Items.Clear()
        cmbsfunc.Items.Clear()
        txtsw.Text = ""
        txtquery.Text = ""
        txtscorr.Text = ""
        chksq.Checked = False
        inquery = removebrak(inquery.Trim)
        If inquery = "" Then
            Exit Sub
        End If
        If strLeft(inquery.Trim.ToLower, 6) <> "select" Then
            Exit Sub
        End If
        'try go gui
        Dim ls As New aqtQB
        ' The SQL is parsed into a separate aqtQB, so the main qb is left untouched.
        ls.InterpretSQL(db, inquery, False)
        ' The builder can show only one table and one column; anything else falls through to
        ' free-text mode below.
        If ls.QTabs.Count <> 1 Then
            'we cannot handle it
        ElseIf ls.QCols.Count <> 1 Then
            'we cannot handle it
        Else
            qc = ls.QCols(1)
            qt = ls.QTabs(1)
            txtstab.Text = qt.TabName
            txtscorr.Text = qt.Correl
            cmbsfunc.Text = qc.Func
            txtsw.Text = ls.GenWhereText(db, False, 0, "", False)
            chksd.Checked = ls.HasDistinctClause
            cmbscol.Items.Clear()
            Dim li As ListItemObj
            ' The column list comes from the parsed table rather than from a new database lookup.
            For Each qtc In qt.Cols
                li = New ListItemObj(qtc.Colname, qtc.coltype)
                cmbscol.Items.Add(li)
            Next qtc
            If qc.TabCol Is Nothing Then
                cmbscol.Text = ""
            Else
                cmbscol.Text = qc.TabCol.Colname
            End If
            Exit Sub
        End If
        'put value into the textbox
        chksq.Checked = True
        txtquery.Text = inquery
    End Sub

    Private Sub comsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsave.Click
        pass_sql = set_subselect()
        pass_rc = 1
        Me.Close()
    End Sub

    Private Sub comjoin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comjoin.Click
        'do join between this table and one in the qb
        'first we create a dummy table with the correl of the namestart
        'then invoke the join gui
        'then wipe the dummy table
        If txtstab.Text = "" Then Exit Sub
        ' This count is taken before the join dialog opens so the code can tell whether the dialog
        ' added a join.
        Dim nojoins1 As Short = qb.QJoins.Count
        ' A temporary table with the subselect's correlation is added to the main qb so the join
        ' dialog can link it to qb.QTabs(1). It is deleted at the end whether or not a join was
        ' made.
        Dim qtemp As QTab = qb.AddTable(db, txtstab.Text, True)
        qtemp.Correl = txtscorr.Text
        dbajoin.joinmode = "a"
        dbajoin.QB = qb
        dbajoin.passtabfrom = qb.QTabs(1)
        dbajoin.passtabto = qtemp
        dbajoin.fgui = Nothing
        dbajoin.db = db
        dbajoin.ShowDialog()
        If qb.QJoins.Count > nojoins1 Then
            ' The newest join is taken as the one just created, and its SQL becomes the where
            ' text.
            Dim qj As QJoin = qb.QJoins(qb.QJoins.Count)
            txtsw.Text = qj.sql
        End If
        qb.DeleteTab(qtemp)
    End Sub

    Private Sub comhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comhelp.Click
        ' Each mode opens its own help topic.
        If IsWhereClause Then
            show_help(2131)
        Else
            show_help(2175)
        End If
    End Sub
End Class
