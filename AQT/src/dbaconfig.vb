' Shows and saves the configuration of a database group in a form with three linked grids, a
' menu-set combo and a panel for the selected query's details. The flow on load is fixed: the Load
' handler sets up the grids and the text-box collections, then load_data fills the first grid and
' selects its first row. That selection runs a chain of handlers: the row change fills the second
' grid and picks the combo entry, the combo fills the third grid, and setting txtqueryno loads the
' query panel. The Loading flags and dataload stop these handlers from reacting while grids are
' being filled. mensave_Click writes the whole group back out as semicolon-separated config lines.
Option Strict Off
Option Explicit On
Partial Friend Class dbaconfig
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Number of the query last loaded into the detail panel by txtqueryno_TextChanged.
	''' </summary>
	Private querynum As Short
	''' <summary>
	''' Tree entry behind the current first-grid row, read from the row's Tag.
	''' </summary>
	Private objtree As AQTCfgObjTree
	Public dbgroup As AQTDBGroup
	Public db As AQTDatabase
	''' <summary>
	''' True while a handler is filling the panel, so other code can tell its own edits from
	''' loading.
	''' </summary>
	Private dataload As Boolean
	Dim f As dbasql
	''' <summary>
	''' The three Loading flags are raised while their grid is cleared and refilled, so its
	''' CurrentRowChanged handler ignores the row changes that causes.
	''' </summary>
	Dim LoadingxgMenu1 As Boolean
	Dim LoadingxgMenu2 As Boolean
	Dim LoadingxgMenu3 As Boolean
	''' <summary>
	''' One-based collections of the twelve column-length and column-title boxes, so item q is the
	''' box with suffix q-1.
	''' </summary>
	Private txtcollen As Collection
	Private txtcoltitle As Collection
	
	''' <summary>
	''' Fills the third grid and the type and flag boxes from one detail set. Example:
	''' obj_type(1)="T", obj_type(2)="V" and obj_type(3)="" gives "T,V", because the loop stops at
	''' the first empty slot of the five.
	''' </summary>
	Private Sub load_menu3_xg(ByRef objdetail As AQTCfjObjDetail)
		Dim q As Short
		Dim objtypes As String = ""
		Dim dr As Xceed.Grid.DataRow
		
		Try
			xgMenu3.DataRows.Clear()
			LoadingxgMenu3 = True
			For q = 1 To 5
				If objdetail.obj_type(q) = "" Then Exit For
				If q > 1 Then objtypes = objtypes & ","
				objtypes = objtypes & objdetail.obj_type(q)
			Next q
			txt3type.Text = objtypes
			txt3flag.Text = objdetail.flag
			For Each obj As AQTCfgObjDetailEntry In objdetail.ObjDetailEntry
				dr = xgMenu3.DataRows.AddNew
				dr.Cells(0).Value = obj.title
				' A query or popup menu of 0 shows as a blank cell rather than "0".
				dr.Cells(1).Value = IIf(obj.query = 0, "", obj.query.ToString)
				dr.Cells(2).Value = IIf(obj.popmenu = 0, "", obj.popmenu.ToString)
				dr.Cells(3).Value = obj.entry_obj_type.ToString
				dr.Cells(4).Value = obj.ShowIf
				dr.Cells(5).Value = obj.chartname
				dr.EndEdit()
				dr = Nothing
			Next
			frmmenu3.Text = "Menu3 entries for menu set " & objdetail.header
			LoadingxgMenu3 = False
		Catch ex As Exception
			err_msg_simple("dbaconfig > load_menu3_xg: ", ex.Message, "")
		End Try
	End Sub
	
	Private Sub cmbmenu3_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbmenu3.SelectedIndexChanged
		Dim obj As ListItemObj
		
		' Only ListItemObj entries carrying a detail set are acted on; load_data fills the combo
		' with these.
		If TypeOf cmbmenu3.SelectedItem Is ListItemObj Then
			obj = cmbmenu3.SelectedItem
			If TypeOf obj.Data Is AQTCfjObjDetail Then
				load_menu3_xg(CType(obj.Data, AQTCfjObjDetail))
			End If
		End If
	End Sub
	
	Private Sub comcopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcopy.Click
		Try
			' Hands the current SQL text to a query window from dbamdi; if check_file_save returns
			' True, the copy is dropped.
			f = dbamdi.getsqlform(False, True)
			If f.check_file_save() Then Exit Sub
			f.setvars(txtsql.Text, db, "", "", "", "", "", False, True, True, 0, False, True)
			f.Show()
			f.Activate()
		Catch ex As Exception
			err_msg_simple("dbaconfig > comcopy_Click: ", ex.Message, "")
		End Try
	End Sub

	Private Sub comcopyfrom_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcopyfrom.Click
		Dim q As Short
		Dim querytext As String
		Dim newquery As ExSysQuery
		Dim qcol As ExSysQueryCol
		
		Try
			querytext = InputBox("Enter the query to wish to copy from")
			' A cancelled or non-numeric entry leaves the panel unchanged.
			If Not IsNumeric(querytext) Then Exit Sub
			newquery = Get_System_Query(db, CShort(querytext))
			
			txtqtype.Text = newquery.type
			txttitle.Text = newquery.label
			txtsql.Text = newquery.text
			txtptype.Text = newquery.parm_type
			' Column q goes into the q-th box pair, counting from 1.
			For Each qcol In newquery.cols
				q = q + 1
				txtcoltitle(q).Visible = True
				txtcollen(q).Visible = True
				txtcoltitle(q).Text = qcol.title
				txtcollen(q).Text = IIf(qcol.length = 0, "", qcol.length)
			Next qcol
			' Blanks the boxes after the last copied column. Example: with num_cols = 3, q runs
			' from 3 to 11 and clears boxes 4 to 12.
			For q = newquery.num_cols To 11
				txtcoltitle(q + 1).Text = ""
				txtcollen(q + 1).Text = ""
			Next q
		Catch ex As Exception
			err_msg_simple("dbaconfig > comcopyfrom_Click: ", ex.Message, "")
		End Try
	End Sub

	Private Sub comunused_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comunused.Click
		Try
		Catch ex As Exception
			err_msg_simple("dbaconfig > comunused_Click: ", ex.Message, "")
		End Try
	End Sub

    Private Sub dbaconfig_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' An error anywhere during setup is reported through err_msg_simple, and the remaining
        ' steps are skipped.
        On Error GoTo err_handler

        initialise_form(Me, False)
        set_backcolor(Me, db)
        grid_setup_xg(xgMenu1, True, True, "simple")
        grid_setcols_xg(xgMenu1, "Caption,Query,Menu Set,Type,Schema,Showif", "130", False, "", "", "", True, "", False, "")
        grid_setup_xg(xgMenu2, True, True, "simple")
        grid_setcols_xg(xgMenu2, "Caption,Query,ObjType,Showif,Chart", "180", False, "", "", "", True, "", False, "")
        grid_setup_xg(xgMenu3, True, True, "simple")
        grid_setcols_xg(xgMenu3, "Caption,Query,PopMenu,ObjType,ShowIf,Chart", "160", False, "", "", "", True, "", False, "")

        ' With sorting off, the rows keep the order of the config objects they were loaded from.
        ColumnManagerRow1.AllowSort = False
        ColumnManagerRow2.AllowSort = False
        ColumnManagerRow3.AllowSort = False

        ' The collections have to exist before load_data, because selecting the first row leads on
        ' to txtqueryno_TextChanged, which writes into these boxes.
        SetupCollections()
        load_data()
        Exit Sub
err_handler:
        err_msg_simple("Form_Load", Err.Description, "")
    End Sub
	
	''' <summary>
	''' Puts the twelve box pairs into the collections in suffix order; any exception here is
	''' ignored.
	''' </summary>
	Private Sub SetupCollections()
		Try
			txtcollen = New Collection
			txtcoltitle = New Collection
			
			txtcollen.Add(_txtcollen_0)
			txtcollen.Add(_txtcollen_1)
			txtcollen.Add(_txtcollen_2)
			txtcollen.Add(_txtcollen_3)
			txtcollen.Add(_txtcollen_4)
			txtcollen.Add(_txtcollen_5)
			txtcollen.Add(_txtcollen_6)
			txtcollen.Add(_txtcollen_7)
			txtcollen.Add(_txtcollen_8)
			txtcollen.Add(_txtcollen_9)
			txtcollen.Add(_txtcollen_10)
			txtcollen.Add(_txtcollen_11)
			
			txtcoltitle.Add(_txtcoltitle_0)
			txtcoltitle.Add(_txtcoltitle_1)
			txtcoltitle.Add(_txtcoltitle_2)
			txtcoltitle.Add(_txtcoltitle_3)
			txtcoltitle.Add(_txtcoltitle_4)
			txtcoltitle.Add(_txtcoltitle_5)
			txtcoltitle.Add(_txtcoltitle_6)
			txtcoltitle.Add(_txtcoltitle_7)
			txtcoltitle.Add(_txtcoltitle_8)
			txtcoltitle.Add(_txtcoltitle_9)
			txtcoltitle.Add(_txtcoltitle_10)
			txtcoltitle.Add(_txtcoltitle_11)
		Catch ex As Exception
		End Try
	End Sub

	Private Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
		Me.Close()
	End Sub
	Private Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
		show_help(55)
	End Sub
	
	'MENU OPTIONS
	Private Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
		' Writes the group to a file the user picks. Blocks are written in this order: header
		' flags, menu1, menu2 sets, menu3 sets, queries, func, const, type, tablist, obj, objxref,
		' DB2 tools and the fk/dep queries. Blank lines separate the blocks.
		Dim fname As String
		Dim txt As String
		Dim querytype As String
		Dim q_Renamed As Short
		Dim MM As Short
		
		On Error GoTo err_handler
		' Saving goes ahead only when regtype is "R" or "X"; otherwise the user gets the unreg
		' message.
		If regtype <> "R" And regtype <> "X" Then
			MsgBox(unreg)
			Exit Sub
		End If
		dlgSave.Filter = "All Files (*.*)|*.*|Config Files (*.cfg)|*.cfg"
		dlgSave.FileName = dbgroup.inifile
		dlgSave.FilterIndex = 2
		If dlgSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
		fname = dlgSave.FileName
		
		' From here on, errors go to err_handler2, which closes the file and reports the error.
		' Before this point, an error jumps to the empty label at the end and leaves silently.
		On Error GoTo err_handler2
		
		If fileexists(fname, True) Then
			If MsgBox("Overwrite contents of " & fname & "?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
				Exit Sub
			End If
		End If
		
		' Gets a free file number from FreeFile; each PrintLine below writes one config line to
		' it.
		x = FreeFile()
		FileOpen(x, fname, OpenMode.Output)
		
		
		' A flag is written as a quoted line only when the setting differs from the case where the
		' line is absent.
		If Not dbgroup.useparms Then
			txt = "'noparms"
			PrintLine(x, txt)
		End If
		
		If dbgroup.aqtprocparms Then
			txt = "'aqtprocparms"
			PrintLine(x, txt)
		End If
		
		txt = "menu1;Show;"
		PrintLine(x, txt)
		Dim otree As AQTCfgObjTree
		For Each otree In dbgroup.ObjTree
			q_Renamed = otree.query
			' Entries with query 0 are left out of every menu block.
			If q_Renamed > 0 Then
				txt = otree.title & ";" & CStr(otree.query) & ";" & CStr(otree.showmenu) & ";" & otree.type & ";" & otree.Schema & ";"
				PrintLine(x, txt)
			End If
		Next 
		
		txt = " "
		PrintLine(x, txt)
		
		Dim objlist As AQTCfgObjList
		Dim objl As AQTCfgObjListEntry
		For Each objlist In dbgroup.ObjList
			txt = "menu2;" & CStr(MM) & ";" & objlist.header & ";"
			PrintLine(x, txt)
			For Each objl In objlist.ObjListEntry
				q_Renamed = objl.query
				If q_Renamed > 0 Then
					txt = objl.title & ";" & CStr(objl.query) & ";"
					If objl.objtype <> "" Then
						txt = txt & objl.objtype & ";"
					End If
					PrintLine(x, txt)
				End If
			Next 
			
			txt = " "
			PrintLine(x, txt)
		Next 
		
		Dim objdet As AQTCfjObjDetail
		Dim objentry As AQTCfgObjDetailEntry
		For Each objdet In dbgroup.ObjDetails
			txt = "menu3;" & CStr(MM) & ";" & objdet.header & ";"
			' Adds each of the five object types that is not empty to the set's header line, then
			' the flag if there is one.
			For q_Renamed = 1 To 5
				If Len(objdet.obj_type(q_Renamed)) > 0 Then txt = txt & objdet.obj_type(q_Renamed) & ";"
			Next 
			If objdet.flag <> "" Then
				txt = txt & objdet.flag & ";"
			End If
			PrintLine(x, txt)
			For Each objentry In objdet.ObjDetailEntry
				If objentry.query > 0 Then
					txt = objentry.title & ";" & CStr(objentry.query) & ";"
					If objentry.popmenu > 0 Then txt = txt & CStr(objentry.popmenu) & ";"
					If objentry.entry_obj_type <> "" Then
						txt = txt & objentry.entry_obj_type & ";"
					End If
					PrintLine(x, txt)
				End If
			Next 
			
			txt = " "
			PrintLine(x, txt)
		Next 
		
		txt = "queries;"
		PrintLine(x, txt)
		Dim q As ExSysQuery
		Dim qcol As ExSysQueryCol
		
		Dim qtype As String
		For Each q In dbgroup.sysqueries
			qtype = q.type
			' The group's primary-key query is written with type "K" in place of its own type.
			' Example: query 5 with type "Q" and no parm type, when it is pk_query, gives
			' "5;K;label;sql;".
			If q.querynum = dbgroup.pk_query Then
				qtype = "K"
			End If
			txt = q.querynum & ";" & qtype & Trim(q.parm_type) & ";" & q.label & ";" & q.text & ";"
			For Each qcol In q.cols
				' Adds each column as title;length, with ":func" after the length when the column
				' has a function.
				txt = txt & qcol.title & ";" & CStr(qcol.length) & IIf(qcol.func <> "", ":" & qcol.func, "") & ";"
			Next 
			PrintLine(x, txt)
		Next 
		
		
		Dim cfunc As AQTCfgFunc
		Dim last_type As String
		last_type = ""
		' Groups funcs by coltype across runs of neighbouring entries. Example:
		' (char,A,x),(char,B,y),(int,C,z) writes "func;char;A;x;B;y;" and then "func;int;C;z;". A
		' coltype that comes back later starts a new line.
		txt = ""
		PrintLine(x, txt)
		For Each cfunc In dbgroup.funcs
			If cfunc.coltype <> last_type Then
				If last_type <> "" Then
					PrintLine(x, txt)
				End If
				last_type = cfunc.coltype
				txt = "func;" & cfunc.coltype & IIf(cfunc.exactmatch, "*", "") & ";" & cfunc.text & ";" & cfunc.to_type & ";"
			Else
				txt = txt & cfunc.text & ";" & cfunc.to_type & ";"
			End If
		Next 
		' Writes the last group that is still open; with no funcs at all this writes an empty
		' line.
		PrintLine(x, txt)
		
		Dim cfunc2 As AQTCfgConst
		last_type = ""
		txt = ""
		PrintLine(x, txt)
		For Each cfunc2 In dbgroup.consts
			If cfunc2.coltype <> last_type Then
				If last_type <> "" Then
					PrintLine(x, txt)
				End If
				last_type = cfunc2.coltype
				' Works the same way as the func block, with one text per constant; exactmatch
				' puts "*" after the coltype.
				txt = "const;" & cfunc2.coltype & IIf(cfunc2.exactmatch, "*", "") & ";" & cfunc2.text & ";"
			Else
				txt = txt & cfunc2.text & ";"
			End If
		Next 
		PrintLine(x, txt)
		
		
		Dim odbctype As ODBC_ColType
		last_type = ""
		txt = ""
		PrintLine(x, txt)
		For Each odbctype In dbgroup.ODBC_ColTypes
			' Only column types flagged from_cfg are written.
			If odbctype.from_cfg Then
				txt = "type;" & odbctype.Name & ";" & IIf(odbctype.has_length, "y", "n") & ";" & IIf(odbctype.has_scale, "y", "n") & ";" & odbctype.dtype
				PrintLine(x, txt)
			End If
		Next 
		
		last_type = ""
		txt = ""
		PrintLine(x, txt)
		
		Dim l As AQTCfgListQuery
		
		For q_Renamed = 1 To dbgroup.tlist_count
			l = dbgroup.tlist(q_Renamed)
            txt = "tablist;" & l.title & ";" & l.sql & ";"
            PrintLine(x, txt)
        Next

        txt = ""
        PrintLine(x, txt)
        For Each objtype As AQTCfgObjectTypes In dbgroup.object_types
            ' Object types without a description are skipped.
            If objtype.Desc <> "" Then
                txt = "obj;" & objtype.Desc & ";" & objtype.type & ";"
                PrintLine(x, txt)
            End If
        Next
        txt = ""
        PrintLine(x, txt)
        For Each objref As AQTCfgObjectXref In dbgroup.object_xref
            ' Each test value goes out as value=objtype; the loop checks up to twelve slots and
            ' skips empty ones.
            If objref.colno > 0 Then

                txt = "objxref;" & CStr(q_Renamed) & ";" & CStr(objref.colno) & ";"
                For MM = 1 To 12
                    If objref.testval(MM) <> "" Then
                        txt = txt + objref.testval(MM) + "=" & objref.objtype(MM) & ";"
                    End If
                Next
                PrintLine(x, txt)
            End If
        Next

        ' The db2advis and db2exfmt lines are written only when the database's aqt_type is "D".
        If db.aqt_type = "D" Then
            txt = ""
            PrintLine(x, txt)
            If dbgroup.db2advis <> "" Then
                txt = "db2advis;" + dbgroup.db2advis + ";"
                PrintLine(x, txt)
            End If

            If dbgroup.db2exfmt <> "" Then
                txt = "db2exfmt;" + dbgroup.db2exfmt + ";"
                PrintLine(x, txt)
            End If
        End If

        querytype = "sysquery;"
		
		' A nonzero fktab_query or deptab_query counts as true, so a line is written only when
		' that query is set.
		If dbgroup.fktab_query Then
			txt = IIf(q_Renamed = 1, querytype, "") & "fk;" & CStr(dbgroup.fktab_query) & ";"
			PrintLine(x, txt)
		End If
		If dbgroup.deptab_query Then
			txt = IIf(q_Renamed = 1, querytype, "") & "dep;" & CStr(dbgroup.deptab_query) & ";"
			PrintLine(x, txt)
		End If
		FileClose(x)
		MsgBox("Config file save to file " & fname)
		' Clears changeconfig only after a successful write.
		changeconfig = False
dun_it: 
		x = 0
		Exit Sub
		
err_handler2: 
		FileClose(x)
		MsgBox("Error writing file " & fname & vbNewLine & Err.Description)
		GoTo dun_it
		
err_handler: 
	End Sub

	Private Sub xgMenu1_CurrentRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgMenu1.CurrentRowChanged
		Dim objlist As AQTCfgObjList
		Dim oobjdetail As ListItemObj
		Dim ret As Boolean
		Dim obj1 As AQTCfgObjListEntry
		Dim objdetail As AQTCfjObjDetail
		
		On Error GoTo err_handler
		
		' The first row's cell check and the CurrentRow check keep this from running on an empty
		' or half-filled grid.
		If LoadingxgMenu1 Then Exit Sub
		If xgMenu1.DataRows(0).Cells(0).Value Is Nothing Then Exit Sub
		If xgMenu1.CurrentRow Is Nothing Then Exit Sub
		txtqueryno.Text = xgMenu1.DataRows(xgMenu1.DataRows.IndexOf(xgMenu1.CurrentRow)).Cells(1).Value.ToString
		' Keeps changeconfig so that it can be put back once the handlers set off below have run.
		ret = changeconfig
		dataload = True
		objtree = xgMenu1.CurrentRow.Tag
		' The tree entry's showmenu picks the menu2 set to show; with no matching set, the second
		' and third grids keep what they showed before.
		objlist = dbgroup.FindObjList(objtree.showmenu)
		If objlist Is Nothing Then
			dataload = False
			Exit Sub
		End If
		frmmenu2.Text = "Menu2 entries for menu set " & CStr(objtree.showmenu)
		txt2title.Text = objlist.header
		
		Dim drow As Xceed.Grid.DataRow
		LoadingxgMenu2 = True
		xgMenu2.DataRows.Clear()
		For Each obj1 In objlist.ObjListEntry
			drow = xgMenu2.DataRows.AddNew
			drow.Cells(0).Value = obj1.title
			drow.Cells(1).Value = IIf(obj1.query = 0, "", obj1.query.ToString)
			drow.Cells(2).Value = obj1.objtype
			drow.Cells(3).Value = obj1.ShowIf
			drow.Cells(4).Value = obj1.chartname
			drow.EndEdit()
			drow = Nothing
		Next 
		LoadingxgMenu2 = False
		objdetail = dbgroup.FindObjDetail(objtree.type)
		
		' Picks the combo item that holds the detail set for the entry's type. This raises
		' SelectedIndexChanged, which refills the third grid; with no match, the old selection
		' stays.
		For Each oobjdetail In cmbmenu3.Items
			If Equals(oobjdetail.Data, objdetail) Then
				cmbmenu3.SelectedItem = oobjdetail
			End If
		Next oobjdetail
		dataload = False
		changeconfig = ret
		
		Exit Sub
		
err_handler: 
		err_msg_simple("sgmenu1_RowColChange", Err.Description, "")
	End Sub

	Private Sub xgMenu2_CurrentRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgMenu2.CurrentRowChanged
        Try
            ' Loads the row's query into the panel by way of txtqueryno; this is skipped while the
            ' grid is being refilled.
            If LoadingxgMenu2 Then Exit Sub
            If xgMenu2.DataRows.Count < 1 Then Exit Sub
            txtqueryno.Text = xgMenu2.DataRows(xgMenu2.DataRows.IndexOf(xgMenu2.CurrentRow)).Cells(1).Value.ToString
        Catch ex As Exception
            err_msg_simple("dbaconfig > xgMenu2_CurrentRowChanged: ", ex.Message, "")
        End Try
    End Sub

    Private Sub xgMenu3_CurrentRowChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles xgMenu3.CurrentRowChanged
        Try
            If LoadingxgMenu3 Then Exit Sub
            If xgMenu3.DataRows.Count < 1 Then Exit Sub
            txtqueryno.Text = xgMenu3.DataRows(xgMenu3.DataRows.IndexOf(xgMenu3.CurrentRow)).Cells(1).Value.ToString
        Catch ex As Exception
            err_msg_simple("dbaconfig > xgMenu3_CurrentRowChanged: ", ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the numbered query into the panel. Setting txtqueryno is therefore the single way any
    ''' grid or load_data brings up a query.
    ''' </summary>
    Private Sub txtqueryno_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtqueryno.TextChanged
        Try
            Dim q As Short
            Dim newquery As ExSysQuery
            Dim qcol As ExSysQueryCol
            Dim ochanged As Boolean
            ' Keeps the caller's dataload value so it can be restored at dun_it.
            ochanged = dataload
            dataload = True


            If Not IsNumeric(txtqueryno.Text) Then Exit Sub
            ' A number below 1 is replaced by "1". That raises this handler again, which then
            ' loads query 1.
            If CDbl(txtqueryno.Text) < 1 Then
                txtqueryno.Text = 1
                Exit Sub
            End If
            querynum = CShort(txtqueryno.Text)
            newquery = Get_System_Query(db, querynum)
            If newquery Is Nothing Then GoTo dun_it
            txtqtype.Text = newquery.type
            txttitle.Text = newquery.label
            txtsql.Text = newquery.text
            txtptype.Text = newquery.parm_type
            ' Fills at most twelve box pairs, limited by minI; the next loop blanks the pairs
            ' after the query's last column.
            For q = 1 To minI(newquery.num_cols, 12)
                qcol = newquery.cols.Item(q)
                txtcoltitle.Item(q).Text = qcol.title
                txtcollen.Item(q).Text = IIf(qcol.length = 0, "", qcol.length)
            Next
            For q = newquery.num_cols + 1 To 12
                txtcoltitle.Item(q).Text = ""
                txtcollen.Item(q).Text = ""
            Next
dun_it:
            dataload = ochanged
        Catch ex As Exception
            err_msg_simple("dbaconfig > TextChanged: ", ex.Message, "")
        End Try
    End Sub

	''' <summary>
	''' Clears the group and reloads it from the database's ini file, then refills this form and
	''' calls do_refresh on db.f. Any exception is ignored.
	''' </summary>
	Private Sub menreload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menreload.Click
		Try
			db.db_group.init()
			load_system_info(db.db_group, db.inifile)
			load_data()
			db.f.do_refresh()
		Catch ex As Exception
		End Try
	End Sub

	''' <summary>
	''' Opens the ini file in an editor; the form is not reloaded until Reload is used.
	''' </summary>
	Private Sub menedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menedit.Click
		Try
			edit_file(db.inifile)
		Catch ex As Exception
		End Try
	End Sub

	
	''' <summary>
	''' Fills the first grid and the menu3 combo from dbgroup. Each row's Tag holds its tree entry
	''' for xgMenu1_CurrentRowChanged.
	''' </summary>
	Sub load_data()
		Me.Text = "View Config file (" & db.db_group.inifile & ")"
		LoadingxgMenu1 = True
		xgMenu1.DataRows.Clear()
		Dim dr As Xceed.Grid.DataRow
		For Each obj1 As AQTCfgObjTree In dbgroup.ObjTree
			dr = xgMenu1.DataRows.AddNew
			dr.Cells(0).Value = obj1.title
			dr.Cells(1).Value = IIf(obj1.query = 0, "", obj1.query).ToString
			dr.Cells(2).Value = IIf(obj1.showmenu = 0, "", obj1.showmenu).ToString
			dr.Cells(3).Value = obj1.type.ToString
			dr.Cells(4).Value = obj1.Schema.ToString
            dr.Cells(5).Value = obj1.ShowIf.ToString
            dr.Tag = obj1
            dr.EndEdit()
			dr = Nothing
		Next 
		LoadingxgMenu1 = False
		
		cmbmenu3.Items.Clear()
		Dim objl As AQTCfjObjDetail
		For Each objl In dbgroup.ObjDetails
			' Detail sets with an empty header are left out of the combo, so the third grid can
			' never select them.
			If objl.header <> "" Then
				Dim grpobj As New ListItemObj(objl.header, objl)
				cmbmenu3.Items.Add(grpobj)
			End If
		Next 
		
		' Clearing the current row first means that choosing row 0 raises CurrentRowChanged even
		' when row 0 was already current, so the whole chain runs again.
		xgMenu1.CurrentRow = Nothing
		txtqueryno.Text = ""
		If xgMenu1.DataRows.Count > 0 Then xgMenu1.CurrentRow = xgMenu1.DataRows(0)
	End Sub
End Class
