Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports aqtadors
Imports System.Runtime.InteropServices.Marshal
Partial Friend Class dbagui
	Inherits System.Windows.Forms.Form
    Private Sub build_tabcmb()

        On Error GoTo eh

        ' Rebuilds only after a change has been flagged. The flag is cleared first so the work
        ' runs once per change.
        If opt_chgtabs = False Then Exit Sub
        opt_chgtabs = False

        cmbtabs.Items.Clear()

        Dim Jtab As Short = 0
        Dim aTab As QTab
        Dim itm1 As ListItemObj
        For Each aTab In QB.QTabs
            itm1 = New ListItemObj(aTab.TabName & " " & aTab.Correl_formatted, aTab)
            cmbtabs.Items.Add(itm1)
            Jtab = Jtab + 1
            If Jtab = 1 Then
                cmbtabs.Text = aTab.TabName
            End If
        Next

        If QB.QTabs.Count > 0 Then
            cmbtabs.SelectedIndex = 0
            ' Calls the handler directly so lstcols is filled for the first table here.
            cmbtabs_SelectedIndexChanged(cmbtabs, New System.EventArgs())
        Else
            ' With no tables, the column list is cleared so it no longer shows columns from a
            ' removed table.
            lstcols.Items.Clear()
        End If

        Exit Sub
eh:
        err_msg_simple("btab", Err.Description, "")
    End Sub
    Private Sub build_wherelist()
        '======================================================================================
        '   Builds the list of wheres in the Wheres Grid (xgwhere).  The first 5 columns of the 
        '   grid show the actual where expression and the last 3 columns (Seq, Active and Comments)
        '   are used to process and display the order, active status and comments associated with
        '   each where expression.  The order which the Wheres are listed in the grid is
        '   controlled by the using the Seq column (last column) and the Having column to
        '   control whether the 'where' or 'having' elements of the grid occurs first.  
        '   The Active column has a CheckboxCellEditor embedded in it so that the user can
        '   enable or disable a where in the query simply by clicking in the check box on the
        '   respective where row.
        '======================================================================================
        On Error GoTo eh
        ' Blocks grid event handling while rows are rebuilt. It is also cleared on the error path.
        xgwhere_loading = True
        Dim j As Short
        Dim jwhere As Short
        Dim aWhere As QWhere
        Dim currwhere As QWhere = Nothing
        Dim almostcompleteGBwheres As Boolean = False

        ' The selected where object is remembered before the rows are cleared, so its row can be
        ' reselected by Tag afterwards.
        If xgwhere.DataRows.Count > 0 And xgwhere.CurrentRow IsNot Nothing Then
            currwhere = xgwhere.CurrentRow.Tag
        End If
        'show the having column only if grouped by
        xgwhere.Columns(4).Visible = QB.GroupBy

        xgwhere.DataRows.Clear()
        Dim Datarow_temp As Xceed.Grid.DataRow
        'done in two loops - first show the where clauses then second show the having clauses if groupby
        For Each aWhere In QB.QWheresSorted
            If aWhere.having = False Then
                jwhere = jwhere + 1
                With xgwhere
                    Datarow_temp = .DataRows.AddNew

                    With Datarow_temp
                        ' The first where row shows no connector, because a connector only joins a
                        ' condition to the one before it.
                        .Cells(0).Value = IIf(jwhere > 1, aWhere.prevop, "")
                        ' Shows leftbrak copies of the bracket, e.g. 2 gives "((".
                        .Cells(1).Value = New String("(", aWhere.leftbrak)
                        .Cells(2).Value = aWhere.GenWhereClause
                        .Cells(3).Value = New String(")", aWhere.rightbrak)
                        .Cells(4).Value = False
                        .Cells(5).Value = aWhere.whereorder
                        .Cells(6).Value = aWhere.CommentedOut
                        .Tag = aWhere
                        ' Rows are recreated on every rebuild, so the handlers are attached to
                        ' each new row's cells.
                        AddHandler DirectCast(.Cells(0), Xceed.Grid.VisualGridElement).MouseDown, AddressOf xgwhere_cell_mousedown
                        AddHandler DirectCast(.Cells(1), Xceed.Grid.VisualGridElement).MouseDown, AddressOf xgwhere_cell_mousedown
                        AddHandler DirectCast(.Cells(3), Xceed.Grid.VisualGridElement).MouseDown, AddressOf xgwhere_cell_mousedown
                        For j = 0 To 4
                            AddHandler DirectCast(.Cells(j), Xceed.Grid.VisualGridElement).MouseEnter, AddressOf xgwhere_cell_mouseenter
                            AddHandler DirectCast(.Cells(j), Xceed.Grid.VisualGridElement).MouseLeave, AddressOf xgwhere_cell_mouseleave
                        Next
                        'Add event handlers to the checkbox cell editor which controls whether a where clause is active or 
                        'deactivated.  Note, the two event handlers: .ActivatingControl and .DeactivatingControl add
                        'event handlers to the checkboxcelleditor and form.GotFocus event handler.  Reason is that when 
                        'the user clicks on a check box control the first the checkbox cell gets the focus but there is
                        'no intrinsic way to track the focus to the checbox itself.  Therefore, when the user first 
                        'clicks on the cell the form.GotFocus event gets triggered; then the user clicks on the checkbox control 
                        'the checkbox editor can then detect whether the mouse button is clicked and either rerturns True or False 
                        'to the database to indicate whether the checkbox is checked or not, respectively.
                        Dim checkBoxCellEditor As Xceed.Grid.Editors.CellEditorManager = .Cells(6).CellEditorManager
                        AddHandler DirectCast(checkBoxCellEditor, Xceed.Grid.Editors.CellEditorManager).ActivatingControl, AddressOf checkBox_activating
                        AddHandler DirectCast(checkBoxCellEditor, Xceed.Grid.Editors.CellEditorManager).DeactivatingControl, AddressOf checkbox_Deactivating

                        .EndEdit()
                    End With
                End With
            End If
        Next

        jwhere = 0
        ' Having rows are listed only while the query is grouped.
        If QB.GroupBy Then
            For Each aWhere In QB.QWheres
                If aWhere.having Then
                    jwhere = jwhere + 1
                    With xgwhere
                        Datarow_temp = .DataRows.AddNew

                        With Datarow_temp
                            .Cells(0).Value = aWhere.prevop
                            .Cells(1).Value = New String("(", aWhere.leftbrak)
                            .Cells(2).Value = aWhere.GenWhereClause
                            .Cells(3).Value = New String(")", aWhere.rightbrak)
                            .Cells(4).Value = True
                            .Cells(5).Value = aWhere.whereorder
                            .Cells(6).Value = aWhere.CommentedOut
                            .Tag = aWhere
                            almostcompleteGBwheres = True

                            AddHandler DirectCast(.Cells(0), Xceed.Grid.VisualGridElement).MouseDown, AddressOf xgwhere_cell_mousedown
                            AddHandler DirectCast(.Cells(1), Xceed.Grid.VisualGridElement).MouseDown, AddressOf xgwhere_cell_mousedown
                            AddHandler DirectCast(.Cells(3), Xceed.Grid.VisualGridElement).MouseDown, AddressOf xgwhere_cell_mousedown
                            For j = 0 To 4
                                AddHandler DirectCast(.Cells(j), Xceed.Grid.VisualGridElement).MouseEnter, AddressOf xgwhere_cell_mouseenter
                                AddHandler DirectCast(.Cells(j), Xceed.Grid.VisualGridElement).MouseLeave, AddressOf xgwhere_cell_mouseleave
                            Next
                            'Add event handlers to the checkbox cell editor which controls whether a where clause is active or 
                            'deactivated.  Note, the two event handlers: .ActivatingControl and .DeactivatingControl add
                            'event handlers to the checkboxcelleditor and form.GotFocus event handler.  Reason is that when 
                            'the user clicks on a check box control the first the checkbox cell gets the focus but there is
                            'no intrinsic way to track the focus to the checbox itself.  Therefore, when the user first 
                            'clicks on the cell the form.GotFocus event gets triggered; then the user clicks on the checkbox control 
                            'the checkbox editor can then detect whether the mouse button is clicked and either rerturns True or False 
                            'to the database to indicate whether the checkbox is checked or not, respectively.
                            Dim checkBoxCellEditor As Xceed.Grid.Editors.CellEditorManager = .Cells(6).CellEditorManager
                            AddHandler DirectCast(checkBoxCellEditor, Xceed.Grid.Editors.CellEditorManager).ActivatingControl, AddressOf checkBox_activating
                            AddHandler DirectCast(checkBoxCellEditor, Xceed.Grid.Editors.CellEditorManager).DeactivatingControl, AddressOf checkbox_Deactivating

                            .EndEdit()
                        End With
                    End With
                End If
            Next
        End If
        ' Sorting by Having and then Seq puts all where rows (False) before the having rows
        ' (True), each ordered by whereorder. This ordering applies even though the having loop
        ' reads the unsorted QWheres.
        xgwhere.SortedColumns.Clear()
        xgwhere.SortedColumns.Add("Having")
        xgwhere.SortedColumns.Add("Seq")

        'select the last selected row (where)
        If currwhere IsNot Nothing Then
            For Each Datarow_temp In xgwhere.DataRows
                If Object.Equals(Datarow_temp.Tag, currwhere) Then
                    xgwhere.CurrentRow = Datarow_temp
                    xgwhere.CurrentRow.BringIntoView()
                    Exit For
                End If
            Next
        End If
        GridSetColWidth(xgwhere, opt.maxwidth.value, False, -1, False)
        xgwhere_loading = False
        ' GridSetColWidth runs first, then the expression column is kept at least 200 wide.
        If xgwhere.Columns(2).Width < 200 Then xgwhere.Columns(2).Width = 200

        frmhaving.Visible = QB.GroupBy
        If QB.GroupBy Then
            opthaving(0).Checked = True
        End If
        xgwhere_set_updown()
        Me.xgwhere_footer.Text = get_where_msg(5, "")
        Exit Sub
eh:
        xgwhere_loading = False
        err_msg_simple("build_wherelist", Err.Description, "")
    End Sub
    
    Public Sub do_repaint()

        '   process the drawing of the lines that connect the tables on the Joins Plane (the Joins tab)
        Dim table1 As dbaguits.QTab
        Dim table2 As dbaguits.QTab
        Dim aqjoins As dbaguits.QJoin
        On Error GoTo eh
        If gui_setting_up Then Exit Sub
        Dim leftoff As Integer = 0
        Dim topoff As Integer = 0
        Dim tab1 As dbaguitab
        Dim tab2 As dbaguitab
        Dim pt1 As Point
        Dim pt2 As Point
        Dim y1 As System.Windows.Forms.Label
        Dim y2 As System.Windows.Forms.Label
        Dim selfjoin As Boolean
        Dim y_end As Integer
        Dim y1p As Integer
        Dim y2p As Integer

        For Each aqjoins In QB.QJoins
            table1 = aqjoins.Table1
            table2 = aqjoins.Table2
            ' A join missing either table ends the whole pass, so later joins are not redrawn. A
            ' missing box or column only skips that join.
            If table1 Is Nothing Or table2 Is Nothing Then Exit Sub
            tab1 = table1.guitab
            tab2 = table2.guitab
            If tab1 Is Nothing Or tab2 Is Nothing Then
                GoTo nextone
            End If
            If aqjoins.JoinCols.Count = 0 Then
                GoTo nextone
            End If

            ' Only the first column pair of a join places the line. JoinCols is indexed from 1.
            Dim aqjoincol As QJoinCol = aqjoins.JoinCols(1)
            If aqjoincol.TabCol1 Is Nothing Or aqjoincol.TabCol2 Is Nothing Then
                GoTo nextone
            End If

            y1 = aqjoincol.TabCol1.txtbox
            y2 = aqjoincol.TabCol2.txtbox

            'Calculate the end point for line 1

            y_end = tab1.Top + MainMenu1.Height + 25

            ' The line ends at the middle of the column label, measured from the box top. It is
            ' clamped to the visible Panel1 range, so a column scrolled out of view ends at the
            ' top or bottom edge. Example: with y_end 100 and Panel1 height 200, a computed 350
            ' becomes 300.
            y1p = CInt(y_end + y1.Top + tab1.Panel2.Top + y1.Height / 2)
            If y1p < y_end Then
                y1p = y_end
            End If
            If y1p > y_end + tab1.Panel1.Height Then
                y1p = y_end + tab1.Panel1.Height
            End If

            'Calculate the end point for line 2

            y_end = tab2.Top + MainMenu1.Height + 25

            y2p = CInt(y_end + y2.Top + tab2.Panel2.Top + y2.Height / 2)
            If y2p < y_end Then
                y2p = y_end
            End If
            If y2p > y_end + tab2.Panel1.Height Then
                y2p = y_end + tab2.Panel1.Height
            End If
            'now find out which point is on which side of the tab
            If tab1.Left + tab1.Width < tab2.Left Then
                pt1 = New Point(tab1.Left + tab1.Width - leftoff, y1p)
                pt2 = New Point(tab2.Left - leftoff, y2p)
                selfjoin = False
            ElseIf tab2.Left + tab2.Width < tab1.Left Then
                pt2 = New Point(tab1.Left - leftoff, y1p)
                pt1 = New Point(tab2.Left + tab2.Width - leftoff, y2p)
                selfjoin = False
            Else ' on same side of tab
                pt1 = New Point(tab1.Left - leftoff, y1p)
                pt2 = New Point(tab2.Left - leftoff, y2p)
                selfjoin = False
            End If

            If aqjoins.JoinLine Is Nothing Then
                aqjoins.JoinLine = New aqtline(Me.pictgui, pt1, pt2, selfjoin)
            Else
                aqjoins.JoinLine.MoveLine(pt1, pt2, selfjoin)
            End If
nextone:
        Next
        Exit Sub
eh:
        Exit Sub
Resume Next
    End Sub

    Private Sub newtab(ByRef tab As QTab, ByRef db As AQTDatabase, Optional ByVal tabnum As Integer = 0, Optional ByVal newtab_setpos As Boolean = False)
        On Error GoTo eh
        Dim guitab1 As New dbaguitab
        Dim rsi As Short
        Dim x, y, w, h As Integer
        Dim oldsetup As Boolean = gui_setting_up
        ' Keeps do_repaint from drawing joins while the box is only partly set up. The previous
        ' value is restored afterwards, so nested calls stay suppressed.
        gui_setting_up = True

        'the following used for sizing and positioning the table on the form
        'the j variable is used in a modulus function so that the postion is limited to 'slots' on the
        '  form. i.e. no overlapping tables during initialization. 
        'postion the table in the tab form
        querytabnum = querytabnum + 1
        If tabnum <> 0 Then
            querytabnum = CShort(tabnum)
        Else
            querytabnum = CShort(QB.QTabs.Count)
        End If

        'get rows for position of tables
        Dim j As Short = (querytabnum Mod 13)
        If j = 1 Or j = 2 Or j = 3 Or j = 7 Or j = 8 Or j = 9 Then
            y = 10
        Else
            y = optsql_gui_height + 20
        End If

        'first three columns on first row
        Select Case j
            Case 1, 4
                x = 0
            Case 2, 5
                x = 1
            Case 3, 6
                x = 2
            Case 7, 10
                x = 3
            Case 8, 11
                x = 4
            Case 9, 12
                x = 5
            Case Else
                x = 0
        End Select


        ' Every 13 tables the grid shifts 20 pixels right and down. Example: table 15 gives j 2
        ' and row 1, so x = (w + 40) + 30 and y = 30.
        Dim row As Integer = Int(querytabnum / 13)
        x = (x * (optsql_gui_width + 40)) + 10 + (row * 20)
        y = y + (row * 20)


        h = optsql_gui_height
        w = optsql_gui_width
        Dim qline(4) As String
        rsi = 0
        ' A saved position line overrides the slot layout. Its fields are top, left, width and
        ' height, each divided by 15. Fields missing from a short line keep the slot values.
        If (queryinfo_line_coll IsNot Nothing) Then
            If tabnum > 0 And tabnum <= queryinfo_line_coll.Count Then
                Dim l As String = queryinfo_line_coll.Item(tabnum)
                rsi = splitup_line_simple(l, ":", 4, qline, True, False, False, False, "", False, False, False)
                If rsi >= 1 Then
                    y = Val(qline(1)) / 15
                End If
                If rsi >= 2 Then
                    x = Val(qline(2)) / 15
                End If
                If rsi >= 3 Then
                    w = Val(qline(3)) / 15
                End If
                If rsi >= 4 Then
                    h = Val(qline(4)) / 15
                End If
            End If
        End If

        ' Tables dropped together at the mouse are staggered 20 down and 12 right per table after
        ' newtab_querytabnum.
        If newtab_setpos Then
            y = mousey + ((querytabnum - newtab_querytabnum) * 20)
            x = mousex + ((querytabnum - newtab_querytabnum) * 12)
        End If
        guitab1.Top = y
        guitab1.Left = x
        guitab1.Width = w
        guitab1.Height = h
        tab.guitab = guitab1
        'here make the new tab a child form of the main form
        guitab1.TopLevel = False
        Me.pictgui.Controls.Add(guitab1) 'in order to show up control must be a member of form
        guitab1.set_tabname(tab.formatted_name(), tab.tabname_quoted, tab.Correl, qopt.show_correl_first)
        guitab1.set_info(Me, tab)
        guitab1.db = db
        guitab1.QB = QB

        ' loadform runs after db and QB are assigned.
        guitab1.loadform()
        guitab1.Visible = True

        guitab1.BringToFront()
        dbagui_seltab = tab

        gui_setting_up = oldsetup
        ' The canvas is resized after placement so the scroll area covers the new box.
        SetCanvasSize()
        resize_gui()

        Exit Sub
eh:
        err_msg_simple("gui_newtab", Err.Description, "")
    End Sub

   
    Public Sub set_col_include(ByVal tabcol As dbaguits.QTabCol)
        addto_colexpressions(db, tabcol)

        ' Makes the next build_tabcmb call rebuild the table list.
        opt_chgtabs = True
        gensql(db)
    End Sub
    Public Sub set_col_exclude(ByVal tabcol As dbaguits.QTabCol)
        On Error GoTo eh
        tabcol.insql = False
        Dim jcol As Short
        Dim coltemp1 As dbaguits.QCol
        Dim coltemp2 As dbaguits.QCol
        Dim jcols As Short = QB.QCols.Count
        ' Scans backwards so Remove does not shift the indexes still to be visited. Only the first
        ' matching column is removed.
        For jcol = jcols To 1 Step -1
            coltemp1 = QB.QCols(jcol)
            If Object.Equals(coltemp1.TabCol, tabcol) Then
                QB.QCols.Remove(jcol)
                ' Closes the gap in sort positions: removing position 2 of 1,2,3 turns 3 into 2.
                ' Group positions are handled the same way below.
                If coltemp1.SortOrder > 0 Then 'decrement the sort order of any columns later than the one removed
                    For Each coltemp2 In QB.QCols
                        If coltemp2.SortOrder > coltemp1.SortOrder Then
                            coltemp2.SortOrder = coltemp2.SortOrder - 1
                        End If
                    Next
                End If
                If coltemp1.GroupOrder > 0 Then 'decrement the group order of any columns later than the one removed
                    For Each coltemp2 In QB.QCols
                        If coltemp2.GroupOrder > coltemp1.GroupOrder Then
                            coltemp2.GroupOrder = coltemp2.GroupOrder - 1
                        End If
                    Next
                End If
                build_colgrid()
                opt_chgtabs = True
                gensql(db)
                Exit For

            End If

        Next
        Exit Sub
eh:
        err_msg_simple("sce", Err.Description, "")
    End Sub

    Public Sub resize_gui()


        On Error Resume Next
        ' The container fills the space between the toolbar and the status panel, with margins of
        ' 5 and 10.
        sc.Top = ts.Top + ts.Height + 5
        sc.Height = statmsgp.Top - sc.Top - 10

        ' Only tabs 1 and 3 have their own layout step.
        Select Case sstab.SelectedIndex
            Case 1
                resize_tablist()
            Case 3
                resize_where()

        End Select
    End Sub
    Public Sub set_tabcols_sel()
        On Error GoTo eh
        ' Stops the check-change handling from treating this sync as a user edit. The list is
        ' 0-based while j runs from 1.
        lstcols_loading = True
        Dim j As Short
        Dim tabcol As dbaguits.QTabCol
        Dim el As ListItemObj
        For j = 1 To lstcols.Items.Count
            el = lstcols.Items(j - 1)
            tabcol = el.Data
            lstcols.SetItemChecked(j - 1, tabcol.insql)
        Next ' j
        lstcols_loading = False
        Exit Sub
eh:
        err_msg_simple("sts", Err.Description, "")
    End Sub
    Public Sub set_where_buttons()
        Dim enable_butts As Boolean
        ' Modify and delete need at least one where row.
        On Error Resume Next
        enable_butts = xgwhere.DataRows.Count > 0
        comwmod.Enabled = enable_butts
        comwdel.Enabled = enable_butts
    End Sub
    Public Sub setjbut()
        ' Modify and delete need a selected join.
        On Error Resume Next
        commodjoin.Enabled = (selectedjoin IsNot Nothing)
        comjdel.Enabled = (selectedjoin IsNot Nothing)
    End Sub
    ''' <summary>
    ''' The lines count must match the number of text lines added, because do_screen_msg sizes the
    ''' hint box from it.
    ''' </summary>
    Public Sub do_showhelper(ByRef tab As QTab, ByRef tabcol As QTabCol)
        On Error GoTo eh
        If showhelper = False Then Exit Sub
        Dim jcol As Short
        Dim tempCol As dbaguits.QCol
        Dim helperMsg As String
        Dim lines As Short
        Dim colDesc As String
        Dim tempFilter As String = ""
        ' Only the first filter on this column is shown.
        For Each tempFilter2 As QWhere In QB.QWheres
            If Object.Equals(tempFilter2.tabcol, tabcol) Then
                tempFilter = tempFilter2.GenWhereClause
                Exit For
            End If
        Next
        helperMsg = tab.tabname_quoted & vbCrLf
        If Len(tab.Correl) > 0 Then
            helperMsg = helperMsg & tab.Correl & vbCrLf
            lines = 3
        Else
            lines = 2
        End If
        helperMsg = helperMsg & New String("-", 35) & vbCrLf
        helperMsg = helperMsg & tabcol.Colname & vbCrLf & tabcol.coltype
        lines = lines + 2
        If Len(Trim(tabcol.coldesc)) > 0 Then
            ' Line breaks are removed and the text is cut to 50 characters so the description
            ' takes exactly one counted line.
            colDesc = Replace(tabcol.coldesc, vbCr, "")
            colDesc = Replace(colDesc, vbLf, "")
            helperMsg = helperMsg & vbCrLf & strLeft(colDesc, 50)
            lines = lines + 1
        End If
        If tabcol.insql Then
            ' Counted as 2: the separator plus the position line added below.
            helperMsg = helperMsg & vbCrLf & New String("-", 35)
            lines = lines + 2

            jcol = 0
            ' jcol is the 1-based position of the column in QCols.
            For Each tempCol In QB.QCols
                jcol = jcol + 1
                If Object.Equals(tempCol.TabCol, tabcol) Then
                    helperMsg = helperMsg & vbCrLf & "The column is included in the query at position " & jcol
                    If Len(tempCol.asname) > 0 Then
                        helperMsg = helperMsg & vbCrLf & "Display name: " & tempCol.asname
                        lines = lines + 1
                    End If
                    If Len(tempCol.Func) > 0 Then
                        helperMsg = helperMsg & vbCrLf & "Column function: " & tempCol.Func
                        lines = lines + 1
                    End If
                    If tempCol.SortOrder > 0 Then
                        helperMsg = helperMsg & vbCrLf & "Order Position: " & tempCol.SortOrder & IIf(tempCol.SortAsc, "+", "-")
                        lines = lines + 1
                    End If
                    If tempCol.GroupOrder > 0 Then
                        helperMsg = helperMsg & vbCrLf & "Group Position: " & tempCol.GroupOrder
                        lines = lines + 1
                    End If
                    Exit For
                End If
            Next
        Else
            helperMsg = helperMsg & vbCrLf & "The column is not included in the query"
            lines = lines + 1
        End If
        If Len(tempFilter) > 0 Then
            helperMsg = helperMsg & vbCrLf & "-----------------------------------"
            helperMsg = helperMsg & vbCrLf & "Filter: " & tempFilter
            lines = lines + 2
        End If
        do_screen_msg(helperMsg, Me, 50, lines, "")
        On Error Resume Next
        Exit Sub
eh:
        err_msg_simple("txtcol_mousemove", Err.Description, "")
    End Sub
    Public Sub show_toolbar()

        On Error Resume Next
        Me.toollist = get_toolbar_info(Me.toolbar_id, Me.default_toollist, Me.showcaption, 1)
        setup_toolbar_ts(Me.ts, Me.toolbar_id, Me.toollist, Me.showcaption)
        ' The stop button stays disabled until a query is running.
        ts.Items("stop").Enabled = False
        butt_setchecked(ts, "viewg", DisplayQueryResultsOnThisWindow)
        butt_setvis(ts, "export", opt.DisableExport(db) = False)
        menexport.Visible = opt.DisableExport(db) = False
        butt_setenabled(ts, "mrows", regtype = "R" Or regtype = "X")
        LoadMaxrowsItems(ts)
        SetUnionButts(Me.QBAll_current)
        load_dbs_list()
        SetRunDB()
        ' Taken after setup_toolbar_ts so the reference points at the current button.
        abortbutton = CType(ts.Items("stop"), ToolStripButton)
        ' Runs last because sc is placed below the toolbar, whose height may have changed.
        resize_gui()
    End Sub
    Public Sub sql_query_save(ByRef queryname As String, ByRef s As String, Optional ByRef showmsg As Boolean = True)
        Dim tooltip_msg As Boolean
        On Error GoTo eh
        dbasave_fname = queryname
        ' Table box positions are written ahead of the SQL text.
        Dim savetext As String = get_tabpos(False) & s
        ' The modified flag, saved SQL and timestamp change only when the save succeeds.
        If query_save(dbasave_fname, querytime, savetext, True, False, (opt.showsaved(db) And showmsg), tooltip_msg) Then
            sql_modified = False
            query_sql = savesql
            querytime = FileDateTimeS(dbasave_fname)
            set_caption()
            save_msg(dbasave_fname, tooltip_msg)
        End If
        Exit Sub
eh:
        err_msg_simple("sqs", Err.Description, "")
    End Sub
    Public Sub resize_where()


    End Sub
    Private Sub chkbkey_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkbkey.CheckStateChanged
        On Error GoTo eh
        ' Qopt can be Nothing while the form is still loading. The change is then ignored.
        If Qopt Is Nothing Then
            Exit Sub
        Else
            ' CheckState as Short gives 0 for unchecked, 1 for checked and 2 for indeterminate.
            Qopt.keyb = CType(chkbkey.CheckState, Short)

            ' Regenerates the SQL and copies the new text into txtsql.
            gensql(db)
            txtsql.Text = sql_newsql
            Exit Sub
        End If
eh:
        err_msg_simple("chkbkey", Err.Description, "")
    End Sub
    Private Sub chkbon_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkbon.CheckStateChanged
        On Error GoTo eh
        If Qopt Is Nothing Then
            Exit Sub
        Else
            Qopt.onb = CType(chkbon.CheckState, Short)

            gensql(db)
            Exit Sub
        End If
eh:
        err_msg_simple("chkbon", Err.Description, "")
    End Sub
    Private Sub chkbtab_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkbtab.CheckStateChanged
        On Error GoTo eh
        If Qopt Is Nothing Then
            Exit Sub
        Else
            Qopt.tabb = CType(chkbtab.CheckState, Short)

            gensql(db)
            txtsql.Text = sql_newsql
            Exit Sub
        End If

eh:
        err_msg_simple("chktab", Err.Description, "")
    End Sub
    Private Sub chkbwhere_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkbwhere.CheckStateChanged
        On Error GoTo eh
        If Qopt Is Nothing Then
            Exit Sub
        Else
            Qopt.whereb = CType(chkbwhere.CheckState, Short)
            gensql(db)
            txtsql.Text = sql_newsql
            Exit Sub
        End If
eh:
        err_msg_simple("chkbwhere", Err.Description, "")
    End Sub
    Private Sub chknewcols_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chknewcols.CheckStateChanged
        On Error GoTo eh
        ' Only Checked counts as True. The setting is stored without regenerating the SQL.
        Qopt.newcols = (chknewcols.CheckState = System.Windows.Forms.CheckState.Checked)
        Exit Sub
eh:
        err_msg_simple("chkncols", Err.Description, "")
    End Sub
    Private Sub chkqual_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkqual.CheckStateChanged
        On Error GoTo eh
        If Qopt Is Nothing Then
            Exit Sub
        Else
            ' Only Checked counts as True.
            Qopt.qual = (chkqual.CheckState = System.Windows.Forms.CheckState.Checked)
            gensql(db)

            Exit Sub
        End If
eh:
        err_msg_simple("chkqual", Err.Description, "")
    End Sub
    Private Sub chkqualcase_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkqualcase.CheckStateChanged
        On Error GoTo eh
        If Qopt Is Nothing Then
            Exit Sub
        Else
            Qopt.qualcase = (chkqualcase.CheckState = System.Windows.Forms.CheckState.Checked)
            gensql(db)
            Exit Sub
        End If
eh:
        err_msg_simple("chkqualc", Err.Description, "")
    End Sub
    Private Sub chksavepos_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chksavepos.CheckStateChanged
        On Error GoTo eh
        ' Stored only; the SQL is not regenerated.
        Qopt.savepos = (chksavepos.CheckState = System.Windows.Forms.CheckState.Checked)
        Exit Sub
eh:
        err_msg_simple("chksavep", Err.Description, "")
    End Sub
    Private Sub chkselast_CheckStateChanged(ByVal eventSender As Object, ByVal eventArgs As EventArgs) Handles chkselast.CheckStateChanged
        On Error GoTo eh
        If Qopt Is Nothing Then
            Exit Sub
        Else
            Qopt.selast = (chkselast.CheckState = System.Windows.Forms.CheckState.Checked)
            gensql(db)
            Exit Sub
        End If
eh:
        err_msg_simple("chkselast", Err.Description, "")
    End Sub
   
End Class
