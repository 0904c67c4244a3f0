' Lets the user pick objects in a grid and related object types in a tree, then writes generated
' DDL using the shared ddlopt options. A caller sets the public fields and then calls setvars.
' setvars loads two admobj definitions, builds the tree, restores saved check marks, shows the
' form and fills the grid, either from a query or by copying rows of pass_xg. comgen_Click copies
' the controls into ddlopt, turns the tree's check marks into flags on each node's admrelobj, and
' then generates and writes DDL for every ticked visible row. set_options and LoadOptions move
' values between the controls and ddlopt, and SaveDDLCheckedState and SetDDLCheckedState store the
' tree state in ddlopt by node text.
Option Strict Off
Option Explicit On
Friend Class admddl
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Source database: used for object names, driver capability checks, background colour, default
	''' directory and as the generation target when no other database is chosen.
	''' </summary>
	Public db As AQTDatabase
	Public dbg As AQTDBGroup
	''' <summary>
	''' Passed unchanged to both get_parms calls and to adm_gen_ddl_obj, so both admobj instances
	''' and the generator read the same definition.
	''' </summary>
	Public actno As Short
	''' <summary>
	''' Schema shown in the caption and substituted for &lt;schema&gt;; comgen_Click overwrites it
	''' per row for favorites and schema grids, and the last value reaches ddlopt.schema on the next
	''' set_options.
	''' </summary>
	Public creator As String
	''' <summary>
	''' Substituted for &lt;schema_id&gt;; overwritten from cell 3 of each row when favorites are
	''' displayed.
	''' </summary>
	Public creator_id As String
	''' <summary>
	''' sgload copies only the rows of pass_xg whose Tag equals this value.
	''' </summary>
	Public objtype As String
	''' <summary>
	''' While True, txtfilter_TextChanged returns early, so setvars can assign the filter text
	''' without filtering the grid a second time.
	''' </summary>
	Private do_not_do_filter As Boolean
	''' <summary>
	''' Copied from pass_displaying_favorites in setvars; changes how comgen_Click reads the object
	''' name, creator_id and the &lt;last&gt; value from a row.
	''' </summary>
	Private displaying_favorites As Boolean
	'This holds the total number of items selected in the treeview.
	Private numitemsselected As Integer
	
	''' <summary>
	''' Drives the tree, the parameter specification and the generation call. Loaded with a
	''' different get_parms flag from admddl_Renamed.
	''' </summary>
	Dim adm As admobj
	''' <summary>
	''' Supplies only the queries collection that populate_grid uses to fill the grid.
	''' </summary>
	Dim admddl_Renamed As admobj
	
	''' <summary>
	''' Source grid copied by sgload when admddl_Renamed has no query.
	''' </summary>
	Public pass_xg As Xceed.Grid.GridControl
	Public pass_filter As String
    ''' <summary>
    ''' Names compared case-insensitively with cell 1 of each copied row to pre-tick its Select box.
    ''' </summary>
    Public pass_selected_item As Collection
	Public pass_displaying_favorites As Boolean
	''' <summary>
	''' When True, cell 1 holds the schema and cell 2 the object name, so numeric parameter columns
	''' shift right by one.
	''' </summary>
	Public grid_has_schema As Boolean
	
	''' <summary>
	''' Must be called after the public fields are set. The tree has to exist before saved check
	''' marks are restored, and the grid is filled only after Show, so the form is visible while it
	''' loads.
	''' </summary>
	Public Sub setvars()
        'this is the global variable ddlopt to hold the specific options
        '   for the most recent ddl generation of a specific table, database
        '   or package. We may add other object types of objects in the
        '   course of testing.
        If ddlopt Is Nothing Then
            ' Created on first use so that the line below and every later set_options or
            ' LoadOptions call can read it.
            ddlopt = New ddl_options()
        End If
        chkdrop.Checked = ddlopt.gendropddl

        adm = New admobj
        ' If the definition cannot be found, generation is disabled and the tree and grid stay
        ' empty.
        If adm.get_parms(db.db_group, db, actno, True, False, True, True, 0, True) = False Then
            MsgBox("AQT admin component cannot find the definition of object ", MsgBoxStyle.OkOnly)
            comgen.Enabled = False
            Exit Sub
        End If

        Dim tabname As String = adm.objname
        Dim c As String = docase(tabname, 3, False)

        admddl_Renamed = New admobj
        If admddl_Renamed.get_parms(db.db_group, db, actno, True, False, True, False, 0, True) = False Then
            MsgBox("Cannot find information for DDL Definition. System cannot function", MsgBoxStyle.OkOnly)
            comgen.Enabled = False
            Exit Sub
        End If

        tabname = adm.objname
        c = docase(tabname, 3, False)
        ' Cleared so that a repeated call does not duplicate nodes.
        tv.Nodes.Clear()

        Dim nd As New TreeNode
        nd.Text = c
        ' Tag "m" marks the main object; comgen_Click turns its check mark into gen_main. Tag "a"
        ' marks authority nodes.
        nd.Tag = "m"
        nd.Checked = True
        tv.Nodes.Add(nd)

        Dim ctr As Short = 0
        For Each admrel As admrelobj In adm.RelObjects
            ctr = ctr + 1
            If admrel.obj_name <> "" Then
                'Only do FKs or indexes if these are supported.
                If db.db_group.actions.default_cfg = True AndAlso (admrel.obj_name = "fk" And db.supports_SQLForeignKeys = False) Then
                    Continue For
                End If
                If db.db_group.actions.default_cfg = True AndAlso (admrel.obj_name = "index" And db.supports_SQLStatistics = False) Then
                    Continue For
                End If
                ' Skipped because the node text and get_relitems both read relobj.
                If admrel.relobj Is Nothing Then
                    Continue For
                End If
                Dim text As String = admrel.relobj.objname

                Dim nd1 As New TreeNode
                nd1.Text = text
                nd1.Tag = admrel
                ' Starts from gen_ddl_for_this, which comgen_Click rewrites from this node's check
                ' box on each run.
                nd1.Checked = admrel.gen_ddl_for_this
                nd.Nodes.Add(nd1)
                get_relitems(nd1, admrel)

            End If
        Next
        ' Top-level authorities node, added only when the main object has authority text.
        If Len(adm.Auth) > 0 Then
            nd = New TreeNode
            nd.Text = "Authorities"
            nd.Tag = "a"
            nd.Checked = adm.Auth_Gen_DDL
            tv.Nodes.Add(nd)
        End If

        tv.ExpandAll()

        ' Output options 1 and 2 are available only when regtype is "X"; otherwise the evaluation
        ' message is shown.
        _optsend_1.Enabled = (regtype = "X")
        _optsend_2.Enabled = (regtype = "X")
        lblevalmsg.Visible = (regtype <> "X")
        'now, set gendll flags and order of objects.
        If adm.title = ddlopt.objname Then
            For Each nd In get_all_nodes(tv)
                Dim foundone As Boolean = False
                ' Scans the whole list; the flag is True if any saved entry equals the node text.
                For Each s As String In ddlopt.ddl_checked_items
                    If nd.Text = s Then
                        foundone = True
                    End If
                Next
                nd.Checked = foundone
              
                foundone = False
                For Each s As String In ddlopt.ddl_genatend_items
                    If nd.Text = s Then
                        foundone = True
                    End If
                Next
                If TypeOf nd.Tag Is admrelobj Then
                    CType(nd.Tag, admrelobj).gen_at_end = foundone
                End If

                ' Yellow is the same marker chkgenend_Click uses for write-at-end nodes.
                nd.BackColor = IIf(foundone, Color.Yellow, Color.White)
            Next
        End If

        displaying_favorites = pass_displaying_favorites
        Me.Show()

        populate_grid(pass_filter)
        ' Set before assigning the filter text, because populate_grid has already applied this
        ' filter; cleared at the end of setvars.
        do_not_do_filter = True
        txtfilter.Text = pass_filter
        'if the title ends with s or x, add es instead of s
        If strRight(c, 1) = "s" Or strRight(c, 1) = "x" Then
            c = c & "e"
        End If

        c = c & "s"
        If creator = "" Then
            lblcaption.Text = c
        Else
            lblcaption.Text = c & " within schema " & creator
        End If

        Me.Text = db.Name & " - Generate DDL for " & c
        load_cmbdbs(cmbdbs, db)
        do_not_do_filter = False
    End Sub
	
	''' <summary>
	''' Recursively adds relations of a related object that run in the same is_parent direction, so
	''' a parent branch lists only parents and a child branch only children. Nodes added here start
	''' unchecked. An authority subnode is tagged "a", and comgen_Click applies it to the parent
	''' node's relobj.
	''' </summary>
	Private Sub get_relitems(ByVal nd As TreeNode, ByVal admrel As admrelobj)
        Dim adm2 As admobj = admrel.relobj
        For Each admrel2 As admrelobj In adm2.RelObjects
            If admrel2.is_parent = admrel.is_parent AndAlso admrel2.relobj IsNot Nothing Then
                Dim nd1 As New TreeNode
                nd1.Text = admrel2.relobj.objname
                nd1.Tag = admrel2
                nd.Nodes.Add(nd1)
                get_relitems(nd1, admrel2)
            End If
        Next
        If Len(admrel.relobj.Auth) > 0 Then
            Dim nd1 As New TreeNode
            nd1.Text = nd.Text & " authorities"
            nd1.Tag = "a"
            nd1.Checked = admrel.relobj.Auth_Gen_DDL
            nd.Nodes.Add(nd1)
        End If
	End Sub
	
	''' <summary>
	''' If admddl_Renamed has a query, the first one (the collection is 1-based) is resolved with
	''' adm_get_sql2 and the grid is built from the database with the filter. Otherwise the grid is
	''' copied from pass_xg, and sgload reads pass_filter instead of this argument.
	''' </summary>
	Private Sub populate_grid(ByRef filter_Renamed As String)
        Dim selected_items As Collection
        Dim query As String

        'Call enhancement request 11
        If admddl_Renamed.queries.Count > 0 Then
            selected_items = pass_selected_item
            query = adm_get_sql2(db, CType(admddl_Renamed.queries.Item(1), admquery).Query)

            ts1.Text = "Populating data for the grid"
            Cursor.Current = Cursors.WaitCursor
            adm_setup_grid_mult_xg(db, xg, admddl_Renamed, 1, ts1, comabort, True, False, Nothing, False, False)
            xg.SingleClickEdit = True
            adm_populate_grid_mult_xg(db, xg, admddl_Renamed, selected_items, ts1, comabort, False, filter_Renamed, query, False, True, "", False, Nothing, True, Nothing, False)
            Cursor.Current = Cursors.Default
        Else
            'no query exists, so load the grid from the passed grid
            sgload()
        End If

    End Sub
	
	''' <summary>
	''' Builds a "Select" check column at index 0 followed by copies of pass_xg's columns, so cell i
	''' of xg holds cell i-1 of the source. For example, source cell 0 (the name) lands in cell 1,
	''' the column that the selection, filter and comgen_Click all read.
	''' </summary>
	Private Sub sgload()
        Dim i As Short
        Dim filter_Renamed As String
        Dim loadallforbl As Boolean
        Dim all_loaded As Boolean
        Dim total_rows As aqttimer
        Dim dr As Xceed.Grid.DataRow
        Dim row As Xceed.Grid.DataRow
        Dim recid As Integer
        Dim tn As New aqttimer(1)

        ' Any error is reported and then runs through sgload_exit, so the grid is made visible
        ' again.
        On Error GoTo err_handler
        all_loaded = True
        recid = -1
        xg.Visible = False

        grid_setup_xg(xg, True, True, "simple")
        xg.Columns.Clear()

        filter_Renamed = pass_filter
        ' When set, source rows hidden by the caller's filter are left out and the filter box is
        ' disabled. When not set, every matching row is copied and pass_filter is applied again
        ' below.
        loadallforbl = opt.DoNotUseFilter.value
        statmsg.Text = "Loading grid - please wait"
        Cursor.Current = Cursors.WaitCursor

        DoEvents()
        Dim ic As New Xceed.Grid.Column("Select", GetType(Boolean))
        ic.ReadOnly = False
        ic.Width = 50
        xg.Columns.Add(ic)
        For Each col2 As Xceed.Grid.Column In pass_xg.Columns
            ic = New Xceed.Grid.Column(col2.Title, col2.DataType)
            ic.ReadOnly = col2.ReadOnly
            ic.Visible = col2.Visible
            ic.Width = col2.Width + 5
            xg.Columns.Add(ic)
        Next col2

        'really ought not to make read only
        xg.ReadOnly = False
        xg.SingleClickEdit = True

        For Each dr In pass_xg.DataRows
            If dr.Tag <> objtype Then
                Continue For
            End If
            If loadallforbl And Not dr.Visible Then
                all_loaded = False
            Else
                row = xg.DataRows.AddNew
                For i = 1 To pass_xg.Columns.Count
                    If TypeOf dr.Cells(i - 1).Value Is String Then
                        row.Cells(i).Value = Trim(dr.Cells(i - 1).Value)
                    Else
                        row.Cells(i).Value = dr.Cells(i - 1).Value
                    End If
                Next i

                ' Remembers the source's current row so that selection can be restored after
                ' loading.
                If dr.IsCurrent Then
                    recid = row.Index
                End If
                row.Cells(0).Value = False
                ' Ticks the row if any selected item matches cell 1 while ignoring case; repeated
                ' matches only set True again.
                For Each selitem As String In pass_selected_item
                    If StrComp(CStr(row.Cells(1).Value), selitem, CompareMethod.Text) = 0 Then
                        row.Cells(0).Value = True
                    End If
                Next selitem
                ' Commits the new row's values before the next row is added.
                row.EndEdit()
                row = Nothing
            End If
        Next dr

        ' Timer started here so that the trace reports the filtering time separately from the
        ' total.
        total_rows = New aqttimer(1)
        ' Filters only when a filter exists and all rows were copied; the schema id column is -1
        ' here.
        If Len(filter_Renamed) > 0 And Not loadallforbl Then
            do_filter_xg(filter_Renamed, xg, ts1, 1, 0, "object", -1, -1, "")
        End If

        ' The box is disabled when rows were left out, because filtering could not bring them
        ' back.
        txtfilter.Enabled = all_loaded
        If recid <> -1 Then
            ' Restores the current row, scrolling to it only if the filter left it visible.
            xg.CurrentRow = xg.DataRows(recid)
            If xg.CurrentRow.Visible Then
                xg.CurrentRow.BringIntoView()
            End If
        End If
sgload_exit:
        If dbug Then
            mod_trace("admddl>sgload", "Total " & tn.GetElapsed(), "Filter " & total_rows.GetElapsed(), pass_xg.DataRows.Count & "", "", "", "", "", "")
        End If

        statmsg.Text = ""
        xg.Visible = True
        DoEvents()
        Exit Sub
err_handler:
        err_msg_simple("sgload", Err.Description, "")
        GoTo sgload_exit
    End Sub

	Private Sub cmbdbs_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbdbs.TextChanged
        Dim d As AQTDatabase
        d = Databases.GetComboItem(cmbdbs)
        'this line should render the textbox read only if the same db is selected.
        txtmapping.Enabled = Not Equals(d, db)
    End Sub
	
	Private Sub cmbdbs_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbdbs.SelectedIndexChanged
        ' Reuses the text handler so that both kinds of change update txtmapping.
        cmbdbs_TextChanged(cmbdbs, New System.EventArgs())
	End Sub
	
	Private Sub comexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexit.Click
        Me.Close()
    End Sub
	
	Private Sub comfile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comfile.Click

        Dim fname As String
        
        On Error GoTo err_handler
        ' Cancelling returns an empty string and leaves the file name unchanged; any error ends
        ' the handler with no message.
        fname = get_save_file_name(txtfile.Text, "DDL Files (*.ddl)|*.ddl|SQL Files (*.sql)|*.sql|All Files (*.*)|*.*", 1, "Save DDL File", "", True)
        If fname <> "" Then
            txtfile.Text = fname
        End If
       
        Exit Sub
err_handler: 

    End Sub
	
	''' <summary>
	''' Generates DDL for each ticked visible row, writing the enabled parent relations per row and
	''' the child relations once after all rows. The buttons are restored at comgen_exit on every
	''' path, including errors and write failures.
	''' </summary>
	Private Sub comgen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comgen.Click
		Dim ctr As Integer
        Dim cols(4) As String
        Dim colnum(4) As String
		Dim tabname As String
        Dim tabname_with_schema As String
		Dim genned_ddl As String
		Dim col_num As Short
		Dim realcol As Short
        Dim cname As String
		Dim s As String
		
		On Error GoTo err_handler
		col_num = 0
		tabname = ""
		genned_ddl = ""
		ctr = 0
		cname = ""
		s = ""
		realcol = 0
		tabname_with_schema = ""
		
        ' cols and colnum are used at indexes 1 to 4; index 0 stays unused.
        init_array(cols)
        init_array(colnum)

        Dim numrows_to_gen As Integer = 0
        Dim gen_main As Boolean = False
        Dim status As String = ""
		' Cleared so that a Stop from an earlier run does not end this one.
		abortddl = False
		
		'Call enhancement request 11
		'To abort, we use a label to jump when a certain condition occurs
		
		cname = LCase(adm.objname)
		If cname = "" Then
			cname = "object"
		End If
		
        ' Controls are copied into ddlopt before anything is generated; the accumulated text and
        ' the file-written flag are reset, and the output file name is resolved.
        set_options()
        ddlopt.genned_ddl = ""
        ddlopt.donefilewrite = False
        ddlopt.GetActualFileName()

        Dim genddldb As AQTDatabase
        ' A named target database must be one the user is signed onto; otherwise the run stops
        ' before anything is written.
        If ddlopt.generate_ddl_for <> "" Then
            genddldb = Databases.GetDBWithName(ddlopt.generate_ddl_for)
            If genddldb Is Nothing Then
                MsgBox("You are not signed onto database " & ddlopt.generate_ddl_for)
                Exit Sub
            End If
        Else
            genddldb = db
        End If

        'We need to see if the grid has a schema or not.
        'if grid_has_schema = True then the query returned also has schema.
        'if not, the grid has just one column. The parameters entered by the
        'user has two values - includeschema and whether or not to include
        'the object name with selected column.
        'Always take the latest parameters.
        tabname = adm.ParmsProperty
        If grid_has_schema Then
            If adm.ParmsR <> "" Then
                tabname = adm.ParmsR
            End If
        End If

        If tabname = "" Then
            tabname = "<schema>,1"
        End If
        tabname = removebrak(tabname)
        splitup_line_simple(tabname, ",", 4, cols, True, True, False, False, "", False, False, False)
        ' Reset here; the tree walk below sets it again from the authority nodes.
        adm.Auth_Gen_DDL = False

        ' Per-run state on every admrelobj node is reset and gen_ddl_for_this is taken from the
        ' check box. A checked node marks its ancestors must_gen, which relies on get_all_nodes
        ' visiting a parent before its children, because the parent's own visit resets must_gen.
        numitemsselected = 0
        For Each nd As TreeNode In get_all_nodes(tv)
            Dim chk As Boolean = nd.Checked
            Dim adrel As admrelobj
            If TypeOf nd.Tag Is admrelobj Then
                adrel = CType(nd.Tag, admrelobj)
                adrel.genned_sql = ""
                adrel.genned_object_list.Clear()
                adrel.gen_ddl_for_this = chk
                adrel.must_gen = False
                adrel.num_genned = 0
                If chk Then
                    'if this has been selected we must regen it.
                    set_must_gen(nd)
                End If
            Else
                If CStr(nd.Tag) = "m" Then
                    'The main object was selected or deselected (that is, didn t
                    'select or deselect one of its children).
                    gen_main = chk
                ElseIf CStr(nd.Tag) = "a" Then
                    'check to see if this case the parent is also an ARel. If so, the 'authorities' is already set.
                    If nd.Parent Is Nothing Then
                        adm.Auth_Gen_DDL = chk
                    Else
                        Dim ndp As TreeNode = nd.Parent
                        If TypeOf ndp.Tag Is admrelobj Then
                            CType(ndp.Tag, admrelobj).relobj.Auth_Gen_DDL = chk
                        Else
                            adm.Auth_Gen_DDL = chk
                        End If
                    End If
                End If
            End If
            ' Counts checked nodes of every kind; zero means nothing is left to generate.
            If chk Then
                numitemsselected = numitemsselected + 1
            End If
        Next nd

        If numitemsselected = 0 Then
            MsgBox("You must select at least one entry from ""Include DDL For""")
            Exit Sub
        End If

        ' A single output file is deleted first unless append mode is on, so the run starts it
        ' afresh.
        If (ddlopt.output_type = ddl_output_type.singlefile And Not ddlopt.appendmode) Then
            DeleteFile(ddlopt.actual_filename)
        End If

        comabort.Enabled = True
        comexit.Enabled = False
        comgen.Enabled = False
        comstop.Enabled = True

        ' First pass counts ticked visible rows for the "(n/total)" progress text.
        numrows_to_gen = 0
        For Each iii As Xceed.Grid.DataRow In xg.DataRows
            If iii.Cells(0).Value And iii.Visible Then
                numrows_to_gen = numrows_to_gen + 1
            End If
        Next iii
        For Each iiii As Xceed.Grid.DataRow In xg.DataRows
            ' Checked once per row; comstop sets it, and the DoEvents at the end of each row lets
            ' that click be handled.
            If abortddl Then
                Exit For
            End If
            If iiii.Cells(0).Value And iiii.Visible Then
                ' By default the name in cell 1 is qualified with creator. For favorites, cell 1
                ' is already qualified and is split into creator and tabname. For schema grids,
                ' cells 1 and 2 hold the schema and the name.
                tabname = iiii.Cells(1).Value
                tabname_with_schema = get_tabname(db, creator, tabname, False, "", False, False, "")
                If displaying_favorites = True Then
                    tabname_with_schema = tabname
                    split_tabname(db, tabname, creator, tabname, False, "", "")
                    creator_id = iiii.Cells(3).Value
                End If
                If grid_has_schema Then
                    creator = iiii.Cells(1).Value
                    tabname = iiii.Cells(2).Value
                    tabname_with_schema = get_tabname(db, creator, tabname, False, "", False, False, "")
                End If

                ctr = ctr + 1
                status = "Generating DDL for " & tabname_with_schema & " (" & ctr & "/" & numrows_to_gen & ")"
                ts1.Text = status
                If dbug Then
                    mod_trace("adm_gen_ddl", "---------->", status, "", "", "", "", "", "")
                End If

                ' Resolves each token of the specification into colnum. Example: with
                ' grid_has_schema True, token "1" becomes cell 2, which holds the object name,
                ' because cell 1 holds the schema.
                For col_num = 1 To 4
                    s = cols(col_num)
                    If s <> "" Then
                        'if the column name is enclosed in < > check for any special
                        '   key words.
                        If s = "<schema>" Then
                            s = creator
                        ElseIf s = "<schema_id>" Then
                            s = creator_id
                        ElseIf s = "<last>" Then
                            ' For favorites, <last> reads cell 5; otherwise it reads the grid's
                            ' last column.
                            If displaying_favorites = True Then
                                'COL 5 is baseobjname. COL 6 will be the version number. Don't want this!
                                s = iiii.Cells(5).Value
                            Else
                                s = iiii.Cells(xg.Columns.Count - 1).Value
                            End If
                        Else
                            ' Val gives 0 for non-numeric text, which fails the range check below.
                            ' Valid values run from 1 to Columns.Count - 1, since cell 0 is the
                            ' Select box. On failure the error text replaces status, so it appears
                            ' in this row's progress text.
                            realcol = CShort(Val(s))
                            ' For favorites, column 1 holds the qualified name, so the split
                            ' tabname is used instead.
                            If displaying_favorites = True And realcol = 1 Then
                                'if displaying favs, col 1 contains the tablename.
                                s = tabname
                            Else
                                If grid_has_schema Then
                                    realcol = realcol + 1
                                End If
                                If realcol >= 1 And realcol < xg.Columns.Count Then
                                    s = iiii.Cells(realcol).Value
                                Else
                                    s = ""
                                    status = "Error: invalid col number " & CStr(realcol) & ". This is due to a configuration problem - please contact the software vendor."
                                    If dbug Then
                                        mod_trace("adm_gen_ddl", status, "", "", "", "", "", "", "")
                                    End If
                                End If
                            End If
                        End If
                    End If
                    colnum(col_num) = s
                Next col_num

                'adm_gen_ddl_obj is called from here
                genned_ddl = adm_gen_ddl_obj(db, db.db_group, cname, actno, adm, "dbs", ddlopt, ddlopt.gen_comments, adm.Auth_Gen_DDL, colnum(1), colnum(2), colnum(3), colnum(4), ts1, comabort, gen_main, 0, status & ". ", genddldb, True, False, True)
                ' Control characters are restored in every piece before it is written.
                genned_ddl = adm_unreplace_ctl_chars(genned_ddl)

                ts1.Text = status & ". Completed"
                ' col_num is reused as a counter here: up to two trailing CRLF pairs are removed.
                ' Example: text ending in three pairs keeps one.
                For col_num = 1 To 2
                    If strRight(genned_ddl, 2) = vbCrLf Then
                        genned_ddl = strLeft(genned_ddl, Len(genned_ddl) - 2)
                    End If
                Next col_num
                'Loop over any child objects. If this is a parent rel, then we need
                '   to call a variant of this function which will include its parents.
                For Each admrel As admrelobj In adm.RelObjects
                    If admrel.is_parent = True Then
                        s = admddl_get_parent_ddl(admrel)
                        s = adm_unreplace_ctl_chars(s)
                        If s <> "" Then
                            If Not admddl_write_one(ddlopt, s, admrel.obj_name) Then GoTo err_write
                            'do not append the same ddl to the 'on gen at end'.
                            admrel.genned_sql = ""
                        End If
                    End If
                Next

                If Len(genned_ddl) > 0 Then
                    ' A failed write jumps to err_write, which shows errmsg and aborts the
                    ' remaining rows.
                    If Not admddl_write_one(ddlopt, genned_ddl, tabname) Then GoTo err_write
                End If
                comabort.Enabled = True
                System.Windows.Forms.Application.DoEvents()
            End If
        Next iiii

        'loop back for child objects
        For Each admrel As admrelobj In adm.RelObjects
            If (admrel.gen_ddl_for_this = True Or admrel.must_gen = True) And admrel.is_parent = False Then
                s = admddl_get_child_ddl(admrel)
                s = adm_unreplace_ctl_chars(s)
                If s <> "" Then
                    If Not admddl_write_one(ddlopt, s, admrel.obj_name) Then GoTo err_write
                End If
            End If
        Next

        ' Node counts are updated from num_genned, and NUL characters are removed from the
        ' accumulated text.
        refresh_counts()
        ddlopt.genned_ddl = Replace(ddlopt.genned_ddl, Chr(0), "")
        ' ctr counts rows processed; zero means no row was ticked and visible.
        If ctr = 0 Then
            ts1.Text = "No objects were selected"
            MsgBox(ts1.Text)
        Else
            adm_gen_ddl_message(cname, ts1, Me, ctr, ddlopt, genddldb)
        End If
		
comgen_exit: 
		comabort.Enabled = False
		comexit.Enabled = True
		comgen.Enabled = True
		comstop.Enabled = False
		
		Exit Sub
		
err_handler:
		err_msg_simple("comgen_click", Err.Description, "")
		GoTo comgen_exit
err_write:
        MsgBox(errmsg & vbCrLf & "DDL Generation aborted", MsgBoxStyle.Information)
        GoTo comgen_exit

    End Sub
	
	''' <summary>
	''' The button's Tag picks the action: 0 ticks every row and any other value clears every row,
	''' including rows hidden by the filter.
	''' </summary>
	Private Sub comselall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _comselall_1.Click, _comselall_0.Click
        Dim index As Short = CShort(Val(eventSender.tag))
        Dim newval As Boolean = (index = 0)
        For Each dr As Xceed.Grid.DataRow In xg.DataRows
            dr.Cells(0).Value = newval
        Next dr
    End Sub
	
	Private Sub comseldir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comseldir.Click

        Dim fname As String

        fname = get_directory("Select DDL directory", txtdir.Text, True)
        If fname <> "" Then
            ' A trailing backslash is added so that file names can be appended to the directory.
            If strRight(fname, 1) <> "\" Then
                fname = fname & "\"
            End If
            txtdir.Text = fname
        End If

    End Sub
	
	Private Sub comstop_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comstop.Click
        ' Takes effect when comgen_Click checks the flag before the next row.
        abortddl = True
    End Sub
	
	''' <summary>
	''' Runs on the first Show; LoadOptions needs ddlopt, adm and tv, which setvars prepares before
	''' calling Show.
	''' </summary>
	Private Sub admddl_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        window_setpos_simple(Me, 3, 18, "GenerateDDL", False, False, 0, 0, 0, 0, False)
        initialise_form(Me, False)
        'initialise_form acts as standard main form load function
		init_menubar(MainMenu1)

		' The registration dialog is shown at most once per session, because msgflag(4) is cleared
		' first.
		If regtype <> "X" And msgflag(4) Then
			msgflag(4) = False
			dbaregx.ShowDialog()
		End If
		
		Me.BackColor = get_background_color(db)
		frame4.BackColor = Me.BackColor
		ss.BackColor = Me.BackColor
		
		' The item order must stay as it is: LoadOptions selects indexes 0, 1 and 2 for ";", "/"
		' and "go".
		cmbdelim.Items.Clear()
		cmbdelim.Items.Add("Semicolon")
		cmbdelim.Items.Add("/")
		cmbdelim.Items.Add("GO")
		cmbdelim.Items.Add("#")
		cmbdelim.Items.Add("@")

        ' Comment generation defaults to on when the setting is missing.
        ddlopt.gen_comments = is_yes(Get_Setting("Settings", "DDLComm", "y", False, False))
		
		LoadOptions(False)
		
	End Sub
	
	''' <summary>
	''' Saves the window position, options and tree state. The file, directory and mask are stored
	''' only when they differ from their defaults.
	''' </summary>
	Private Sub admddl_FormClosed(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        window_savepos_simple(Me, 3, 18, False, 0, 0)
        set_options()

        'DDLFILE
        If txtfile.Text <> "" Then
            ddlfname = txtfile.Text
            If ddlfname <> opt.querydir.value & "\output.txt" Then
                Save_Setting("Options", "DDLFile", ddlfname, False, False, False)
            End If
        End If
        'DDLDIR
        If txtdir.Text <> "" Then
            ddldir = txtdir.Text
            If ddldir <> opt.defdir.value & "\DDL\" Then
                Save_Setting("Options", "DDLDir", ddldir, False, False, False)
            End If
        End If
        'DDLMask
        If txtfileskel.Text <> "" Then
            ddlmask = txtfileskel.Text
            If ddlmask <> "<obj>.ddl" Then
                Save_Setting("Options", "DDLMask", ddlmask, False, False, False)
            End If
        End If

        ' When comments are on, the stored setting is deleted so the default "y" applies next
        ' time; "n" is stored only when they are off.
        If ddlopt.gen_comments Then
            Delete_Setting("Zalvitra", "Settings", "DDLComm", False)
        Else
            Save_Setting("Settings", "DDLComm", "n", False, False, False)
        End If

        set_options()
        SaveDDLCheckedState()
        ' Any error while reactivating the main window is ignored.
        On Error Resume Next
        dbamdi.Activate()

    End Sub
	
	''' <summary>
	''' Each node is keyed by its text before "(", trimmed, so "Table (567)" after refresh_counts is
	''' saved as "Table".
	''' </summary>
	Private Sub SaveDDLCheckedState()
        'write the "checked" items to the global var.
        'then when the window is closed, these are saved to file.
        ddlopt.ddl_checked_items.Clear()
        ddlopt.ddl_genatend_items.Clear()
        For Each nd As TreeNode In get_all_nodes(tv)
            Dim tn As String = text_before(nd.Text, "(").Trim
            If nd.Checked Then
                ddlopt.ddl_checked_items.Add(tn)
            End If
            If TypeOf nd.Tag Is admrelobj Then
                If CType(nd.Tag, admrelobj).gen_at_end Then
                    ddlopt.ddl_genatend_items.Add(tn)
                End If
            End If
        Next
    End Sub

	Public Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub
	
	Public Sub menh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menh.Click
        show_help(514)
    End Sub
	
	Private Sub unused_optdelim_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
	End Sub
	
	''' <summary>
	''' Unchecking also raises this event, so only the newly checked button acts. Tag 0 is Window, 1
	''' enables the file controls and 2 enables the directory and mask controls.
	''' </summary>
	Private Sub optsend_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optsend_1.CheckedChanged, _optsend_2.CheckedChanged, _optsend_0.CheckedChanged
        Dim Index As Short
		
		If eventSender.Checked Then
			Index = CShort(Val(eventSender.tag))
			txtfile.Enabled = (Index = 1)
            comfile.Enabled = (Index = 1)
            comseldir.Enabled = (Index = 2)
            txtdir.Enabled = (Index = 2)
            txtfileskel.Enabled = (Index = 2)
        End If
    End Sub
	
	Private Sub unused_txtdelim_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
	End Sub
	
	Private Sub txtdir_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtdir.Leave
		
		' Errors here are ignored; the handler only appends a missing trailing backslash.
		On Error Resume Next
		
		If Len(txtdir.Text) > 0 Then
			If strRight(txtdir.Text, 1) <> "\" Then
				txtdir.Text = txtdir.Text & "\"
			End If
		End If
		
	End Sub
	
	Private Sub txtfilter_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.DoubleClick
        FilterDoubleClick(txtfilter, "", "Filter objects")
    End Sub
	
	Private Sub txtfilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.Leave
        ' "Filter objects" is the placeholder text; set_options treats it as an empty filter.
        FilterReset(txtfilter, "Filter objects")
    End Sub
	
	Private Sub txtfilter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.TextChanged
        SetFilterColour(txtfilter)
        ' Suppressed while setvars assigns the text itself.
        If do_not_do_filter = True Then
            Exit Sub
        End If
        Dim schemaidcoln As Short = -1
        ' Schema grids pass column 2 as the schema id column to the filter.
        If grid_has_schema = True Then
            schemaidcoln = 2
        End If
        do_filter_xg(txtfilter.Text, xg, ts1, 1, 0, "object", schemaidcoln, -1, "")
    End Sub
	
	Private Sub txtfilter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.Enter
        FilterEnter(txtfilter, "Filter objects")
    End Sub
	
	''' <summary>
	''' Copies every option control into ddlopt; LoadOptions performs the reverse.
	''' </summary>
	Private Sub set_options()
        ddlopt.gendropddl = chkdrop.Checked
        ddlopt.gen72 = chk72.Checked
        ddlopt.generate_ddl_for = cmbdbs.Text
        ddlopt.fname = txtfile.Text
        ddlopt.appendmode = chkappend.Checked

        ddlopt.fdir = txtdir.Text
        If ddlopt.fdir = "" Then
            ' An empty directory falls back to the database's default directory.
            ddlopt.fdir = opt.defdir(db)
        End If

        If _optsend_0.Checked Then
            ddlopt.output_type = ddl_output_type.window
        ElseIf _optsend_1.Checked Then
            ddlopt.output_type = ddl_output_type.singlefile
        Else
            ddlopt.output_type = ddl_output_type.multfiles
        End If

        ' Named choices map to real delimiters, "GO" and "/" each preceded by a newline so they
        ' sit on their own line. Any other text, such as "#" or a typed value, is used as it
        ' stands.
        Select Case cmbdelim.Text
            Case "Semicolon"
                ddlopt.delim = ";"
            Case "GO"
                ddlopt.delim = vbCrLf & "go"
            Case "/"
                ddlopt.delim = vbCrLf & "/"
            Case Else
                ddlopt.delim = cmbdelim.Text
        End Select

        ddlopt.typemapping = txtmapping.Text
        ddlopt.format_view_defn = chkformatview.Checked
        ddlopt.include_commit = chkcommit.Checked
        ddlopt.dbname = db.Name
        ddlopt.schema = creator
        ' Stored so that later restores can check they apply to the same object title.
        ddlopt.objname = adm.GetActTitle(db)
        ddlopt.filter = txtfilter.Text
        If txtfilter.Text = "Filter objects" Then
            ddlopt.filter = ""
        End If
        ddlopt.mask = txtfileskel.Text
        ddlopt.gen_comments = chkcomments.Checked
    End Sub
	
	''' <summary>
	''' The Tag was set by tv_AfterSelect to the selected node's admrelobj; the node is coloured
	''' yellow for write-at-end and white otherwise.
	''' </summary>
	Private Sub chkgenend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkgenend.Click
        On Error GoTo err_handler

        If chkgenend.Tag Is Nothing Then
            Exit Sub
        End If
        If TypeOf chkgenend.Tag Is admrelobj Then
            Dim admrel As admrelobj
            admrel = CType(chkgenend.Tag, admrelobj)
            admrel.gen_at_end = chkgenend.Checked
        End If

        If tv.SelectedNode Is Nothing Then
            Exit Sub
        End If

        If chkgenend.Checked Then
            tv.SelectedNode.BackColor = Color.Yellow
        Else
            tv.SelectedNode.BackColor = Color.White
        End If

        Exit Sub
err_handler:
        err_msg_simple("chkgen", Err.Description, "")
    End Sub
	
	Private Sub tv_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterCheck
        On Error GoTo err_handler

        If tv.SelectedNode Is Nothing Then Exit Sub

        ' Reads the selected node, not the node whose check box changed.
        chkgenend.Enabled = tv.SelectedNode.Checked
        Exit Sub
err_handler:
        err_msg_simple("tvac", Err.Description, "")
    End Sub
	
	''' <summary>
	''' The write-at-end box is hidden unless the selected node is a relation. It is enabled only
	''' when that node is checked.
	''' </summary>
	Private Sub tv_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tv.AfterSelect
        On Error GoTo err_handler
        Dim nd As System.Windows.Forms.TreeNode
        nd = tv.SelectedNode
        chkgenend.Visible = False
        If nd Is Nothing Then Exit Sub
        If nd.Tag Is Nothing Then Exit Sub
        If TypeOf nd.Tag Is admrelobj Then
            Dim admrel As admrelobj
            admrel = CType(nd.Tag, admrelobj)
            chkgenend.Text = "Write " & admrel.relobj.objname & " DDL at end of script"
            chkgenend.Visible = True
            chkgenend.Tag = admrel
            chkgenend.Checked = admrel.gen_at_end
            chkgenend.Enabled = nd.Checked
        End If
        Exit Sub
err_handler:
        err_msg_simple("tvas", Err.Description, "")
    End Sub
	
	Private Sub comview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comview.Click
        edit_file(txtfile.Text)
    End Sub

	Private Sub tv_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tv.NodeMouseClick
		
	End Sub

    ''' <summary>
    ''' Sets must_gen on each ancestor carrying an admrelobj, stopping at the first ancestor without
    ''' one. Example: a checked grandchild marks its parent, and the recursion stops at the root
    ''' tagged "m".
    ''' </summary>
    Private Sub set_must_gen(ByVal nd As TreeNode)
        If nd.Parent Is Nothing Then
            Exit Sub
        End If
        Dim ndp As TreeNode = nd.Parent
        If TypeOf ndp.Tag Is admrelobj Then
            Dim admrr As admrelobj
            admrr = CType(ndp.Tag, admrelobj)
            admrr.must_gen = True
            set_must_gen(ndp)
        End If
    End Sub
	
	Public Sub refresh_counts()
        'This code updates the treeview to show the number of objects genned under each type.
        '   eg Table (567)
        For Each nd As TreeNode In get_all_nodes(tv)
            If TypeOf nd.Tag Is admrelobj Then
                Dim admr As admrelobj = nd.Tag
                ' num_genned is reset to zero at the start of each run, so nodes with no output
                ' this time lose their count.
                If admr.num_genned > 0 Then
                    ' Node text is rebuilt from the name setvars gave it, so counts from an earlier run are
                    ' replaced rather than stacked.
                    nd.Text = admr.relobj.objname & " (" & admr.num_genned & ")"
                Else
                    nd.Text = admr.relobj.objname
                End If
            End If
        Next
    End Sub
	
    Private Sub menselall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menselall.Click
        'set all to checked.
        select_items(True)
    End Sub

    ''' <summary>
    ''' Sets every node, including nested ones; any exception is ignored.
    ''' </summary>
    Private Sub select_items(ByVal selectall As Boolean)
        Try
            For Each nd As TreeNode In get_all_nodes(tv)
                nd.Checked = selectall
            Next
        Catch ex As Exception

        End Try
    End Sub
	
	Private Sub menselnone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menselnone.Click
        'set all to NOT checked.
        select_items(False)
    End Sub

    Private Sub ss_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ss.SelectedIndexChanged
        ' menselt is enabled only when ss's selected index is 1.
        menselt.Enabled = ss.SelectedIndex = 1
    End Sub
	
	Private Sub btnselall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselall.Click
        select_items(True)
    End Sub
	
	Private Sub btnselnone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnselnone.Click
        select_items(False)
    End Sub
	
	Private Sub mens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mens.Click

        Dim s As String
        Dim fname As String
        On Error GoTo err_handler

        ' Without an earlier file name, the default is "ddl_options_" plus the lower-case object
        ' name under the default directory.
        fname = ddlopt.save_filename
        If fname = "" Then
            fname = opt.defdir(db) & "\ddl_options_" & adm.objname.ToLower & ".txt"
        End If

        fname = get_save_file_name(fname, "Text Files (*.txt)|*.txt", 1, "DDL Options", "", True)
        If fname = "" Then
            Exit Sub
        End If

        ' Controls and the tree state are captured first, so the file matches what is on screen.
        set_options()
        SaveDDLCheckedState()
        s = ddlopt.To_String(True)

        ' Remembered so that the next save or open starts from this file; any error ends the
        ' handler with no message.
        ddlopt.save_filename = fname
        save_to_file(fname, s, False, True, False)

        Exit Sub

err_handler:
    End Sub
	
	Private Sub meno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles meno.Click
        On Error GoTo err_handler
        Dim f As System.Windows.Forms.OpenFileDialog = Nothing
        Dim err_ As String = ""
        Dim fname As String
        Dim text As String

        fname = ddlopt.save_filename
        If fname = "" Then
            fname = opt.defdir(db) & "\ddl_options_" & adm.objname.ToLower & ".txt"
        End If

        ' Cancelling returns an empty string and nothing is loaded.
        fname = get_open_file_name(fname, "Text Files (*.txt)|*.txt", 1, "DDL Options", f, "")
        If fname = "" Then
            Exit Sub
        End If

        text = get_file_text(fname, err_)
        If err_ <> "" Then
            MsgBox(err_)
            Exit Sub
        End If

        ' FromString returns error text; a non-empty result leaves the controls unchanged.
        err_ = ddlopt.FromString(text)
        If err_ <> "" Then
            MsgBox(err_)
            Exit Sub
        End If
        ddlopt.save_filename = fname
        ' warn is True, so a file saved for a different object type produces a message.
        LoadOptions(True)
        ts1.Text = "Options retrieved OK"
        Exit Sub

' Any runtime error while loading is reported as an invalid file format.
err_handler:
        MsgBox("Note: file in invalid format. Will not be loaded.", MsgBoxStyle.OkOnly)
    End Sub
	
    Private Sub LoadOptions(ByVal warn As Boolean)
        chkdrop.Checked = ddlopt.gendropddl
        chk72.Checked = ddlopt.gen72
        txtfile.Text = ddlopt.fname
        chkappend.Checked = ddlopt.appendmode
        txtdir.Text = ddlopt.fdir
        ' Cleared here and set from ddlopt.mask further down.
        txtfileskel.Text = ""
        cmbdbs.Text = ddlopt.generate_ddl_for

        Select Case ddlopt.output_type
            Case ddl_output_type.window
                _optsend_0.Checked = True
            Case ddl_output_type.singlefile
                _optsend_1.Checked = True
            Case ddl_output_type.multfiles
                _optsend_2.Checked = True
        End Select

        ' An empty delimiter becomes ";". Delimiters not mapped to an index are placed in the
        ' combo as text.
        If ddlopt.delim = "" Then ddlopt.delim = ";"
        Select Case ddlopt.delim
            Case ";"
                cmbdelim.SelectedIndex = 0
            Case vbCrLf & "/"
                cmbdelim.SelectedIndex = 1
            Case vbCrLf & "go"
                cmbdelim.SelectedIndex = 2
            Case Else
                cmbdelim.Text = ddlopt.delim
        End Select

        txtmapping.Text = ddlopt.typemapping
        chkformatview.Checked = ddlopt.format_view_defn
        chk72.Checked = ddlopt.gen72
        chkcommit.Checked = ddlopt.include_commit
        txtfilter.Text = ddlopt.filter
        txtfileskel.Text = ddlopt.mask
        chkcomments.Checked = ddlopt.gen_comments

        SetDDLCheckedState(warn)
    End Sub

    ''' <summary>
    ''' Compares object titles ignoring case. On a match each node's check mark and write-at-end
    ''' flag come from the saved lists, keyed by text before "("; otherwise the tree is left
    ''' untouched and a note appears only when warn is True.
    ''' </summary>
    Private Sub SetDDLCheckedState(ByVal warn As Boolean)
        'next part sets up the ddl block of values.
        Dim title As String = adm.GetActTitle(db)
        If ddlopt.objname.ToLower = title.ToLower Then
            For Each nd As TreeNode In get_all_nodes(tv)
                Dim tn As String = text_before(nd.Text, "(").Trim()
                nd.Checked = collection_contains_value(ddlopt.ddl_checked_items, tn, False)
                If TypeOf nd.Tag Is admrelobj Then
                    CType(nd.Tag, admrelobj).gen_at_end = collection_contains_value(ddlopt.ddl_genatend_items, tn, False)
                End If
            Next
        Else
            If warn Then
                MsgBox("Note: Options not fully applied as they were saved for a different type of object (" & ddlopt.objname & ")", MsgBoxStyle.Information)
            End If
        End If
    End Sub
	
	Private Sub menview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menview.Click
        Dim s As String
        set_options()
        SaveDDLCheckedState()
        ' Only ddlopt is changed here; the Window option stays selected, so the next set_options
        ' sets window output again.
        If ddlopt.output_type = ddl_output_type.window Then
            MsgBox("Note: when running a script you cannot use option Write Output to > Window. Changed to Write Output to > File.")
            ddlopt.output_type = ddl_output_type.singlefile
        End If
        ' Built with To_String(False), whereas saving options uses To_String(True).
        s = ddlopt.To_String(False)
        msg_box(s, Me, "DDL Generation script", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
    End Sub
	
    Private Sub btngoto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btngoto.Click
        OpenDirectory(txtdir.Text)
    End Sub

	Private Sub chk72_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk72.CheckedChanged
	End Sub
End Class
