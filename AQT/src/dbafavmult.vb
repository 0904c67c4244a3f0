' Lets the user choose a favourites folder for objects listed in the grid of the parent dbatab
' form. On load, the folder combo is filled from the favourites file and the grid columns are set
' up. Each parent row is then copied into a row with its Select box ticked, a resolved name, a
' type description, an empty description and hidden id and type cells. The parent's filter text is
' carried over and applied once after loading. The folder button appends a new node line to the
' favourites file and refreshes the combo. Load reads f, db and dbname, and also creator unless
' DisplayingObjSearch is set, so these must be assigned before the form is shown.
Option Strict Off
Option Explicit On
Imports Xceed.Grid

Friend Class dbafavmult
	Inherits System.Windows.Forms.Form
	Public f As dbatab
	Public creator As String
	Public creator_id As String
	Public db As AQTDatabase
	Public dbname As String
	''' <summary>
	''' When true, parent rows hold owner and name in their first two cells; otherwise creator
	''' supplies the owner and the first cell gives the name.
	''' </summary>
	Public DisplayingObjSearch As Boolean
	Private changed_folders As Boolean
	''' <summary>
	''' Set while load_grid copies the parent's filter text into this form, so the TextChanged
	''' handler ignores that change.
	''' </summary>
	Private DoNotFilter As Boolean

	Private Sub setup_grid()
		Try
			ModGrid.grid_setup_xg(xg, True, True, "simple")
			ModGrid.grid_setcols_xg(xg, "Select,Name,Type,Add a Description,TnameId,TnameId2,objtype", "80,200,100,200,10,10,10", False, "b,s,s,s,s,s,s", "t,t,t,t,f,f", "f,t,t,f,t,t", True, "", False, "")
			' One click starts editing a cell, so the Select box toggles at once.
			xg.SingleClickEdit = True
		Catch ex As Exception
			err_msg_simple("dbafavmult > setup_grid(): ", ex.Message, "")
		End Try
	End Sub

	Private Sub load_grid()
		Dim dbg As aqttimer = New aqttimer(1)
		Try
			Dim hide_filter As Boolean = opt.DoNotUseFilter.value
			Dim check_filter As Boolean = True
			Dim filter_text As String = f.txtfilter.Text
			Dim num_cols As Short = f.getxgtab().Columns.Count
			Dim currow As Integer = 0

			For Each dbar As DataRow In f.getxgtab().DataRows
				' With this option on, rows hidden by the parent's filter are skipped and the
				' filter box is disabled, because the grid then holds only a subset.
				If hide_filter And Not dbar.Visible Then
					check_filter = False
					Continue For
				End If
				With Me.xg.DataRows.AddNew()
					.Cells(0).Value = True
					If DisplayingObjSearch Then
						.Cells(1).Value = get_tabname(db, Trim(dbar.Cells(0).Value), Trim(dbar.Cells(1).Value), False, "", False, False, "")
					Else
						.Cells(1).Value = get_tabname(db, creator, Trim(dbar.Cells(0).Value), False, "", False, False, "")
					End If
					.Cells(2).Value = get_objdesc_from_type(db.db_group, CStr(dbar.Tag))
					.Cells(3).Value = "" 'free text
					' The parent's last column fills both hidden id cells; the second is a trimmed
					' copy, filled only when the parent has more than one column.
					Dim val As String = dbar.Cells(num_cols - 1).Value
					.Cells(4).Value = val
					If num_cols > 1 Then .Cells(5).Value = Trim(val)
					.Cells(6).Value = dbar.Tag
					.EndEdit()
				End With
			Next
			If Len(filter_text) > 0 Then
				Me.DoNotFilter = True
				txtfilter.Text = filter_text
				Me.DoNotFilter = False
			End If
			txtfilter.Enabled = check_filter
			' Filters once here, since the text change above was suppressed, or never fired when
			' the parent filter was empty.
			txtfilter_TextChanged(Nothing, Nothing)
			If dbug Then mod_trace("dbafavmult>load_grid", dbg.GetElapsed(), "", "", "", "", "", "", "")
		Catch ex As Exception
			err_msg_simple("dbafavmult > load_grid: ", ex.Message, "")
		End Try
	End Sub
	Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
		Me.Close()
	End Sub
	Private Sub comrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrun.Click
		Try
			Dim favfile As String = db.fav_fname
			Dim fp As String
			Dim buf As String
			Dim t As String = InputBox("Enter folder name. This will be a subfolder of folder """ & cmbfolder.Text & """", "", "", -1, -1)
			If t = "" Then Exit Sub
			' Semicolons separate the fields of a favourites line, so they become spaces; entering
			' "a;b" under folder X gives the path "X\a b".
			t = Replace(t, ";", " ")
			fp = cmbfolder.Text & "\" & t
			If favourites_object_exists(favfile, Me.dbname, "node", fp, "", "") Then
				MsgBox("A folder with this name already exists")
				Exit Sub
			End If
			' Appends the line as node;dbname;path; and then reloads the combo, so the new folder
			' is listed before it is selected.
			buf = "node;" & dbname & ";" & fp & ";"
			save_file(favfile, buf, True, False, False, False, False, False)
			favourites_show_nodes(db, cmbfolder, dbname)
			cmbfolder.Text = fp
			changed_folders = True
		Catch ex As Exception
			err_msg_simple("dbafavmult > comrun_click: ", ex.Message, "")
		End Try
	End Sub
	Private Sub dbafavmult_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Try
			initialise_form(Me, False)
			lblcaption.Text = f.Text
			favourites_show_nodes(db, cmbfolder, dbname)
			setup_grid()
			load_grid()
			changed_folders = False
		Catch ex As Exception
			err_msg_simple("dbafavmult > dbafavmult_Load: ", ex.Message, "")
		End Try
	End Sub
	Public Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
		Me.Close()
	End Sub
	Private Sub mensel0_click(ByVal sender As Object, ByVal e As EventArgs) Handles _mensel_0.Click
		mensel_Click(0)
	End Sub
	Private Sub mensel1_click(ByVal sender As Object, ByVal e As EventArgs) Handles _mensel_1.Click
		mensel_Click(1)
	End Sub
	Public Sub mensel_Click(ByVal index As Integer)
		Try
			Dim i As Integer
			For i = 0 To xg.DataRows.Count - 1
				' Index 0 ticks every row; any other index clears every row.
				If index = 0 Then 'selall
					xg.DataRows(i).Cells(0).Value = True
				Else
					xg.DataRows(i).Cells(0).Value = False
				End If
			Next
		Catch ex As Exception
			err_msg_simple("dbafavmult > mensel_Click: ", ex.Message, "")
		End Try
	End Sub
	Private Sub txtfilter_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles txtfilter.DoubleClick
		FilterDoubleClick(txtfilter, "", "Filter objects")
	End Sub
	Private Sub txtfilter_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtfilter.Enter
		FilterEnter(txtfilter, "Filter objects")
	End Sub
	Private Sub txtfilter_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtfilter.Leave
		FilterReset(txtfilter, "Filter objects")
	End Sub
	Private Sub txtfilter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.TextChanged
		Try
			' True only while load_grid sets the text, so do_filter_xg is not run for that change.
			If Me.DoNotFilter Then Exit Sub
			Call do_filter_xg(txtfilter.Text, xg, ToolStripStatusLabel1, 1, 0, "object", -1, -1, "")
		Catch ex As Exception
			err_msg_simple("dbafavmult > txtfilter_TextChanged: ", ex.Message, "")
		End Try
	End Sub

End Class
