' Builds the list of parts to compare between two admin object definitions, loads and saves the
' compare options, sets up the result grids and runs the compare. Choosing the second database in
' cmbdbs looks up its group and action number and calls load_compare_options. compare_objects_list
' drives both the checked list box and the result grid columns, and comcomp_Click copies its
' checked entries into compare_obj before calling do_compare_mult (schema mode) or adm_compare_xg.
' Matches into the second definition are stored as one-based positions (compare_to_subobjno,
' compare_to_relno, compare_to_parmno), with 0 meaning no match.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Partial Friend Class admcompare
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Builds compare_objects_list from adm(0): the main object first, then each sub object and
	''' each related object whose name also appears in adm(1). Unmatched parts stay at position 0
	''' and get no list entry. It then fills lstcomp in list order and sets the parameter cross
	''' references.
	''' </summary>
	Private Sub old_load_compare_options()
		
		Dim i As Short
		Dim l_objname As String
		Dim assub As admsubobj
		Dim asrel As admrelobj
		Dim admob As admobj
		Dim admfordiff As admobj
		Dim ccot As compare_obj_type
		
		Try
			If adm(0) Is Nothing Then Exit Sub
			compare_objects_list = New Collection
			
			'need a db object - if not use the stored one from adm(0)
			If Not (dbg(1) Is Nothing) And Not Object.Equals(dbg(1), old_dbg) Then
				If ((old_dbg Is Nothing) = False) Then
					adm(1) = Nothing
				End If
				old_dbg = dbg(1)
				adm(1) = New admobj
				' If the definition cannot be read, the sub exits after compare_objects_list was
				' reset and before lstcomp is touched.
				If (adm(1).get_parms(dbg(1), db(1), action_number(1), True, False, True, True, 0, True) = False) Then
					MsgBox("AQT admin component cannot find the definition of object " & objname & """ in " & db(1).Name)
					Exit Sub
				End If
			End If
			If adm(1) Is Nothing Then Exit Sub
			
			ccot = New compare_obj_type
			compare_objects_list.Add(ccot)
			ccot.title = ModString.docase(disp_objname, 3, False)
			ccot.type = "obj"
			ccot.obj = adm(0)
			' The main object entry is always checked, unlike sub and related entries, which take
			' the flag from the object itself.
			ccot.Do_Compare = True
			
			For Each assub In adm(0).SubObjects
				' Sub objects marked "n" are skipped before the reset below, so their
				' compare_to_subobjno keeps its earlier value.
				If (assub.compare_this = "n") Then GoTo next_assub
				admob = assub.subobj
				'now find matching sub in db 2
				assub.compare_to_subobjno = 0
				If (Not (admob Is Nothing)) Then
					l_objname = assub.obj_name
					' Linear search where the first name match wins; CompareMethod.Text ignores
					' case, so "Index" matches "INDEX". The stored position is one-based, as the
					' collection is.
					For i = 1 To adm(1).SubObjects.Count
						If (StrComp(l_objname, adm(1).SubObjects.Item(i).obj_name, CompareMethod.Text) = 0) Then
							assub.compare_to_subobjno = i
							GoTo found
						End If
					Next i
					' No match means no list entry and compare_to_subobjno stays 0.
					GoTo next_assub
found: 
					ccot = New compare_obj_type
					compare_objects_list.Add(ccot)
					ccot.title = admob.title
					ccot.type = "sub"
					ccot.obj = admob
					ccot.Do_Compare = admob.compare_this
				End If
next_assub: 
			Next assub
			
			For Each asrel In adm(0).RelObjects
				' Related objects use a Boolean compare_this, while sub objects use the string
				' "n".
				If (asrel.compare_this = False) Then GoTo next_asrel
				asrel.compare_to_relno = 0
				If (asrel.obj_name <> "") Then
					're-used index or fk mech in sql?
					For i = 1 To adm(1).RelObjects.Count
						If (StrComp(asrel.obj_name, adm(1).RelObjects.Item(i).obj_name, CompareMethod.Text) = 0) Then
							asrel.compare_to_relno = i
							GoTo found_one
						End If
					Next i
					GoTo next_asrel
found_one: 
					'look for ones that won't work on db2
					If (dbg(0).actions.default_cfg) Then
						If (asrel.obj_name = "fk") And Not db(0).supports_SQLForeignKeys Then GoTo next_asrel
					End If
					If (dbg(0).actions.default_cfg) Then
						If (asrel.obj_name = "index") And Not db(0).supports_SQLStatistics Then GoTo next_asrel
					End If
					admfordiff = asrel.relobj
					' An entry is added only when the related object has a definition attached.
					If (admfordiff Is Nothing = False) Then
						ccot = New compare_obj_type
						compare_objects_list.Add(ccot)
						ccot.title = admfordiff.objname
						ccot.type = "rel"
						ccot.obj = admfordiff
						ccot.Do_Compare = admfordiff.compare_this
					End If
				End If
next_asrel: 
			Next asrel
			
			' load compare obj listbox
			lstcomp.Items.Clear()
			If (adm(0) Is Nothing) Then Exit Sub
			
			' Collection item n becomes list box row n - 1, and its check state comes from
			' Do_Compare.
			For i = 1 To compare_objects_list.Count
				ccot = compare_objects_list.Item(i)
				lstcomp.Items.Add((ccot.title))
				lstcomp.SetItemChecked(lstcomp.Items.Count - 1, ccot.Do_Compare)
			Next i
			
			' Must run after the matching above, because it reads compare_to_subobjno and
			' compare_to_relno to pair the parts.
			set_compare_xref(adm(0), adm(1))
			
			If (lstcomp.Items.Count > 0) Then lstcomp.SelectedIndex = 0
			
		Catch ex As Exception
			Call err_msg_simple("admcompare > load_compare_options: ", ex.Message, "")
		End Try
		
	End Sub
	
	''' <summary>
	''' Copies the saved options onto the form controls. The resync radio buttons come from two
	''' flags: gen_resync off selects optresync1; gen_resync on selects optresync2 when
	''' resync_schema1 is set and optresync3 when it is not. cmbresync takes resync_show_file
	''' directly as its index, so that value must be valid for the combo.
	''' </summary>
	Private Sub load_options(ByVal objcomp_options As aqtobjcomp)
		Try
			
			chkcols.Checked = objcomp_options.compcols_by_name
			chkcase.Checked = objcomp_options.ignorecase
			txtfname.Text = objcomp_options.report_filename
			fprpt.Checked = objcomp_options.do_report
			chkrptd.Checked = objcomp_options.detailed_report
			chkrptdiffs.Checked = objcomp_options.report_only_diffs
			chkrpts.Checked = objcomp_options.show_report
			If (objcomp_options.gen_resync) Then
				If (objcomp_options.resync_schema1) Then
					optresync2.Checked = True
				Else
					optresync3.Checked = True
				End If
			Else
				optresync1.Checked = True
			End If
			txtresync.Text = objcomp_options.resync_file
			chkresyncC.Checked = objcomp_options.resync_create
			chkresyncD.Checked = objcomp_options.resync_drop
			cmbresync.SelectedIndex = objcomp_options.resync_show_file
			
			chkredef.Checked = objcomp_options.allow_redefine
			chkredefname.Checked = objcomp_options.redefine_retain_name
			Exit Sub
			
		Catch ex As Exception
			Call err_msg_simple("admcompare > load_options: ", ex.Message, "")
			Exit Sub
		End Try
		
	End Sub
	
	''' <summary>
	''' Reads the screen back into objcomp, turns it into a settings string with SaveSettings(False)
	''' and stores it as "Options" under "Objcomp". comcomp_Click calls this before validating
	''' input, so the options are kept even when the run is refused.
	''' </summary>
	Private Sub set_options(ByVal objcomp As aqtobjcomp)
		Dim attname, attval, d2 As String
		Try
			Call SaveScreenVarsToObjcomp(objcomp)
			attval = objcomp.SaveSettings(False)
			attname = "Options"
			
			d2 = "Objcomp"
			Call Save_Setting(attname, d2, attval, False, False, False)
			Exit Sub
			
		Catch ex As Exception
			d2 = "admcompare > set_options: "
			attname = ex.Message
			attval = ""
			Call err_msg_simple(d2, attname, attval)
			Exit Sub
		End Try
	End Sub
	
	''' <summary>
	''' Pairs the top-level object with admob_to, then each sub and related object with the part at
	''' its stored position in admob_to. A position of 0 or one past the collection's end pairs with
	''' Nothing, which clears that part's parameter matches to 0.
	''' </summary>
	Private Sub set_compare_xref(ByRef admob As admobj, ByRef admob_to As admobj)
		Dim to_id As Short
		Dim admob_to_sub As admobj
		Dim admob_to_rel As admobj
		Dim assub As admsubobj
		Dim asrel As admrelobj
		
		Try
			If admob Is Nothing Or admob_to Is Nothing Then Exit Sub
			Call set_compare_xref_one(admob, admob_to)
			For Each assub In admob.SubObjects
				to_id = assub.compare_to_subobjno
				If (to_id >= 1 And to_id <= admob_to.SubObjects.Count) Then
					admob_to_sub = admob_to.SubObjects.Item(to_id).subobj
				Else
					admob_to_sub = Nothing
				End If
				Call set_compare_xref_one(assub.subobj, admob_to_sub)
			Next assub
			For Each asrel In admob.RelObjects
				to_id = asrel.compare_to_relno
				If (to_id >= 1 And to_id <= admob_to.RelObjects.Count) Then
					admob_to_rel = admob_to.RelObjects.Item(to_id).relobj
				Else
					admob_to_rel = Nothing
				End If
				Call set_compare_xref_one(asrel.relobj, admob_to_rel)
			Next asrel
			
			Exit Sub
			
		Catch ex As Exception
			Call err_msg_simple("admcompare > set_compare_xref: ", ex.Message, "")
			Exit Sub
		End Try
		
	End Sub
	
	''' <summary>
	''' i is the one-based position of each parameter. It is passed with the parameter id to
	''' adm_get_parm_from_name_obj, and the result is stored as the matching parameter number.
	''' </summary>
	Private Sub set_compare_xref_one(ByRef admob As admobj, ByRef admob_xref As admobj)
		Dim aparm As admparm
		Dim s As String
		Dim i As Short
		
		Try
			If (admob Is Nothing) Then Exit Sub
			i = 0
			For Each aparm In admob.Parameters
				i = i + 1
				' With no partner object, every parameter is marked as having no match (0).
				If (admob_xref Is Nothing) Then
					aparm.compare_to_parmno = 0
				Else
					aparm.compare_to_parmno = adm_get_parm_from_name_obj(admob_xref, aparm.id, i)
				End If
			Next aparm
			Exit Sub
			
		Catch ex As Exception
			s = "admcompare > set_compare_xref_one: "
			Call err_msg_simple(s, ex.Message, "")
			Exit Sub
		End Try
		
	End Sub
	
	''' <summary>
	''' Appends one row to xgresults with the two names in the first two cells, then puts a status
	''' tag in one cell for each checked compare entry.
	''' </summary>
	Private Sub set_result_unused(ByRef name1 As String, ByRef name2 As String)
		Try
			Dim value As String
			Dim dob_name_status_l As String
			value = ""
			dob_name_status_l = ""
			xgresultsLoading = True
			Dim j As Integer = xgresults.DataRows.Count
			xgresults.DataRows.AddNew().EndEdit()
			xgresults.DataRows.Item(j).Cells.Item(0).Value = name1
			xgresults.DataRows.Item(j).Cells.Item(1).Value = name2
			Dim i As Integer = 2
			For Each ccot As compare_obj_type In compare_objects_list
				If ccot.Do_Compare = True Then
					' i starts at 2 and is incremented before use, and the tag goes to cell i - 1.
					' The first checked entry therefore lands in cell 2, after the two name
					' columns that setup_results creates.
					i += 1
					Dim o As admobj = ccot.obj
					' Compare_OK 0, 1 and 2 map to "ok", "notok" and "zero". split_two on Chr(1)
					' then writes into value from Compare_Result, so the text taken from the
					' result string is what ends up in the tag.
					Select Case o.Compare_OK
						Case 0 : value = "ok"
						Case 1 : value = "notok"
						Case 2 : value = "zero"
					End Select
					ModString.split_two(o.Compare_Result, Chr(1), dob_name_status_l, value, True)
					xgresults.DataRows.Item(j).Cells.Item(i - 1).Tag = value
				End If
			Next
			xgresultsLoading = False
			' Selects the first status cell, which needs at least one row and one checked entry.
			xgresults.CurrentCell = xgresults.DataRows.Item(0).Cells.Item(2)
			Exit Sub
			
		Catch ex As Exception
			Call err_msg_simple("admcompare > set_result: ", ex.Message, "")
			Exit Sub
		End Try
	End Sub
	
	Private Sub setup_grid()
		
		Try
			grid_setup_xg(xgdetail, True, True, "simple")
			' Four columns, with the last typed "p" so it can hold the status bitmap that
			' show_parm_values puts in it.
			grid_setcols_xg(xgdetail, "Parameter,Value1,Value2,OK?", "100,100,100,30", False, "s,s,s,p", "", "", True, "", False, "")
		Catch ex As Exception
			Call err_msg_simple("admcompare > setup_grid: ", ex.Message, "")
			Exit Sub
		End Try
		
	End Sub
	
	''' <summary>
	''' Rebuilds xgresults as two 200-wide name columns followed by one 60-wide column for each
	''' checked compare entry. In schema mode, name columns read "&lt;schema&gt; in &lt;db&gt;", or
	''' "All &lt;objname_plural&gt; in &lt;db&gt;" when no schema applies. Otherwise they read the
	''' object name with 1 or 2 appended.
	''' </summary>
	Private Sub setup_results()
		Dim i As Short
		Dim t_name, d2 As String
		Dim ccot As compare_obj_type
		
		Try
			xgresults.DataRows.Clear()
			xgresults.Columns.Clear()
			grid_setup_xg(xgresults, True, True, "simple")
			For i = 0 To 1
				If (schemamode) Then
					Dim schema As String
					If (has_schema) Then
						schema = txtschema(i).Text
					Else
						schema = "All " & objname_plural
					End If
					t_name = schema & " in " & db(i).Name
				Else
					t_name = ModString.docase(disp_objname, 3, False) & CStr(i + 1)
				End If
				t_name = t_name
				grid_setcols_xg(xgresults, t_name, "200", False, "", "", "", True, "", True, "")
			Next i
			For i = 1 To compare_objects_list.Count
				ccot = compare_objects_list.Item(i)
				If ccot.Do_Compare Then
					grid_setcols_xg(xgresults, ccot.title, "60", False, "p", "", "", True, "", True, "")
					' The column is looked up by title, and its Tag records the entry's one-based
					' position in compare_objects_list so a column can be traced back to its
					' entry.
					xgresults.Columns.Item(ccot.title).Tag = i
				End If
			Next i
		Catch ex As Exception
			d2 = "admcompare > setup_results: "
			Call err_msg_simple(d2, ex.Message, "")
			Exit Sub
		End Try
	End Sub
	
	Private Sub setup_xgsub(ByRef subobjname As String)
		
		Try
			' Does nothing while gridLoading is set, which show_parm_values holds during its fill.
			If gridLoading Then Exit Sub
			xgsub.DataRows.Clear()
			xgsub.Columns.Clear()
			grid_setup_xg(xgsub, True, True, "simple")
			' Column headers are the sub object name with 1 and 2 appended, then OK? and
			' Differences.
			grid_setcols_xg(xgsub, subobjname & "1," & subobjname & "2,OK?,Differences", "160,160,40,100", False, "s,s,p", "t,t,t,t", "f,t,t,t", True, "", False, "")
			Exit Sub
		Catch ex As Exception
			Call err_msg_simple("admcompare > setup_xgsub: ", ex.Message, "")
			Exit Sub
		End Try
	End Sub
	
	''' <summary>
	''' s holds up to 1000 records separated by Chr(3). Each record splits on Chr(4) into up to five
	''' one-based fields: fields 1 to 3 fill Parameter, Value1 and Value2, and field 5 is the status
	''' turned into an image; field 4 is not shown.
	''' </summary>
	Private Sub show_parm_values(ByRef s As String)
		Dim values(5) As String
		Dim i As Short
		
		Try
			init_array(values)
			
			words_count = splitup_line_simple(s, Chr(3), 1000, words, True, False, False, False, "", False, False, False)
			xgdetail.DataRows.Clear()
			' The grid is hidden while rows are added and shown again after the loop.
			xgdetail.Visible = False
			For i = 1 To words_count
				splitup_line_simple(words(i), Chr(4), 5, values, True, True, False, False, "", False, False, False)
				Dim rrow As Xceed.Grid.DataRow = xgdetail.DataRows.AddNew()
				' Set inside the loop and cleared only after it, so it stays set for the whole
				' fill.
				gridLoading = True
				rrow.Cells.Item(0).Value = values(1)
				rrow.Cells.Item(1).Value = values(2)
				rrow.Cells.Item(2).Value = values(3)
				rrow.Cells.Item(3).Value = get_image_for_status(values(5))
				rrow.EndEdit()
				rrow = Nothing
			Next i
			xgdetail.Visible = True
			gridLoading = False
			
		Catch ex As Exception
			Call err_msg_simple("admcompare > show_parm_values: ", ex.Message, "")
		End Try
		
	End Sub
	
	''' <summary>
	''' Any status other than "ok", "notok" or "notcomp" gets the normal bitmap, including an empty
	''' field 5.
	''' </summary>
	Private Function get_image_for_status(ByVal status As String) As System.Drawing.Bitmap
		
		Select Case status
			Case "ok"
				Return bmok
			Case "notok"
				Return sysadmin.BMnotok
			Case "notcomp"
				Return sysadmin.BMnotcomp
			Case Else
				Return sysadmin.BMnormal
		End Select
		
	End Function
	
    ''' <summary>
    ''' Resolves the chosen database. If none is chosen, dbg(1) is cleared and nothing else happens.
    ''' </summary>
    Private Sub cmbdbs_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbdbs.TextChanged
        'this event is triggered either with text change, combo changes, or selfdirect change
        'use parent group, not real
        Try
            db(1) = Databases.GetComboItem(cmbdbs)
            If db(1) Is Nothing Then
                dbg(1) = Nothing
                Exit Sub
            End If
            dbg(1) = db(1).db_group
            action_number(1) = adm_get_action_for_obj(db(1), dbg(1), objname)
            ' An action number of 0 means objname has no definition for this database, so the
            ' resync description and the compare list are left unchanged.
            If (action_number(1) = 0) Then
                MsgBox("AQT admin component cannot find definition of object " & objname & " in database " & cmbdbs.Text)
                Exit Sub
            End If

            SetResyncDesc()

            load_compare_options()
            Exit Sub

        Catch ex As Exception
            Call err_msg_simple("admcompare > show_parm_values: ", ex.Message, "")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Selecting from the list goes through the same path as typing.
    ''' </summary>
    Private Sub cmbdbs_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles cmbdbs.SelectedIndexChanged
        cmbdbs_TextChanged(cmbdbs, New System.EventArgs())
    End Sub

    ''' <summary>
    ''' Only sets both abort flags; nothing is stopped directly here.
    ''' </summary>
    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        abort = True
        abort2 = True
    End Sub

    Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves options, checks input, collects the checked entries, prepares the grids and object
    ''' parameters, and resets the report and resync output and counters. It then runs the
    ''' single-object or schema compare and afterwards restores the buttons and cursor.
    ''' </summary>
    Private Sub comcomp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcomp.Click
        Dim j, m As Short
        Dim tabname(1) As String
        Dim should_abort As Boolean
        Dim ccot As compare_obj_type

        Try
            Call set_options(objcomp)

            'schema mode requires a schema to be specified
            If (schemamode) Then
                If (has_schema) Then
                    If (txtschema(0).Text = "") Then
                        MsgBox("Enter schema to be compared", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If (txtschema(1).Text = "") Then
                        MsgBox("Enter schema to be compared to", MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                End If
            Else
                If (Tname(0) = "") Then
                    MsgBox("Enter object to be compared", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If (Tname(1) = "") Then
                    MsgBox("Enter object to be compared to", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            End If

            'which items have been checked?
            j = 0
            ' compare_obj is filled from index 1 with checked entries only, and Nothing marks the
            ' end. With three entries of which two are checked, items 1 and 2 are set and item 3
            ' is Nothing.
            ReDim compare_obj(compare_objects_list.Count + 1)
            For Each ccot In compare_objects_list
                If (ccot.Do_Compare) Then
                    j = j + 1
                    compare_obj(j) = ccot.obj
                End If
            Next ccot
            compare_obj(j + 1) = Nothing
            If (j = 0) Then
                MsgBox("Select some items in 'What to Compare'", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            'setup results screen
            xgresults.DataRows.Clear()
            setup_results()
            xgdetail.DataRows.Clear()

            'set values for env parms
            For m = 0 To 1
                ' The table name for each side is built first and then passed with creator and
                ' name into that side's definition parameters.
                tabname(m) = get_tabname(db(m), creator(m), Tname(m), True, "", False, False, "")
                adm_set_object_parms_obj(adm(m), creator(m), Tname(m), tabname(m), creator_id(m), tname_id(m), "", "", "")
            Next m

            'setup output window
            xgsub.DataRows.Clear()
            xgdetail.DataRows.Clear()

            ' Close is disabled and abort enabled for the run. They are restored when the compare
            ' returns or fails.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            abort = False
            comabort.Enabled = True
            doing_compare = True
            comclose.Enabled = False

            'get the report file name, remove the old report
            If (fprpt.Checked) Then
                ' Placeholders in the report name are replaced using the first side's creator and
                ' name, and any old file is deleted.
                report_file = txtfname.Text
                report_file = export_replace_parms(report_file, creator(0), Tname(0))
                DeleteFile(report_file)
            End If

            ' Resync header flag and generation counters start over for each run.
            objcomp.resync_header_written = False
            objcomp.genned_created = 0
            objcomp.genned_drops = 0
            objcomp.genned_alters = 0
            objcomp.genned_failed = 0
            objcomp.genned_redefs = 0

            '..get the file name for the resync file
            objcomp.resync_file_actual = export_replace_parms(objcomp.resync_file, creator(0), Tname(0))
            ' When a resync script is requested, its statement delimiter is ";" and any previous
            ' file at the resolved name is deleted.
            If (objcomp.gen_resync) Then
                objcomp.resync_delim = ";"
                DeleteFile(objcomp.resync_file_actual)
            Else
                objcomp.gen_resync = False
            End If

            DoAutoSave()

            'do the compare
            should_abort = mendiff.Checked
            mendiff.Checked = False

            If Me.schemamode Then
                btnpause.Enabled = True
                Me.do_compare_mult(Me.objcomp)
                btnpause.Enabled = False
            Else
                adm_compare_xg(db, action_number, adm, ToolStripStatusLabel1, comabort, objname, xgresults, compare_obj, True, True, objcomp, True, report_file)
            End If

            j = 2
            ' Switches to the last tab page.
            ss.SelectedIndex = ss.TabPages.Count - 1
            If (objcomp.gen_resync = True) Then
                Dim resync_got_file As Boolean
                ' Both script buttons are enabled only if the resync file was actually written.
                resync_got_file = fileexists(objcomp.resync_file_actual, True)
                btnvscript.Enabled = resync_got_file
                btnrscript.Enabled = resync_got_file
            End If

            If (schemamode = False) Then
                ToolStripStatusLabel1.Text = "Compare complete"
            End If
            ' The report opens automatically only in single-object mode when reporting is on, a
            ' file name is set and contains no "<", and chkrpts is checked.
            If (objcomp.do_report And objcomp.report_filename <> "" And schemamode = False And objcomp.report_filename.Contains("<") = False) Then
                If (chkrpts.CheckState = System.Windows.Forms.CheckState.Checked) Then comview_Click(comview, New System.EventArgs())
            End If
            ' Needs a row and at least one status column before selecting cell 2.
            If xgresults.DataRows.Count > 0 And xgresults.Columns.Count > 2 Then
                xgresults.CurrentCell = xgresults.DataRows.Item(0).Cells.Item(2)
            End If

        Catch ex As Exception
            Call err_msg_simple("admcompare > comcomp_Click: ", ex.Message, "")
        End Try
        ' Reached when the compare returned or failed; the exits before the run return above.
        comabort.Enabled = False
        btnpause.Enabled = False
        doing_compare = False
        comclose.Enabled = True
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

	''' <summary>
	''' An empty result means the dialog was cancelled, so the current file name is kept.
	''' </summary>
	Private Sub comfsel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comfsel.Click

		Dim s2 As String

		Try
			s2 = get_save_file_name(txtfname.Text, "All Files (*.*)|*.*|Text Files (*.txt)|*.txt", 2, "", "", True)
			If (s2 = "") Then Exit Sub
			txtfname.Text = s2
			Exit Sub
		Catch ex As Exception
			s2 = "admcompare > comfsel_Click: "
			Call err_msg_simple(s2, ex.Message, "")
			Exit Sub
		End Try
	End Sub


End Class
