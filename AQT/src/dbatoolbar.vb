' A dialog edits a comma-separated toolbar specification held in toollist, chooses how captions
' are shown and picks a toolstrip render style. On load it builds the grid columns, reflects the
' current style and caption settings in radio buttons, then parses toollist into one grid row per
' entry, numbering rows through an "index" column. The add, up and down buttons reorder rows by
' renumbering that column. OK walks the rows in index order to rebuild toollist, saves or deletes
' the stored setting, restyles toolstrips on the open forms, and closes.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports System.ComponentModel

Friend Class dbatoolbar
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Comma-separated entries, each parsed by toolbar_split_line on load and rebuilt by
	''' comok_Click as caption followed by optional :type:shown:visible:right fields.
	''' </summary>
	Public toollist As String
	Public default_toollist As String
	Public default_showcaption As Short
	''' <summary>
	''' Caption mode 0 to 3, matching the tag of the selected _optcap radio button.
	''' </summary>
	Public ShowCaptions As Short
	Public toolbar_id As String
	Public changed_style_option As Boolean
	Private gridsel As GridSelection
	''' <summary>
	''' True while the grid is being filled, so xg_CurrentCellChanged does not restart the selection
	''' on half-built rows.
	''' </summary>
	Private gridLoading As Boolean
	Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
		
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' Restores the default list but leaves ShowCaptions and the render style as they are; rows are
	''' cleared first because populate_grid_xg only appends.
	''' </summary>
	Private Sub comdef_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdef.Click
		
		toollist = default_toollist
		
		xg.DataRows.Clear()
		
		populate_grid_xg()
		
		
	End Sub
	
	Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
		
		Call show_help(96)
		
	End Sub
	
	
	Private Sub dbatoolbar_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Dim f As System.Windows.Forms.Form
		
		Dim ck As Xceed.Grid.Editors.CheckBoxEditor
		Dim errtext, errsub As String
		Try
			
			gridLoading = True
			
			f = Me
			
			initialise_form(f, False)
			
			Call grid_setup_xg(xg, True, True, "simple")
			
			' Cells are later addressed by position: 0 Show?, 1 Icon, 2 Type, 3 and 4 the key and
			' description text, 5 the stored caption, 6 Vis, 7 Right Align?, plus the named
			' "index" column.
			Call grid_setcols_xg(xg, "Show?,Icon,Type,Caption,Description,Key,Vis,Right Align?,index", _
								 "40,40,10,10,190,10,10,40", False, "b,p,s,s,s,s,b,b,i", "t,t,f,f,t,f,f,t,f", "f,t,f,f,t,f,f,f,f ", True, "", False, "")
			
			xg.SingleClickEdit = True
			xg.RowSelectorPane.Visible = True
			
			
			ColumnManagerRow1.AllowSort = False
			ck = New Xceed.Grid.Editors.CheckBoxEditor
			xg.Columns("Show?").CellEditorManager = ck
			
			Select Case opt_use_xp_toolbar
				Case "o"
					rbOffice.Checked = True
				Case "c"
					rbClassic.Checked = True
				Case "x"
					rbXP.Checked = True
			End Select
			
			Select Case ShowCaptions
				Case 0
					_optcap_0.Checked = True
				Case 1
					_optcap_1.Checked = True
				Case 2
					_optcap_2.Checked = True
				Case 3
					_optcap_3.Checked = True
			End Select
			
			
			populate_grid_xg()
			gridLoading = False
			
			
			' The selection helper is attached only after populating, so it starts on the finished
			' grid.
			gridsel = New GridSelection(False)
			gridsel.SetGrid(xg)
			gridsel.StartSel()
			
			
		Catch ex As Exception
			errtext = ex.Message()
			errsub = "dbatoolbar > load: "
			err_msg_simple(errsub, errtext, "")
		End Try
		
	End Sub
	
	Private Sub populate_grid_xg()
		
		' populate the menu/toolbar button grid (xg)
		On Error GoTo err_
		Dim errsub As String
		Dim errtext As String
		
		Dim tooltyp As String
		Dim toolcap As String
		Dim toolkey As String
		Dim menu_sep As Boolean
		Dim menu_vis As Boolean
		Dim menu_norm As Boolean
		Dim menu_right As Boolean
		Dim i As Integer
		Dim menu_caps As String
		Dim ln As Xceed.Grid.DataRow
		
		tooltyp = ""
		toolcap = ""
		menu_caps = ""
		toolkey = ""
		Dim toolwords(100) As String
		
		' At most 50 words are split from toollist into toolwords.
		words_count = splitup_line_simple(toollist, ",", 50, toolwords, True, False, False, False, "", False, False, False)
		Dim counter As Integer = words_count
		
		' An empty entry means a separator, so it becomes "s" before parsing.
		For i = 1 To counter
			If toolwords(i) = "" Then
				toolwords(i) = "s"
			End If
		Next 
		
		counter = words_count
		For i = 1 To counter
			
			ln = xg.DataRows.AddNew()
			
			Call toolbar_split_line(toolwords(i), tooltyp, toolcap, menu_norm, menu_vis, menu_sep, menu_right)
			
			ln.Cells(0).Value = menu_norm
			
			' Separators are always shown and their Show? box is locked.
			If menu_sep Then
				
				ln.Cells(0).Value = True
				ln.Cells(0).ReadOnly = True
				
				
			End If
			
			' Separator rows get no icon and a fixed "(separator)" description.
			If toolcap = "" Or toolcap = "s" Then
				ln.Cells(1).Value = Nothing
				
				menu_caps = "(separator)"
				toolkey = ""
				
			ElseIf Microsoft.VisualBasic.Left(toolcap, 3) = "mon" Then 
				ln.Cells(1).Value = New System.Drawing.Bitmap(dbamdi.imglAQT.Images("sysmon"))
				
				
				menu_caps = "Monitor"
				
				ln.Cells(0).ReadOnly = True
				
			Else
				
				If Not dbamdi.imglAQT.Images(toolcap) Is Nothing Then
					ln.Cells(1).Value = New System.Drawing.Bitmap(dbamdi.imglAQT.Images(toolcap))
				End If
				
				Call toolbar_info(toolbar_id, toolcap, menu_caps, toolkey)
				
			End If
			
			ln.Cells(2).Value = tooltyp
			ln.Cells(3).Value = toolkey
			ln.Cells(4).Value = menu_caps
			ln.Cells(5).Value = toolcap
			ln.Cells(6).Value = menu_vis
			ln.Cells(7).Value = menu_right
			' Zero-based row order; comok_Click, comadd_Click and xg_MoveRow all rely on this
			' column rather than grid position.
			ln.Cells("index").Value = i - 1
			
			ln.EndEdit()
			
			ln = Nothing
			
			
		Next 
		
		If (Not xg Is Nothing) And xg.DataRows.Count > 0 Then
			
			xg.CurrentCell = xg.DataRows(0).Cells(0)
			
		End If
		
		Exit Sub
err_: 
		errsub = "populate_grid_xg"
		errtext = Err.Description
		
		Call err_msg_simple(errsub, errtext, "")
		
	End Sub
	
	Private Sub optcap_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optcap_3.CheckedChanged, _optcap_2.CheckedChanged, _optcap_1.CheckedChanged, _optcap_0.CheckedChanged
		
		Try
			If eventSender.Checked Then
				
				' The radio button's tag holds the caption mode, so Val of "2" gives ShowCaptions
				' = 2.
				Me.ShowCaptions = Val((eventSender.tag))
				
			End If
			
		Catch ex As Exception
			Dim errtext, errsub As String
			errtext = ex.Message()
			errsub = "dbatoolbar > optcap_CheckedChanged: "
			err_msg_simple(errsub, errtext, "")
		End Try
		
	End Sub
	
	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		
		Dim i As Short
		Dim menu_status As String
		Dim menu_ok As Short
		Dim menu_vis As Short
		Dim menu_right As Short
		Dim indx As Integer
		Dim rv As Integer
		Dim tooltyp, menu_cap, ss As String
		Dim errtext, errsub As String
		
		' save the toolbar specifications
		
		On Error GoTo err_
		
		toollist = ""
		xg.Columns("index").SortDirection = Xceed.Grid.SortDirection.Ascending
		
		For i = 0 To xg.DataRows.Count - 1
			
			' Finds the row whose index equals i, so the output follows index order whatever the
			' grid's display order.
			For indx = 0 To xg.DataRows.Count - 1
				
				If xg.DataRows(indx).Cells("index").Value = i Then
					
					rv = xg.DataRows.IndexOf(xg.DataRows(indx))
					
					Exit For
				End If
				
			Next 
			
			' A separator whose Show? box is cleared is dropped entirely, including its comma; a
			' right-aligned one is saved as ":s:1:1:1", any other as an empty entry, which loads
			' back as "s".
			If xg.DataRows(rv).Cells(2).Value = "s" Then
				menu_status = ""
				If xg.DataRows(rv).Cells(0).Value = 0 Then
					Continue For
				End If
				If xg.DataRows(rv).Cells(7).Value Then
					menu_status = ":s:1:1:1" '  we are always showing right-aligned
				End If
				
			Else
				
				menu_cap = xg.DataRows(rv).Cells(5).Value
				tooltyp = xg.DataRows(rv).Cells(2).Value
				
				If xg.DataRows(rv).Cells(0).Value Then
					menu_ok = 1
				Else
					menu_ok = 0
				End If
				
				' A locked Show? box overrides the checkbox and is saved as 2.
				If xg.DataRows(rv).Cells(0).ReadOnly Then
					menu_ok = 2
				End If
				
				If xg.DataRows(rv).Cells(6).Value Then
					menu_vis = 1
				Else
					menu_vis = 0
				End If
				
				If xg.DataRows(rv).Cells(7).Value Then
					menu_right = 1
				Else
					menu_right = 0
				End If
				
				' Fields are added right to left and each is written only if it differs from its
				' default or a later field was written. Example: type "d", shown, hidden, not
				' right-aligned gives ss ":0", then ":1:0", then ":d:1:0", so the entry is
				' "cap:d:1:0"; with all defaults the entry is just the caption.
				ss = ""
				If menu_right <> 0 Then
					ss = ":" & CStr(menu_right)
				End If
				
				If menu_vis <> 1 Or ss <> "" Then
					ss = ":" & CStr(menu_vis) & ss
				End If
				
				If menu_ok <> 1 Or ss <> "" Then
					ss = ":" & CStr(menu_ok) & ss
				End If
				' don't need to save IF is a standard menu item
				
				If tooltyp <> "d" Or ss <> "" Then
					
					ss = ":" & tooltyp & ss
				End If
				
				
				menu_status = menu_cap & ss
				
			End If
			
			' A comma follows every entry but the one from the last row.
			toollist = toollist & menu_status & IIf(i < xg.DataRows.Count - 1, ",", "")
			
		Next 
		
		' now save it and reload
		
		If toollist = default_toollist And ShowCaptions = default_showcaption Then
			' Errors are ignored here so a missing stored setting does not abort saving.
			On Error Resume Next
			
			' Matching the defaults removes the stored entry instead of saving a copy of them.
			DeleteSetting("Zalvitra", "Toolbars", toolbar_id)
		Else
			' Stored as list;caption mode;aqtver.
			Call Save_Setting("Toolbars", toolbar_id, toollist & ";" & CStr(ShowCaptions) & ";" & aqtver, False, False, False)
		End If
		
		If rbClassic.Checked Then
			opt_use_xp_toolbar = "c"
		Else
			If rbOffice.Checked Then
				opt_use_xp_toolbar = "o"
			Else
				If rbXP.Checked Then
					opt_use_xp_toolbar = "x"
				End If
			End If
		End If
		
		Call Save_Setting("Toolbars", "XPStyle", opt_use_xp_toolbar, False, False, False)
		
		' now find all the toolstrips and alter their style
		
		Dim eForm As System.Windows.Forms.Form
		
		' Only each form's top-level controls are scanned; the strips and context menus of dbatab
		' and admsing forms are restyled by name below.
		For Each eForm In My.Application.OpenForms
			
			Dim eCtrl As System.Windows.Forms.Control
			
			For Each eCtrl In eForm.Controls
				If TypeOf eCtrl Is System.Windows.Forms.ToolStrip Or TypeOf eCtrl Is System.Windows.Forms.MenuStrip Then
					Call SetToolStipStyle(CType(eCtrl, System.Windows.Forms.ToolStrip))
				End If
			Next eCtrl
			
			If eForm.Name = "dbatab" Then
				
				Dim dbm As dbatab
				dbm = eForm
				If Not dbm.tsadmin Is Nothing Then
					Call SetToolStipStyle(dbm.tsadmin)
					
					' Context menus are rebuilt so they pick up the new style.
					Call init_context_menu((dbm.menObjTree))
					
					Call init_context_menu((dbm.menObjList))
					Call init_context_menu((dbm.menobjdet))
					Call init_context_menu((dbm.mentoolcustt))
				End If
				
				If Not dbm.tsexp Is Nothing Then
					
					Call SetToolStipStyle(dbm.tsexp)
					
				End If
				
			End If
			
			If eForm.Name = "admsing" Then
				Dim ds As admsing
				
				ds = eForm
				
				If Not ds.tsed Is Nothing Then
					
					Call SetToolStipStyle(ds.tsed)
				End If
				
			End If
			
		Next eForm
		
		' The dialog closes only when saving and restyling complete; an error jumps past this and
		' leaves it open.
		Me.Close()
		
		Exit Sub
err_:
		errsub = "comok"
		errtext = Err.Description
		Call err_msg_simple(errsub, errtext, "")
		
	End Sub
	
	''' <summary>
	''' Maps the style letter to a render mode: "c" system, "o" professional, "x" the professional
	''' renderer with the Toolstrip_Colors table; any other value leaves the strip unchanged.
	''' </summary>
	Private Sub SetToolStipStyle(ByRef ts As ToolStrip)
		
		Select Case opt_use_xp_toolbar
			Case "c"
				ts.RenderMode = ToolStripRenderMode.System
				
			Case "o"
				ts.RenderMode = ToolStripRenderMode.Professional
				
			Case "x"
				ts.RenderMode = ToolStripRenderMode.ManagerRenderMode
				ts.Renderer = New ToolStripProfessionalRenderer(New Toolstrip_Colors)
				
		End Select
		
	End Sub
	
	''' <summary>
	''' Inserts a separator before the current row by renumbering. Example: current index 3; rows
	''' with index 3, 4 and 5 become 4, 5 and 6, and the new row takes 3.
	''' </summary>
	Private Sub comadd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comadd.Click
		
		Try
			Dim indx, i As Integer
            Dim currIndx As Integer = xg.DataRows.IndexOf(xg.CurrentRow)
			
			
			Dim indc As Integer = xg.DataRows(currIndx).Cells("index").Value
			
			For i = 0 To xg.DataRows.Count - 1
				If xg.DataRows(i).Cells("index").Value >= indc Then
					xg.DataRows(i).Cells("index").Value += 1
				End If
			Next i
			
			Dim cr As Xceed.Grid.DataRow
			cr = xg.DataRows.AddNew
			
			cr.Cells(0).Value = True
			cr.Cells(1).Value = Nothing
			cr.Cells(2).Value = "s"
			cr.Cells(3).Value = "(separator)"
			cr.Cells(4).Value = "(separator)"
			cr.Cells("index").Value = indc

            ' The new row was appended, so it is the last data row; its position is kept to make
            ' it current after sorting.
            indx = xg.DataRows.IndexOf(xg.DataRows(xg.DataRows.Count - 1))
			xg.Columns("index").SortDirection = Xceed.Grid.SortDirection.Ascending
			
			
			cr.EndEdit()
			
			xg.CurrentRow = xg.DataRows(indx)
			
			cr = Nothing
			
			
		Catch ex As Exception
			
			Dim errtext, errsub As String
			errtext = ex.Message()
			errsub = "dbatoolbar > comadd_Click: "
			err_msg_simple(errsub, errtext, "")
		End Try
		
		
	End Sub
	
	Private Sub comup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comup.Click
		
		' Moves the current row up by swapping values in the "index" column, which defines the
		' saved order.
		xg_MoveRow(xg, True, "index", Nothing)
		
	End Sub
	
	Private Sub comdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdown.Click
		
		xg_MoveRow(xg, False, "index", Nothing)
		
	End Sub
	
	Private Sub xg_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles xg.CurrentCellChanged
		
		On Error Resume Next
		
		If gridLoading Then
			Exit Sub
		End If
		
		' With no rows there is nothing to select.
		If xg.DataRows.Count < 1 Then
			Exit Sub
		End If
		
		
		
		gridsel.StartSel()
		
	End Sub
End Class
