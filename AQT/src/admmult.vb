' Lets a user apply one administrative SQL action to many database objects at once, using a grid
' with one row per object and a check box in the first column. setvars must be called first: it
' loads the action definition into adm, takes the skeleton SQL from the first SQL entry, shows the
' form and then calls setup_grid and populate_grid. gen_sql fills adm's parameters from each
' checked, visible row and joins the generated statements into outsql, separated by Chr(1).
' comrun_Click and comprev_Click run or display outsql. process_results then clears the check
' boxes of rows whose statements succeeded.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports aqtv10.Grid
Imports System.ComponentModel

Imports System.Windows.Forms
Imports Xceed.Grid
Imports Xceed.Grid.Collections
Imports Syncfusion.Edit.Windows

Friend Class admmult
	Inherits System.Windows.Forms.Form
	'----------------------------
	'変数宣言

	Dim action_no As Short 'アクション番号
	Dim db As AQTDatabase 'データベース
	Dim dbg As AQTDBGroup 'データベースグループ
	''' <summary>
	''' Holds the generated statements, each followed by Chr(1) and cut back to the used length;
	''' gen_sql sets it to empty on error or when no row is checked, and callers stop on that.
	''' </summary>
	Dim outsql As String
	Dim parm_name(10) As String
	Dim parm_value(10) As String
	Dim parm_count As Short
	Dim objtype As String 'オブジェクタイプ
	Dim modeindex As Short
	''' <summary>
	''' Skeleton SQL from the action definition, or as edited through menskel_Click; a leading "db2
	''' " routes execution to run_db2_command, and a leading "$explain" routes it to package
	''' explains.
	''' </summary>
	Dim skelsql As String
	''' <summary>
	''' Set while populate_grid writes txtfilter.Text so that txtfilter_TextChanged does not filter
	''' the grid a second time.
	''' </summary>
	Dim do_not_do_filter As Boolean
    Dim auth_mode As Boolean
	''' <summary>
	''' True only when the caller reports favourites and the action allows Fav_CopyList; rows then
	''' carry a full object name in their second cell instead of parameter values.
	''' </summary>
	Dim fav_displayed As Boolean 'お気に入り 一覧表示中かどうか
	''' <summary>
	''' True when the action has its own queries and favourites are not shown; it picks the
	''' grid-filling path and makes comref visible.
	''' </summary>
	Dim populate_from_query As Boolean

    ''' <summary>
    ''' Values from the calling window, saved by setvars; pass_selected_item is given to the grid
    ''' fill only when populate_grid is asked to show the selected item.
    ''' </summary>
    Dim pass_xg As Xceed.Grid.GridControl
	Dim pass_filter As String
	Dim pass_showing_fav As String
	Dim pass_grid_has_creator As Boolean
	Dim pass_selected_item As Collection

	Dim oldpanelheight As Integer = 0
	Dim adm As admobj
	Dim enable_filter As Boolean

	'--------------------

	'DBからのSQLを生成し、リストに追加
	Public Sub gen_sql(ByRef resetflag As Boolean)
		Dim ignore_me1, ignore_me2 As Boolean
		On Error GoTo gensql_error
		Dim rowcount, rowpos As Integer 'カウント、開始位置
		Dim thisvalue As String
		Dim skelsql2 As String
		' The "db2 " marker is removed only from the copy used for generation; comrun_Click still
		' checks skelsql itself to choose run_db2_command.
		skelsql2 = skelsql
		If VB.Left(skelsql2, 4) = "db2 " Then
			skelsql2 = Mid(skelsql2, 5)
		End If
		Dim schema_parmno, name_parmno As Short
		Dim schema_value, schema_tname_value As String
		schema_value = ""
		schema_tname_value = ""
		outsql = ""
		schema_parmno = adm.Schema_Parmno
		name_parmno = adm.Name_Parmno
		Dim fullname As String
		Dim x As Integer
		' addstring writes through the position x, which starts at 1; once the loop ends, only the
		' first x-1 characters of outsql are kept.
		x = 1
		outsql = ""
		adm.Schema = ""
		adm.Tname = ""
		adm.fullname = ""
		' abort is set by comabort_Click; the DoEvents call at the end of each row lets that click
		' arrive during the loop.
		abort = False
		If xg.Columns.Count = 0 Then
			Exit Sub
		End If
		comabort.Enabled = True
		comrun.Enabled = False
		Cursor.Current = Cursors.WaitCursor
		ToolStripStatusLabel1.Text = "Generating SQL...."
		Dim xgatt_edit As Short
		Dim parm As admparm 'パラメタオブジェクト
		'display the results for all selected items
		rowcount = xg.DataRows.Count
		For rowpos = 1 To rowcount
			If abort Then
				Exit For
			End If
			With xg.DataRows(rowpos - 1)
				' Only checked rows that the current filter leaves visible are used; populate_grid
				' sets empty check cells to False so this test sees a Boolean.
				If .Cells(0).Value And .Visible Then
					' In favourites mode the second cell holds a full name such as SCHEMA.TABLE;
					' split_tabname separates it, and the object parameters are set from it and
					' from cells 3 to 5.
					If fav_displayed Then
						fullname = .Cells(1).Value
						Call split_tabname(db, fullname, schema_value, schema_tname_value)
						Call adm_set_object_parms_obj(adm, schema_value, schema_tname_value, fullname, .Cells(3).Value, .Cells(4).Value, "", "", .Cells(5).Value)
						adm.Schema = schema_value
						adm.Tname = schema_tname_value
						adm.fullname = fullname
					End If

					'１カラムづつ値を設定
					For xgatt_edit = 1 To xg.Columns.Count
						If xg.Columns(xgatt_edit - 1).DataType.ToString = GetType(Boolean).ToString Then
							' Boolean columns become "Y" or "N" so the text substituted into the
							' SQL is a flag letter rather than True or False.
							If .Cells(xgatt_edit - 1).Value Then : thisvalue = "Y" : Else : thisvalue = "N"
							End If
						Else
							thisvalue = .Cells(xgatt_edit - 1).Value
						End If
						' In favourites mode, parameter 2 gets the bare table name instead of the
						' full name shown in the grid.
						If fav_displayed And xgatt_edit = 2 Then
							thisvalue = schema_tname_value
						End If
						If (adm.ParmOK(xgatt_edit)) Then
							parm = adm.Parameters.Item(xgatt_edit)
                            parm.Value = thisvalue
                        End If
					Next
					If Not fav_displayed Then
						' Schema_Parmno and Name_Parmno of zero mean the action has no such
						' parameter, and the schema or name stays empty.
						If schema_parmno > 0 Then
							parm = adm.Parameters.Item(schema_parmno)
							adm.Schema = parm.Value
						End If
						If name_parmno > 0 Then
							parm = adm.Parameters.Item(name_parmno)
							adm.Tname = parm.Value
						End If
						adm.fullname = get_tabname(db, format_col_name(db, adm.Schema), format_col_name(db, adm.Tname))
					End If

					'処理可能なパラメタ　すべてを置き換える
					thisvalue = sysadmin.adm_gen_sql_obj(db, skelsql2, adm, ignore_me1, ignore_me2)
					' A Chr(4) inside one generated statement becomes Chr(1), so a single row can
					' add several statements. Example: "A"+Chr(4)+"B" from row one and "C" from
					' row two give A, B and C as three separate statements.
					thisvalue = Replace(thisvalue, Chr(4), Chr(1))
					Call addstring(outsql, thisvalue & Chr(1), x)
					If resetflag Then .Cells(0).Value = False
				End If
			End With
			System.Windows.Forms.Application.DoEvents()
		Next rowpos
		If x > 1 Then
			outsql = VB.Left(outsql, x - 1)
		Else
			outsql = ""
		End If
		If Len(outsql) = 0 Then
			MsgBox("No entries selected")
		End If
		GoTo goodexit
' Clearing outsql on error makes comrun_Click and comprev_Click stop, because they test its
' length.
gensql_error:
		outsql = ""
		Call err_msg_simple("gen_sql", Err.Description)
' Reached on success and after an error alike, so the run button, the abort button and the cursor
' are always restored.
goodexit:
		ToolStripStatusLabel1.Text = ""
		comabort.Enabled = False
		comrun.Enabled = True
		Cursor.Current = Cursors.Default
	End Sub

	''' <summary>
	''' filter_Renamed is applied to the grid and then copied into txtfilter without filtering
	''' again; show_selected_item matters only on the query path.
	''' </summary>
	Public Sub populate_grid(ByRef show_selected_item As Boolean, ByRef filter_Renamed As String)
		On Error GoTo pop_grid_err
		Dim i As Short
		Dim fields As String
		Dim fields_fmt As String
		Dim sel_item As Collection
		sel_item = Nothing
        fields = ""
        fields_fmt = ""
        If populate_from_query Then
			If show_selected_item Then
				sel_item = pass_selected_item
			End If
			ToolStripStatusLabel1.Text = "Populating data for the grid"
			Cursor.Current = Cursors.WaitCursor
			comref.Enabled = False
            sysadmin.adm_populate_grid_mult_xg(db, xg, adm, sel_item, ToolStripStatusLabel1, comabort, False, "", "", False, True, "", False, Nothing, True)
            i = xg.Columns.Count - 1
			Dim count1 As Integer
			' A last column whose title starts with "Desc" or "Comm" is widened by 100 and given
			' at least 300. Example: width 150 becomes 250, then 300; width 250 becomes 350.
			fields_fmt = VB.Left(xg.Columns.Item(i).Title, 4)
			If fields_fmt = "Desc" Or fields_fmt = "Comm" Then
				xg.Columns.Item(i).Width = xg.Columns.Item(i).Width + 100
				If xg.Columns.Item(i).Width < 300 Then
					xg.Columns.Item(i).Width = 300
				End If
			End If
			' Rows filled from a query can come back with an empty check cell; setting it to False
			' keeps the test in gen_sql and process_results working.
			For count1 = 0 To xg.DataRows.Count - 1
				If xg.DataRows.Item(count1).Cells(0).Value Is Nothing Then
					xg.DataRows.Item(count1).Cells(0).Value = False
				End If
			Next count1

			If filter_Renamed <> "" Then
				Call do_filter_xg(filter_Renamed, xg, ToolStripStatusLabel1, 1, 0)
            End If
            comref.Enabled = True
			Cursor.Current = Cursors.Default
		Else
			'Use ADO Recordset
			Call xgload(show_selected_item)
			fields = docase(adm.objname, 3, False)
		End If
		do_not_do_filter = True
		txtfilter.Text = filter_Renamed
		do_not_do_filter = False
		Call grid_resize_lastcol(xg)
		' Handlers are removed before they are added, so filling the grid again does not attach
		' the last column's editor events twice.
		If xg.Columns.Count > 2 Then
			RemoveHandler xg.Columns.Item(xg.Columns.Count - 1).CellEditorManager.ActivatingControl, AddressOf CellEditorManager_ActivatingControl
			RemoveHandler xg.Columns.Item(xg.Columns.Count - 1).CellEditorManager.DeactivatingControl, AddressOf CellEditorManager_DeactivatingControl
			AddHandler xg.Columns.Item(xg.Columns.Count - 1).CellEditorManager.ActivatingControl, New Xceed.Grid.Editors.CellEditorEventHandler(AddressOf CellEditorManager_ActivatingControl)
			AddHandler xg.Columns.Item(xg.Columns.Count - 1).CellEditorManager.DeactivatingControl, New Xceed.Grid.Editors.CellEditorEventHandler(AddressOf CellEditorManager_DeactivatingControl)
		End If
		Exit Sub
pop_grid_err:
		Cursor.Current = Cursors.Default
		comref.Enabled = True
		Call err_msg_simple("pop_grid", Err.Description)
	End Sub
	''' <summary>
	''' When a text editor opens in the last column, its TextChanged is hooked so that typing in the
	''' cell also sets the row's check box.
	''' </summary>
	Private Sub CellEditorManager_ActivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
		Try
			If TypeOf e.Control Is Xceed.Editors.WinTextBox Then
				Dim txtBox As Xceed.Editors.WinTextBox = CType(e.Control, Xceed.Editors.WinTextBox)
				AddHandler txtBox.TextBoxArea.TextChanged, AddressOf editor_TextChanged
			End If
		Catch ex As Exception
			Call err_msg_simple("admmult > CellEditorManager_ActivatingControl: ", ex.Message)
		End Try
	End Sub
	''' <summary>
	''' Unhooks the handler added on activation so that editors used later do not change the check
	''' boxes.
	''' </summary>
	Private Sub CellEditorManager_DeactivatingControl(ByVal sender As Object, ByVal e As Xceed.Grid.Editors.CellEditorEventArgs)
		If TypeOf e.Control Is Xceed.Editors.WinTextBox Then
			Dim txtBox As Xceed.Editors.WinTextBox = CType(e.Control, Xceed.Editors.WinTextBox)
			RemoveHandler txtBox.TextBoxArea.TextChanged, AddressOf editor_TextChanged
		End If
	End Sub
	''' <summary>
	''' Typing text checks the current row and clearing the text unchecks it, so editing a value
	''' selects the object for the run.
	''' </summary>
	Private Sub editor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
		If CType(sender, Xceed.Editors.TextBoxArea).Text = "" Then
			xg.DataRows.Item(xg.DataRows.IndexOf(xg.CurrentRow)).Cells(0).Value = False
		Else
			xg.DataRows.Item(xg.DataRows.IndexOf(xg.CurrentRow)).Cells(0).Value = True
		End If
	End Sub
	''' <summary>
	''' Fills the grid from the action's first query. Each fetched row becomes a grid row whose
	''' columns 2 and up are each parameter's source, generated against that row's values and column
	''' names.
	''' </summary>
	Private Sub unused_populate_grid_fromquery()
		Dim valid_query As Boolean
		Dim resetflag As Boolean
		Dim anyselected As Boolean
		Dim result_columns As Short
		Dim x, y As Integer
		Dim fields As String
		Dim fields_count As Integer
		Dim sValue As String
		Dim tempparm As admparm
		Dim dbginfo As AQTDBGroup
		Dim parmq As admquery
		Dim rs As aqtdbinterface.aqtquery
		Dim row_values() As String
		Dim column() As String
		Dim colinfo As aqtdbinterface.aqtcolinfo
		Dim columns_count As Short
		dbginfo = db.db_group
		On Error GoTo populate_query_error
		fields = ""
		rs = Nothing
		' The column count is read before any rows are added; only columns up to it are written
		' for each row.
		columns_count = xg.Columns.Count '最後のカラムは既存の場合コメントとなるため、アクションをオーバーライドする
		If adm.queries.Count = 0 Then
			Exit Sub 'カレントは存在せず（すべて表示される）
		End If
		parmq = adm.queries.Item(1)
		Dim query As String
		query = parmq.get_sql(db, dbginfo)
		If Len(query) = 0 Then
			Exit Sub
		End If
		' Up to four query parameter texts are generated against the current adm values into
		' sql_parms_value before the query runs.
		For y = 1 To 4
			If parmq(y) <> "" Then
				' general substitute for parameters
				sql_parms_value(y) = adm_gen_sql_obj(db, parmq(y), adm, resetflag, anyselected)
			End If
		Next
		xg.DataRows.Clear()
		xg.Visible = False
		'データの繰り返し（繰り返し用のSQLを作成する　既存の変数を置き換える）
		fields_count = 0
		Call do_sql_new(db, query, opt.maxrows(db), opt.maxcol(db), Nothing, "P", valid_query, fields, result_columns, False, ToolStripStatusLabel1, comabort, rs, True, False, False, False, True)
		If Not valid_query Then GoTo populate_query_error
		If result_columns = 0 Then
			Exit Sub
		End If
		ReDim row_values(result_columns)
		ReDim column(result_columns)
		For y = 1 To result_columns
			colinfo = rs.Columns.Item(y)
			column(y) = colinfo.colname
		Next
		' The loop starts with a fetch. FetchOne returning 0 means a row was read, which jumps
		' back to add it and then falls through to the next fetch.
		GoTo reduce_time_skip_first_readnext
reduce_time:
		'initialise the array
		For x = 1 To result_columns
			' Values the fetch left as Nothing become empty strings before they are passed to the
			' generator.
			If row_values(x) Is Nothing Then row_values(x) = ""
		Next
		'add to the row
		With xg.DataRows.AddNew
			fields_count = fields_count + 1
			For y = 2 To columns_count
				If adm.ParmOK(y) Then
					tempparm = adm.Parameters.Item(y)
					sValue = adm_gen_sql_obj(db, tempparm.source, adm, resetflag, anyselected, 0, Nothing, Nothing, False, False, 1, row_values, column, result_columns)
					.Cells(y - 1).Value = sValue
				End If
			Next y
			.EndEdit()
		End With
reduce_time_skip_first_readnext:
		If rs.FetchOne(row_values, opt.maxcol(db), Nothing, False, False, True, False, False, True) = 0 Then
			GoTo reduce_time
		End If
' Reached after the last row and also from the error handler, so an open query is closed and the
' grid shown again in both cases.
finish:
		If Not rs Is Nothing Then rs.CloseQuery("popgrid") : rs = Nothing
		Call resize_grid_xg(xg, 1.4)
		If xg.DataRows.Count > 0 Then
			xg.CurrentRow = xg.DataRows.Item(0)
		End If
		xg.Visible = True
		Exit Sub
populate_query_error:
		Call err_msg_simple("popgrid", Err.Description)
		GoTo finish
	End Sub
	''' <summary>
	''' Each character of result_string belongs to the next checked, visible row in order, and "Y"
	''' unchecks it. Example: three such rows and "YNY" leave only the second checked. Unchecked or
	''' hidden rows use no character, and rows past the string's end stay checked, since Mid returns
	''' "" there.
	''' </summary>
	Public Sub process_results(ByRef result_string As String)
		Dim index As Integer
		Dim i As Integer
		On Error GoTo pro_res_err
		For i = 1 To xg.DataRows.Count
			If xg.DataRows(i - 1).Cells(0).Value And xg.DataRows(i - 1).Visible Then
				index = index + 1
				If Mid(result_string, index, 1) = "Y" Then
					xg.DataRows.Item(i - 1).Cells(0).Value = False
				End If
			End If
		Next
		Exit Sub
pro_res_err:
		Call err_msg_simple("popres", Err.Description)
	End Sub
	''' <summary>
	''' Builds the columns with adm_setup_grid_mult_xg and makes the grid editable with single-click
	''' edit and sortable columns.
	''' </summary>
	Public Sub setup_grid()
		Dim x As Short
		Dim c As admparm
        On Error GoTo setupgriderr
        sysadmin.adm_setup_grid_mult_xg(db, xg, adm, modeindex, ToolStripStatusLabel1, comabort, True, False)
		With xg
			.ReadOnly = False
            .RowSelectorPane.Visible = True
			.SingleClickEdit = True
		End With
		For Each col As Xceed.Grid.Column In xg.Columns
			col.CanBeSorted = True
		Next
		' Starts at column 2 because column 1 is the check box; a parameter whose showif test
		' returns False has its column hidden.
		For x = 2 To xg.Columns.Count
			If adm.ParmOK(x) Then
				c = adm.Parameters.Item(x)
				If c.showif <> "" Then
                    If adm_showif(db, c.showif) = False Then
                        'hide this column
                        xg.Columns(x - 1).Visible = False
                    End If
                End If
			End If
		Next
		Exit Sub
setupgriderr:
        Call err_msg_simple("setup_grid", Err.Description)

    End Sub
	''' <summary>
	''' grid_has_creator and _showing_fav arrive as strings and go through CBool, so a string CBool
	''' cannot convert raises an error and ends in setvarserr.
	''' </summary>
	Public Sub setvars( _
			ByRef indb As AQTDatabase, _
			ByRef action_number As Short, _
			ByRef pass_parms() As String, _
			ByRef in_objtype As String, _
			ByRef in_auth_mode As Boolean, _
			ByVal passxg As Xceed.Grid.GridControl, _
			ByVal filter_text As String, _
			ByVal _showing_fav As String, _
			ByVal grid_has_creator As String, _
			ByVal selected_item As Collection, _
			ByVal right_grid As String)
		Dim ignore_me1, ignore_me2 As Boolean
		On Error GoTo setvarserr
		db = indb
		dbg = db.db_group
		action_no = action_number
		Dim fullname As String
		fullname = ""
		pass_xg = passxg
		pass_filter = filter_text
		pass_showing_fav = _showing_fav
		pass_grid_has_creator = CBool(grid_has_creator)
		pass_selected_item = selected_item
		adm = New admobj
		' Without an action definition the form stops here, before it is shown or the grid is
		' built.
		If Not adm.get_parms(db.db_group, db, action_number) Then
			MsgBox("AQT admin component cannot find the definition of object ")
			Exit Sub
		End If
		'パラメタを事前にセットする
		sysadmin.adm_get_passparms(adm, pass_parms, right_grid)
		If adm.sql.Count > 0 Then
			Dim p As admsql
			p = adm.sql.Item(1)
			skelsql = sysadmin.adm_get_sql_obj(db.db_group, p.sql, adm)
		Else
			skelsql = ""
		End If
		objtype = in_objtype
		auth_mode = in_auth_mode
		modeindex = 3
		fav_displayed = CBool(pass_showing_fav) And adm.Fav_CopyList
		populate_from_query = (adm.queries.Count > 0) And Not fav_displayed
		comref.Visible = populate_from_query
		If Not fav_displayed Then
			' use the admin object parameters
			fullname = sysadmin.adm_gen_sql_obj(db, adm.title, adm, ignore_me1, ignore_me2)
			Me.Text = db.Name & " - " & fullname
			lblcaption.Text = adm_gen_sql_obj(db, adm.Caption, adm, ignore_me1, ignore_me2)
		Else
			fullname = "Favorite " & LCase(get_objname_from_type(db.db_group, objtype, False))
			Me.Text = db.Name & " - " & fullname
			lblcaption.Text = fullname
		End If
		lbldesc.Text = Trim(adm.Desc)
		' With a description, the description label goes 3 pixels below the caption and the grid 3
		' pixels below the description.
		If lbldesc.Text <> "" Then
			lbldesc.Top = lblcaption.Top + lblcaption.Height + 3
			xg.Top = lbldesc.Top + lbldesc.Height + 3
		End If
		' The form is shown before the grid is set up and filled; filling can take time and update
		' the status bar.
		MyBase.Show()
		Call setup_grid()
		Dim filter_text_use As String
		filter_text_use = ""
		' The caller's filter is used only when the action definition asks for it through
		' DoFilter.
		If adm.DoFilter Then
			filter_text_use = pass_filter
		End If
		enable_filter = True
		Call populate_grid(adm.DoSelected, filter_text_use)
		txtfilter.Enabled = enable_filter
		Exit Sub
setvarserr:
		Call err_msg_simple("setvars", Err.Description)
	End Sub
	Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
		' Stops the row loop in gen_sql and asks AbortQuery to cancel the query identified by the
		' button's Tag.
		abort = True
		Call AbortQuery(db, comabort.Tag)
	End Sub

	Private Sub comexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comexit.Click
		Me.Close()
	End Sub

	Private Sub comprev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comprev.Click
		Dim forview As String
		' Generates without unchecking rows, so a preview leaves the selection as it was.
		Call gen_sql(False)
		If abort Then Exit Sub
		If Len(outsql) = 0 Then Exit Sub
		' Chr(1) separators are shown as ";" plus a line break.
		forview = Replace(outsql, Chr(1), ";" & vbCrLf)
        msg_box(forview, Me, "Generated SQL", False, True, False, False, Nothing, True, db, True, 0, regtype <> "X")
    End Sub

    ''' <summary>
    ''' Clears the grid's own filter and fills the grid again, then filters it with the current
    ''' filter text.
    ''' </summary>
    Private Sub comref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comref.Click
        On Error GoTo comref_error
        '生成したパラメタでグリッドを再描画
        grid_clear_filter_xg(xg)
        Call populate_grid(False, txtfilter.Text)
        Exit Sub
comref_error:
        Call err_msg_simple("comref", Err.Description)
    End Sub

    Private Sub comrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comrun.Click
        Dim ok As Boolean
        Dim columns_count As Integer
        On Error GoTo comref_error
        Dim executionresults As String
        Dim result_string As String
        executionresults = ""
        Call gen_sql(False)
        If abort Then Exit Sub
        If Len(outsql) = 0 Then Exit Sub

        ' With a "db2 " skeleton, the statements run together through run_db2_command, and a "Y"
        ' for every grid row unchecks all checked, visible rows whatever the outcome.
        If VB.Left(skelsql, 4) = "db2 " Then
            outsql = Replace(outsql, Chr(1), ";" & vbCrLf)
            Call run_db2_command(db, outsql, ToolStripStatusLabel1, True)
            result_string = New String("Y"c, xg.DataRows.Count)
            Call process_results(result_string)
            Exit Sub
        End If
        'in case grid_row updated with the results
        words_count = splitup_line_simple(outsql, Chr(1), 1000, words, True)
        If skelsql.StartsWith("$explain", StringComparison.CurrentCultureIgnoreCase) Then
            result_string = ""
            Call SetCursor(True)
            Dim words_extract As String
            Dim words_collection As Collection
            Dim jj As Integer
            For jj = 1 To words_count
                words_extract = words(jj)
                ' Each statement is expected to start with the eight characters that Mid(…, 9)
                ' drops. The rest is split at dots, and a third part is added as empty when only
                ' two exist. Example: "$explain SCHEMA.PKG" gives SCHEMA, PKG and "".
                words_extract = Mid(words_extract, 9).Trim
                words_collection = splitup_line_coll(words_extract, ".", True, False, False, "", False, False, False, False, False)
                If words_collection.Count >= 2 Then
                    If words_collection.Count = 2 Then
                        words_collection.Add("")
                    End If
                    ToolStripStatusLabel1.Text = "Explaining package " & words_collection.Item(2) & "..."
                    'PACKAGEEXPLAIN
                    executionresults = adm_explain_db2_package(db, words_collection.Item(1), words_collection.Item(2), words_collection.Item(3))
                    ' An empty reply from adm_explain_db2_package means success and adds "Y"; any
                    ' other reply, or fewer than two name parts, adds "N". The status bar shows
                    ' the reply for the last statement only.
                    If executionresults = "" Then
                        executionresults = "Explain Completed OK"
                        result_string = result_string & "Y"
                    Else
                        result_string = result_string & "N"
                    End If
                Else
                    result_string = result_string & "N"
                End If
            Next
            ToolStripStatusLabel1.Text = executionresults
            Call process_results(result_string)
            Call SetCursor(False)
            Exit Sub
        End If

        ' A single statement runs here, and its result decides the check box of the one row; more
        ' than one statement goes to the dbalog form.
        If words_count = 1 Then
            Call do_sql_new(db, words(1), opt.maxrows(db), opt.maxcol(db), Nothing, "N", ok, executionresults, columns_count, (False), ToolStripStatusLabel1, comabort, Nothing, False, False, True)
            If ok Then
                If executionresults = "" Then
                    executionresults = "SQL Processed OK"
                End If
                result_string = "Y"
            Else
                result_string = "N"
            End If
            ToolStripStatusLabel1.Text = executionresults
            Call process_results(result_string)
        Else
            ' The dbalog settings are made before loadgrid_xg so that the form loads the
            ' statements knowing it was called from this window, which it receives in
            ' calling_admmult.
            dbalog_file = False
            dbalog_run = True
            dbalog.dbasql_called = Nothing
            dbalog.syntaxonly = False
            dbalog.smode = "S"
            dbalog.from_admmult = True
            dbalog.calling_admmult = Me
            dbalog.db = db
            Call dbalog.loadgrid_xg(";")
            dbalog.Show()
        End If
        Exit Sub
comref_error:
        Call err_msg_simple("comref", Err.Description)
        Call SetCursor(False)
    End Sub

    ''' <summary>
    ''' index 0 checks every row and any other index unchecks every row, hidden rows included.
    ''' </summary>
    Private Sub comsel_Click(ByRef index As Short)
        Dim x As Xceed.Grid.DataRow
        Dim wanttoreset As Boolean
        wanttoreset = (index = 0)
        On Error GoTo comsel_err
        For Each x In xg.DataRows
            x.Cells(0).Value = wanttoreset
        Next
        Exit Sub
comsel_err:
        Call err_msg_simple("comsel", Err.Description)
    End Sub

    Private Sub admmult_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        ' Brings the transaction menu items into line each time the form gets focus.
        setmode()

    End Sub

    Private Sub admmult_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo mult_load_error
        Call initialise_form(Me, False)
        Call set_backcolor(Me, db)
        frame1.BackColor = Me.BackColor
        MainMenu1.ImageList = dbamdi.imagetab
        ' Running is allowed only when regtype is "X"; preview stays available otherwise.
        comrun.Enabled = regtype = "X"
        menrun.Enabled = regtype = "X"
        Call window_setpos_simple(Me, 3, 21, "AdministerMultiple", True)
        Call init_menubar(MainMenu1)
        Call set_menu_image(menrun, "run")
        Call set_menu_image(menh, "help")
        Exit Sub
mult_load_error:
        Call err_msg_simple("mult_load", Err.Description)
    End Sub

    Private Sub admmult_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        On Error GoTo mult_closing_error
        If Not db Is Nothing Then
            If Not db.dbobj Is Nothing Then
                ' With rows updated inside an open transaction, the user must confirm; answering
                ' No cancels the close.
                If db.dbobj.InTransaction And db.dbobj.NumRowsUpdated > 0 Then
                    If MsgBox(do_msg(4, db) & vbNewLine & "Do you still want to exit?", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                        eventArgs.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
        End If
        Exit Sub
mult_closing_error:
        Call err_msg_simple("mult_closing", Err.Description)
    End Sub

    Private Sub admmult_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        form_resize()
    End Sub

    Private Sub admmult_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Call window_savepos_simple(Me, 3, 21)
        If Not xg Is Nothing Then
            xg.DataRows.Clear()
        End If
        ' Errors while activating the main window are ignored, because the form is already closed.
        On Error Resume Next
        dbamdi.Activate()

    End Sub
	Public Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
		Me.Close()
	End Sub
	Public Sub menh_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menh.Click
		show_help(512)
	End Sub
	Public Sub menprev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menprev.Click
		comprev_Click(comprev, New System.EventArgs())
	End Sub
	Public Sub menrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrun.Click
		comrun_Click(comrun, New System.EventArgs())
	End Sub
	Public Sub mensell_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _mensell_1.Click, _mensell_0.Click
		Dim index As Short
		' The menu item's Tag supplies the index that comsel_Click reads as check all or uncheck
		' all.
		index = Val(eventSender.tag)
		On Error GoTo mensell_err
		Call comsel_Click(index)
		Exit Sub
mensell_err:
        Call err_msg_simple("mensell", Err.Description)
    End Sub
    Public Sub menskel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menskel.Click
        ' The skeleton goes through the shared txtdetail value to the dialog and back, so an edit
        ' takes effect at the next gen_sql.
        txtdetail = skelsql
        dbatxtdetail.Text = "Skeleton SQL"
        dbatxtdetail.ShowDialog()
        skelsql = txtdetail
    End Sub
    Public Sub mentrans_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _mentrans_2.Click, _mentrans_1.Click, _mentrans_0.Click
        Dim index As Short = Val(eventSender.tag)
        ' The menu item's Tag picks the transaction action for do_trans, and setmode then updates
        ' the menu.
        do_trans(db, index)
        setmode()
    End Sub
    Public Sub setmode()
        If db Is Nothing Then
            Exit Sub
        End If
        If db.dbobj Is Nothing Then
            Exit Sub
        End If
        ' During a transaction, item 0 is disabled and items 1 and 2 are enabled; outside one, the
        ' opposite.
        If db.dbobj.InTransaction() Then
            _mentrans_0.Enabled = False
            _mentrans_1.Enabled = True
            _mentrans_2.Enabled = True
        Else
            _mentrans_0.Enabled = True
            _mentrans_1.Enabled = False
            _mentrans_2.Enabled = False
        End If

    End Sub
    Private Sub statmsg_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ToolStripStatusLabel1.Click

        ' Only texts longer than 30 characters open in a message box.
        If Len(ToolStripStatusLabel1.Text) > 30 Then
            msg_box(ToolStripStatusLabel1.Text, Me)
        End If
    End Sub


    Private Sub txtfilter_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtfilter.Leave
        Call FilterReset(txtfilter, "Filter objects")
    End Sub

    Private Sub txtfilter_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.TextChanged
        SetFilterColour(txtfilter)
        ' Skipped while populate_grid writes the filter text itself.
        If do_not_do_filter Then Exit Sub
        Call do_filter_xg(txtfilter.Text, xg, ToolStripStatusLabel1, 1)

    End Sub
    Private Sub txtsql_Change()
	End Sub

	Private Sub txtfilter_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.DoubleClick
		FilterDoubleClick(txtfilter, lblcaption.Text, "Filter objects")
	End Sub

	Private Sub txtfilter_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtfilter.Enter
		Call FilterEnter(txtfilter, "Filter objects")
	End Sub

    Private Sub xg_DataRowsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xg.DataRowsChanged

    End Sub

    Private Sub xg_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xg.Resize
        Call grid_resize_lastcol(xg)
    End Sub
    Public Sub form_resize()
        Try
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToolStripStatusLabel1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.TextChanged
        Dim panew_height As Integer
        panew_height = ToolStripStatusLabel1.Height
        set_toolstrip_color(ToolStripStatusLabel1)
        ' oldpanelheight starts at 0, so the first text change always calls form_resize; after
        ' that only a change of height does.
        If panew_height <> oldpanelheight Then
            Call form_resize()
            oldpanelheight = panew_height
        End If
    End Sub
    Private Sub lblcaption_Click(sender As Object, e As EventArgs) Handles lblcaption.Click

    End Sub
End Class
