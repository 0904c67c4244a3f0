' Drives a multi-table data comparison between a 'Compare' schema and a 'Compare-to' schema.
' setvars or the two prompt routines pick the databases and schemas and load their table-name
' collections. LoadTablesGrid lists the source tables in xg, and the mask and existence checks
' fill in and validate the matching target names. Options edited in xgopts are folded into
' base_compopt and saved as a setting. On Compare, the checked visible rows and the global
' datacomp_options_mult go to compare_data_mult, after which the report, difference and resync
' script files can be viewed or run from the row or from the menus.
Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports System.IO
''' <summary>
''' All database, schema, filter and table-selection state is kept in the global
''' datacomp_options_mult rather than in fields, so other code that reads it sees what this form
''' last wrote through set_options.
''' </summary>
Friend Class dbadatacompM
    ''' <summary>
    ''' Table-name collections for the source (1) and target (2) schemas; Nothing when no database
    ''' is chosen or the lookup failed.
    ''' </summary>
    Private schema1_coll, schema2_coll As Collection
    ''' <summary>
    ''' Template of per-table compare options, edited through xgopts and cloned for each table by
    ''' GenerateScript.
    ''' </summary>
    Private base_compopt As datacomp_options_type
    ''' <summary>
    ''' Set while the code fills xg, xgopts or the text boxes, so that EditEnded, TextChanged and
    ''' CheckedChanged handlers ignore the changes it makes itself.
    ''' </summary>
    Private loading_grid, loading_option_grid As Boolean
    ''' <summary>
    ''' True only while btncomp_Click is inside compare_data_mult; FormClosing refuses to close
    ''' while it is set.
    ''' </summary>
    Private running_compare As Boolean
    ''' <summary>
    ''' Cleared by get_schema2_coll only when it refreshes; nothing in this form sets it.
    ''' </summary>
    Private target_coll_needs_refreshing As Boolean
    ''' <summary>
    ''' Set at the end of setvars so that chktabs_CheckedChanged does nothing while the form is
    ''' still being set up.
    ''' </summary>
    Private form_loaded As Boolean
    ''' <summary>
    ''' Survives between runs after a pause, so the next Compare keeps the earlier saved selection
    ''' and runs with reset off.
    ''' </summary>
    Private has_been_paused As Boolean

    ''' <summary>
    ''' Tracks the range of cells selected in xg for mengselall and mengcopy.
    ''' </summary>
    Private xgsel As GridSelection

    Private Sub btnsel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsel1.Click
        prompt_for_database1()
    End Sub

    Private Sub btnsel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsel2.Click
        prompt_for_database2()
    End Sub

    ''' <summary>
    ''' Sets the globals that configure the shared dbanewtab dialog in schema-only mode, shows it
    ''' modally, and treats a non-empty dbanewtab_tabname afterwards as the chosen schema.
    ''' </summary>
    Public Sub prompt_for_database1()
        Dim thedb As AQTDatabase

        Try
            dbanewtab_tabonly = False
            dbanewtab_schemaonly = True
            dbanewtab_comfrom = "C"
            ' The dialog opens on the current Compare database and its group, if one is already
            ' set.
            dbanewtab.db = datacomp_options_mult.dbs1
            If Not datacomp_options_mult.dbs1 Is Nothing Then
                dbanewtab.dbg = datacomp_options_mult.dbs1.db_group
            End If
            dbanewtab.title = "Select Schema for Tables to Compare"
            dbanewtab.showdblist = True
            dbanewtab.allow_diffdb = True
            dbanewtab_type = ""
            dbanewtab.ShowDialog()
            ' An empty dbanewtab_tabname means the dialog was cancelled, so nothing on the form
            ' changes.
            If Len(dbanewtab_tabname) > 0 Then
                With datacomp_options_mult
                    .dbs1 = dbanewtab_db
                    .dbname1 = .dbs1.Name
                    .schema1 = dbanewtab_tabname.Trim
                    txtdbs1.Text = .dbname1
                    txtschema1.Text = .schema1
                End With
                ' After a new source is picked, the order matters: the table collection is
                ' reloaded before the grid is rebuilt from it, and the existence check runs last
                ' because it needs the target names the grid load derives.
                Me.BackColor = get_background_color(datacomp_options_mult.dbs1)
                get_schema1_coll(False)
                LoadTablesGrid()
                CheckSourceTablesExist()
                SetResyncDesc()
            End If
        Catch ex As Exception
            err_msg_simple("datacompM>prompt_for_database1", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Same dialog as prompt_for_database1, but the result fills the Compare-to side of
    ''' datacomp_options_mult.
    ''' </summary>
    Public Sub prompt_for_database2()
        Dim thedbs As AQTDatabase
        Dim thedb As AQTDatabase

        Try
            dbanewtab_tabonly = False
            dbanewtab_schemaonly = True
            dbanewtab_comfrom = "C"
            ' The dialog starts on the current Compare-to database, falling back to the Compare
            ' database when none is set yet.
            If Not datacomp_options_mult.dbs2 Is Nothing Then
                thedb = datacomp_options_mult.dbs2
            Else
                thedb = datacomp_options_mult.dbs1
            End If
            dbanewtab.db = thedb
            If Not thedb Is Nothing Then
                dbanewtab.dbg = thedb.db_group
            End If
            dbanewtab.title = "Select Schema for Tables to Compare to"
            dbanewtab.showdblist = True
            dbanewtab.allow_diffdb = True
            dbanewtab_type = ""
            dbanewtab.ShowDialog()
            If Len(dbanewtab_tabname) > 0 Then
                With datacomp_options_mult
                    .dbs2 = dbanewtab_db
                    .dbname2 = .dbs2.Name
                    .schema2 = dbanewtab_tabname.Trim
                    txtdbs2.Text = .dbname2
                    txtschema2.Text = .schema2
                End With
                ' The source rows stay as they are; only the target collection and the target
                ' names built from the mask (which uses schema2) are recomputed before the
                ' existence check.
                get_schema2_coll(False)
                SetSourceTableNamesFromMask()
                CheckSourceTablesExist()
                SetResyncDesc()
            End If
        Catch ex As Exception
            err_msg_simple("datacompM>prompt_for_database2", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Entry point that opens the form on a given database and schema. It creates the global
    ''' options object on first use, resolves both sides (prompting for the target if none is set)
    ''' and loads saved options, the grid and the existence flags. form_loaded is set last.
    ''' </summary>
    Public Sub setvars(ByVal indb As AQTDatabase, ByVal inschema As String, ByVal intabname As String, ByVal inxg As GridControl, ByVal filter As String)
        Dim temp_compopt As String
        If datacomp_options_mult Is Nothing Then datacomp_options_mult = New AQTCompOptionsM
        running_compare = False
        datacomp_options_mult.dbs1 = indb
        datacomp_options_mult.dbname1 = indb.Name
        datacomp_options_mult.schema1 = inschema
        datacomp_options_mult.filter = filter
        Me.BackColor = get_background_color(datacomp_options_mult.dbs1)
        get_schema1_coll(False)
        ' This call already runs LoadOptions with the options object's compopts; the later
        ' LoadOptions call with the saved setting replaces base_compopt, so the stored setting
        ' wins.
        set_screen_variables_from_options()
        If datacomp_options_mult.dbs2 Is Nothing Then
            prompt_for_database2()
        End If
        get_schema2_coll(False)
        ' Reads the options string that SaveOptionsFromGrid writes under the same key.
        temp_compopt = Get_Setting("Settings", "datacompoptM", "", False, False)
        LoadOptions(temp_compopt)
        LoadTablesGrid()
        CheckSourceTablesExist()
        form_loaded = True
    End Sub

    ''' <summary>
    ''' Rebuilds xg from schema1_coll with one checked row per source table, then applies the saved
    ''' filter and fills the target names. Runtime errors go to L1, which makes the grid visible
    ''' again, reports the error and continues at L0 for the common cleanup.
    ''' </summary>
    Private Sub LoadTablesGrid()
        Dim msg As String
        Dim dr As DataRow
        Dim timer As New aqttimer(1)
        On Error GoTo L1

        statmsg.Text = "Loading grid - please wait"
        msg = datacomp_options_mult.filter
        Cursor.Current = Cursors.WaitCursor
        DoEvents()


        ' Existing rows are always cleared first, so any results or Tags from an earlier run are
        ' lost.
        xg.DataRows.Clear()
        dr = Nothing
        If schema1_coll Is Nothing Then
            MsgBox("Unable to find any tables")
            Exit Sub
        End If
        ' The grid is hidden and loading_grid is set while rows are added, so each EndEdit does
        ' not trigger xg_endedit to refresh the status line.
        xg.Visible = False
        loading_grid = True
        For Each s As String In schema1_coll
            dr = xg.DataRows.AddNew
            dr.Cells(0).Value = True
            dr.Cells(1).Value = s
            dr.EndEdit()
            dr = Nothing
        Next
        loading_grid = False
        SetRowSelectorWidth(xg)
        ' "Filter objects" is the placeholder text txtfilter shows when empty, so it is never
        ' applied as a filter.
        If Len(msg) > 0 And msg <> "Filter objects" Then
            do_filter_xg(msg, xg, statmsg, 1, 0, "object", -1, -1, "")
        End If


        ' Column 2 (Table2) has to be filled before CheckSourceTablesExist, which looks those
        ' names up in schema2_coll.
        SetSourceTableNamesFromMask()

        GridSetColWidth(xg, 1000, False, -1, False)
        ' A freshly loaded list means the next Compare starts with reset on.
        chkreset.Checked = True
L0:
        If Not schema1_coll Is Nothing Then
            If dbug Then
                mod_trace("datacompM>LoadTables", "Total " & timer.GetElapsed, schema1_coll.Count, "", "", "", "", "", "")
            End If
        End If
        statmsg.Text = ""
        Cursor.Current = Cursors.Default
        xg.Visible = True
        ' Last-selection restore stays disabled until btncomp_Click enables it after a run.
        menlast.Enabled = False
        DoEvents()
        Exit Sub
L1:
        xg.Visible = True
        err_msg_simple("datacompM>LoadTables", Err.Description, "")
        GoTo L0
    End Sub

    ''' <summary>
    ''' For each row, checks whether its target name (column 2) is in schema2_coll. The result is
    ''' stored in Cells(0).Tag for menselall. Problem rows are flagged yellow with a comment in
    ''' column 3, and unless DoNotChangeSelection is set, rows are checked when usable and unchecked
    ''' when not.
    ''' </summary>
    Private Sub CheckSourceTablesExist(Optional ByVal DoNotChangeSelection As Boolean = False)
        Dim objname As String
        Dim same_db, check_same, exists As Boolean
        Dim dr As DataRow
        Dim msg As String

        Try
            ' Both sides are the same only when the database objects are equal and the schema text
            ' boxes match; then every existing target is the source table itself and is marked
            ' "Tables are the same".
            same_db = Equals(datacomp_options_mult.dbs1, datacomp_options_mult.dbs2) And txtschema1.Text = txtschema2.Text
            For Each dr In xg.DataRows
                msg = ""
                ' Example: a source row "Orders" whose mask yields "ORDERS" counts as existing
                ' when schema2_coll holds "orders", because SourceTableExists compares lower-cased
                ' names.
                exists = SourceTableExists(schema2_coll, dr.Cells(2).Value)
                ' Rows marked "Tables are the same" still get True here, so Select All can check
                ' them again.
                dr.Cells(0).Tag = exists
                If exists Then
                    If same_db Then
                        msg = "Tables are the same"
                    End If
                Else
                    msg = "Table does not exist"
                    check_same = True
                End If
                If msg = "" Then
                    dr.Cells(2).ResetBackColor()
                    dr.Cells(3).Value = ""
                    If Not DoNotChangeSelection Then
                        dr.Cells(0).Value = True
                    End If
                Else
                    dr.Cells(2).BackColor = Color.Yellow
                    dr.Cells(3).Value = msg
                    If Not DoNotChangeSelection Then
                        dr.Cells(0).Value = False
                    End If
                End If
                dr.Cells(3).ResetBackColor()

            Next
            ' When a database or schema is still missing, the status line shows what to specify
            ' instead of the selection count.
            msg = ""
            If Not CheckDBSOK(msg) Then
                statmsg.Text = msg
            Else
                GridSelectedMsg(statmsg, xg)
            End If
            If chkshowsel.Checked And Not DoNotChangeSelection Then
                ShowSelected(True)
            End If

            GridSetColWidth(xg, 1000, False, -1, False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Sets each row's visibility from the current filter on column 1. With showsel True, a row
    ''' also has to be checked to stay visible.
    ''' </summary>
    Private Sub ShowSelected(ByVal showsel As Boolean)
        Dim ok As Boolean
        Try
            For Each dr As DataRow In xg.DataRows
                ok = matches_filter(datacomp_options_mult.filter, dr.Cells(1).Value)
                If showsel Then
                    dr.Visible = dr.Cells(0).Value And ok
                Else
                    dr.Visible = ok
                End If
            Next

        Catch ex As Exception
        End Try
    End Sub

    Private Sub SelectItems(ByVal sel As Boolean)
        Try

            GridSelectItems(xg, sel)
            GridSelectedMsg(statmsg, xg)

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Checks in order: Compare database, Compare schema, Compare-to database, Compare-to schema;
    ''' the first gap sets msg and returns False. A schema is only required when the database's
    ''' dbms_owner is non-empty. check_options False skips CheckOptions, as btncomp_Click does.
    ''' </summary>
    Public Function CheckDBSOK(ByRef msg As String, Optional ByVal check_options As Boolean = True) As Boolean
        msg = ""
        If datacomp_options_mult.dbname1 = "" Or datacomp_options_mult.dbs1 Is Nothing Then
            msg = "Note: you need to specify the Compare database"
            Return False
        End If
        If datacomp_options_mult.schema1 = "" And datacomp_options_mult.dbs1.dbms_owner <> "" Then
            msg = "Note: you need to specify the Compare Schema"
            Return False
        End If

        If datacomp_options_mult.dbname2 = "" Or datacomp_options_mult.dbs2 Is Nothing Then
            msg = "Note: you need to specify the Compare-to database"
            Return False
        End If
        If datacomp_options_mult.schema2 = "" And datacomp_options_mult.dbs2.dbms_owner <> "" Then
            msg = "Note: you need to specify the Compare-to Schema"
            Return False
        End If
        If check_options Then
            msg = CheckOptions()
            If msg <> "" Then
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Reloads the source table names. With no Compare database it can prompt, and
    ''' prompt_for_database1 calls back here with False once a database is chosen. chktabs.Checked
    ''' is passed through to GetTableCollection2.
    ''' </summary>
    Public Sub get_schema1_coll(ByVal PromptIfMissing As Boolean)
        Dim msg As String
        ' Cleared first, so a failed lookup or a missing database leaves Nothing, which
        ' LoadTablesGrid reports as "Unable to find any tables".
        schema1_coll = Nothing
        statmsg.Text = ""
        If datacomp_options_mult.dbs1 Is Nothing Then
            If PromptIfMissing Then
                prompt_for_database1()
            End If
            ' Still no database after the optional prompt: the target names and flags are
            ' recomputed for whatever rows xg currently holds.
            If datacomp_options_mult.dbs1 Is Nothing Then
                SetSourceTableNamesFromMask()
                CheckSourceTablesExist()
            End If
        Else
            schema1_coll = GetTableCollection2(datacomp_options_mult.dbs1, datacomp_options_mult.schema1, False, chktabs.Checked)
        End If
        msg = ""
        If Not CheckDBSOK(msg) Then
            statmsg.Text = msg
        End If
    End Sub

    ''' <summary>
    ''' refresh is passed through to GetTableCollection2; only a refreshing call clears
    ''' target_coll_needs_refreshing.
    ''' </summary>
    Public Sub get_schema2_coll(ByVal refresh As Boolean)
        schema2_coll = GetTableCollection2(datacomp_options_mult.dbs2, datacomp_options_mult.schema2, refresh, False)
        If refresh Then
            target_coll_needs_refreshing = False
        End If
    End Sub

    ''' <summary>
    ''' Derives each target name in column 2 from the mask in txtmask, the target schema and the
    ''' source name in column 1, through load_replace_mask.
    ''' </summary>
    Private Sub SetSourceTableNamesFromMask()
        Dim expr, objname As String
        expr = txtmask.Text
        For Each dr As DataRow In xg.DataRows
            objname = dr.Cells(1).Value
            dr.Cells(2).Value = load_replace_mask(expr, datacomp_options_mult.schema2, objname)
        Next
    End Sub

    ''' <summary>
    ''' Linear, case-insensitive search, so each CheckSourceTablesExist pass costs rows × target
    ''' tables comparisons. A Nothing collection means no table exists.
    ''' </summary>
    Public Function SourceTableExists(ByVal tablistcoll As Collection, ByVal tabname As String) As Boolean
        Dim ok As Boolean
        If tablistcoll Is Nothing Then Return False
        For Each s As String In tablistcoll
            If s.ToLower = tabname.ToLower Then
                ok = True
                Exit For
            End If
        Next
        Return ok
    End Function

    Public Function CheckOptions() As String

        Return ""
    End Function

    ''' <summary>
    ''' Copies datacomp_options_mult onto the controls, resolves its databases and applies any
    ''' stored include or exclude list to the rows already in xg. loading_grid is held True during
    ''' the copy so the filter and mask TextChanged handlers do not fire part-way.
    ''' </summary>
    Private Sub set_screen_variables_from_options()
        Dim msg As String
        Try
            loading_grid = True
            With datacomp_options_mult
                txtdbs1.Text = .dbname1
                txtschema1.Text = .schema1
                txtdbs2.Text = .dbname2
                txtschema2.Text = .schema2
                txtfilter.Text = .filter
                txtmask.Text = .match_tables
                txtreportfile.Text = .report_filename
                ' The combo indexes are stored as integers in the options object and restored
                ' directly as SelectedIndex values.
                cmbshowrpt.SelectedIndex = .show_rpt_file
                cmbshowscript.SelectedIndex = .show_script_file
                cmbrunscript.SelectedIndex = .run_script_file
                LoadOptions(.compopts)
            End With
            ' SetDatabases returns a non-empty message on a problem. Any side it could not resolve
            ' has its text box blanked, so CheckDBSOK-style prompts show it as unset.
            msg = datacomp_options_mult.SetDatabases()
            If msg <> "" Then MsgBox(msg)

            If datacomp_options_mult.dbs1 Is Nothing Then
                txtdbs1.Text = ""
            End If
            If datacomp_options_mult.dbs2 Is Nothing Then
                txtdbs2.Text = ""
            End If
            loading_grid = False
            ' Only rows currently in xg are rechecked from ShowTable; rows added later by
            ' LoadTablesGrid start checked regardless.
            If Not datacomp_options_mult.include_tables Is Nothing Or Not datacomp_options_mult.exclude_tables Is Nothing Then
                For Each dr As DataRow In xg.DataRows
                    dr.Cells(0).Value = datacomp_options_mult.ShowTable(dr.Cells(1).Value)
                Next

            End If
        Catch ex As Exception
        End Try
        ' Repeated after the Try so the flag is cleared even when an exception skips the line
        ' inside it.
        loading_grid = False
    End Sub

    Private Sub dbadatacompM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing in the middle of compare_data_mult is refused; otherwise the window position is
        ' saved.
        If running_compare Then
            MsgBox("Cannot close the window while the compare is running")
            e.Cancel = True
        Else
            window_savepos_simple(Me, 3, 36, False, 0, 0)
        End If

    End Sub


    ''' <summary>
    ''' Positions and initialises the form, then defines the ten xg columns used by index
    ''' throughout: 0 Select, 1 Table1, 2 Table2, 3 Comments and 4–9 the result counts.
    ''' </summary>
    Private Sub dbadatacompM_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        window_setpos_simple(Me, 3, 36, "CompMult", False, False, 0, 0, 0, 0, False)

        initialise_form(Me, False)

        ' The dbaregx dialog is shown at most once per msgflag(4), since the flag is cleared
        ' before showing it.
        If regtype <> "X" And msgflag(4) Then
            msgflag(4) = False
            dbaregx.ShowDialog()
        End If

        ' will need the following if not automatically set in the Form Load event
        grid_setup_xg(xg, True, True, "simple")

        ' if selecting source tables - need the following two lines
        ' clear setstate and reset datatypes stops this grid acting as a normal selector
        grid_setcols_xg(xg, "Select,Table1,Table2,Comments,Read1,Read2,OK,Not in Tab1,Not in Tab2,Diff", _
                        "50,150,200,250,50,50,50,50,50,50", _
                        False, _
                        "b,s,s,s,i,i,i,i,i,i", _
                        "t,t,t,t,f,f,f,f,f,f", _
                        "f,t,t,t,t,t,t,t,t,t", True, "", False, "")
        ' Editable with single-click editing, so the Select checkbox in column 0 toggles on one
        ' click.
        xg.RowSelectorPane.Visible = True
        xg.ReadOnly = False
        xg.SingleClickEdit = True

        ' Attached to the row template so edits to rows created from it reach xg_endedit.
        AddHandler xg.DataRowTemplate.EditEnded, AddressOf xg_endedit

        xgsel = New GridSelection(False)
        xgsel.SetGrid(xg)

    End Sub

    ''' <summary>
    ''' Keeps the "N tables will be compared" status current after a user edit, but not during bulk
    ''' loads.
    ''' </summary>
    Private Sub xg_endedit(ByVal sender As Object, ByVal e As System.EventArgs)
        If loading_grid Then Exit Sub
        GridSelectedMsg(statmsg, xg)
    End Sub

    ''' <summary>
    ''' btnreport.Tag holds the report file name that btncomp_Click stored after the last run.
    ''' </summary>
    Private Sub btnrpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrpt.Click
        Dim fname As String
        Try
            fname = btnreport.Tag
            If fileexists(fname, True) Then
                show_file(fname, Me, False)
            Else
                filemsg(fname)
            End If


        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears every row's results (columns 3–9), its per-row options in dr.Tag and Cells(4).Tag,
    ''' and re-checks all rows. The existence check runs next, and SetCheckedItems runs after it, so
    ''' the saved selection has the last word over the existence-based checks.
    ''' </summary>
    Private Sub btnreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreset.Click
        Dim i As Int16
        Try
            For Each dr As DataRow In xg.DataRows
                dr.Cells(0).Value = True
                dr.Cells(3).Value = ""
                For i = 3 To 9
                    dr.Cells(i).Value = Nothing
                    dr.Cells(i).ResetBackColor()
                Next
                dr.Cells(4).Tag = Nothing
                dr.Tag = Nothing
            Next

            set_cols_vis(False)
            ' Hides the per-row result detail that xg_CurrentRowChanged shows.
            sc.Panel2Collapsed = True
            CheckSourceTablesExist()
            SetCheckedItems(xg)
            chkreset.Checked = True
            GridSelectedMsg(statmsg, xg)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnabort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnabort.Click
        ' Sets the global abort flag; btncomp_Click clears it before each run.
        abort = True
    End Sub

    ''' <summary>
    ''' Sets the global pause flag and marks the form as paused, so the next Compare runs with reset
    ''' off and does not overwrite the saved selection.
    ''' </summary>
    Private Sub btnpause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpause.Click
        pause = True
        has_been_paused = True
        chkreset.Checked = False
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' While running, only Abort and Pause are offered; Compare, report and Close are disabled so a
    ''' second run or a close cannot start mid-compare.
    ''' </summary>
    Public Sub set_buttons(ByVal running As Boolean)
        Try
            btncomp.Enabled = Not running
            btnrpt.Enabled = Not running
            btnclose.Enabled = Not running
            btnabort.Visible = running
            btnpause.Visible = running
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the result columns 4–9 (Read1 through Diff); they are hidden until a compare
    ''' runs.
    ''' </summary>
    Public Sub set_cols_vis(ByVal vis As Boolean)
        Dim i As Short
        For i = 4 To 9
            xg.Columns(i).Visible = vis
        Next i
    End Sub

    ''' <summary>
    ''' Removes the placeholder when the box gets focus so typing starts from empty; Leave restores
    ''' it when the box is left blank.
    ''' </summary>
    Private Sub txtfilter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.Enter
        Try
            If txtfilter.Text = "Filter objects" Then
                txtfilter.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtfilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.Leave
        If txtfilter.Text = "" Then
            txtfilter.Text = "Filter objects"
        End If
    End Sub

    ''' <summary>
    ''' Stores the filter, reapplies it to column 1 and, if only checked rows are shown, hides
    ''' unchecked ones as well.
    ''' </summary>
    Private Sub txtfilter_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfilter.TextChanged
        If loading_grid Then Exit Sub
        datacomp_options_mult.filter = txtfilter.Text
        do_filter_xg(txtfilter.Text, xg, statmsg, 1, 0, "object", -1, -1, "")
        If chkshowsel.Checked Then
            ShowSelected(True)
        End If
        GridSelectedMsg(statmsg, xg)
    End Sub

    Private Sub chkshowsel_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkshowsel.CheckedChanged
        ShowSelected(chkshowsel.Checked)
    End Sub

    ''' <summary>
    ''' A new mask changes every target name, so names and existence flags are recomputed together.
    ''' </summary>
    Private Sub txtmask_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmask.TextChanged
        If loading_grid Then Exit Sub
        SetSourceTableNamesFromMask()
        CheckSourceTablesExist()
    End Sub

    ''' <summary>
    ''' Copies the screen state into datacomp_options_mult and encodes the table selection in the
    ''' shorter form: an include list of the checked visible rows or an exclude list of the
    ''' unchecked visible ones. Hidden rows go into neither list.
    ''' </summary>
    Public Sub set_options()
        Dim checkedcount, visiblecount As Integer
        Dim dolist As Boolean
        Dim objcoll As Collection
        Dim obj As String
        SaveOptionsFromGrid()
        With datacomp_options_mult
            .dbname1 = txtdbs1.Text
            .dbname2 = txtdbs2.Text
            .schema1 = txtschema1.Text
            .schema2 = txtschema2.Text
            .filter = txtfilter.Text
            .match_tables = txtmask.Text
            ' Stores the serialised options without their first 15 characters;
            ' set_screen_variables_from_options later passes this trimmed text to LoadOptions. The
            ' string must be at least 15 characters or Substring raises.
            .compopts = base_compopt.To_String(False).Substring(15)
            .report_filename = txtreportfile.Text
            .show_rpt_file = cmbshowrpt.SelectedIndex
            .show_script_file = cmbshowscript.SelectedIndex
            .run_script_file = cmbrunscript.SelectedIndex
        End With
        checkedcount = 0
        visiblecount = 0
        For Each dr As DataRow In xg.DataRows
            ' Commits a pending checkbox edit so the count reads the value the user just set.
            If dr.IsBeingEdited Then dr.EndEdit()
            If dr.Visible Then
                visiblecount += 1
                If dr.Cells(0).Value Then
                    checkedcount += 1
                End If
            End If
        Next
        datacomp_options_mult.include_tables = Nothing
        datacomp_options_mult.exclude_tables = Nothing


        ' When every visible row is checked, both lists stay Nothing.
        If checkedcount <> visiblecount Then
            ' Example: 10 visible, 3 checked gives 3 <= 5, so an include list of the 3 checked
            ' tables; 8 checked gives 8 > 5, so an exclude list of the 2 unchecked ones. The
            ' division is floating-point: with 5 visible, 2 checked lists and 3 checked excludes.
            dolist = checkedcount <= (visiblecount / 2)
            objcoll = New Collection
            For Each dr As DataRow In xg.DataRows
                If dr.Visible Then
                    ' And binds tighter than Or: checked rows are taken when listing includes,
                    ' unchecked rows when listing excludes.
                    If dr.Cells(0).Value And dolist Or Not dr.Cells(0).Value And Not dolist Then
                        ' Names are stored in the form format_col_name gives for the Compare
                        ' database, not as raw grid text.
                        obj = format_col_name(datacomp_options_mult.dbs1, dr.Cells(1).Value, False, True)

                        objcoll.Add(obj)
                    End If
                End If
            Next
            If dolist Then
                datacomp_options_mult.include_tables = objcoll
            Else
                datacomp_options_mult.exclude_tables = objcoll
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only a non-empty choice replaces the report path, so cancelling keeps the current one.
    ''' </summary>
    Private Sub btnselfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselfile.Click
        Dim fname As String
        fname = get_save_file_name(txtreportfile.Text, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt", 2, "Select Report File", "", True)
        If fname <> "" Then
            txtreportfile.Text = fname
        End If
    End Sub

    Private Sub btngoto2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngoto2.Click
        Dim dir As String
        dir = file_dir(txtreportfile.Text)
        OpenDirectoryInExplorer(dir)
    End Sub

    ''' <summary>
    ''' Rebuilds the xgopts columns, resets base_compopt to defaults and applies compoptionstring
    ''' when it is non-empty, then refills the option rows. Any unsaved edits in xgopts are
    ''' discarded.
    ''' </summary>
    Private Sub LoadOptions(ByVal compoptionstring As String)
        Try
            grid_setup_xg(xgopts, True, True, "simple")

            grid_setcols_xg(xgopts, "Option,Value", _
                            "300,400", _
                            False, _
                            "s,s", _
                            "", _
                            "t,f", True, "", False, "")
            With xgopts.DataRowTemplate
                .FitHeightToEditors = True
            End With
            xgopts.Columns(0).Fixed = True
            base_compopt = New datacomp_options_type(True)
            With base_compopt
            End With
            If compoptionstring <> "" Then
                base_compopt.FromString(compoptionstring)
            End If
            LoadOptionGrid()

        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Fills xgopts with one row per option. The fourth argument of each LoadOptionGridOne call is
    ''' the code that SaveOptionsFromGrid switches on, so adding or renumbering an option means
    ''' changing both lists. bf is passed for the yes/no options.
    ''' </summary>
    Private Sub LoadOptionGrid()
        Try
            loading_option_grid = True
            Dim bf As String = "c"
            xgopts.DataRows.Clear()
            ' The resync choices are added only once; their indexes 0, 1 and 2 are the
            ' gen_sql_flag values, and RunDB maps 1 to the Compare database and 2 to the
            ' Compare-to one.
            If cmbresync.Items.Count = 0 Then
                cmbresync.Items.Add("None")
                cmbresync.Items.Add("Make 'Compare' tables the same as 'Compare-To' tables")
                cmbresync.Items.Add("Make 'Compare-to' tables the same as 'Compare' tables")

            End If
            ' Out-of-range flags leave the combo's current selection unchanged.
            If (base_compopt.gen_sql_flag >= 0 And base_compopt.gen_sql_flag <= 2) Then

                cmbresync.SelectedIndex = base_compopt.gen_sql_flag
            End If
            txtscript.Text = base_compopt.gen_filename(0)
            ' A "<" in the script name means a per-table placeholder such as <tname>, so the
            ' single-file box is checked only when there is none. loading_option_grid stops
            ' chkappend_CheckedChanged reacting to this.
            chkusesinglefile.Checked = InStr(txtscript.Text, "<") = 0
            LoadOptionGridOne(xgopts, "Generate Compare Report?", base_compopt.do_report, 4, bf, Nothing)
            LoadOptionGridOne(xgopts, "Compare Report file name", base_compopt.report_filename, 5, "", Nothing)
            LoadOptionGridOne(xgopts, "Maximum rows to compare (0=all)", base_compopt.maxrows, 9, "", Nothing)
            LoadOptionGridOne(xgopts, "Stop after number of differences (0=no limit)", base_compopt.maxdiffs, 10, "", Nothing)
            LoadOptionGridOne(xgopts, "Compare full LOB value?", base_compopt.compare_blobs, 6, bf, Nothing)
            LoadOptionGridOne(xgopts, "Ignore case?", base_compopt.matchcase, 7, bf, Nothing)
            LoadOptionGridOne(xgopts, "Treat zero-length strings as nulls?", base_compopt.matchnulls, 8, bf, Nothing)


            LoadOptionGridOne(xgopts, "Ignore difference in timestamp scale?", base_compopt.ignore_diff_in_tstamp_scale, 11, bf, Nothing)
            LoadOptionGridOne(xgopts, "Numeric compare option", base_compopt.numeric_compare, 12, "", Nothing)

            LoadOptionGridOne(xgopts, "Two-pass mode?", base_compopt.twopass, 13, bf, Nothing)
            LoadOptionGridOne(xgopts, "Two-pass delay (secs)?", base_compopt.twopass_delay, 14, "", Nothing)
            LoadOptionGridOne(xgopts, "Two-pass use parameterized query?", base_compopt.twopass_use_parameterized_query, 21, "", Nothing)

            LoadOptionGridOne(xgopts, "Generate updates?", base_compopt.gen_updates, 22, bf, Nothing)
            LoadOptionGridOne(xgopts, "Generate inserts?", base_compopt.gen_inserts, 23, bf, Nothing)

            LoadOptionGridOne(xgopts, "Generate deletes?", base_compopt.gen_deletes, 24, bf, Nothing)
            LoadOptionGridOne(xgopts, "Generate updates as delete/inserts?", base_compopt.gen_updates_as_delete_insert, 25, bf, Nothing)
            LoadOptionGridOne(xgopts, "Generate upd/insert/del as separate files?", base_compopt.gen_sepfiles, 17, bf, Nothing)
            LoadOptionGridOne(xgopts, "Generate separate files only?", base_compopt.gen_sepfiles_only, 31, bf, Nothing)

            LoadOptionGridOne(xgopts, "File for updates", base_compopt.gen_filename(1), 18, "", Nothing)
            LoadOptionGridOne(xgopts, "File for inserts", base_compopt.gen_filename(2), 19, "", Nothing)
            LoadOptionGridOne(xgopts, "File for deletes", base_compopt.gen_filename(3), 20, "", Nothing)

            LoadOptionGridOne(xgopts, "Create a Difference File?", base_compopt.gen_diff, 16, bf, Nothing)
            LoadOptionGridOne(xgopts, "Difference File name", base_compopt.diff_file, 15, "", Nothing)
            LoadOptionGridOne(xgopts, "Write results to Excel file?", base_compopt.xl_rpt_write, 26, bf, Nothing)
            LoadOptionGridOne(xgopts, "Excel file name", base_compopt.xl_rpt_filename, 27, "", Nothing)
            LoadOptionGridOne(xgopts, "Excel sheet name", base_compopt.xl_rpt_sheetname, 28, "", Nothing)
            LoadOptionGridOne(xgopts, "Excel file format", base_compopt.xl_rpt_file_format, 29, "", Nothing)
            LoadOptionGridOne(xgopts, "Only write diffences?", base_compopt.xl_rpt_onlydiff, 30, bf, Nothing)

        Catch ex As Exception

        End Try
        loading_option_grid = False
    End Sub

    ''' <summary>
    ''' Requires a selection, brings datacomp_options_mult up to date from the screen, then shows
    ''' its text form.
    ''' </summary>
    Private Sub menview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menview.Click

        If Not GridCheckSelected(xg) Then Exit Sub
        set_options()
        msg_box(datacomp_options_mult.ToString(), Me, "Compare Options", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
    End Sub

    ''' <summary>
    ''' Checks every row, then unchecks rows whose Cells(0).Tag, set by CheckSourceTablesExist, is
    ''' not True. A row never checked has Tag Nothing, which converts to False and is unchecked too.
    ''' </summary>
    Private Sub menselall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menselall.Click
        SelectItems(True)
        Dim fromenabled As Boolean
        For Each dr As DataRow In xg.DataRows
            fromenabled = dr.Cells(0).Tag
            If Not fromenabled Then
                dr.Cells(0).Value = False
            End If
        Next
        GridSelectedMsg(statmsg, xg)
    End Sub

    Private Sub menselnone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menselnone.Click
        SelectItems(False)
    End Sub

    Private Sub menclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads a saved compare spec into datacomp_options_mult and the controls. Any runtime error on
    ''' the way is reported as an invalid file rather than as the error itself.
    ''' </summary>
    Private Sub menopen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menopen.Click
        Dim contents, msg, fname As String
        On Error GoTo L0
        msg = ""
        fname = get_open_file_name(datacomp_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt", 2, "", Nothing, "")
        If fname = "" Then Exit Sub
        ' The chosen name becomes the default for the next open or save even if reading then
        ' fails.
        datacomp_filename = fname
        contents = get_file_text(fname, msg)
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If
        msg = datacomp_options_mult.FromString(contents)
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If
        set_screen_variables_from_options()
        statmsg.Text = "Compare spec retrieved OK"
        Exit Sub
L0:
        MsgBox("Note: file in invalid format. Will not be loaded.")
    End Sub

    ''' <summary>
    ''' set_options runs first so the saved text reflects the current screen, including the include
    ''' or exclude list.
    ''' </summary>
    Private Sub mensave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensave.Click
        Dim contents, fname As String
        On Error GoTo L0

        If Not GridCheckSelected(xg) Then Exit Sub
        set_options()
        fname = get_save_file_name(datacomp_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt|csv Files (*.csv)|*.csv", 2, "", "", True)
        If fname = "" Then Exit Sub
        datacomp_filename = fname
        contents = datacomp_options_mult.ToString
        save_to_file(fname, contents, True, True, False)
        Exit Sub
L0:
        err_msg_simple("datacompM>mensave", Err.Description, "")
    End Sub

    ' new routines for multiple select
    Private Sub menviewI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menviewI.Click
        Dim totmsg, msg As String
        Dim coll As Collection
        Try


            If Not GridCheckSelected(xg) Then Exit Sub
            If datacomp_options_mult.dbs1 Is Nothing Or datacomp_options_mult.dbs2 Is Nothing Then
                MsgBox("You need to specify the Compare databases")
                Exit Sub
            End If
            totmsg = ""
            coll = GenerateScript()
            words_count = coll.Count
            For Each msg In coll
                totmsg &= msg & Chr(13) & Chr(10)
            Next
            If totmsg <> "" Then
                msg_box(totmsg, Me, "Compare Script", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
            Else
                MsgBox("No tables selected")
            End If

        Catch ex As Exception

        End Try
    End Sub

    ' new routine
    Private Function GenerateScript() As Collection
        Dim curr_options As datacomp_options_type
        Dim msg, objname As String
        Dim coll As New Collection
        SaveOptionsFromGrid()
        Try


            For Each dr As DataRow In xg.DataRows
                If dr.IsBeingEdited Then dr.EndEdit()
                If dr.Cells(0).Value And dr.Visible Then
                    curr_options = New datacomp_options_type(False)
                    curr_options = base_compopt.Clone
                    dr.Tag = curr_options
                    objname = dr.Cells(1).Value
                    compdata_set_comp_options(datacomp_options_mult, curr_options, objname)
                    msg = curr_options.To_String(True)
                    msg = load_data_replace_tname(datacomp_options_mult.dbs1, msg, curr_options.table(0))
                    coll.Add(msg)
                End If
            Next
        Catch ex As Exception

        End Try
        Return coll
    End Function


    ''' <summary>
    ''' Reads each xgopts row's code from dr.Tag and its value from column 1 into the matching
    ''' base_compopt field, then persists the whole set as the "datacompoptM" setting that setvars
    ''' reads back. Script name and resync direction come from their own controls first.
    ''' </summary>
    Private Sub SaveOptionsFromGrid()
        Dim gf As Int16
        Dim Name, Value As String
        Try
            With base_compopt
                .gen_filename(0) = txtscript.Text
                .gen_sql_flag = cmbresync.SelectedIndex
            End With
            For Each dr As DataRow In xgopts.DataRows
                gf = dr.Tag
                Name = dr.Cells(1).Value

                Select Case gf
                    Case 4
                        base_compopt.do_report = Name
                    Case 5
                        base_compopt.report_filename = Name
                    Case 6
                        base_compopt.compare_blobs = Name
                    Case 7
                        base_compopt.matchcase = Name
                    Case 8
                        base_compopt.matchnulls = Name
                    Case 9
                        base_compopt.maxrows = Name
                    Case 10
                        ' Val turns text that is not numeric into 0; for maxdiffs, 0 is shown in
                        ' the grid as "no limit".
                        base_compopt.maxdiffs = Val(Name)
                    Case 11
                        base_compopt.ignore_diff_in_tstamp_scale = Name
                    Case 12
                        base_compopt.numeric_compare = Val(Name)
                    Case 13
                        base_compopt.twopass = Name
                    Case 14
                        base_compopt.twopass_delay = Val(Name)
                    Case 15
                        base_compopt.diff_file = Name
                    Case 16
                        base_compopt.gen_diff = Name
                    Case 17
                        base_compopt.gen_sepfiles = Name
                    Case 18
                        base_compopt.gen_filename(1) = Name
                    Case 19
                        base_compopt.gen_filename(2) = Name
                    Case 20
                        base_compopt.gen_filename(3) = Name

                    Case 21
                        base_compopt.twopass_use_parameterized_query = Name
                    Case 22
                        base_compopt.gen_updates = Name
                    Case 23
                        base_compopt.gen_inserts = Name
                    Case 24
                        base_compopt.gen_deletes = Name
                    Case 25
                        base_compopt.gen_updates_as_delete_insert = Name
                    Case 26
                        base_compopt.xl_rpt_write = Name
                    Case 27
                        base_compopt.xl_rpt_filename = Name
                    Case 28
                        base_compopt.xl_rpt_sheetname = Name
                    Case 29
                        base_compopt.xl_rpt_file_format = Name
                    Case 30
                        base_compopt.xl_rpt_onlydiff = Name
                    Case 31
                        base_compopt.gen_sepfiles_only = Name
                End Select

            Next
            ' The full serialised form is saved here, unlike set_options, which stores it without
            ' its first 15 characters.
            Dim compstring As String = base_compopt.To_String(False)
            Save_Setting("Settings", "datacompoptM", compstring, False, False, False)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs the comparison: validates databases, commits the screen into the options, builds the
    ''' work list from checked visible rows in sorted order and calls compare_data_mult. Afterwards
    ''' it offers the single script file, the report and last-selection restore. running_compare and
    ''' the buttons are reset after the Try, so they recover even when the run throws.
    ''' </summary>
    Private Sub btncomp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncomp.Click
        Dim msg As String
        Dim total As Integer
        Dim rowcount As Int16
        Dim dr, firstdr As DataRow
        Dim coll As Collection
        Dim reset_required As Boolean
        Dim ok As Boolean
        Try
            firstdr = Nothing
            msg = ""
            total = 0
            rowcount = 0
            msg = ""
            pause = False
            abort = False
            ' Options are not checked here (False), only databases and schemas.
            If Not CheckDBSOK(msg, False) Then
                MsgBox(msg)
                Exit Sub
            End If
            If Not GridCheckSelected(xg) Then Exit Sub
            set_options()
            set_buttons(True)
            set_cols_vis(True)
            btnvscript.Visible = False
            btnrscript.Visible = False
            ' Widens the Comments column to 180 when it is under 170 so result messages are
            ' readable.
            If xg.Columns(3).Width < 170 Then
                xg.Columns(3).Width = 180
            End If

            coll = New Collection
            For Each dr In xg.GetSortedDataRows(True)
                If dr.IsBeingEdited Then dr.EndEdit()
                If dr.Cells(0).Value And dr.Visible Then
                    If firstdr Is Nothing Then
                        firstdr = dr
                    End If
                    ' Each entry carries the table name and its grid row, and the row itself is
                    ' handed to compare_data_mult.
                    Dim objl As New AQTMultObjects.objlist
                    objl.objname = dr.Cells(1).Value
                    objl.dr = dr
                    coll.Add(objl)
                End If
            Next
            ' After a pause the earlier snapshot is kept, so menlast restores the selection from
            ' before the paused run.
            If Not has_been_paused Then
                SaveCheckedItems(xg)
            End If
            running_compare = True
            ' chkreset is False after a pause (btnpause_Click clears it), so a resumed run is
            ' passed reset_required False.
            reset_required = chkreset.Checked
            sc.Panel2Collapsed = True
            sc.Refresh()
            msg = compare_data_mult(coll, datacomp_options_mult, btnabort, statmsg, statcomp, reset_required, menretain.Checked, "")
            If msg <> "" Then
                statmsg.Text = msg
            End If
            firstdr = xg.CurrentRow
            ' Clears the current row after the run.
            xg.CurrentRow = Nothing
            ' A paused run leaves chkreset unchecked for the resume; a completed one checks it
            ' again.
            chkreset.Checked = Not has_been_paused
            ' With a single script file its name is known up front, so the view and run buttons
            ' appear only if that file exists and is non-empty. Per-table scripts are reached from
            ' the row instead.
            If base_compopt.IsSingleScriptFile Then
                ok = fileok(base_compopt.gen_filename(0))
                btnvscript.Tag = base_compopt.gen_filename(0)
            Else
                ok = False
            End If
            btnvscript.Visible = ok
            btnrscript.Visible = ok
            btnreport.Tag = datacomp_options_mult.report_filename
            menlast.Enabled = True
            ' has_been_paused is only cleared by a run that was not paused, so a chain of pauses
            ' keeps the first snapshot.
            If Not pause Then
                has_been_paused = False
            End If
        Catch ex As Exception
            err_msg_simple("datacompM>btncomp", ex.Message, "")
        End Try
        running_compare = False
        set_buttons(False)
    End Sub


    ''' <summary>
    ''' With Shift held the xgsel range is extended to the new cell; otherwise a new range starts
    ''' there.
    ''' </summary>
    Private Sub xg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentCellChanged
        Try
            If My.Computer.Keyboard.ShiftKeyDown Then
                xgsel.EndSelection()
            Else
                xgsel.StartSel()

            End If
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Shows the lower detail panel for a row that has per-row options in dr.Tag and a non-empty
    ''' comment. It fills the result text from Cells(3).Tag and enables the report and per-table
    ''' script buttons according to which files exist. Otherwise sc.Panel2Collapsed is set.
    ''' </summary>
    Private Sub xg_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentRowChanged
        Dim showreport As Boolean
        Try
            Dim dr As DataRow = xg.CurrentRow
            Dim dco As datacomp_options_type
            Dim showsource As Boolean
            showreport = False
            If Not dr Is Nothing Then
                If Not dr.Tag Is Nothing And dr.Cells(3).Value <> "" Then
                    showreport = True
                    lblresult.Text = clean_text(dr.Cells(3).Tag, 0)

                    dco = dr.Tag

                    Dim srcfile As String = dco.actual_reportfile
                    Dim genfile As String = dco.actual_gen_filename(0)

                    ' The report button needs both the report option on and a non-empty report
                    ' file.
                    btnreport.Enabled = dco.do_report And fileok(srcfile)
                    ' Per-table script buttons appear only when a resync direction was chosen,
                    ' scripts are per table, and the file has more than 2 bytes.
                    If dco.gen_sql_flag <> 0 And Not base_compopt.IsSingleScriptFile Then
                        showsource = fileok(genfile)
                        If showsource Then
                            showsource = FileLen(genfile) > 2
                        End If
                    Else
                        showsource = False
                    End If
                    btnscript.Visible = showsource
                    btnscriptR.Visible = showsource
                End If
            End If
            sc.Panel2Collapsed = Not showreport
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnreport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreport.Click
        Dim srcfile As String
        srcfile = GetFile(xg.CurrentRow, 0)
        If srcfile <> "" Then
            showfile(srcfile, False)
        End If
    End Sub

    ''' <summary>
    ''' Returns a file name from the current row's options: 0 the report, 1 the difference file, 2
    ''' the first generated script. The row is taken from xg.CurrentRow. No row, no Tag, another
    ''' index or an exception gives "".
    ''' </summary>
    Public Function GetFile(ByVal dr As DataRow, ByVal index As Int16) As String
        Dim actcompopts As datacomp_options_type
        Dim res As String = ""
        Try
            dr = xg.CurrentRow
            If dr Is Nothing Then Exit Try
            If dr.Tag Is Nothing Then Exit Try
            actcompopts = dr.Tag
            Select Case index
                Case 0
                    res = actcompopts.actual_reportfile
                Case 1
                    res = actcompopts.actual_diff_file
                Case 2
                    res = actcompopts.actual_gen_filename(0)
            End Select

        Catch ex As Exception
            res = ""
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Empty names are ignored and missing or empty files get filemsg. showasscript routes through
    ''' ShowScript, which also needs a resync direction.
    ''' </summary>
    Public Sub showfile(ByVal fname As String, Optional ByVal showasscript As Boolean = False)
        Try

            If fname = "" Then Exit Sub
            If Not fileok(fname) Then
                filemsg(fname)
                Exit Sub
            End If
            If showasscript Then
                ShowScript(fname)
            Else
                view_file(fname, Me)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnscript.Click
        Dim srcfile As String
        srcfile = GetFile(xg.CurrentRow, 2)
        If srcfile <> "" Then
            showfile(srcfile)
        End If
    End Sub

    ''' <summary>
    ''' The placeholder is turned into plain "tname" for the save dialog, and after the choice any
    ''' "tname" in the path is turned back into "&lt;tname&gt;". SaveOptionsFromGrid runs before the
    ''' rename because Change_Scipt_FileName refills xgopts.
    ''' </summary>
    Private Sub btnselscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselscript.Click
        Dim fname As String
        Dim fil As String = txtscript.Text
        fil = Replace(fil, "<tname>", "tname")
        fname = get_save_file_name(fil, "All Files (*.*)|*.*|SQL Files (*.sql)|*.sql", 2, "Select Script File", "", True)
        If fname <> "" Then
            fname = Replace(fname, "tname", "<tname>")
            SaveOptionsFromGrid()
            txtscript.Text = fname
            Change_Scipt_FileName(fname)
        End If
    End Sub

    ''' <summary>
    ''' Changing chkusesinglefile.Checked here raises chkappend_CheckedChanged, which rebuilds the
    ''' name from txtscript.Text. SetScriptFileNames then derives the other names from
    ''' gen_filename(0), and LoadOptionGrid shows them.
    ''' </summary>
    Private Sub Change_Scipt_FileName(ByVal fname As String)
        chkusesinglefile.Checked = InStr(fname, "<") = 0
        base_compopt.gen_filename(0) = fname
        base_compopt.SetScriptFileNames()
        LoadOptionGrid()
    End Sub

    ''' <summary>
    ''' Switches the script name between one file and per-table files. It strips any
    ''' "&lt;tname...&gt;" placeholder together with an underscore just before it, then adds
    ''' "_&lt;tname&gt;" again when per-table files are wanted.
    ''' </summary>
    Private Sub chkappend_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkusesinglefile.CheckedChanged

        Dim filename As String
        Dim pos1, pos2 As Int16
        Dim rv As String
        Try
            If loading_option_grid Then Exit Sub
            filename = txtscript.Text
            ' Example: "C:\out\sync_<tname>.sql" gives rv ".sql"; the character before "<" is "_",
            ' so pos1 moves back one and the name becomes "C:\out\sync.sql".
            pos1 = InStr(filename, "<tname")
            If pos1 > 0 Then
                pos2 = InStr(pos1, filename, ">")
                If pos2 > 0 Then
                    rv = Mid(filename, pos2 + 1)
                    If Mid(filename, pos1 - 1, 1) = "_" Then
                        pos1 -= 1
                    End If
                    filename = Microsoft.VisualBasic.Left(filename, pos1 - 1) & rv
                End If
            End If
            If Not chkusesinglefile.Checked Then
                ' this code adds '_<tname>' to the end of the file name
                ' if required

                filename = file_addtoname(filename, "_<tname>")

            End If
            ' Saves grid edits before LoadOptionGrid rebuilds xgopts from base_compopt.
            SaveOptionsFromGrid()
            txtscript.Text = filename
            base_compopt.gen_filename(0) = filename


            base_compopt.SetScriptFileNames()
            LoadOptionGrid()
            ' The show and run script combos apply only to a single script file.
            Dim enab As Boolean = chkusesinglefile.Checked
            cmbrunscript.Enabled = enab
            cmbshowscript.Enabled = enab
            Label11.Enabled = enab
            Label12.Enabled = enab
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbresync_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbresync.SelectedIndexChanged
        ' Index 0 ("None") generates no script, so script name, picker and single-file box are
        ' disabled.
        Dim enab As Boolean = cmbresync.SelectedIndex > 0
        txtscript.Enabled = enab
        btnselscript.Enabled = enab
        chkusesinglefile.Enabled = enab
        SetResyncDesc()
    End Sub
    Private Sub SetResyncDesc()
        Label10.Text = CompareResyncDesc(cmbresync.SelectedIndex, _
                               txtschema1.Text, txtschema2.Text, txtdbs1.Text, txtdbs2.Text)
    End Sub

    ''' <summary>
    ''' A file counts as usable only if it exists and has at least one byte; any exception from the
    ''' checks gives False.
    ''' </summary>
    Public Function fileok(ByVal fname As String) As Boolean
        Try
            If Not fileexists(fname, True) Then
                Return False
            End If
            Return FileLen(fname) > 0
        Catch ex As Exception
            Return False
        End Try
    End Function


    ''' <summary>
    ''' btnvscript.Tag holds the single script name btncomp_Click stored after the run; btnrscript
    ''' runs the same file.
    ''' </summary>
    Private Sub btnvscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnvscript.Click
        Dim fname As String
        Try
            fname = btnvscript.Tag
            ShowScript(fname)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub filemsg(ByVal fname As String)
        MsgBox("File " & fname & " does not exist or is empty")
    End Sub


    Private Sub btnrscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrscript.Click
        Dim fname As String
        fname = btnvscript.Tag
        RunScript(fname)
    End Sub

    ''' <summary>
    ''' Runs a script in dbalog against the database RunDB picks and returns without doing anything
    ''' when there is no resync direction or no file name. The dbalog globals and fields are set
    ''' before loadgrid_xg and the modal ShowDialog, which read them.
    ''' </summary>
    Public Sub RunScript(ByVal fname As String)
        Dim db As AQTDatabase
        Dim delim As String
        Try
            db = RunDB()
            If db Is Nothing Then Exit Sub
            If fname = "" Then Exit Sub
            dbalog_fname = fname
            delim = opt.semidelim(db)
            fd_start = 1
            dbalog_file = True
            dbalog_run = False
            dbalog.dbasql_called = Nothing
            dbalog.syntaxonly = False
            dbalog.smode = "S"
            dbalog.db = db
            dbalog.loadgrid_xg(delim, False, False)
            dbalog.ShowDialog(dbamdi)
        Catch ex As Exception
            err_msg_simple("dbadatacompM > RunScript", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' The script runs against the side being changed: flag 1 makes the Compare tables match, so
    ''' dbs1; flag 2 makes the Compare-to tables match, so dbs2; any other flag gives Nothing.
    ''' </summary>
    Public Function RunDB() As AQTDatabase
        Select Case base_compopt.gen_sql_flag
            Case 1
                Return datacomp_options_mult.dbs1
            Case 2
                Return datacomp_options_mult.dbs2
            Case Else
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Shows the script text with a title naming the database RunDB would run it against; nothing
    ''' is shown when RunDB returns Nothing.
    ''' </summary>
    Public Sub ShowScript(ByVal fname As String)
        Dim scripttext, msg As String

        Try


            If Not fileok(fname) Then
                filemsg(fname)
                Exit Sub
            End If
            Dim db As AQTDatabase
            db = RunDB()
            If db Is Nothing Then Exit Sub
            scripttext = read_file(fname, 0, False, True, False, True, True, "")
            msg = "Synchronization script (note: this will run against " & db.Name & ")"
            msg_box(scripttext, Me, msg, False, True, False, False, Nothing, True, db, False, 0, False, False, "", False)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Status line built from the count GridNumSelected returns for xg.
    ''' </summary>
    Public Sub GridSelectedMsg(ByVal statmsg As ToolStripStatusLabel, ByVal xg As GridControl)
        statmsg.Text = format_word("table", GridNumSelected(xg), False) & " will be compared"
    End Sub

    Private Sub menscriptU_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menscriptU.Click
        showfile(menscriptU.Tag, True)
    End Sub

    Private Sub menscriptI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menscriptI.Click
        showfile(menscriptI.Tag, True)
    End Sub

    Private Sub menscriptD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menscriptD.Click
        showfile(menscriptD.Tag, True)
    End Sub


    Private Sub mendiff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mendiff.Click
        showfile(mendiff.Tag)
    End Sub

    ''' <summary>
    ''' Before the script menu opens, it picks the options to read: base_compopt when there is one
    ''' script file, otherwise the current row's options. It stores each file name in its item's Tag
    ''' and enables an item only when that file is usable. With no current row or options, every
    ''' item is disabled.
    ''' </summary>
    Private Sub menviewT_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles menviewT.DropDownOpening
        Dim flags(4) As Boolean
        Dim dco As datacomp_options_type
        Dim found As Boolean = True
        Try
            For i As Int16 = 0 To 4
                flags(i) = False
            Next

            If base_compopt.IsSingleScriptFile Then
                dco = base_compopt
            Else
                Dim dr As DataRow = xg.CurrentRow
                If dr Is Nothing OrElse dr.Tag Is Nothing Then
                    found = False
                Else
                    dco = dr.Tag
                End If
            End If

            If found Then
                menscript.Tag = dco.actual_gen_filename(0)
                menscriptU.Tag = dco.actual_gen_filename(1)
                menscriptI.Tag = dco.actual_gen_filename(2)
                menscriptD.Tag = dco.actual_gen_filename(3)
                mendiff.Tag = dco.actual_diff_file

                ' Script items are considered only when a resync direction was chosen, and the
                ' update, insert and delete files only when separate files were generated.
                If dco.gen_sql_flag <> 0 Then
                    flags(0) = fileok(dco.actual_gen_filename(0))
                    If dco.gen_sepfiles Then
                        For i As Int16 = 1 To 3
                            flags(i) = fileok(dco.actual_gen_filename(i))
                        Next
                    End If
                End If
                If dco.gen_diff Then
                    flags(4) = fileok(dco.actual_diff_file)
                End If
            End If
            menscript.Enabled = flags(0)
            menscriptU.Enabled = flags(1)
            menscriptI.Enabled = flags(2)
            menscriptD.Enabled = flags(3)
            mendiff.Enabled = flags(4)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub menscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menscript.Click
        showfile(menscript.Tag, True)
    End Sub

    Private Sub btnscriptR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnscriptR.Click
        Dim srcfile As String
        srcfile = GetFile(xg.CurrentRow, 2)
        If srcfile <> "" Then
            RunScript(srcfile)
        End If
    End Sub

    Private Sub menhelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menhelp.Click
        show_help(1556)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim dir As String
        dir = file_dir(txtscript.Text)
        OpenDirectoryInExplorer(dir)
    End Sub

    ''' <summary>
    ''' Changing the checkbox reloads the source table list, rebuilds the grid and re-checks
    ''' existence, but only after setvars has finished.
    ''' </summary>
    Private Sub chktabs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chktabs.CheckedChanged
        Try
            If Not form_loaded Then Exit Sub
            get_schema1_coll(False)
            LoadTablesGrid()
            CheckSourceTablesExist()

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Restores the table selection saved at the start of the last non-resumed Compare.
    ''' </summary>
    Private Sub menlast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menlast.Click
        SetCheckedItems(xg)
        GridSelectedMsg(statmsg, xg)
    End Sub

    ''' <summary>
    ''' Applies a typed script name when focus leaves the box, unless it is unchanged. Grid edits
    ''' are saved first because Change_Scipt_FileName refills xgopts.
    ''' </summary>
    Private Sub txtscript_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtscript.LostFocus
        Try
            If txtscript.Text = base_compopt.gen_filename(0) Then Exit Sub
            SaveOptionsFromGrid()
            Change_Scipt_FileName(txtscript.Text)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub mengselall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mengselall.Click
        ' Selects cells across every row of xg from column 1 to the last displayable column,
        ' leaving out the checkbox column 0.
        xgsel.SetSelection(0, xg.DataRows.Count - 1, 1, xg.Columns.DisplayableColumnCount - 1)
    End Sub

    Private Sub mengcopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mengcopy.Click
        ' Copies from xg using the range held in xgsel.
        do_copy_new_xg(xg, statmsg, Me, True, xgsel, False, False, False, False)
    End Sub


End Class
