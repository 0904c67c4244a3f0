' Handlers on the query-builder form that turn option controls, text boxes, scroll bars, tab
' switches and mouse moves into settings on Qopt or QB, then call gensql(db) to rebuild the SQL
' text. The flags gui_setting_up and setting_options let handlers return early while the form is
' being set up or while one handler changes other controls. The add_table and add_related_tables
' routines add tables to QB, optionally with all their columns and joins, then refresh the table
' and join lists and the SQL. sql_getpks flags primary-key columns on each query table, and
' SetComments picks the hint text from the current table and join counts.
Option Strict Off
Option Explicit On
Imports Microsoft
Imports Syncfusion.Windows.Forms.Tools
Imports Xceed.Grid
Imports Xceed.Chart
Imports Syncfusion.Diagram
Imports Syncfusion.Windows.Forms.Edit
Partial Friend Class dbagui
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column option radio buttons store their numeric Tag in Qopt.colb; only the option whose Tag
    ''' is 2 enables chkformcase. The handler acts only for the button that became checked, so the
    ''' matching uncheck event of the other button changes nothing.
    ''' </summary>
    Private Sub optbcol_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        Dim rb As RadioButton = eventSender
        If rb.Checked Then
            Dim xi As Short
            ' Val reads the leading number from the Tag, so a Tag of "2" gives 2 and a non-numeric
            ' Tag gives 0.
            xi = Val(rb.Tag)
            Qopt.colb = xi

            chkformcase.Enabled = (xi = 2)
            gensql(db)
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as optbcol: the checked button's Tag becomes Qopt.colnames_case, then the SQL
    ''' is rebuilt.
    ''' </summary>
    Private Sub optcolcase_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        Dim rb As RadioButton = eventSender
        If rb.Checked Then
            Dim xi As Short
            xi = Val(rb.Tag)
            Qopt.colnames_case = xi
            gensql(db)
        End If
    End Sub

    Private Sub optgroupname_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        Dim rb As RadioButton = eventSender
        If rb.Checked Then
            Dim xi As Short
            xi = Val(rb.Tag)
            Qopt.groupnames = xi
            gensql(db)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds only the WHERE text box, not the whole statement. It passes the numbers checkbox
    ''' state and whether opthaving(1) is the checked button. The index parameter is not read here.
    ''' </summary>
    Private Sub opthaving_CheckedChanged(ByVal eventSender As RadioButton, ByVal index As Short)
        On Error Resume Next
        If eventSender.Checked Then
            txtwhere.Text = QB.GenWhereText(db, (chkwnum.CheckState = CheckState.Checked), 0, "", opthaving(1).Checked)
        End If
    End Sub

    ''' <summary>
    ''' Here the control's index itself, not a Tag, is stored as the inner join type.
    ''' </summary>
    Private Sub optinnerjoin_CheckedChanged(ByVal eventSender As RadioButton, ByVal index As Short)
        On Error Resume Next
        If eventSender.Checked Then
            Qopt.inner_jtype = index
            gensql(db)
        End If
    End Sub

    Private Sub optkeycase_CheckedChanged(ByVal eventSender As RadioButton, ByVal index As Short)
        On Error Resume Next
        If eventSender.Checked Then
            Qopt.keywords_case = index
            gensql(db)
        End If
    End Sub

    Private Sub optordname_CheckedChanged(ByVal eventSender As RadioButton, ByVal index As Short)
        On Error Resume Next
        If eventSender.Checked Then
            Qopt.ordnames = index
            gensql(db)
        End If
    End Sub

    Private Sub optouterjoin_CheckedChanged(ByVal eventSender As RadioButton, ByVal index As Short)
        On Error Resume Next
        If eventSender.Checked Then
            Qopt.outer_jtype = index
            gensql(db)
        End If
    End Sub

    Private Sub optstype_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Checking a box unchecks the other boxes in stmt_type_chkboxes. Those unchecks raise this
    ''' routine again, so setting_options makes the nested calls return at once. setting_options is
    ''' cleared before gensql, so later clicks are handled normally.
    ''' </summary>
    Private Sub opt_stmt_type(ByVal c As CheckBox)
        'New style:  the 4 stmt type checkboxes behave similar to mutually exclusive
        'radio buttons.  One of them is always checked.
        Try

            If setting_options Then Exit Sub
            setting_options = True

            If c.Checked Then
                Dim t As CheckBox
                'here is where we set the other selected buttons to un-selected
                For Each t In stmt_type_chkboxes
                    If t IsNot c Then t.Checked = False
                Next
                ' The box's Tag is the statement type letter. "I" enables the SELECT INTO text,
                ' "V" the view name and view columns option, and "O" the wrapper text.
                QB.StmtType = c.Tag
            Else
                ' Unchecking the checked box re-selects chk_type_sel and falls back to "S", so one
                ' type stays selected. The chk_type_sel event returns early because
                ' setting_options is still True.
                chk_type_sel.Checked = True
                QB.StmtType = "S"
            End If

            txtselinto.Enabled = (QB.StmtType = "I")
            txtviewname.Enabled = (QB.StmtType = "V")
            chkviewcol.Enabled = (QB.StmtType = "V")
            txtwrapper.Enabled = (QB.StmtType = "O")
            If QB.StmtType = "O" Then
                ' Setting this text raises txtwrapper_TextChanged, which writes the text back to
                ' QB.SQLWrapper. An empty wrapper is therefore stored as "$sql".
                txtwrapper.Text = QB.SQLWrapper
                If QB.SQLWrapper = "" Then txtwrapper.Text = "$sql"
            End If
            setting_options = False
            gensql(db)
        Catch ex As Exception
        End Try
        'old way:  there was a vb array of stmttype checkboxes here.  So when a 
        'user clicks a check box, we un-check all the others.
    End Sub

    Private Sub opttabcase_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error Resume Next
        Dim rb As RadioButton = eventSender
        If rb.Checked Then
            Dim xi As Short
            xi = Val(rb.Tag)
            Qopt.tabnames = xi
            gensql(db)
        End If
    End Sub

    ''' <summary>
    ''' Finds the checked option by scanning indexes 0 to 4 of opttabid and stores that index, not
    ''' the Tag, in Qopt.tabid_opt. It does nothing while gui_setting_up is set.
    ''' </summary>
    Private Sub opttabid_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo opttabid_err
        Dim rb As RadioButton = eventSender
        If rb.Checked Then
            Dim xi As Short
            xi = Val(rb.Tag)
            If gui_setting_up Then Exit Sub
            Dim i As Short
            For i = 0 To 4
                If opttabid(i).Checked Then Qopt.tabid_opt = i
            Next
            do_change_correl_options()
        End If
        Exit Sub

opttabid_err:
        err_msg_simple("opttabid", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Shared by the table-id option and both scroll-bar handlers. It recomputes every table's
    ''' correlation id from the current Qopt settings and then regenerates the SQL, so the aliases
    ''' in the statement match the new options.
    ''' </summary>
    Sub do_change_correl_options()
        'I'm putting this here in case I use this code to call do_change_correl_options from other places.
        If gui_setting_up Then
            Exit Sub
        End If

        QB.SetTableCorrelids(True)
        gensql(db)
    End Sub

    Private Function format_tabname(ByRef tab As QTab) As String
        format_tabname = tab.formatted_name
    End Function

    ''' <summary>
    ''' Clicking empty space on the design surface clears the column selection.
    ''' </summary>
    Private Sub pictgui_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pictgui.Click
        On Error Resume Next
        reset_selected_cols()
    End Sub

    ''' <summary>
    ''' Double-click opens the add-table dialog with ComeFrom "I". That value skips the join dialog,
    ''' which add_table opens only for "T".
    ''' </summary>
    Private Sub pictgui_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles pictgui.DoubleClick
        newtab_querytabnum = querytabnum
        add_table("I", True)
    End Sub

    Private Sub pictgui_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles pictgui.MouseMove
        Dim lc As Boolean
        ' True when no mouse button is held during the move, in which case SetComments cancels any
        ' join drag still pending.
        lc = eventArgs.Button = MouseButtons.None
        SetComments(lc)
        HideToolTip()
    End Sub
    ''' <summary>
    ''' Chooses the status hint by priority. First comes a note about query comments when they exist
    ''' and chkcomm is unchecked. Next, if the "gui" helper was the last screen message and helpers
    ''' are on, it reactivates the tooltip window. Otherwise the hint follows the table and join
    ''' counts.
    ''' </summary>
    Private Sub SetComments(ByVal leftclick As Boolean)
        On Error Resume Next
        If sql_startjoin_form IsNot Nothing And leftclick Then
            reset_doing_join()
        End If

        Dim m As String
        If QB.Comments <> "" And (Not chkcomm.Checked) Then
            m = "Note: your query has Comments/Commands. These can be edited in Statement Options > Comments and Commands"
            statmsg.Text = m
        ElseIf old_screen_msgid = "gui" And showhelper Then
            dbattip.Activate()
            Exit Sub
        Else

            Dim s1 As String = "DOUBLE CLICK to add a new table to your query."
            Dim s2 As String = "Click on the WHERE tab to add a search condition to your query." & vbCrLf & _
                     "Click on the COLUMNS tab to review or change your query columns."
            If QB.QTabs.Count = 0 Then
                do_screen_msg(s1, Me, 50, 1, "")
                statmsg.Text = "Note: " & s1

            ElseIf QB.QTabs.Count = 1 Then
                do_screen_msg(s1 & vbCrLf & s2, Me, 50, 3, "gui")
                statmsg.Text = Replace(s2, vbCrLf, " ")


            ElseIf QB.QTabs.Count = 2 And QB.QJoins.Count = 0 Then
                s1 = "You must join your tables." & vbCrLf & "Click on a column and drag it to a related column in the other table."
                do_screen_msg(s1, Me, 50, 2, "gui")
                statmsg.Text = "Note: " & Replace(s1, vbCrLf, " ")
            ElseIf QB.QJoins.Count < (QB.QTabs.Count - 1) Then
                s1 = "Warning: you have some tables that are not joined to any other tables." & vbCrLf & _
                "For your query to be valid, all table must be in a join."
                do_screen_msg(s1, Me, 50, 2, "gui")
                statmsg.Text = "Note: " & Replace(s1, vbCrLf, " ")

            Else
                do_screen_msg(s2, Me, 50, 3, "gui")
                statmsg.Text = Replace(s2, vbCrLf, " ")

            End If
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds only the grids of the page being shown, so each page reflects the current QB.
    ''' add_related_tables calls this with Nothing arguments just to refresh the visible page.
    ''' </summary>
    Private Sub SSTab_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles sstab.SelectedIndexChanged
        Static last_gui_tab As Short = sstab.SelectedIndex

        'this is the mouse click on the tabs
        On Error GoTo tab_click_err
        Select Case sstab.SelectedIndex
            Case 0 'settabs , gui columns
                build_guicols()
            Case 1 'scrolltab  , tables and joins
                build_tablist()
                build_joinlist()
                resize_tablist()
            Case 2 'datatab colgrid
                build_tabcmb()
                build_colgrid()
            Case 3 'algtab  , where clause
                build_wherelist()
                set_where_buttons()
                txtwhere.Text = QB.GenWhereText(db, False, 0, "", False)
                resize_where()
            Case 4 'sorttab
                build_uniongrid()
                build_unioncolsgrid()
        End Select
        ' Leaving the first page clears any selected join in the diagram.
        If sstab.SelectedIndex > 0 Then
            reset_selected_join()
        End If
        Exit Sub

tab_click_err:
        err_msg_simple("tab_click", Err.Description, "")
        last_gui_tab = sstab.SelectedIndex
    End Sub

    Private Sub sstab_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles sstab.MouseMove
        On Error Resume Next
        Select Case sstab.SelectedIndex
            Case 0
            Case 1
            Case 2
                ' On the column grid page, the summary check runs only for GROUP BY queries.
                If QB.GroupBy Then
                    check_summary()
                End If
            Case 3
                Dim s As String
                s = "Use this tab to add a WHERE statement (search condition) to your Query " & vbCrLf & _
                    "A WHERE statement consists of a number of WHERE clauses, connected by ANDs and ORs." & vbCrLf & _
                    "To add a new Where Clause, click on NEW"
                do_screen_msg(s, Me, 70, 3, "")
            Case 5
        End Select

    End Sub

    ''' <summary>
    ''' If the status text starts with "(dbname) " for the grid currently shown, the click displays
    ''' that grid's SQL. For example, grid dbname "sales" and text "(sales) 12 rows" show the SQL.
    ''' Otherwise the status text is shown in a box only when it is longer than 30 characters.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        If current_xg IsNot Nothing And DisplayQueryResultsOnThisWindow Then
            Dim sinfo As aqtsqlgridinfo = current_xg.Tag
            Dim dbtext As String = "(" & sinfo.grid_dbname & ") "
            If statmsg.Text.StartsWith(dbtext) Then
                msg_box(sinfo.grid_sql, Me, "SQL Text", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
                Exit Sub
            End If

        End If

        If Len(statmsg.Text) > 30 Then
            msg_box(statmsg.Text, My.Forms.dbamdi, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
        End If
    End Sub

    ''' <summary>
    ''' Sets the dbanewtab dialog's shared fields and shows it modally. A sql_newtab_return of 0
    ''' means nothing was chosen. A selection comes back in one of two forms: tables picked by name
    ''' in the 1-based seltabs array (count seltabsnum), or joins in seljoins. Each join adds the
    ''' related table, applies the join's alias and links it to tj.tab.
    ''' </summary>
    Private Sub add_table(ByVal ComeFrom As String, Optional ByVal newtab_setpos As Boolean = False)

        'pop up the dbanewtab form to allow the user to add a new table
        'to their sql statement
        'this is the main generic routine that we should always call when adding a new table to a query.

        'if Comefrom.table is filled in, then we are trying to add a table that is related to the selected
        'selected table
        'if comefrom is filled with anything else then don't
        On Error GoTo gui_newtab_click_err
        dbanewtab_comfrom = ComeFrom
        dbanewtab_tabonly = False
        dbanewtab_schemaonly = False
        dbanewtab.allow_diffdb = False
        dbanewtab.showdblist = True
        dbanewtab.db = db
        dbanewtab.fgui = Me
        dbanewtab.dbg = db.db_group
        dbanewtab.title = "Add Table to Query"
        dbanewtab_type = ""
        dbanewtab.QB = QB
        dbanewtab.Qopt = Qopt
        dbanewtab.set_table_list(QB)
        dbanewtab.ShowDialog()
        If sql_newtab_return = 0 Then Exit Sub
        Dim tj As QTabJoin
        Dim i As Integer
        If seltabsnum > 0 Then
            For i = 1 To seltabsnum
                sql_newtab = QB.AddTable(db, "", seltabs(i).dbs, seltabs(i).Schema, seltabs(i).tabname, "", True, True)
                ' When Qopt.newcols is set, every column of the new table is added to the query as
                ' it is added.
                If Qopt.newcols Then
                    QB.AddAllColsForTable(sql_newtab, False)
                End If
                newtab(sql_newtab, db, 0, False)
            Next
        Else
            For Each tj In seljoins
                sql_newtab = QB.AddTable(db, tj(db), True)
                If tj.udralias <> "" Then
                    QB.SetTableCorrelid(sql_newtab, tj.udralias)
                End If
                If Qopt.newcols Then
                    QB.AddAllColsForTable(sql_newtab, False)
                End If
                newtab(sql_newtab, db, 0, False)
                sql_addjoin(tj, tj.tab, sql_newtab)
            Next
        End If
        ' When exactly one table came from ComeFrom "T" and the query now has more than one table,
        ' the join dialog opens in mode "a" to join the first query table to the new one.
        If seltabsnum = 1 And QB.QTabs.Count > 1 And ComeFrom = "T" Then
            dbajoin.joinmode = "a"
            dbajoin.QB = QB
            dbajoin.passtabfrom = QB.QTabs(1)
            dbajoin.passtabto = sql_newtab
            dbajoin.fgui = Me
            dbajoin.db = db
            dbajoin.ShowDialog()
        End If
        ' After the tables change, the table and join lists are rebuilt before gensql, and then
        ' the hint and diagram are refreshed.
        opt_chgtabs = True
        build_tablist()
        build_joinlist()
        gensql(db)
        num_tables_message()
        do_repaint()
        Exit Sub

gui_newtab_click_err:
        err_msg_simple("gui_newtab_click", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Adds, for the selected diagram table, every related table whose join is not yet in the
    ''' query. Each one is linked to the selected table with sql_addjoin. addrel collects a trace
    ''' line that is written only when dbug is on.
    ''' </summary>
    Sub add_related_tables()
        On Error GoTo addrel_err
        Dim addrel As String
        If dbagui_seltab Is Nothing Then
            Call MsgBox("Select a table first (this function will add all the tables related to the table you select)")
            Exit Sub
        End If

        Dim ntabs As Short
        ntabs = 0
        dbagui_seltab.GetAllJoinsForTable()
        Dim tj As QTabJoin
        newtab_querytabnum = querytabnum
        Dim seltab As QTab = dbagui_seltab
        addrel = dbagui_seltab.TabName & " Num joins found=" & dbagui_seltab.TabJoins.Count & " added"
        For Each tj In dbagui_seltab.TabJoins
            If Not QB.JoinIsInQuery(tj) Then
                Dim sch As String = tj.rel_dbname
                ' A related table in the logon database is added with an empty database argument,
                ' so it is not qualified by database. For example, rel_dbname "sales" with
                ' logon_database "sales" gives "".
                If sch = db.logon_database Then sch = ""

                sql_newtab = QB.AddTable(db, "", sch, tj.rel_schema, tj.rel_tname, "", True, True)
                If tj.udralias <> "" Then
                    QB.SetTableCorrelid(sql_newtab, tj.udralias)
                End If
                sql_addjoin(tj, seltab, sql_newtab)

                If Qopt.newcols Then
                    QB.AddAllColsForTable(sql_newtab, False)
                End If
                addrel = addrel & " table " & sql_newtab.TabName & " Join=" & tj.rel_tabname
                newtab(sql_newtab, db, 0, False)
                opt_chgtabs = True
                ntabs = ntabs + 1
            Else
                addrel = addrel & " join-already-exists=" & tj.rel_tabname
            End If
        Next
        If ntabs = 0 Then
            Call MsgBox("Did not find any tables related to " & seltab.TabName)
        End If

        If dbug Then
            mod_trace("add_related_tables", addrel, seltab.TabName, "", "", "", "", "", "")
        End If

        gensql(db)
        do_repaint()
        ' Refreshes the open page only if tables were added and a page other than the first is
        ' shown.
        If ntabs > 0 And sstab.SelectedIndex > 0 Then
            SSTab_SelectedIndexChanged(Nothing, Nothing)
        End If
        num_tables_message()
        Exit Sub

addrel_err:
        err_msg_simple("addrel", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Uses the db passed in, which shadows the form's db field. gotpks is set before the lookup,
    ''' so each query table is looked up at most once, even if the lookup fails.
    ''' </summary>
    Sub sql_getpks(ByRef db As AQTDatabase)
        On Error GoTo getpks_err

        If dbug Then
            mod_trace("sql_getpks", get_dbname(db), "", "", "", "", "", "", "")
        End If

        Dim j As Short
        Dim k As Short
        Dim t As QTab
        Dim numtabs As Short = 0
        Dim numcols As Short
        For Each t In QB.QTabs
            numtabs += 1
            If Not t.gotpks Then
                t.gotpks = True
                get_primary_key(db, 3, t.Schema, t.tname, t.dbname, statmsg, comabort, False, "", Nothing)
                ' The loop reads the key column names from slot 3 of indnum and indname, the same
                ' slot passed to get_primary_key. Each name marks the table column with an exactly
                ' equal name, and both loops are 1-based.
                For j = 1 To indnum(3)
                    numcols = t.Cols.Count
                    For k = 1 To numcols
                        If t.Cols(k).colname = indname(3, j) Then
                            t.Cols(k).pkcol = True
                        End If
                    Next
                Next
            End If
        Next

        Exit Sub

getpks_err:
        err_msg_simple("getpks", Err.Description, "")
    End Sub

    Private Sub tvopt_NodeClick(ByVal eventSender As System.Object, ByVal eventArgs As TreeNodeMouseClickEventArgs) Handles tvopt.NodeMouseClick
        Dim node As TreeNode = eventArgs.Node
        tvopt_clicked(node)
    End Sub


    ''' <summary>
    ''' Shows the one option group box whose Tag equals the clicked node's Name, hides the other
    ''' five, and places it 20 pixels to the right of the tree. If no Tag matches, all six stay
    ''' hidden.
    ''' </summary>
    Private Sub tvopt_clicked(ByVal nd As TreeNode)
        Dim gv As New Collection
        gv.Add(fpopt0)
        gv.Add(fpopt1)
        gv.Add(fpopt2)
        gv.Add(fpopt3)
        gv.Add(fpopt4)
        gv.Add(fpopt5)
        Try
            Dim selgb As GroupBox = Nothing
            For Each gb As GroupBox In gv
                If gb.Tag = nd.Name Then
                    selgb = gb
                Else
                    gb.Visible = False
                End If
            Next
            If selgb IsNot Nothing Then
                selgb.Visible = True
                selgb.Top = tvopt.Top
                selgb.Left = tvopt.Left + tvopt.Width + 20
            End If
        Catch ex As Exception
        End Try
    End Sub


    Private Sub txtselinto_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtselinto.TextChanged
        QB.IntoClause = txtselinto.Text
        gensql(db)
    End Sub
    ''' <summary>
    ''' Compares the edited text with query_sql, the last generated SQL. It flips sql_modified and
    ''' updates the caption only when the state changes. Nothing happens until the query has a name
    ''' and generated SQL.
    ''' </summary>
    Private Sub txtsql_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsql.TextChanged
        On Error GoTo txtsql_change_err

        If Len(queryname) = 0 Then Exit Sub
        'This is triggered by the gensql routine.  The user can check or change the sql statement 
        'By editing the sql text.
        If Len(query_sql) = 0 Then Exit Sub
        If txtsql.Text <> query_sql Then
            If Not sql_modified Then
                sql_modified = True
                set_caption()
            End If
        Else
            If sql_modified Then
                sql_modified = False
                set_caption()
            End If
        End If
        Exit Sub

txtsql_change_err:
        err_msg_simple("txtsql", Err.Description, "")
    End Sub

    Private Sub txtviewname_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtviewname.TextChanged
        QB.viewname = txtviewname.Text
        gensql(db)
    End Sub

    Private Sub txtwrapper_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtwrapper.TextChanged
        QB.SQLWrapper = txtwrapper.Text
        gensql(db)
    End Sub

    ''' <summary>
    ''' The Tag picks which offset this bar sets. A value is stored and echoed to its text box only
    ''' when the scroll ends, then the correlation ids are recomputed.
    ''' </summary>
    Private Sub vsoff_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs)
        Dim Index As Short = CShort(eventSender.tag)
        If gui_setting_up Then Exit Sub
        On Error GoTo vson_change_err
        Dim eventArgsType As ScrollEventType = eventArgs.Type
        Dim i As Short

        Select Case eventArgsType
            Case ScrollEventType.EndScroll
                Select Case Index
                    Case 0
                        i = vsoff0.Value
                        Qopt.tabid_numchars_off = i
                        txtoff0.Text = i.ToString
                    Case 1
                        i = vsoff1.Value
                        Qopt.tabid_numchars_end_off = i
                        txtoff1.Text = i.ToString
                End Select
                do_change_correl_options()
        End Select
        Exit Sub

vson_change_err:
        err_msg_simple("vsoff", Err.Description, "")

    End Sub

    ''' <summary>
    ''' Like vsoff_Scroll but for character counts. Math.Abs stores the size of the bar value, so -3
    ''' becomes 3. Index 0 sets the count from the start and index 1 sets the count from the end.
    ''' </summary>
    Private Sub vstabid_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs)
        Dim Index As Short = CShort(eventSender.tag)
        If gui_setting_up Then Exit Sub
        On Error GoTo vstabidchng_error
        Dim eventArgsType As ScrollEventType = eventArgs.Type
        Dim i As Short

        Select Case eventArgsType
            Case ScrollEventType.EndScroll
                Select Case Index
                    Case 0
                        i = Math.Abs(vstabid0.Value)
                        Qopt.tabid_numchars = i

                        txttabid0.Text = i.ToString
                    Case 1
                        i = Math.Abs(vstabid1.Value)
                        Qopt.tabid_numchars_end = i
                        txttabid1.Text = i.ToString
                End Select
                do_change_correl_options()
        End Select

        Exit Sub

vstabidchng_error:
        err_msg_simple("vstabid", Err.Description, "")

    End Sub


End Class
