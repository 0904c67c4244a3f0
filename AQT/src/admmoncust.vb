Option Strict Off
Option Explicit On

Imports Xceed.Grid
Imports Xceed.Grid.Collections
Imports Xceed.Grid.Editors

''' <summary>
''' Dialog that edits one monitoring display: the grid holds one row per parameter and txtsql holds
''' the first query. The caller must set adm and db before the form loads.
''' </summary>
Friend Class admmoncust
	Inherits System.Windows.Forms.Form
	
	Public adm As admobj
	Public dbg As AQTDBGroup
    Public db As AQTDatabase
	
	Private initsql As String
	Private parms_have_changed As Boolean
	Private has_reverted_to_default As Boolean

	Private Sub do_revert()
		'------------------------------------------------------------------
		'   delete the user parameters,
		'   thus reverting to the in-built defaults
		'------------------------------------------------------------------
		On Error GoTo do_revert_err
		
		Dim defadm As admobj
		Dim act_default As Short
		Dim cur_action As Short
		Dim q As Short
        Dim action_obj As admactionobj
        Dim query_obj As admqueryobj
        Dim query As admquery
		
		cur_action = adm.ActionNo
		
		action_obj = sysadmin.adm_get_action(dbg, cur_action)
		If action_obj Is Nothing Then
			'hopefully cannot happen
			Exit Sub
		End If
		
		If action_obj.system_entry Is Nothing Then
			' 0 means there is no system entry, so the grid is left as it is and only the query is
			' reset.
			act_default = 0
		Else
			act_default = action_obj.system_entry.actionno
		End If
		If act_default > 0 Then
			defadm = New admobj
            With defadm
                ' The default definitions are loaded into a separate admobj so adm itself is not
                ' replaced.
                If Not .get_parms(db.db_group, db, act_default, False, False, True, True, 0, True) Then
                    '   could not load the default parameter definitions
                    '   hopefully should be impossible but we test for it just in case
                    defadm = Nothing
			        MsgBox("AQT admin component cannot find the definition of object ")
			        Exit Sub
		        End If
            End With

            load_data(defadm, True)
            defadm = Nothing
		End If
		
		'   get the query definition and reset it to the default in the database
		q = adm.queries.item(1).query
        query_obj = sysadmin.adm_get_query(dbg, q, True)
		If Not query_obj Is Nothing Then
			' The user query is emptied rather than removed. setup_window only counts a user query
			' as customised when its text is not empty.
			query_obj.sql = ""
		End If
        query = adm.queries.Item(1)

        txtsql.Text = query.get_sql(db, db.db_group, True)

        setup_window()
        ' This must come after the txtsql assignment, because txtsql_TextChanged clears the flag.
        has_reverted_to_default = True
		
		Exit Sub
		
do_revert_err: 
		err_msg_simple("do_revert", Err.Description, "")
	End Sub

	Private Sub load_data(ByRef admshow As admobj, ByRef show_def_query As Boolean)
		'------------------------------------------------------------------
		'   load the data into the parm display
		'------------------------------------------------------------------

        Dim grp As AQTDBGroup = db.db_group
        Dim q As admquery
        Dim src_table As String
        Dim cnt As Integer
        Dim fld As String
        Dim advanced As String
        Dim newrow As Xceed.Grid.DataRow
        Dim u_chk As Boolean
        Dim disptype As String

        Dim p As admparm

        src_table = ""
        advanced = ""

        Try

            'load the query first so that
            'select columns list can be defined for later testing
            '	of validity

            If admshow.queries.Count > 0 Then
                q = admshow.queries.item(1)
                txtsql.Text = q.get_sql(db, grp, show_def_query)
                txtsql.Tag = q.Query
            Else
                txtsql.Text = ""
            End If

            Me.xg.DataRows.Clear()
            Me.xg.Visible = False

            For Each p In admshow.Parameters
                ' These are reset for every row so one parameter's source never shows on the next
                ' row.
                src_table = ""
                advanced = ""
                newrow = Me.xg.DataRows.AddNew
                newrow.Tag = p
                newrow.Cells.Item(0).Value = p.id
                newrow.Cells.Item(1).Value = p.parmname
                fld = p.source
                If fld.Length > 0 Then
                    ' Only a source wrapped in angle brackets is split. For example,
                    ' "<Q1.cpu:max>" becomes Query Col "cpu" and Function "max". Any other source
                    ' leaves both cells empty.
                    If fld.Substring(0, 1) = "<" And fld.Substring(fld.Length - 1, 1) = ">" Then
                        fld = Mid(fld, 2, Len(fld) - 2)
                        split_two(fld, ":", src_table, advanced, True)
                        If strLeft(src_table, 3) = "Q1." Then
                            src_table = Mid(src_table, 4)
                        End If
                    End If
                Else
                    fld = ""
                End If
                newrow.Cells.Item(2).Value = src_table
                newrow.Cells.Item(3).Value = advanced

                Select Case p.ParmType
                    Case "c"
                        disptype = "check box"
                    Case "ed"
                        disptype = "text box"
                    Case Else
                        disptype = "normal"
                End Select
                newrow.cells.item(4).value = disptype

                Select Case p.DataType
                    Case "c"
                        disptype = "char"
                    Case "n"
                        disptype = "num"
                    Case Else
                        ' Any data type other than "c" or "n" shows as perc, and save_parms writes
                        ' it back as "p".
                        disptype = "perc"
                End Select
                newrow.cells.item(5).value = disptype

                ' Only the exact value "nnnn" shows as Hidden. Any other showparm value shows
                ' unchecked and is saved back as "".
                u_chk = IIf(p.showparm = "nnnn", 1, 0)
                newrow.Cells.Item(6).Value = u_chk
                newrow.Cells.Item(7).Value = p.warn
                newrow.Cells.Item(8).Value = p.crit
                newrow.EndEdit()
                newrow = Nothing
            Next p
            Me.xg.Visible = True

        Catch ex As Exception
            err_msg_simple("admmoncust > load_data: ", ex.Message, "")
        End Try
	End Sub
	
	Private Sub save_parms()
		'------------------------------------------------------------------
		'   save the parameters currently displayed in the window
		'------------------------------------------------------------------
		On Error GoTo save_parms_err
		
		Dim cnt As Short
        Dim i As Short
		Dim disptype As String
		Dim d_max As Short
		Dim exp As String
		Dim fld As String
		Dim newquery As Boolean
		Dim act_parms As admactionobj
		Dim sys_act As admactionobj
		Dim cur_action As Short
		Dim upd_cnt As Boolean
		Dim dest As String
		Dim u_chk As String
        Dim dtype As String
        Dim xelem As Xceed.Grid.DataRow
		
		newquery = False
        cur_action = adm.ActionNo
        sys_act = sysadmin.adm_get_action(dbg, cur_action)
        If sys_act Is Nothing Then
            Exit Sub
        End If

        ' A system action is never edited in place. A copy with a new action number is made,
        ' flagged as a user entry and linked back to the system entry so it can be compared and
        ' reverted.
        If Not sys_act.user_entry Then
            act_parms = New admactionobj
            act_parms.actionno = sysadmin.adm_get_new_action_no(dbg)
            newquery = True
            sysadmin.adm_copy_action_obj(sys_act, act_parms)
            act_parms.user_entry = True
            act_parms.system_entry = sys_act
        Else
            act_parms = sys_act
        End If
        '   we always update the parms because we don't really know what has changed

        upd_cnt = False

        '	get the parm count before making changes
        '	- we use it later to see if a parm has been added or removed

        d_max = act_parms.ActionParm_Count

        '   delete the old cross reference entries (if any)
        '   we can't delete them from a control itereation so we have to
        '   do from the bottom up!
        For cnt = act_parms.ActionParm_Count To 1 Step -1
            dest = act_parms.ActionParms.item(cnt)
            If strLeft(dest, 1) = "(" Then
                act_parms.ActionParms.Remove(cnt)
            End If
        Next cnt

        exp = "("

        For cnt = 1 To xg.DataRows.Count
            ' ActionParms is indexed from 1 but grid rows from 0, hence cnt - 1.
            xelem = Me.xg.DataRows(cnt - 1)
            fld = CStr(xelem.Cells.Item(2).Value)

            If fld <> "" Then
                ' This rebuilds the source format that load_data takes apart. For example, Query
                ' Col "cpu" with Function "max" gives "<Q1.cpu:max>". An empty Query Col gives an
                ' empty source even if Function is filled.
                fld = "<Q1." & fld
                If xelem.Cells.Item(3).Value <> "" Then
                    fld = fld & ":" & xelem.Cells.Item(3).Value
                End If
                fld = fld & ">"
            End If
            If CBool(xelem.Cells.Item(6).Value) Then
                u_chk = "nnnn"
            Else
                u_chk = ""
            End If
            Select Case xelem.Cells.Item(4).Value
                Case "check box"
                    disptype = "c"
                Case "text box"
                    disptype = "ed"
                Case Else
                    disptype = ""

            End Select
            Select Case xelem.cells.item(5).value
                Case "char"
                    dtype = "c"
                Case "num"
                    dtype = "n"
                Case Else
                    dtype = "p"
            End Select
            ' Fields the grid does not show are taken unchanged from the admparm stored in the
            ' row's Tag by load_data. A row added through the insertion row has no Tag and takes
            ' them from a new, empty admparm.
            With CType(If(xelem.Tag, New admparm), admparm)
                exp = sysadmin.adm_save_parm(xelem.Cells(1).Value, xelem.Cells(0).Value, fld, disptype, .DataVals, .DefaultVal, .mand, .ReadOnly_Renamed, dtype, .SectionNo, .Desc, .Format_Parm, .Alter_SQL, u_chk, .Special_Type, .showif, .Enabled, .Alt_Enabled, .Do_Compare, CStr(xelem.Cells(7).Value), CStr(xelem.Cells(8).Value), False)
            End With

            act_parms.ActionParms.Add(exp)
        Next cnt
        If act_parms.ActionParm_Count <> sys_act.ActionParm_Count Then
            upd_cnt = True
        End If
        '	for now we always save the parms because if we get to this point
        '	then we know the SQL has been changed
        If sysadmin.adm_compare_action_obj(act_parms, act_parms.system_entry, False) Then
            'this is meant to be exact as much as possible (this query is now the default)
            dbg.Actions.RemoveAction(act_parms)
            If cur_action = act_parms.actionno Then
                '       current action entry is no longer defined
                adm.ActionNo = act_parms.system_entry.actionno
                parms_have_changed = True
            End If
        Else
            ' Points the display at the user copy so the override is used from now on.
            adm.ActionNo = act_parms.actionno
            parms_have_changed = True
        End If

        ' A new copy is added to the action list only when something changed, so saving an
        ' unchanged display creates no user action.
        If parms_have_changed And newquery Then
            dbg.actions.admactions.Add(act_parms)
            'ok, now we have changed the list, but the new action will not
            'be loaded into the list of actions we carry round in the
            'admobj as this is set up to contain only existing actions
            'not edited actions. We are able to load the new action by
            'setting the admobj's action number to the new one

            'We now don't do this - it creates consequences higher up in the chain
            'and if the user cancels the action then we are left with a trace
            'of the ghost action
        End If

        setup_window()

        Exit Sub

save_parms_err: 
        err_msg_simple("save_parms", Err.Description, "")
    End Sub
	
	Private Sub save_sql()
        Dim existing_query As admqueryobj
        Dim newquery As admqueryobj
		
		Dim qid As Short
		
		Try
            qid = Val(txtsql.Tag)
            existing_query = sysadmin.adm_get_query(dbg, qid, False)
            newquery = sysadmin.adm_get_query(dbg, qid, True)

            ' Nothing happens unless the text differs from the text at load time. Text edited back
            ' to the system SQL removes the user query. Otherwise a user query with the same
            ' number is created or updated.
            If initsql <> txtsql.Text And Not existing_query Is Nothing Then
                If existing_query.sql = txtsql.Text Then
                    If Not newquery Is Nothing Then
                        dbg.actions.RemoveQuery(newquery)
                    End If
                Else
                    If newquery Is Nothing Then
                        newquery = New admqueryobj
                        newquery.userentry = True
                        newquery.queryno = qid
                        newquery.numparms = existing_query.numparms
                        dbg.actions.admqueries.Add(newquery)
                    End If
                    newquery.sql = txtsql.Text
                End If
                parms_have_changed = True
            End If
        Catch ex As Exception
            err_msg_simple("admmoncust > save_sql: ", ex.Message, "")
        End Try
    End Sub
    Private Sub set_grid()

        Try
            Dim cb As ComboBoxEditor
            grid_setup_xg(xg, True, True, "simple")
            xg.Columns.Clear()
            InsertionRow1.BackColor = Color.Yellow
            ' The column order fixes the cell indexes 0 to 8 used in load_data and save_parms.
            ' Reordering these names means changing both.
            grid_setcols_xg(xg, "Id,Caption,Query Col,Function,Display Type,Data Type,Hidden,Warning,Critical", "", False, "s,s,s,s,s,s,b", "f", "t,f,f,f,f,f,f,f,f,f,f", True, "", False, "")
            xg.Columns("Caption").Width = "160"

            cb = New ComboBoxEditor
            cb.Items.Add("normal")
            cb.Items.Add("check box")
            cb.Items.Add("text box")
            xg.Columns("Display Type").CellEditorManager = cb
            xg.Columns("Display Type").ReadOnly = False

            cb = New ComboBoxEditor
            cb.Items.Add("char")
            cb.Items.Add("num")
            cb.Items.Add("perc")
            xg.Columns("Data Type").CellEditorManager = cb
            xg.Columns("Data Type").ReadOnly = False

        Catch ex As Exception
            err_msg_simple("admmoncust > set_grid: ", ex.Message, "")
        End Try
    End Sub
    Private Sub setup_window()
        '------------------------------------------------------------------
        'enable/disable the controls
        '------------------------------------------------------------------
        Try
            Dim action_no As Short
            Dim user_action As admactionobj
            Dim q_user_entry As Boolean
            Dim qno As Short

            Me.Text = "Customize Display  (" & adm.title & ")"
            action_no = adm.ActionNo
            qno = Val(txtsql.Tag)
            user_action = sysadmin.adm_get_action(dbg, action_no)
            If user_action Is Nothing Then
                Exit Sub
            End If
            q_user_entry = user_action.user_entry
            ' A qno of 0 means no query was loaded, so only the action's user_entry flag decides.
            If qno > 0 Then
                q_user_entry = q_user_entry Or sysadmin.adm_get_query_text(db.db_group, qno, True) <> ""
            End If
            comrevert.Enabled = q_user_entry
            menrevert.Enabled = q_user_entry
            lblcust.Visible = q_user_entry

            If user_action.user_entry And Not user_action.system_entry Is Nothing Then
                ' Keeps the system action number for the revert button while a user copy is in
                ' use.
                comrevert.Tag = user_action.system_entry.actionno
            End If
        Catch ex As Exception
            err_msg_simple("admmoncust > setup_window: ", ex.Message, "")
        End Try
    End Sub
    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		
		' OK saves and then always closes. Save errors are reported inside the save routines and
		' do not stop the close.
		mensave_Click(mensave, New System.EventArgs())
		
		Me.Close()
		
	End Sub
	
	Private Sub comreload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comreload.Click
		
		menreload_Click(menreload, New System.EventArgs())
		
	End Sub
	
	Private Sub comrevert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrevert.Click
		
		do_revert()
		
	End Sub
	
	Private Sub admmoncust_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Try
			'	Always initialise the form first
			Call initialise_form(Me, False)

            ' dbg must be set before setup_window and before any save, because both look up
            ' actions and queries through it.
            dbg = db.db_group
			set_grid()
			load_data(adm, False)
			setup_window()
			' The saved query text is only compared against this snapshot, so it must be taken
			' after load_data has filled txtsql. Reload and revert do not refresh it.
			initsql = txtsql.Text
			
		Catch ex As Exception
			err_msg_simple("admmoncust > admmoncust_Load: ", ex.Message, "")
			Exit Sub
		End Try
	End Sub
	
	Private Sub menc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menc.Click
		Me.Close()
	End Sub
	
	Private Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
		Me.Close()
	End Sub
	
	
	Private Sub menh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menh.Click
		show_help(701)
	End Sub
	
	Private Sub menreload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menreload.Click
		load_data(adm, False)
	End Sub
	
	Private Sub menrem_Click()
	End Sub

	Private Sub menrevert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrevert.Click
		do_revert()
	End Sub
	
    Private Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
        '------------------------------------------------------------------
        '   save the parameters currently displayed in the window
        '------------------------------------------------------------------
        Try
            ' Both calls may set parms_have_changed, so the file is written only once, after both
            ' have run.
            save_parms()
            save_sql()

            If parms_have_changed Then
                sysadmin.write_admin_info(dbg.actions, db.adm_inifile_usr, True, True, True)
                sysadmin.admmoncust_changed = True
                ' Cleared after writing so a second save with no new changes does not rewrite the
                ' file.
                parms_have_changed = False
            End If

        Catch ex As Exception
            err_msg_simple("admmoncust > mensave_click: ", ex.Message, "")
        End Try
    End Sub

    Private Sub dataRowTemplate1_EditEnded(ByVal sender As Object, ByVal e As System.EventArgs) Handles dataRowTemplate1.EditEnded
        has_reverted_to_default = False
    End Sub

    Private Sub txtsql_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtsql.TextChanged
        has_reverted_to_default = False
    End Sub

    Private Sub xg_CurrentRowChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentRowChanged
        has_reverted_to_default = False
    End Sub
End Class
