' Loads many tables at once into a target database schema from one of three sources: tables in
' another database, files in a directory, or worksheets in an Excel workbook. setvars fills the
' shared load_options_mult object, reads the source and target name collections, applies the saved
' default options and fills the table grid. CheckSourceTablesExist then marks each row by whether
' its counterpart name exists and sets the default ticks. Per-table options live in base_loadopt
' and are shown in the xgopts grid; SaveOptions reads that grid back, and set_options copies the
' screen fields and tick state into load_options_mult before load_data_mult runs over the ticked,
' visible rows. The loading_grid flag mutes change handlers while the code itself rewrites
' controls, and running_load stops the window closing during a load.
Imports Xceed.Grid

Friend Class dbaloadM
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' source_coll holds the names offered by the chosen source (tables, files or worksheets) and
    ''' target_coll the table names in the load schema. get_source_coll and get_target_coll rebuild
    ''' them. Either can be Nothing, which SourceTableExists treats as a list with no names.
    ''' </summary>
    Private source_coll, target_coll As Collection
    ''' <summary>
    ''' Template load options shared by every table. Each table that is scripted gets its own Clone
    ''' of it. SaveOptions writes the options-grid values into it and persists its text form under
    ''' the loadoptM setting.
    ''' </summary>
    Private base_loadopt As AQTLoadOptions = Nothing
    ''' <summary>
    ''' True while the code itself is filling the grid or screen controls. The mask, filter,
    ''' create-mode, edit-end and source-type handlers test it and skip their reactions, so
    ''' programmatic changes do not trigger reloads.
    ''' </summary>
    Private loading_grid As Boolean
    ''' <summary>
    ''' True only for the span of load_data_mult in btnload_Click. While it is set, FormClosing
    ''' refuses to close the window and the tab-change handler skips its rechecks.
    ''' </summary>
    Private running_load As Boolean
    ''' <summary>
    ''' Set after a load in create-table mode, because new tables may now exist in the target
    ''' schema. The next load calls get_target_coll(True) before it starts, which also clears this
    ''' flag.
    ''' </summary>
    Private target_coll_needs_refreshing As Boolean
    ''' <summary>
    ''' Load mode names in the order of their numeric codes: position minus one equals
    ''' base_loadopt.Mode. LoadOptionGrid uses it to fill the drop-down and SaveOptions uses it to
    ''' map the chosen text back, so both depend on this order.
    ''' </summary>
    Private options_coll0 As Collection ' Values for combobox 
    ''' <summary>
    ''' Records that Pause was pressed. While it is set, btnload_Click does not call
    ''' SaveCheckedItems again, so the tick set saved before the first pass survives a resume. It is
    ''' cleared after a run that ends without a pause.
    ''' </summary>
    Private has_been_paused As Boolean
    ''' <summary>
    ''' Pairs a load options object with a load string.
    ''' </summary>
    Private Class loadinfo
        Public loadopt As AQTLoadOptions
        Public loadstring As String
    End Class
    ''' <summary>
    ''' Cell-range selection helper bound to xg. The current-cell handler extends the range when
    ''' Shift is held and starts a new range otherwise, and the select and copy menu items work
    ''' through it.
    ''' </summary>
    Dim xgsel As GridSelection

    ''' <summary>
    ''' The close is cancelled while a load runs, because load_data_mult is still working with grid
    ''' rows and status controls passed to it. Otherwise the window position is saved.
    ''' </summary>
    Private Sub dbaloadM_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If running_load Then
            MsgBox("Cannot close the window while the load is running")
            e.Cancel = True
            Exit Sub
        End If
        window_savepos_simple(Me, 3, 35)
    End Sub

    Private Sub dbaloadM_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The position is restored before any other set-up, and the tree and grids are built here
        ' once. Filling them with data is left to setvars.
        window_setpos_simple(Me, 3, 35, "LoadMult")
        initialise_form(Me)
        '
        '   Check for Deprecated objects in regex
        '
        If regtype <> "X" And msgflag(4) Then
            ' The flag is cleared before the dialog opens, so the regex dialog appears only the
            ' first time this condition holds while msgflag(4) stays False.
            msgflag(4) = False
            dbaregx.ShowDialog()
        End If
        '
        '   Build treeview
        '
        build_tv()
        '
        '   Set up the main grid
        '
        grid_setup_xg(xg, True, True, "simple")
        ' Column indexes used throughout the form: 0 is the selection tick, 1 the table being
        ' loaded, 2 the source name, 3 the comment or message, and 4 to 7 the Read, Loaded, Dup
        ' and Error counts, whose visibility set_cols_vis switches.
        grid_setcols_xg(xg, "Select,Table (being loaded),Table (loading from),Comments,Read,Loaded,Dup,Error", "50,150,200,250,50,50,50,50", False, "b,s,s,s,i,i,i,i", "t,t,t,t,f,f,f,f", "f,t,t,t,t,t,t,t")
        xg.RowSelectorPane.Visible = True
        xg.ReadOnly = False
        xg.SingleClickEdit = True
        ' The end of an edit on any row, such as clicking a tick, refreshes the selected-count
        ' message through xg_endedit, except while loading_grid is set.
        AddHandler CType(xg.DataRowTemplate, CellRow).EditEnded, AddressOf xg_endedit
        ' Created after the grid is configured so that SetGrid binds to the final column layout.
        xgsel = New GridSelection(False)
        xgsel.SetGrid(xg)

    End Sub
    ''' <summary>
    ''' Builds the source-type tree. The node Tag values T, F and X are passed by tv_AfterSelect to
    ''' SetSourceType, and set_screen_variables_from_options matches them against source_type to
    ''' reselect a node.
    ''' </summary>
    Private Sub build_tv()
        Dim fnode, thisnode As TreeNode
        Dim thiskey As String
        Try
            ' The early exit makes repeated calls harmless, so the nodes are never added twice.
            If tv.Nodes.Count > 0 Then Exit Sub
            '
            '   Add the nodes for the source types
            '
            thiskey = "opt"
            fnode = tv.Nodes.Add(thiskey, "Load data from")
            thisnode = fnode.Nodes.Add("T", "Tables")
            thisnode.Tag = "T"
            thisnode = fnode.Nodes.Add("F", "Files")
            thisnode.Tag = "F"
            thisnode = fnode.Nodes.Add("X", "Excel File")
            thisnode.Tag = "X"
            fnode.Expand()
            '
        Catch ex As Exception
            err_msg_simple("dbaloadM > build_tv: ", ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Public entry that records the target database, schema and filter, then fills the screen. The
    ''' order matters: target names are read first, the screen is set from the stored options (which
    ''' can restore ticks), source names are fetched (prompting if a setting is missing), the saved
    ''' default options are applied, and only then is the table grid filled and checked against both
    ''' collections.
    ''' </summary>
    Public Sub setvars(ByVal indb As AQTDatabase, ByVal inschema As String, ByVal intabname As String, ByVal inxg As Xceed.Grid.GridControl, _
                       ByVal filter As String)
        '
        '   Store the database
        '
        If load_options_mult Is Nothing Then
            ' load_options_mult is created only on the first call; later calls reuse it, so source
            ' settings chosen earlier persist. When a single-table load file name is known, its
            ' directory becomes the starting file directory.
            load_options_mult = New AQTLoadOptionsMult
            If Not load_options.filename = "" Then
                load_options_mult.directory = file_dir(load_options.filename)
            End If
        End If
        running_load = False
        '
        '   Get columns to be loaded
        '
        load_options_mult.db = indb
        load_options_mult.dbname = indb.Name
        load_options_mult.schema = inschema
        load_options_mult.filter = filter
        ' The form's background colour follows the target database, as it does again whenever the
        ' target changes.
        BackColor = get_background_color(load_options_mult.db)
        '
        '   Set screen values
        '
        get_target_coll(False)
        ' This also runs LoadOptions with load_options_mult.loadopts, but the call below replaces
        ' base_loadopt again with the stored loadoptM defaults.
        set_screen_variables_from_options()
        ' Passing True lets a missing source database, directory or workbook open the matching
        ' picker now.
        get_source_coll(True)
        '
        '   Set basic load options
        '
        Dim loadoptstring As String = Get_Setting("Settings", "loadoptM", "")
        ' Rebuilding base_loadopt from the saved setting means the options last used by
        ' SaveOptions become the defaults for this session.
        LoadOptions(loadoptstring)
        '
        '   Load the grid
        '
        LoadTablesGrid()
        CheckSourceTablesExist()
        '
    End Sub
    Private Sub LoadTablesGrid()
        ' Any runtime error jumps to erret, which shows the message and then falls into the done
        ' block, so the grid is made visible again and the cursor is restored.
        On Error GoTo erret
        Dim coll As Collection
        Dim r As DataRow
        Dim tablist0, pat As String
        Dim col As Short
        Dim thistable As String
        Dim tim As New AQTTimer
        '
        statmsg.Text = "Loading grid - please wait"
        ' In create-table mode the rows are source names placed in column 2, and the tables to be
        ' created are derived from them. Otherwise the rows are existing target tables in column
        ' 1, and their sources are derived.
        If chkcreate.Checked Then
            coll = source_coll
            col = 2
        Else
            coll = target_coll
            col = 1
        End If
        tablist0 = load_options_mult.filter
        '
        '   Empty the grid and reload it
        '
        Cursor.Current = Cursors.WaitCursor
        ' DoEvents lets the wait cursor and status text paint before the grid work begins.
        DoEvents()
        xg.DataRows.Clear()
        r = Nothing
        ' With no name collection the grid is left empty after the message.
        If coll Is Nothing Then
            MsgBox("Unable to find any tables")
            Exit Sub
        End If
        ' Hiding the grid while rows are added avoids a repaint per row. loading_grid stops
        ' xg_endedit from recounting the selection after each EndEdit.
        xg.Visible = False
        loading_grid = True
        For Each thistable In coll
            r = xg.DataRows.AddNew
            r.Cells(0).Value = True
            r.Cells(col).Value = thistable
            r.EndEdit()
            r = Nothing
        Next
        loading_grid = False

        SetRowSelectorWidth(xg)
        pat = tablist0
        ' An empty filter, or the placeholder text "Filter objects", means no filtering. Otherwise
        ' do_filter_xg matches the pattern against column 1.
        If Len(pat) > 0 And tablist0 <> "Filter objects" Then
            do_filter_xg(pat, xg, statmsg, 1)
        End If
        '
        '   Set up the source table names of those in the mask
        SetSourceTableNamesFromMask()

        ' Column widths are set after the mask has filled the derived column, so they fit the
        ' final text.
        GridSetColWidth(xg, 1000)
done:
        If Not coll Is Nothing Then
            If dbug Then
                ' In debug mode, the elapsed time and row count of the grid fill are traced.
                mod_trace("dbaloadM>xgload", "Total " & tim.GetElapsed, coll.Count)
            End If
        End If
        statmsg.Text = ""
        Cursor.Current = Cursors.Default
        xg.Visible = True
        '
        '   Disable 'select last set of tables'
        menlast.Enabled = False
        ' A rebuilt grid no longer matches the tick set saved by the last load, so that menu stays
        ' off until the next load re-enables it.
        DoEvents()
        Exit Sub

erret:
        xg.Visible = True
        err_msg_simple("LoadTablesGrid", Err.Description)

        GoTo done

    End Sub
    ''' <summary>
    ''' Ticks every row. In load mode it then unticks the rows whose tick-cell Tag, set by
    ''' CheckSourceTablesExist, says the source does not exist, so only rows that can be loaded
    ''' remain selected. Errors are swallowed.
    ''' </summary>
    Private Sub menselall_Click(sender As Object, e As EventArgs) Handles menselall.Click
        Dim sel As Boolean
        Try
            SelectItems(True)
            If Not chkcreate.Checked Then
                '
                '   In load mode - only select items that exist
                '
                For Each r As Xceed.Grid.DataRow In xg.DataRows
                    ' A Tag of Nothing converts to False, so rows that were never checked are also
                    ' unticked.
                    sel = r.Cells(0).Tag
                    If Not sel Then r.Cells(0).Value = False
                Next
                GridSelectedMsg(statmsg, xg)
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SelectItems(ByVal sel As Boolean)
        Try
            ' Ticks or unticks all rows through the shared grid helper, then refreshes the count
            ' in the status bar. Any error is ignored.
            GridSelectItems(xg, sel)
            GridSelectedMsg(statmsg, xg)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub menselnone_Click(sender As Object, e As EventArgs) Handles menselnone.Click
        SelectItems(False)
    End Sub

    Private Sub btnsel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsel2.Click
        prompt_for_source_database()
        Exit Sub

    End Sub
    ' Find the database and schema for the source:
    Public Sub prompt_for_source_database()
        Dim schema As String
        Try
            dbanewtab_tabonly = False
            dbanewtab_schemaonly = True
            dbanewtab_comfrom = "C"
            ' Falls back to the target database, so on the first use the picker opens on the
            ' database being loaded.
            dbanewtab.db = IIf(load_options_mult.source_db Is Nothing, load_options_mult.db, load_options_mult.source_db)
            dbanewtab.showdblist = True
            dbanewtab.allow_diffdb = True
            dbanewtab.dbg = load_options_mult.db.db_group
            dbanewtab.title = "Select Schema for Load Source"
            dbanewtab_type = ""
            dbanewtab.ShowDialog()
            If Len(dbanewtab_tabname) > 0 Then
                With load_options_mult
                    .source_db = dbanewtab_db
                    .source_dbname = dbanewtab_db.Name
                    schema = dbanewtab_tabname.Trim
                    .source_schema = schema
                    txtdbs2.Text = .source_dbname
                    txtschema2.Text = .source_schema
                End With
                ChangeSource()

            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Same picker flow as the source prompt, but for the load target. After a choice it resets the
    ''' column functions for the new database type, redraws the options grid and rereads the target
    ''' table names.
    ''' </summary>
    Public Sub prompt_for_target_database()
        '
        '   Find the database and schema for the target:
        '
        Dim schema As String

        Try
            dbanewtab_tabonly = False
            dbanewtab_schemaonly = True
            dbanewtab_comfrom = "C"
            dbanewtab.db = load_options_mult.db
            dbanewtab.showdblist = True
            dbanewtab.allow_diffdb = True
            ' The target database can still be Nothing here, so the group is set only when there
            ' is one.
            If Not load_options_mult.db Is Nothing Then
                dbanewtab.dbg = load_options_mult.db.db_group
            End If
            dbanewtab.title = "Select Schema for Tables to Load"
            dbanewtab_type = ""
            dbanewtab.ShowDialog()
            If Len(dbanewtab_tabname) > 0 Then
                With load_options_mult
                    .db = dbanewtab_db
                    .dbname = dbanewtab_db.Name
                    schema = dbanewtab_tabname.Trim()
                    .schema = schema
                    txtdbs1.Text = .dbname
                    txtschema1.Text = .schema
                End With
                BackColor = get_background_color(load_options_mult.db)
                ' set_db_load_options replaces the column functions with the database defaults,
                ' which discards any Column Function values entered for the previous target.
                set_db_load_options(load_options_mult.db, base_loadopt)
                LoadOptionGrid()
                '
                '   Set available columns grid
                '
                get_target_coll(False)
                ' In load mode the rows are target tables, so the grid is refilled from the new
                ' schema. In create-table mode the rows come from the source and only the
                ' existence check needs to run again.
                If Not load_options_mult.create_table_mode Then LoadTablesGrid()
                CheckSourceTablesExist()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' For each row, derives the counterpart name from the known name through load_replace_mask,
    ''' using the txtmask text and the target schema. In load mode the known target name is in
    ''' column 1 and column 2 is derived. In create-table mode the known source name is in column 2
    ''' and column 1 is derived. Here sourcecol always means the column being read.
    ''' </summary>
    Private Sub SetSourceTableNamesFromMask()
        Dim stab, mask As String
        Dim sourcecol, targetcol As Short
        '
        '   Set up the source table names of those in the mask
        If chkcreate.Checked Then
            sourcecol = 2
            targetcol = 1
        Else
            sourcecol = 1
            targetcol = 2
        End If
        mask = txtmask.Text
        For Each r As Xceed.Grid.DataRow In xg.DataRows
            stab = r.Cells(sourcecol).Value
            r.Cells(targetcol).Value = load_replace_mask(mask, load_options_mult.schema, stab)
        Next
    End Sub
    ''' <summary>
    ''' Marks each row by whether the derived name exists. In load mode it looks up column 2 in
    ''' source_coll; in create-table mode it looks up column 1 in target_coll. It writes a comment
    ''' to column 3, colours the missing name yellow, stores the existence flag in the tick cell's
    ''' Tag and, unless DoNotChangeSelection is set, resets the tick. It ends by refreshing the
    ''' status text.
    ''' </summary>
    Private Sub CheckSourceTablesExist(Optional DoNotChangeSelection As Boolean = False)
        '
        '   Check on whether table exists in the source database
        '   If it does, select
        '   If not, report an error, and don't select
        '
        Dim msg, targettable, sourcetable As String
        Dim doesexist, doesnotexist, isSameTable As Boolean
        Dim doesntexistcol As Short
        Dim doesextrarows As Boolean

        Try
            If load_options_mult.source_type = "T" Then
                ' A table can only be loaded onto itself when the source is a database, the source
                ' and target database objects are equal and both schema boxes hold the same text.
                isSameTable = Equals(load_options_mult.db, load_options_mult.source_db) _
                    And txtschema1.Text = txtschema2.Text
            Else
                isSameTable = False
            End If
            With xg
                '
                '   Get the message text for a missing table
                '
                If chkcreate.Checked Then
                    doesntexistcol = 1
                    ' In create-table mode the name checked is the target table; in load mode it
                    ' is the source object, worded to match the source type.
                    msg = "Table"
                Else
                    doesntexistcol = 2
                    Select Case load_options_mult.source_type
                        Case "T"
                            msg = "Table"
                        Case "F"
                            msg = "File"
                        Case Else
                            msg = "Worksheet"
                    End Select
                End If
                '
                For Each r As Xceed.Grid.DataRow In .DataRows
                    ' True when the load and source names in the row are equal. Together with
                    ' isSameTable this means a table would be loaded onto itself.
                    doesextrarows = r.Cells(1).Value = r.Cells(2).Value
                    '
                    '   Fish out the source table name did it actually exist
                    '
                    sourcetable = r.Cells(doesntexistcol).Value
                    targettable = ""
                    doesnotexist = False
                    If chkcreate.Checked Then
                        doesexist = SourceTableExists(target_coll, sourcetable)
                    Else
                        doesexist = SourceTableExists(source_coll, sourcetable)
                    End If
                    ' This flag is what menselall_Click reads to leave rows without a source
                    ' unticked.
                    r.Cells(0).Tag = doesexist
                    If Not doesexist Then
                        targettable = msg & " does not exist"
                        ' Example: in create-table mode, a missing target gives the comment "Table
                        ' does not exist - will be created".
                        If load_options_mult.create_table_mode Then targettable = targettable & " - will be created"
                        doesnotexist = True
                    Else
                        If isSameTable And doesextrarows Then
                            targettable = "Tables are the same"
                        Else
                            If load_options_mult.create_table_mode And base_loadopt.drop_table Then
                                targettable = "Table will be dropped and created"
                            End If
                        End If
                    End If
                    ' Rows without a comment are ticked. Rows with a comment are ticked only in
                    ' create-table mode, where a missing target is expected. Example: in load mode
                    ' a missing worksheet gives "Worksheet does not exist", a yellow cell and no
                    ' tick.
                    If targettable = "" Then
                        r.Cells(doesntexistcol).ResetBackColor()
                        r.Cells(3).Value = ""
                        If Not DoNotChangeSelection Then
                            r.Cells(0).Value = True
                        End If
                    Else
                        r.Cells(doesntexistcol).BackColor = Color.Yellow
                        r.Cells(3).Value = targettable
                        If Not DoNotChangeSelection Then
                            r.Cells(0).Value = chkcreate.Checked
                        End If
                    End If

                    r.Cells(3).ResetBackColor()
                    ' In create-table mode the Tag is then set to the inverse flag when ticks may
                    ' change, so it ends True for tables that will be created.
                    If chkcreate.Checked Then
                        If Not DoNotChangeSelection Then r.Cells(0).Tag = doesnotexist
                    End If

                Next
            End With
            '
            '   Check the OK status
            '
            targettable = ""
            ' The source check, including the option warnings, comes first. Only when it passes
            ' does the status bar show the selected count.
            If Not CheckSourceOK(targettable, True) Then
                statmsg.Text = targettable
            Else
                GridSelectedMsg(statmsg, xg)
            End If
            ' When the show-selected box is on, visibility is reapplied because the ticks may have
            ' changed.
            If chkshowsel.Checked And Not DoNotChangeSelection Then ShowSelected(True)

            GridSetColWidth(xg, 1000)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub txtmask_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmask.TextChanged
        ' Each mask edit rederives the counterpart names and rechecks their existence, which also
        ' resets the ticks.
        If loading_grid Then Exit Sub
        SetSourceTableNamesFromMask()
        CheckSourceTablesExist()
    End Sub

    Private Sub btnsel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsel1.Click
        prompt_for_target_database()
    End Sub
    ''' <summary>
    ''' Linear scan with a case-insensitive comparison. Example: "Orders" matches "ORDERS". A
    ''' Nothing collection returns False.
    ''' </summary>
    Public Function SourceTableExists(ByVal tablistcoll As Collection, ByVal tabname As String) As Boolean
        '
        '   Check if a table exists
        '   (Case-independent)
        '
        If tablistcoll Is Nothing Then Return False
        For Each tab As String In tablistcoll
            If tab.ToLower = tabname.ToLower Then Return True
        Next
        Return False
    End Function

    Private Sub txtfilter_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.Enter
        Try
            ' Clears the placeholder on entry so that typing starts from an empty box. The Leave
            ' handler puts the placeholder back when the box is left empty.
            If txtfilter.Text = "Filter objects" Then txtfilter.Text = ""
        Catch ex As Exception
        End Try
    End Sub
    Private Sub txtfilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.Leave
        If txtfilter.Text = "" Then txtfilter.Text = "Filter objects"
    End Sub
    Private Sub txtfilter_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.TextChanged
        ' Every keystroke stores the filter in the options, so set_options and ShowSelected see
        ' it, and filters the grid on column 1 immediately.
        If loading_grid Then Exit Sub
        load_options_mult.filter = txtfilter.Text
        do_filter_xg(txtfilter.Text, xg, statmsg, 1)
        If chkshowsel.Checked Then ShowSelected(True)
        GridSelectedMsg(statmsg, xg)
    End Sub


    ''' <summary>
    ''' For each ticked, visible row it clones base_loadopt, stores the clone in the row's Tag,
    ''' fills the per-table settings through load_data_set_load_options, and adds the command text
    ''' with the table name substituted. SaveOptions runs first so that edits in the options grid
    ''' are included. An exception stops the loop silently and returns the commands built so far.
    ''' </summary>
    Private Function GenerateScript() As Collection
        ' Generate the scripts for the load functions
        ' of every selected table:
        Dim source_coll_thistab As New Collection
        Dim tname, thiscmd As String
        Dim loadopt As AQTLoadOptions
        '
        SaveOptions()
        Try
            For Each r As Xceed.Grid.DataRow In xg.DataRows
                ' Ending a pending edit commits a tick that was just clicked, so Cells(0).Value
                ' matches what the user sees.
                If r.IsBeingEdited Then r.EndEdit()
                If r.Cells(0).Value And r.Visible Then
                    loadopt = New AQTLoadOptions(False)
                    loadopt = base_loadopt.Clone
                    ' The stored clone is what xg_CurrentRowChanged and showfile later read as the
                    ' row's AQTLoadOptions.
                    r.Tag = loadopt
                    ' The name passed on is column 2 in create-table mode and column 1 otherwise,
                    ' the same choice btnload_Click makes.
                    If load_options_mult.create_table_mode Then
                        tname = r.Cells(2).Value
                    Else
                        tname = r.Cells(1).Value
                    End If
                    load_data_set_load_options(load_options_mult, loadopt, tname, target_coll)
                    thiscmd = loadopt.ToString
                    thiscmd = load_data_replace_tname(load_options_mult.db, thiscmd, loadopt.Tname)
                    source_coll_thistab.Add(thiscmd)
                End If
            Next
        Catch ex As Exception

        End Try
        Return source_coll_thistab


    End Function
    Private Sub btnscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrpt.Click
        Dim found As Boolean

        ' Opens the report file named in the text box, but only if it already exists on disk.
        found = fileexists(txtreportfile.Text)
        If Not found Then
            MsgBox("File does not exist")
            Exit Sub
        End If
        show_file(txtreportfile.Text, Me)
        Exit Sub

    End Sub

    '
    '   Subprocedures to output the load and table creation commands
    '

    Private Sub LoadOptions(ByVal loadoptionstring As String)
        '
        '   The options from the string are loaded into the load options object, and presented in the grid
        '
        Dim msg As String
        ' Rebuilds the options grid and base_loadopt from an option string. The defaults are no
        ' create-table prompt and the native Excel interface. An empty string keeps those
        ' defaults, and the database's default column functions are added only when the string
        ' supplied none. An exception is swallowed, leaving whatever had been built.
        Try
            '
            '   Set up grid of options
            '
            grid_setup_xg(xgopts, True, True, "simple")
            grid_setcols_xg(xgopts, "Option,Value", "400,400", False, "s,s", "", "t,f")
            xgopts.Columns(0).Fixed = True
            '
            '   Get the load options based on the string, and convert it to the grid
            '
            base_loadopt = New AQTLoadOptions(True)
            base_loadopt.create_table_prompt = False
            base_loadopt.xl_use_native = True
            If loadoptionstring <> "" Then
                base_loadopt.FromString(loadoptionstring, False)
            End If
            ' Checking the count keeps column functions saved by the user instead of overwriting
            ' them with the database defaults.
            If base_loadopt.colfunctions.Count = 0 Then
                set_db_load_options(load_options_mult.db, base_loadopt)
            End If
            LoadOptionGrid()

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each row is added with a numeric id. SaveOptions switches on that id through the row's Tag,
    ''' so an id must mean the same option in both methods.
    ''' </summary>
    Private Sub LoadOptionGrid()

        Dim mode As Short
        Dim modetxt As String
        Dim valtxt As String
        Dim col As Short
        Dim teststr As String = "c"
        '
        '   Load default values in to the grid
        '
        xgopts.DataRows.Clear()
        ' Rows 18 and 15 both show numrows. SaveOptions reads the rows in grid order, so the value
        ' in row 15, which comes later, is the one that stays.
        Call LoadOptionGridOne(xgopts, "Maximum rows to load", base_loadopt.numrows, 18)
        Call LoadOptionGridOne(xgopts, "Delete table contents before loading?", base_loadopt.delete_contents, 1, teststr)
        '
        '   Load Mode
        '
        options_coll0 = New Collection
        options_coll0.Add("load")
        options_coll0.Add("load_update")
        options_coll0.Add("update")
        ' Mode codes 0 to 2 map to list positions 1 to 3, and any other code shows as "load".
        ' Example: Mode 1 gives position 2, "load_update".
        mode = base_loadopt.Mode + 1
        If mode < 1 Or mode > 3 Then mode = 1
        modetxt = options_coll0(mode)
        Call LoadOptionGridOne(xgopts, "Load Mode", modetxt, 2, "d", options_coll0)
        Call LoadOptionGridOne(xgopts, "Load using Insert Statements?", base_loadopt.insert_mode, 3, teststr)
        Call LoadOptionGridOne(xgopts, "Use Bulk Insert?", base_loadopt.use_bulk_insert, 31, teststr)
        Call LoadOptionGridOne(xgopts, "Max rows per Insert?", base_loadopt.bulk_statement_limit, 32)
        Call LoadOptionGridOne(xgopts, "Update using Update Statements?", base_loadopt.update_mode, 4, teststr)
        Call LoadOptionGridOne(xgopts, "Error File", base_loadopt.reportfile, 5)
        Call LoadOptionGridOne(xgopts, "Write Duplicate Rows to", base_loadopt.dupfile, 6)
        Call LoadOptionGridOne(xgopts, "Continue after duplicate row errors?", base_loadopt.dup_continue, 7, teststr)
        Call LoadOptionGridOne(xgopts, "Number of dup errors before stopping", base_loadopt.dup_stopafter, 8)
        Call LoadOptionGridOne(xgopts, "When stop - Commit or Rollback?", base_loadopt.dup_commit, 9, teststr)
        Call LoadOptionGridOne(xgopts, "Write Error rows to", base_loadopt.errorfile, 10)
        Call LoadOptionGridOne(xgopts, "Continue after errors?", base_loadopt.err_continue, 11, teststr)
        Call LoadOptionGridOne(xgopts, "Number of errors before stopping", base_loadopt.err_stopafter, 12)
        Call LoadOptionGridOne(xgopts, "When stop - Commit or Rollback?", base_loadopt.err_commit, 13, teststr)
        Call LoadOptionGridOne(xgopts, "For Sybase/SQL Server, use IDENTITY INSERT", base_loadopt.identity_insert, 14, teststr)
        Call LoadOptionGridOne(xgopts, "Max rows to load (0=no limit)", base_loadopt.numrows, 15)
        Call LoadOptionGridOne(xgopts, "Commit frequency ", base_loadopt.rows_before_commit, 16)
        Call LoadOptionGridOne(xgopts, "For Oracle, use TO_DATE?", base_loadopt.todate, 17, teststr)
        Call LoadOptionGridOne(xgopts, "Column Type Mapping", base_loadopt.type_mapping, 27)
        ' Five fixed Column Function rows with ids 101 to 105. Each holds "type;expression", for
        ' example "date;date(d)", from the matching entry in colfunctions. Rows beyond the list's
        ' length are blank.
        For col = 1 To 5
            If col > base_loadopt.colfunctions.Count Then
                valtxt = ""
            Else
                Dim coltype As String
                Dim colexp As String
                coltype = base_loadopt.colfunctions(col).coltype
                colexp = base_loadopt.colfunctions(col).colfunction
                If coltype <> "" And colexp <> "" Then
                    valtxt = coltype & ";" & colexp
                End If
            End If
            Call LoadOptionGridOne(xgopts, "Column Function" & col, valtxt, col + 100)
        Next
        Call LoadOptionGridOne(xgopts, "Ignore blank lines (when loading files)?", base_loadopt.ignoreblank, 19, teststr)
        Call LoadOptionGridOne(xgopts, "Treat zero-length strings as NULL (when loading files)?", base_loadopt.nullifblank, 20, teststr)
        Call LoadOptionGridOne(xgopts, "Truncate char columns to col length?", base_loadopt.truncate_strings, 33, teststr)
        Call LoadOptionGridOne(xgopts, "Report on column truncation?", base_loadopt.truncate_string_report, 34, teststr)
        Call LoadOptionGridOne(xgopts, "Right-trim string values?", base_loadopt.right_trim_strings, 35, teststr)
        Call LoadOptionGridOne(xgopts, "Replace commas with fullstops for numeric values?", base_loadopt.convert_comma_to_dec, 36, teststr)
        Call LoadOptionGridOne(xgopts, "Remove commas from numeric values?", base_loadopt.remove_commas, 37, teststr)

        Call LoadOptionGridOne(xgopts, "Review Create Table stmt (create-table mode only)?", base_loadopt.create_table_prompt, 21, teststr)
        Call LoadOptionGridOne(xgopts, "Drop Tables before Creating (create-table mode only)?", base_loadopt.drop_table, 24, teststr)
        ' A create_scan_rows value of -1 is shown as a blank cell, and SaveOptions turns a blank
        ' cell back into -1.
        If base_loadopt.create_scan_rows = -1 Then
            valtxt = ""
        Else
            valtxt = base_loadopt.create_scan_rows.ToString
        End If
        Call LoadOptionGridOne(xgopts, "Rows to Scan (create-table mode only)?", valtxt, 29)
        Call LoadOptionGridOne(xgopts, "Tablespace name (when creating tables)", base_loadopt.tablespace_name, 22)
        Call LoadOptionGridOne(xgopts, "Database name (when creating DB2 z/OS tables)", base_loadopt.database_name, 30)
        Call LoadOptionGridOne(xgopts, "Use Native Excel interface", base_loadopt.xl_use_native, 23, teststr)
        Call LoadOptionGridOne(xgopts, "Format Excel date values as yyyy-mm-dd", base_loadopt.format_dates, 28, teststr)
    End Sub
    ''' <summary>
    ''' The reverse of LoadOptionGrid: each option row is written into base_loadopt according to its
    ''' id, and the column functions are rebuilt from rows 101 to 105. The result is then saved as
    ''' the loadoptM setting, so it becomes the default the next time setvars runs.
    ''' </summary>
    Private Sub SaveOptions()
        Dim val, loadoptionstring As String
        Dim coltype As String = ""
        Dim colexp As String = ""
        Dim i As Short
        Dim colfunc As AQTLoadOptions.colfunction_type
        '
        '   Take the values in the grid and put into the load options object
        '
        base_loadopt.colfunctions.Clear()
        ' Clearing the current row moves off the row being edited so that a pending edit is ended
        ' before the values are read.
        xgopts.CurrentRow = Nothing
        For Each r As Xceed.Grid.DataRow In xgopts.DataRows
            With r
                i = CShort(r.Tag)
                val = r.Cells(1).Value
                ' The source type is copied into the template so that every clone made from it
                ' carries the current source type.
                base_loadopt.source_type = load_options_mult.source_type
                Select Case i
                    Case 1
                        base_loadopt.delete_contents = is_yes(val)
                    Case 2
                        Dim iend As Short
                        iend = options_coll0.Count
                        For rec As Short = 1 To iend
                            ' The mode is found by its text. Example: "update" is at position 3,
                            ' giving Mode 2. Text that matches no entry leaves Mode unchanged.
                            If options_coll0(rec) = val Then base_loadopt.Mode = rec - 1
                        Next
                    Case 3
                        base_loadopt.insert_mode = is_yes(val)
                    Case 4
                        base_loadopt.update_mode = is_yes(val)
                    Case 5
                        base_loadopt.reportfile = val
                    Case 6
                        base_loadopt.dupfile = val
                    Case 7
                        base_loadopt.dup_continue = is_yes(val)
                    Case 8
                        base_loadopt.dup_stopafter = val
                    Case 9
                        base_loadopt.dup_commit = is_yes(val)
                    Case 10
                        base_loadopt.errorfile = val
                    Case 11
                        base_loadopt.err_continue = is_yes(val)
                    Case 12
                        base_loadopt.err_stopafter = val
                    Case 13
                        base_loadopt.err_commit = is_yes(val)
                    Case 14
                        base_loadopt.identity_insert = val
                    Case 15
                        ' Non-numeric text in this row is ignored without a message, while row 18
                        ' reports it.
                        If IsNumeric(val) Then base_loadopt.numrows = CInt(val)
                    Case 16
                        base_loadopt.rows_before_commit = val
                    Case 17
                        base_loadopt.todate = is_yes(val)
                    Case 18
                        If IsNumeric(val) Then
                            base_loadopt.numrows = Conversion.Val(val)
                        Else
                            MsgBox("Maximum Rows is not numeric")
                        End If
                    Case 19
                        base_loadopt.ignoreblank = is_yes(val)
                    Case 20
                        base_loadopt.nullifblank = is_yes(val)
                    Case 21
                        base_loadopt.create_table_prompt = is_yes(val)
                    Case 22
                        base_loadopt.tablespace_name = val
                    Case 23
                        base_loadopt.xl_use_native = is_yes(val)
                    Case 24
                        base_loadopt.drop_table = is_yes(val)
                    Case 27
                        base_loadopt.type_mapping = val
                    Case 28
                        base_loadopt.format_dates = is_yes(val)
                    Case 29
                        If val = "" Then
                            base_loadopt.create_scan_rows = -1
                        ElseIf IsNumeric(val) Then
                            base_loadopt.create_scan_rows = Conversion.Val(val)
                        Else
                            MsgBox("Scan Rows is not numeric")
                        End If
                    Case 30
                        base_loadopt.database_name = val
                    Case 31
                        base_loadopt.use_bulk_insert = is_yes(val)
                    Case 32
                        ' Conversion.Val gives 0 for text that does not start with a number.
                        ' Example: "abc" gives 0 and "50x" gives 50.
                        base_loadopt.bulk_statement_limit = Conversion.Val(val)
                    Case 33
                        base_loadopt.truncate_strings = is_yes(val)
                    Case 34
                        base_loadopt.truncate_string_report = is_yes(val)
                    Case 35
                        base_loadopt.right_trim_strings = is_yes(val)
                    Case 36
                        base_loadopt.convert_comma_to_dec = is_yes(val)
                    Case 37
                        base_loadopt.remove_commas = is_yes(val)

                End Select
                ' Splits the value on ";" into type and expression, for example
                ' "timestamp;date(dt1)". A row with either part empty adds no function.
                If i > 100 And i <= 105 Then
                    Call split_two(val, ";", coltype, colexp, True)
                    If coltype <> "" And colexp <> "" Then
                        colfunc = New AQTLoadOptions.colfunction_type
                        colfunc.coltype = coltype
                        colfunc.colfunction = colexp
                        base_loadopt.colfunctions.Add(colfunc)
                    End If
                End If
            End With
        Next
        '
        '   Save the load information as the defaults
        '
        loadoptionstring = base_loadopt.ToString
        ' Persisting here means that even scripting or viewing the options updates the saved
        ' defaults.
        Save_Setting("Settings", "loadoptM", loadoptionstring)
        '
    End Sub

    ''' <summary>
    ''' Runs the load. It validates the settings, makes sure something is ticked, refreshes the
    ''' target names if needed, copies the screen into load_options_mult, confirms any table drops,
    ''' opens the report, switches the buttons to running mode, collects the ticked visible rows,
    ''' and hands them to load_data_mult. The Pause and Abort buttons only set the pause and abort
    ''' flags reset here.
    ''' </summary>
    Private Sub btnload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnload.Click
        Dim r As Xceed.Grid.DataRow
        Dim msg As String
        Dim rows As Integer
        Dim col As Short
        Dim ans As Long
        Dim thisloadcoll As Collection
        Try
            r = Nothing
            '
            msg = ""
            rows = 0
            col = 0
            pause = False
            abort = False
            '
            '   Check that everything is OK before loading:
            '
            If Not CheckSourceOK(msg, False) Then
                MsgBox(msg)
                Exit Sub
            End If
            '
            '   Check something is selected
            '
            If Not GridCheckSelected(xg) Then Exit Sub
            '
            '   If target tables potentially changed (eg names have been changed being created),
            '   Refresh the target tables:
            '
            If target_coll_needs_refreshing Then
                get_target_coll(True)
            End If
            '
            set_options()
            '
            '   Check if tables are to be dropped and created
            '
            If load_options_mult.create_table_mode And base_loadopt.drop_table Then
                ans = MsgBox("Warning: your existing tables will be dropped. Do you want this to proceed?", vbYesNo + vbQuestion + vbCritical)
                If ans = vbNo Then Exit Sub
            End If
            '
            '   Open the report file
            '
            msg = load_options_mult.InitializeReport()
            ' InitializeReport returns error text; a non-empty result stops the load before any
            ' button changes.
            If msg <> "" Then
                MsgBox(msg)
                Exit Sub
            End If
            '
            '   Make the abort button visible, disable close button, clear the msg column
            '
            Call set_buttons(True)
            set_cols_vis(True)
            ' Widens the message column so per-table results are readable. Example: a width of 150
            ' becomes 180, while 200 is left as it is.
            If xg.Columns(3).Width < 170 Then
                xg.Columns(3).Width = 180
            End If
            '
            '   Collect a list of the tables to be loaded from selected items in the grid
            '  
            thisloadcoll = New Collection
            ' GetSortedDataRows(True) makes the tables load in the order shown in the grid.
            For Each thisrow As Xceed.Grid.DataRow In xg.GetSortedDataRows(True)
                If thisrow.IsBeingEdited Then thisrow.EndEdit()
                If thisrow.Cells(0).Value And thisrow.Visible Then
                    If r Is Nothing Then r = thisrow
                    Dim thisload As New AQTMultObjects.objlist
                    If load_options_mult.create_table_mode Then
                        thisload.objname = thisrow.Cells(2).Value
                    Else
                        thisload.objname = thisrow.Cells(1).Value
                    End If
                    ' Each entry carries its grid row as well as the table name, so load_data_mult
                    ' can reach the row for that table.
                    thisload.dr = thisrow
                    thisloadcoll.Add(thisload)
                End If
            Next
            '
            '   Save the checked items for the next time we run the last set of tables
            '
            '
            '   This bit is a bit messy. In the case of first pass, grid is sorted in column order
            '   In the case of subsquent passes where resuming from where we left off, the sort 
            '   order of the grid is changed. So we first save the checked statuses, so we can
            '   get back to where we were
            If Not has_been_paused Then
                SaveCheckedItems(xg)
            End If
            '
            '   Load the data
            '
            running_load = True

            ' target_coll is passed so the loader can tell which tables already exist; statmsg and
            ' statload receive progress.
            load_data_mult(thisloadcoll, load_options_mult, statmsg, target_coll, statload)
            '
            r = xg.CurrentRow
            xg.CurrentRow = Nothing
            menlast.Enabled = True
            ' A run that ends without a pause clears the flag, so the next run saves a fresh tick
            ' set.
            If Not pause Then has_been_paused = False
            If load_options_mult.create_table_mode Then
                target_coll_needs_refreshing = True
            End If
        Catch ex As Exception
            err_msg_simple("dbaloadM > btnload_Click: ", ex.Message)
        End Try
        ' Cleared outside the Try, so an exception during the load still allows the window to
        ' close and the buttons to reset.
        running_load = False
        '
        '   Put everything back to normal
        '
        Call set_buttons(False)

    End Sub

    Private Sub btnabort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnabort.Click
        abort = True
    End Sub

    Private Sub btnpause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpause.Click
        pause = True
        has_been_paused = True
    End Sub
    ''' <summary>
    ''' While running, only Abort and Pause are shown, and Load, Report, Close and Reset are
    ''' disabled. The Close menu item stays usable, but FormClosing cancels it while running_load is
    ''' set.
    ''' </summary>
    Public Sub set_buttons(ByVal running As Boolean)
        btnload.Enabled = Not running
        btnrpt.Enabled = Not running
        btnclose.Enabled = Not running
        btnabort.Visible = running
        btnpause.Visible = running
        btnreset.Enabled = Not running

    End Sub

    Private Sub xg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentCellChanged
        Try
            ' Shift extends the existing range to the new cell; any other move starts a new range
            ' there.
            If My.Computer.Keyboard.ShiftKeyDown Then
                xgsel.EndSelection()
            Else
                xgsel.StartSel()
            End If


        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Shows the lower message panel for the current row only when that row has a load-options Tag
    ''' and a non-empty comment. The panel shows the row's message, trimmed by clean_text, and
    ''' enables the report, error and duplicate file buttons according to how many rows each file
    ''' received.
    ''' </summary>
    Private Sub xg_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentRowChanged
        Dim If_report, if_dup, if_err, showsplitter As Boolean
        Try
            Dim r As DataRow
            r = CType(xg.CurrentRow, DataRow)
            showsplitter = False
            If Not r Is Nothing Then
                If Not r.Tag Is Nothing And r.Cells(3).Value <> "" Then
                    showsplitter = True
                    lblmsg.Text = clean_text(r.Cells(3).Tag, 200)
                    With CType(r.Tag, AQTLoadOptions)
                        If_report = .report_rows_written > 0
                        if_err = .error_rows_written > 0
                        if_dup = .dup_rows_written > 0
                    End With
                    btnreport.Enabled = If_report
                    btnerr.Enabled = if_err
                    btndup.Enabled = if_dup
                End If
            End If
            ' For file sources, the view-file button is enabled whenever any row is current.
            If load_options_mult.source_type = "F" Then btnviewfile.Enabled = Not r Is Nothing
            sc.Panel2Collapsed = Not showsplitter
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnreport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreport.Click
        showfile(0)
    End Sub
    ''' <summary>
    ''' Opens one of the files written for the current row's table: index 0 is the report, 1 the
    ''' error file, and any other value the duplicates file. Rows with no load-options Tag do
    ''' nothing.
    ''' </summary>
    Public Sub showfile(ByVal index As Integer)
        Dim fname As String
        Try
            Dim r As DataRow
            '
            '   Bring up report, error or dup file for selected table in grid
            '
            r = CType(xg.CurrentRow, DataRow)
            If r Is Nothing Then Exit Sub
            If r.Tag Is Nothing Then Exit Sub
            With CType(r.Tag, AQTLoadOptions)
                Select Case index
                    Case 0
                        fname = .actual_reportfile
                    Case 1
                        fname = .actual_errorfile
                    Case Else
                        fname = .actual_dupfile
                End Select
            End With
            view_file(fname, Me)
            Exit Sub
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnerr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnerr.Click
        showfile(1)
    End Sub

    Private Sub btndup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndup.Click
        showfile(2)
    End Sub

    ''' <summary>
    ''' Clears the results of a load. It ticks all rows, empties columns 3 to 7, drops the per-row
    ''' options, hides the count columns and rereads the target names, since a load may have created
    ''' tables. It then rechecks existence and restores the tick set saved at the last load.
    ''' </summary>
    Private Sub btnreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreset.Click
        Dim ncol As Short
        Dim r As DataRow
        Try
            For Each r In xg.DataRows
                r.Cells(0).Value = True
                r.Cells(3).Value = ""
                For ncol = 3 To 7
                    r.Cells(ncol).Value = Nothing
                    r.Cells(ncol).ResetBackColor()
                Next
                ' Clearing both Tags stops xg_CurrentRowChanged and showfile from using options
                ' left over from the previous load.
                r.Cells(4).Tag = Nothing
                r.Tag = Nothing
            Next

            set_cols_vis(False)
            sc.Panel2Collapsed = True
            btnreport.Enabled = False
            get_target_coll(True)         ' This gets the list of all tables in the last schema (whether target or load table)
            CheckSourceTablesExist()        ' Set the flags if the load tables exist on the target
            SetCheckedItems(xg)
            GridSelectedMsg(statmsg, xg)

        Catch ex As Exception

        End Try

    End Sub
    '
    '   Menu routines
    '
    Private Sub menviewopt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menviewopt.Click
        ' Shows the full multi-load spec as it would be run, with the include or exclude list
        ' built from the current ticks.
        If Not GridCheckSelected(xg) Then Exit Sub

        set_options()
        msg_box(load_options_mult.ToString, Me, "Load Options")

    End Sub
    Private Sub mensaveopt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mensaveopt.Click
        Dim fullname, loadstring As String
        ' Saves the full spec, including the tick lists built by set_options, to a chosen file.
        ' Any runtime error exits silently; a cancelled dialog returns an empty name and saves
        ' nothing.
        On Error GoTo erret
        If Not GridCheckSelected(xg) Then Exit Sub

        set_options()
        fullname = get_save_file_name(load_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt|csv Files (*.csv)|*.csv", 2, "")
        If fullname = "" Then Exit Sub

        load_filename = fullname
        loadstring = load_options_mult.ToString
        save_to_file(fullname, loadstring, True, True)
        Exit Sub

erret:

    End Sub

    Private Sub menopenopt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menopenopt.Click
        Dim msg, fullname, loadstring As String
        ' Reads a spec file into load_options_mult and pushes it onto the screen. Read errors and
        ' FromString errors are shown and stop the process; any other runtime error is reported as
        ' an invalid format.
        On Error GoTo erret
        msg = ""
        fullname = get_open_file_name(load_filename, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt", 2, "")
        load_filename = fullname
        loadstring = get_file_text(fullname, msg)
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If
        msg = load_options_mult.FromString(loadstring)
        If msg <> "" Then
            MsgBox(msg)
            Exit Sub
        End If
        ' Refreshing the screen also rebuilds the options grid from the loaded loadopts and
        ' restores the ticks from the file's include or exclude list.
        set_screen_variables_from_options()
        statmsg.Text = "Load spec retrieved OK"
        Exit Sub
erret:
        MsgBox("Note: file in invalid format. Will not be loaded.")
    End Sub
    ''' <summary>
    ''' Copies every screen field and the template options into load_options_mult, then encodes the
    ''' tick state as the shorter of an include list or an exclude list.
    ''' </summary>
    Public Sub set_options()
        Dim selitems As Integer
        Dim num_items As Integer
        Dim if_include As Boolean
        Dim incol As Short
        Dim colname As String
        SaveOptions()
        With load_options_mult
            .dbname = txtdbs1.Text
            .source_dbname = txtdbs2.Text
            .schema = txtschema1.Text
            .source_schema = txtschema2.Text
            .filter = txtfilter.Text
            .match_tables = txtmask.Text
            .loadopts = base_loadopt.ToString.Substring(11)
            .report_filename = txtreportfile.Text
            '
            .directory = txtdir.Text
            .filetype = txtftype.Text
            .delim = txtdelim.Text
            .excel_filename = txtxlfile.Text
            '
            Select Case .source_type
                ' File sources take the header-row choice from chknames1 and all other sources
                ' from chknames2.
                Case "F"
                    .first_line_has_colnames = chknames1.Checked
                Case Else
                    .first_line_has_colnames = chknames2.Checked
            End Select
            .create_table_mode = chkcreate.Checked
            .show_report_file = cmbshowrpt.SelectedIndex
        End With
        selitems = 0            ' Number of selected items
        num_items = 0           ' Total displayed items
        For Each r As Xceed.Grid.DataRow In xg.DataRows
            If r.IsBeingEdited Then r.EndEdit()
            If CType(r, GridElement).Visible Then
                num_items = num_items + 1
                If r.Cells(0).Value Then selitems = selitems + 1
            End If
        Next

        ' Both lists are reset every time, so a stale list never survives. Leaving both as Nothing
        ' means all tables.
        load_options_mult.include_tables = Nothing
        load_options_mult.exclude_tables = Nothing
        '
        '   Change some columns if we are in create-table mode
        '
        If load_options_mult.create_table_mode Then
            incol = 2
        Else
            incol = 1
        End If

        ' Only visible rows are counted and listed, so rows hidden by the filter belong to neither
        ' list.
        If selitems = num_items Then
            '
            '   All selected - no need to have an include/exclude list
            '
        Else
            '
            '   If fewer than half selected, make that the INCLUDE list
            '   If more than half selected, make the UNselected ones the EXCLUDE list
            '
            if_include = selitems <= (num_items / 2)
            Dim thiscoll As New Collection
            For Each r As Xceed.Grid.DataRow In xg.DataRows
                If CType(r, GridElement).Visible Then
                    If (r.Cells(0).Value And if_include) Or (Not r.Cells(0).Value And Not if_include) Then
                        ' Names are taken from the column that holds the table being loaded and
                        ' formatted for the target database.
                        colname = format_col_name(load_options_mult.db, r.Cells(incol).Value)
                        thiscoll.Add(colname)
                    End If
                End If
            Next

            If if_include Then
                load_options_mult.include_tables = thiscoll
            Else
                load_options_mult.exclude_tables = thiscoll
            End If
        End If

    End Sub
    ''' <summary>
    ''' The reverse of set_options: writes load_options_mult onto the controls and reloads the
    ''' options grid. loading_grid is held while doing so, so the create-mode, mask, filter and tree
    ''' handlers do not reload anything on the way.
    ''' </summary>
    Private Sub set_screen_variables_from_options()
        Dim msg As String
        Dim coll As Microsoft.VisualBasic.Collection
        Try
            loading_grid = True
            With load_options_mult
                txtdbs1.Text = .dbname
                txtschema1.Text = .schema
                txtdbs2.Text = .source_dbname
                txtschema2.Text = .source_schema


                txtfilter.Text = .filter
                txtmask.Text = .match_tables

                txtreportfile.Text = .report_filename
                ' Setting this fires chkcreate_CheckedChanged, which, with loading_grid set, only
                ' shows or hides the schema button.
                chkcreate.Checked = .create_table_mode
                cmbshowrpt.SelectedIndex = .show_report_file

                LoadOptions(load_options_mult.loadopts)

            End With
            '
            '   Set databases
            '
            msg = load_options_mult.SetDatabases()
            ' SetDatabases turns the stored names into database objects. A name that cannot be
            ' resolved is blanked, so CheckSourceOK will report it as missing.
            If msg <> "" Then MsgBox(msg)
            If load_options_mult.db Is Nothing Then
                txtdbs1.Text = ""
            End If
            If load_options_mult.source_db Is Nothing Then
                txtdbs2.Text = ""
            End If

            txtdir.Text = load_options_mult.directory
            txtftype.Text = load_options_mult.filetype
            txtdelim.Text = load_options_mult.delim

            chknames1.Checked = load_options_mult.first_line_has_colnames
            chknames2.Checked = load_options_mult.first_line_has_colnames

            ' Set the source node
            '
            coll = get_all_nodes(tv)
            For Each thisnode As TreeNode In coll
                If thisnode.Tag = load_options_mult.source_type Then
                    tv.SelectedNode = thisnode

                End If
            Next
            loading_grid = False
            ' Ticks are restored from the saved include or exclude list by testing the names in
            ' column 2 in create-table mode and column 1 otherwise.
            If (Not load_options_mult.include_tables Is Nothing Or Not load_options_mult.exclude_tables Is Nothing) Then
                For Each r As Xceed.Grid.DataRow In xg.DataRows
                    r.Cells(0).Value = load_options_mult.ShowTable(CStr(r.Cells(If(load_options_mult.create_table_mode, 2, 1)).Value))
                Next
            End If

        Catch ex As Exception

        End Try
        ' Released again after the Try, so an exception cannot leave the change handlers muted.
        loading_grid = False
    End Sub

    Private Sub btnselfile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselfile.Click
        Dim newstring As String
        ' The report file may be a new file, so a save dialog is used. Cancelling keeps the old
        ' name.
        newstring = get_save_file_name(txtreportfile.Text, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt", 2, "Select Report File")
        If newstring <> "" Then
            txtreportfile.Text = newstring
        End If
        Exit Sub
    End Sub

    ''' <summary>
    ''' Shows the generated load commands one per line, after checking that rows are ticked and that
    ''' both databases are set. It also stores the command count in the shared words_count.
    ''' </summary>
    Private Sub menscript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menscript.Click
        Dim msg As String
        Dim scriptcoll As Collection
        Try
            If Not GridCheckSelected(xg) Then Exit Sub
            If load_options_mult.db Is Nothing Or load_options_mult.source_db Is Nothing Then
                MsgBox("You need to specify the Source database")
                Exit Sub
            End If
            msg = ""
            scriptcoll = GenerateScript()
            words_count = scriptcoll.Count
            For Each thiscmd As String In scriptcoll
                msg = msg & thiscmd & vbCrLf
            Next

            If msg <> "" Then
                msg_box(msg, Me, "Load Script")
            Else
                MsgBox("No tables selected")
            End If
        Catch ex As Exception
            Exit Sub

        End Try
    End Sub

    Public Sub set_cols_vis(ByVal vis As Boolean)
        ' Columns 4 to 7 hold the Read, Loaded, Dup and Error counts.
        For n As Short = 4 To 7
            xg.Columns(n).Visible = vis
        Next
    End Sub

    Private Sub btnseldir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnseldir.Click
        txtdir.Text = get_directory("Select Directory for Files being loaded from", txtdir.Text)
        ' The directory is stored before ChangeSource, so the file list is read from the new
        ' directory.
        load_options_mult.directory = txtdir.Text
        ChangeSource()
    End Sub

    Private Sub btnselxl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselxl.Click
        Dim newstring As String
        newstring = get_open_file_name(txtxlfile.Text, "Excel Files (*.xlsx,*.xlsm,*.xlsb, *.xls)|*.xlsx;*.xlsm;*.xlsb;*.xls", 1, "Select Excel File")
        ' An empty result means the dialog was cancelled, and the current workbook is kept.
        If newstring <> "" Then
            txtxlfile.Text = newstring
            load_options_mult.excel_filename = newstring
            ChangeSource()
        End If

    End Sub

    ''' <summary>
    ''' Refreshes everything that depends on the source. In create-table mode the rows are source
    ''' names, so the grid is rebuilt. In load mode the target rows stay and only their source names
    ''' are derived again. The existence check then runs in both modes.
    ''' </summary>
    Private Sub ChangeSource()
        get_source_coll(False)
        If load_options_mult.create_table_mode Then
            LoadTablesGrid()
        Else
            SetSourceTableNamesFromMask()
        End If
        CheckSourceTablesExist()
    End Sub
    ''' <summary>
    ''' Records the source type and shows only its panel. While loading_grid is set it stops there.
    ''' Otherwise it reads the source names, prompting for missing settings when PromptIfMissing is
    ''' set, and refreshes the grid through ChangeSource.
    ''' </summary>
    Public Sub SetSourceType(ByVal stype As String, Optional PromptIfMissing As Boolean = True)
        '
        '   Set the screen as appropriate for the source type
        '
        load_options_mult.source_type = stype
        PanelT.Visible = (stype = "T")
        PanelF.Visible = (stype = "F")
        PanelX.Visible = (stype = "X")
        If loading_grid Then Exit Sub
        get_source_coll(PromptIfMissing)
        ChangeSource()

    End Sub

    Public Sub get_source_coll(ByVal PromptIfMissing As Boolean)
        Dim msg As String
        '
        '   Get table or files in directory or Excel Files
        '   PromptIfMissing: if values for e.g. database/directory/excel file are missing, do we prompt for them?
        '
        source_coll = Nothing
        statmsg.Text = ""
        Select Case load_options_mult.source_type

            Case "T"
                If load_options_mult.source_db Is Nothing Then
                    ' A successful prompt sets source_db and, through ChangeSource, already fills
                    ' source_coll by a nested call, so nothing more is needed here.
                    If PromptIfMissing Then prompt_for_source_database()
                    If load_options_mult.source_db Is Nothing Then
                        '
                        '   Form closed without anything set. At least show an empty load grid
                        '
                        If load_options_mult.create_table_mode Then
                            LoadTablesGrid()
                        Else
                            SetSourceTableNamesFromMask()
                        End If
                        CheckSourceTablesExist()
                    End If
                Else
                    source_coll = load_options_mult.GetSourceColl(False)
                End If
                xg.Columns(2).Title = "Table (loading from)"
                msg = "Table"
            Case "F"
                If load_options_mult.directory = "" Then
                    ' The directory picker runs ChangeSource itself, which reads the files once a
                    ' directory has been chosen.
                    If PromptIfMissing Then btnseldir_Click(Nothing, Nothing)
                Else
                    source_coll = load_options_mult.GetFilesInDirectory
                End If
                msg = load_options_mult.filetype & " file"
            Case Else
                '   Load from Excel file
                If load_options_mult.excel_filename = "" Then
                    If PromptIfMissing Then btnselxl_Click(Nothing, Nothing)
                Else
                    source_coll = load_options_mult.GetWorksheetsInExcelFile(statmsg)
                End If
                msg = "Worksheet"
        End Select
        ' Example: with file type csv, the header reads "Load from csv file".
        xg.Columns(2).Title = "Load from " & msg

        Dim errmsg As String = ""
        ' Only the status text is set here; callers decide whether to go on.
        If Not CheckSourceOK(errmsg, True) Then statmsg.Text = errmsg

    End Sub
    Public Sub get_target_coll(ByVal refresh As Boolean)
        ' refresh is passed on to GetTargetColl; a refreshed list also clears the flag set by
        ' create-mode loads.
        target_coll = load_options_mult.GetTargetColl(refresh)
        If refresh Then target_coll_needs_refreshing = False
    End Sub
    Private Sub txtftype_Leave(sender As Object, e As System.EventArgs) Handles txtftype.Leave
        ' Changing the file type changes which files count as sources, so the list and the grid
        ' checks are refreshed.
        load_options_mult.filetype = txtftype.Text
        ChangeSource()
    End Sub

    Private Sub ShowSourceObjects(ByVal objtype As String)
        Try
            Dim title, msg, objs As String
            '
            title = ""
            ' Lists the current source names, one per line, with a title built from the matching
            ' screen fields.
            msg = collection_tostring(source_coll, vbCrLf)
            Select Case objtype
                Case "T"
                    If txtschema2.Text <> "" Then
                        objs = " in schema " & txtschema2.Text
                    Else
                        objs = ""
                    End If
                    title = "Tables" & objs & " in Database " & txtdbs2.Text
                Case "F"
                    title = "Files of type " & txtftype.Text & " in directory " & txtdir.Text
                Case "X"
                    title = "Worksheets in Excel file " & txtxlfile.Text
            End Select

            msg_box(msg, Me, title)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btngoto1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngoto1.Click
        If txtdir.Text = "" Then Exit Sub
        ' Does nothing when no directory has been chosen.
        OpenDirectoryInExplorer(txtdir.Text)
    End Sub

    Private Sub btngoto2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngoto2.Click
        Dim dir As String
        ' Opens the folder that contains the report file.
        dir = file_dir(txtreportfile.Text)
        OpenDirectoryInExplorer(dir)
    End Sub

    ''' <summary>
    ''' Switching mode swaps which side the rows stand for, so the grid is rebuilt and rechecked.
    ''' The schema button is shown only in create-table mode.
    ''' </summary>
    Private Sub chkcreate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkcreate.CheckedChanged
        btnschema.Visible = chkcreate.Checked
        If loading_grid Then Exit Sub
        load_options_mult.create_table_mode = chkcreate.Checked
        LoadTablesGrid()
        CheckSourceTablesExist()
        Exit Sub
    End Sub

    Private Sub xg_endedit(sender As Object, e As EventArgs)
        If loading_grid Then Exit Sub
        GridSelectedMsg(statmsg, xg)
    End Sub

    Private Sub btnschema_Click(sender As System.Object, e As System.EventArgs) Handles btnschema.Click
        Dim schema As String
        Try
            ' Accepts any typed schema name instead of one picked from the database. A blank entry
            ' changes nothing.
            schema = InputBox("Specify the Schema name")
            schema = Trim(schema)
            If schema = "" Then Exit Sub
            txtschema1.Text = schema
            load_options_mult.schema = schema
            get_target_coll(False)
            ' Same refresh rule as prompt_for_target_database: only load mode refills the rows
            ' from the new schema.
            If Not load_options_mult.create_table_mode Then LoadTablesGrid()
            CheckSourceTablesExist()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub statmsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles statmsg.TextChanged
        set_toolstrip_color(statmsg)
    End Sub

    ''' <summary>
    ''' Checks the settings in order and returns False with the first problem in msg. The order is
    ''' target database, target schema, the setting its source type needs, then, when check_options
    ''' is set, the option warnings.
    ''' </summary>
    Public Function CheckSourceOK(ByRef msg As String, Optional ByVal check_options As Boolean = True) As Boolean
        msg = ""
        If load_options_mult.dbname = "" Or load_options_mult.db Is Nothing Then
            msg = "Note: you need to specify the Load database"
            Return False
        End If
        '
        '   Schema required except for non-dbs
        '
        If load_options_mult.schema = "" And Not load_options_mult.db.dbms_owner = "" Then
            msg = "Note: you need to specify the Load Schema"
            Return False
        End If

        Select Case load_options_mult.source_type
            Case "T"
                If load_options_mult.source_db Is Nothing Then
                    msg = "Note: you need to specify the Source database"
                    Return False
                End If
            Case "F"
                If load_options_mult.directory = "" Then
                    msg = "Note: you need to specify the file Directory"
                    Return False
                End If
            Case "X"
                If load_options_mult.excel_filename = "" Then
                    msg = "Note: you need to specify the Excel file"
                    Return False
                End If
        End Select
        If check_options Then
            msg = CheckOptions()
            If msg <> "" Then Return False
        End If
        Return True

    End Function
    ''' <summary>
    ''' Returns warning text, not an error; its only current warning is that create-table mode with
    ''' dropping enabled will drop tables. It returns no text before the option objects exist.
    ''' </summary>
    Public Function CheckOptions() As String
        '
        '   Check the options make sense
        '
        If load_options_mult Is Nothing Or base_loadopt Is Nothing Then Return ""
        If load_options_mult.create_table_mode And base_loadopt.drop_table Then Return "Note: your tables will be dropped prior to being loaded"
        Return ""
    End Function


    Private Sub tc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tc.SelectedIndexChanged
        Dim msg As String
        '
        '   When the user moves to the Tables tab, they may well have changed the source (tables, 
        '   source file etc. - so re-evaluate whether the tables to be loaded exist.
        '
        If tc.SelectedIndex = 0 Then
            ' Leaving the options tab for the table tab saves the grid, which also updates the
            ' stored defaults, and rechecks the rows without changing the user's ticks.
            SaveOptions()
            If Not running_load Then
                msg = CheckOptions()
                If msg <> "" Then
                    statmsg.Text = msg
                End If
                CheckSourceTablesExist(True)
            End If
        End If
        Exit Sub

    End Sub


    Private Sub menclose_Click(sender As System.Object, e As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub
    Private Sub chkshowsel_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkshowsel.CheckedChanged
        ShowSelected(chkshowsel.Checked)
    End Sub
    ''' <summary>
    ''' Makes each row visible only if column 1 matches the stored filter and, when showsel is set,
    ''' its tick is on.
    ''' </summary>
    Private Sub ShowSelected(ByVal showsel As Boolean)
        '
        '   Show just the selected items
        '
        Dim ifmatch As Boolean
        Try
            For Each r As Xceed.Grid.DataRow In xg.DataRows
                ifmatch = matches_filter(load_options_mult.filter, CStr(r.Cells(1).Value))
                If showsel Then
                    CType(r, GridElement).Visible = r.Cells(0).Value And ifmatch
                Else
                    CType(r, GridElement).Visible = ifmatch
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the column functions and, for database types D, 3 and 4, adds default conversions for
    ''' date and timestamp columns. Any other type ends with no functions. A Nothing database leaves
    ''' the list as it was.
    ''' </summary>
    Public Sub set_db_load_options(ByVal db As AQTDatabase, ByVal loadopt As AQTLoadOptions)
        Dim colfunc As AQTLoadOptions.colfunction_type
        '
        '   Set the load options determined by the database (eg date functions)
        '
        Try

            If db Is Nothing Then Exit Sub
            loadopt.colfunctions.Clear()
            Select Case db.aqt_type
                Case "D", "3", "4"
                    colfunc = New AQTLoadOptions.colfunction_type
                    colfunc.coltype = "date"
                    colfunc.colfunction = "date(d)"
                    loadopt.colfunctions.Add(colfunc)
                    colfunc = New AQTLoadOptions.colfunction_type
                    colfunc.coltype = "timestamp"
                    colfunc.colfunction = "date(dt1)"
                    loadopt.colfunctions.Add(colfunc)
            End Select
        Catch ex As Exception

        End Try

    End Sub
    '
    '   Non-toolbar items
    '
    Private Sub tv_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        Dim node As TreeNode
        Dim newval As String
        '
        '   Procedure when a new tree node is selected
        '
        Try

            ' Any tree selection with a Tag switches the source type; the parent node has no Tag
            ' and is ignored.
            node = tv.SelectedNode
            If node Is Nothing Then Exit Sub
            newval = node.Tag
            If Not newval Is Nothing Then
                SetSourceType(newval)
            End If
        Catch ex As Exception

        End Try

    End Sub
    Private Sub btnshowF_Click(sender As System.Object, e As System.EventArgs) Handles btnshow.Click
        ShowSourceObjects("F")
    End Sub
    Private Sub btnshowT_Click(sender As System.Object, e As System.EventArgs) Handles btnshowT.Click
        ShowSourceObjects("T")
    End Sub
    Private Sub btnshowX_Click(sender As System.Object, e As System.EventArgs) Handles btnshowX.Click
        ShowSourceObjects("X")
    End Sub

    Private Sub btnviewfile_Click(sender As System.Object, e As System.EventArgs) Handles btnviewfile.Click
        Dim fullfilename As String
        Dim r As DataRow
        Try

            r = CType(xg.CurrentRow, DataRow)
            If r Is Nothing Then Exit Sub

            ' The path is built from the directory, the name in column 2 and the file type.
            ' Example: directory dir, name orders and type csv give dir\orders.csv.
            fullfilename = load_options_mult.directory & "\" & r.Cells(2).Value & "." & load_options_mult.filetype
            If fileexists(fullfilename) Then
                If Not fullfilename Is Nothing And fullfilename <> "" Then
                    view_file(fullfilename, Me)
                End If
            Else
                MsgBox("File " & fullfilename & " does not exist")
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub menhelp_Click(sender As System.Object, e As System.EventArgs) Handles menhelp.Click
        show_help(1547)
    End Sub

    Private Sub menlast_Click(sender As System.Object, e As System.EventArgs) Handles menlast.Click
        ' Restores the ticks saved by SaveCheckedItems at the last load; the menu is enabled only
        ' after a load.
        SetCheckedItems(xg)
        GridSelectedMsg(statmsg, xg)
    End Sub


    Private Sub mencmsel_Click(sender As Object, e As EventArgs) Handles mencmsel.Click
        ' Selects all rows from column 1 to the last displayable column, leaving out the tick
        ' column.
        xgsel.SetSelection(0, xg.DataRows.Count - 1, 1, xg.Columns.DisplayableColumnCount - 1)
    End Sub

    Private Sub mencmcopy_Click(sender As Object, e As EventArgs) Handles mencmcopy.Click
        ' Copies the cells in the current range selection.
        do_copy_new_xg(xg, statmsg, Me, True, xgsel)
    End Sub
End Class
