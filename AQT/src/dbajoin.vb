''' <summary>
''' Dialog for defining or changing one join between two query tables. The caller sets joinmode ("n"
''' new, "a" with both tables given, "m" modify) plus QB, db and, as the mode needs, passjoin or
''' passtabfrom and passtabto, before showing the form. The grid xgjoin holds one join condition per
''' row: the from column, the to column, the operator, and the left and right functions. The grid is
''' read-only, so cells are filled only by clicks in the column lists and edits in the combos, and
''' each column cell keeps its QTabCol in its Tag. On OK, set_join_details copies every complete row
''' into passjoin, and only a new join is then added to QB.
''' </summary>
Friend Class dbajoin
    Inherits System.Windows.Forms.Form
    '================================================================================
    ' DBAJOIN.FRM - Control table joins
    '================================================================================

    Private selcol As Xceed.Grid.DataRow
    ''' <summary>
    ''' Column types of the current row's from and to columns; each one filters the opposite column
    ''' list when its "same" option is set and picks the function list for its side.
    ''' </summary>
    Dim fromtype, totype As String
    Public fgui As dbagui ' the gui calling this one
    Public passjoin As QJoin
    Public passtabfrom, passtabto As QTab
    ''' <summary>
    ''' The load routine also handles "a", where the table pair is fixed and the dialog asks only
    ''' for the join condition.
    ''' </summary>
    Public joinmode As String ' n or m for new, modify
    Public QB As aqtQB
    ''' <summary>
    ''' Tables currently chosen as the from side and to side; set_join_details copies them into
    ''' passjoin.Table1 and Table2.
    ''' </summary>
    Dim table1_selected, table2_selected As QTab
    Public db As AQTDatabase
    Public optsql_sortcols As Boolean

    ''' <summary>
    ''' Refills the to-column list from table2_selected; with the "same" option only columns whose
    ''' coltype equals fromtype are listed, so an empty fromtype gives an empty list.
    ''' </summary>
    Sub build_tocols()
        On Error GoTo erend
        Dim col As QTabCol
        Dim addit As Boolean
        lsttabto.Items.Clear()
        If table2_selected Is Nothing Then Exit Sub
        For Each col In table2_selected.Cols
            addit = False
            If optshowto_all.Checked = True Then
                addit = True
            Else
                ' For example, if fromtype matches two columns of the to table, only those two
                ' appear.
                If Len(fromtype) > 0 And col.coltype = fromtype Then addit = True
            End If
            If addit Then lsttabto.Items.Add(New ListItemObj(col.Colname, col))
        Next col
tdone:
        Exit Sub
erend:
        err_msg_simple("build_tocols", Err.Description, "")
    End Sub

    ''' <summary>
    ''' Mirror of build_tocols for the from side, filtering on totype instead of fromtype.
    ''' </summary>
    Sub build_fromcols()
        On Error GoTo erend
        Dim col As QTabCol
        Dim addit As Boolean
        lsttabfrom.Items.Clear()
        If table1_selected Is Nothing Then Exit Sub
        For Each col In table1_selected.Cols
            addit = False
            If optshowfrom_all.Checked = True Then
                addit = True
            Else
                If Len(totype) > 0 And col.coltype = totype Then addit = True
            End If
            If addit Then lsttabfrom.Items.Add(New ListItemObj(col.Colname, col))
        Next col
        Exit Sub
erend:
        err_msg_simple("build_fromcols", Err.Description, "")
    End Sub
    ''' <summary>
    ''' OK is enabled as soon as any grid row has both a from and a to column name; the save button
    ''' also needs a calling gui, and with no complete row both stay disabled.
    ''' </summary>
    Sub check_joinok()
        On Error GoTo erend
        For Each r As Xceed.Grid.DataRow In xgjoin.DataRows
            If r.Cells(0).Value <> "" And r.Cells(1).Value <> "" Then
                comok.Enabled = True
                comudj.Enabled = Not (fgui Is Nothing)
                Exit Sub
            End If
        Next
tdone:
        comok.Enabled = False
        comudj.Enabled = False
        Exit Sub
erend:
        err_msg_simple("check_joinok", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Reads both column types from a grid row, taking totype from the Tag of cell 1 and fromtype
    ''' from the Tag of cell 0, and shows the from column in the status area. A row without a
    ''' QTabCol tag in cell 1, such as a blank row, leaves both types unchanged.
    ''' </summary>
    Private Sub set_type1(ByVal r As Xceed.Grid.Row)
        On Error GoTo erend
        If r Is Nothing Then Exit Sub
        If (TypeOf r Is Xceed.Grid.DataRow) = False Then Exit Sub
        Dim c As QTabCol
        Dim d As Xceed.Grid.DataRow
        d = r
        If (TypeOf d.Cells(1).Tag Is QTabCol) = False Then seterr("st1") : Exit Sub
        c = d.Cells(1).Tag()
        If c Is Nothing Then seterr("st2") : Exit Sub
        totype = c.coltype
        c = d.Cells(0).Tag()
        If c Is Nothing Then seterr("st3") : Exit Sub
        fromtype = c.coltype
        show_col_info(statcol, 0, 0, c)
        Exit Sub
erend:
        err_msg_simple("set_type1", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Same as set_type1 with the tag check on cell 0, but it ends by showing the to column, so a
    ''' call after set_type1 leaves the status on the to side.
    ''' </summary>
    Private Sub set_type2(ByRef r As Xceed.Grid.Row)
        On Error GoTo erend
        If r Is Nothing Then Exit Sub
        If (TypeOf r Is Xceed.Grid.DataRow) = False Then Exit Sub
        Dim c As QTabCol
        Dim d As Xceed.Grid.DataRow
        d = r
        If (TypeOf d.Cells(0).Tag Is QTabCol) = False Then seterr("st3") : Exit Sub
        c = d.Cells(0).Tag()
        If c Is Nothing Then seterr("st4") : Exit Sub
        fromtype = c.coltype
        c = d.Cells(1).Tag()
        If c Is Nothing Then seterr("st5") : Exit Sub
        totype = c.coltype
        show_col_info(statcol, 0, 0, c)
        Exit Sub
erend:
        err_msg_simple("set_type2", Err.Description, "")
    End Sub
    ''' <summary>
    ''' A new from table clears the remembered grid row; in new mode it also rebuilds the to-table
    ''' combo against this table and selects that combo's first entry.
    ''' </summary>
    Private Sub cmbfromtab_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbfromtab.SelectedIndexChanged
        On Error GoTo erend
        selcol = Nothing
        Dim lio As ListItemObj = cmbfromtab.SelectedItem
        table1_selected = lio.Data

        If joinmode = "n" Then
            build_tab_combobox(cmbtotab, QB.QTabs, Nothing, table1_selected)
            lsttabto.Items.Clear()
            If cmbtotab.Items.Count > 0 Then
                cmbtotab.SelectedIndex = 0
                ' The handler is called directly so the to-column list matches the newly selected
                ' to table.
                cmbtotab_SelectedIndexChanged(cmbtotab, New System.EventArgs)
            End If
        End If
        build_fromcols()
tdone:
        Exit Sub
erend:
        MsgBox("Error at cmbfromtab_click: " & Err.Description)
    End Sub

    ''' <summary>
    ''' Typed text is routed through the selection handler, so the current row's LFunc cell follows
    ''' every keystroke.
    ''' </summary>
    Private Sub cmblfunc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmblfunc.TextChanged
        cmblfunc_SelectedIndexChanged(cmblfunc, New System.EventArgs)
    End Sub
    Private Sub cmblfunc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmblfunc.SelectedIndexChanged
        On Error Resume Next
        ' The grid can be on a non-data row, such as a header, which has no cells to write.
        If xgjoin.CurrentRow Is Nothing = True Then Exit Sub
        If TypeOf xgjoin.CurrentRow Is Xceed.Grid.DataRow = False Then Exit Sub
        Dim dr As Xceed.Grid.DataRow
        dr = xgjoin.CurrentRow()
        dr.Cells(3).Value = cmblfunc.Text
    End Sub
    Private Sub cmblfunc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmblfunc.Enter
        ' The left function list is built for the from column's type each time the combo gets
        ' focus, so it follows the current row.
        build_func_combobox(db, cmblfunc, fromtype, False, Me.cmblfunc.Text, False)
    End Sub
    Private Sub cmbop_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbop.TextChanged
        cmbop_SelectedIndexChanged(cmbop, New System.EventArgs)
    End Sub
    Private Sub cmbop_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbop.SelectedIndexChanged
        On Error Resume Next
        If xgjoin.CurrentRow Is Nothing = True Then Exit Sub
        If TypeOf xgjoin.CurrentRow Is Xceed.Grid.DataRow = False Then Exit Sub
        Dim dr As Xceed.Grid.DataRow
        dr = xgjoin.CurrentRow()
        dr.Cells(2).Value = cmbop.Text
    End Sub
    Private Sub cmbrfunc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbrfunc.TextChanged
        cmbrfunc_SelectedIndexChanged(cmbrfunc, New System.EventArgs)
    End Sub
    Private Sub cmbrfunc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbrfunc.SelectedIndexChanged
        On Error Resume Next
        If xgjoin.CurrentRow Is Nothing = True Then Exit Sub
        If TypeOf xgjoin.CurrentRow Is Xceed.Grid.DataRow = False Then Exit Sub
        Dim dr As Xceed.Grid.DataRow
        dr = xgjoin.CurrentRow()
        dr.Cells(4).Value = cmbrfunc.Text

    End Sub
    ''' <summary>
    ''' The right function list is keyed on the to column's type.
    ''' </summary>
    Private Sub cmbrfunc_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbrfunc.Enter
        build_func_combobox(db, cmbrfunc, totype, False, Me.cmbrfunc.Text, False)
    End Sub

    Private Sub cmbtotab_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbtotab.SelectedIndexChanged
        On Error GoTo erend
        ' A negative index, as when the combo has just been cleared, leaves table2_selected as it
        ' was.
        If cmbtotab.SelectedIndex < 0 Then GoTo tdone
        Dim lio As ListItemObj = cmbtotab.SelectedItem()
        table2_selected = lio.Data

        build_tocols()
tdone:
        Exit Sub
erend:
        MsgBox("Error at cmbtotab_click: " & Err.Description)
    End Sub
    ''' <summary>
    ''' Appends an empty condition row and makes the last row current, so the next list clicks fill
    ''' it.
    ''' </summary>
    Private Sub comanother_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comanother.Click
        Dim r As Xceed.Grid.DataRow
        r = xgjoin.DataRows.AddNew()
        r.EndEdit()
        xgjoin.CurrentRow = lastrow(xgjoin)
    End Sub

    ''' <summary>
    ''' Rebuilds the grid with one condition row per from column whose name exactly matches a to
    ''' column, taking only the first match. For example, from columns ID and NAME against to
    ''' columns ID and CODE give a single row ID to ID. Operator and function cells start empty, and
    ''' saving turns an empty operator into "=".
    ''' </summary>
    Private Sub comauto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comauto.Click
        On Error GoTo erend
        Dim col1, col2 As QTabCol
        Dim i As Short
        If table1_selected Is Nothing Or table2_selected Is Nothing Then Exit Sub
        xgjoin.DataRows.Clear()
        For Each col1 In table1_selected.Cols
            For Each col2 In table2_selected.Cols
                If col1.Colname = col2.Colname Then
                    Dim r As Xceed.Grid.DataRow
                    r = xgjoin.DataRows.AddNew
                    r.Cells(0).Value = col1.Colname
                    r.Cells(1).Value = col2.Colname
                    r.Cells(0).Tag = col1
                    r.Cells(1).Tag = col2
                    r.Cells(2).Value = ""
                    r.Cells(3).Value = ""
                    r.Cells(4).Value = ""
                    r.EndEdit()
                    r = Nothing
                    Exit For
                End If
            Next col2
        Next col1
        ' Types come from the first matched row, so the column lists filter against it.
        If xgjoin.DataRows.Count > 0 Then set_type1(xgjoin.DataRows(0))
        If xgjoin.DataRows.Count > 0 Then set_type2(xgjoin.DataRows(0))
        ' With no name matches, five blank rows are added so the user can pair columns by hand.
        If xgjoin.DataRows.Count = 0 Then
            Dim r As Xceed.Grid.DataRow
            For i = 1 To 5
                r = xgjoin.DataRows.AddNew()
                r.EndEdit()
            Next
        End If
        check_joinok()
tdone:
        Exit Sub
erend:
        err_msg_simple("comauto", Err.Description, "")
    End Sub
    Private Sub comcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcancel.Click
        ' The flag is False after cancel and True after OK, recording which way the dialog closed.
        dbajoin_return = False
        Me.Close()
    End Sub

    '-----------------------------------------------------
    ' join options
    '-----------------------------------------------------

    Private Sub comdelete_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdelete.Click
        If xgjoin.CurrentRow Is Nothing = True Then Exit Sub
        If TypeOf xgjoin.CurrentRow Is Xceed.Grid.DataRow = False Then Exit Sub
        Dim dr As Xceed.Grid.DataRow
        Dim i As Short
        dr = xgjoin.CurrentRow()
        ' The last remaining row is blanked instead of removed, so the grid keeps a row for the
        ' lists to fill; set_join_details skips the blank row because its name and function cells
        ' are empty.
        If xgjoin.DataRows.Count = 1 Then
            For i = 0 To 4
                dr.Cells(i).Value = ""
            Next
        Else
            dr.Remove()
        End If
        check_joinok()
    End Sub
    Private Sub comhelpjoin_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelpjoin.Click
        dbajointype.ShowDialog()
    End Sub
    ''' <summary>
    ''' The join details must be copied before AddJoin; in modify mode passjoin is the join supplied
    ''' by the caller, so it is not added again.
    ''' </summary>
    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        set_join_details()
        If joinmode <> "m" Then QB.AddJoin(passjoin)
        dbajoin_return = True
        Me.Close()
    End Sub
    ''' <summary>
    ''' Copies the tables, the join type and the grid rows into passjoin, replacing all of its
    ''' earlier JoinCols. Only one join type option is expected to be checked; if none is, jointype
    ''' is left unchanged.
    ''' </summary>
    Private Sub set_join_details()
        On Error GoTo erend
        Dim jc As QJoinCol
        Dim dr As Xceed.Grid.DataRow
        passjoin.Table1 = table1_selected
        passjoin.Table2 = table2_selected

        If optjtype_0.Checked = True Then passjoin.jointype = jtype_tochar(0)
        If optjtype_1.Checked = True Then passjoin.jointype = jtype_tochar(1)
        If optjtype_2.Checked = True Then passjoin.jointype = jtype_tochar(2)
        If optjtype_3.Checked = True Then passjoin.jointype = jtype_tochar(3)

        passjoin.JoinCols.Clear()
        For Each dr In xgjoin.DataRows
            ' A side counts as filled if it has a column name or a function, so a function-only
            ' side is kept, and its column tag may then be Nothing.
            If (dr.Cells(0).Value <> "" Or dr.Cells(3).Value <> "") And (dr.Cells(1).Value <> "" Or dr.Cells(4).Value <> "") Then
                jc = passjoin.AddJoinCol()
                jc.TabCol1 = dr.Cells(0).Tag()
                jc.TabCol2 = dr.Cells(1).Tag()
                jc.Func1 = dr.Cells(3).Value
                jc.Func2 = dr.Cells(4).Value
                jc.JoinOp = dr.Cells(2).Value
                If jc.JoinOp = "" Then jc.JoinOp = "="
            End If
        Next dr
        ' New and "a" joins are marked "def"; a modified join keeps its existing source.
        If joinmode <> "m" Then passjoin.joinsource = "def"
tdone:
        Exit Sub
erend:
        err_msg_simple("set_join_details", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Saves the join to the database without closing the dialog, so the user can keep editing or
    ''' then press OK.
    ''' </summary>
    Private Sub comudj_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comudj.Click
        set_join_details()
        sql_save_join(db, passjoin)
    End Sub
    Private Sub dbajoin_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Leave

    End Sub
    '-----------------------------------------------------
    ' form functions
    '-----------------------------------------------------

    Private Sub dbajoin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo erend
        initialise_form(Me, False)
        window_setpos_simple(Me, 1, 3, "", False, False, 0, 0, 0, 0, False)
        ' In "a" mode the tables are already fixed, so frame3 is shown instead of frame1.
        If joinmode = "a" Then
            Me.frame3.Visible = True
            Me.frame1.Visible = False
            If Not (fgui Is Nothing) Then
                MsgBox("You must now select which table joins to " & passtabfrom.TabName)
            End If
        End If

        load_ops_list(cmbop, False)

        ' Join type option 3 is disabled for database type "I".
        If db.aqt_type = "I" Then optjtype_3.Enabled = False

        Select Case joinmode
            Case "n"
                Me.Text = "Add New Join"
            Case "a"
                Me.Text = "Specify join condition to table " & passtabfrom.TabName
            Case "m"
                Me.Text = "Modify Join"
        End Select
        Select Case joinmode
            Case "n"
                passjoin = New QJoin
                passjoin.joinsource = "def"
                ' QTabs is indexed from 1 here, so the first query table becomes the default from
                ' table.
                If QB.QTabs.Count > 0 Then table1_selected = QB.QTabs.Item(1)
                build_tab_combobox(cmbfromtab, QB.QTabs, table1_selected, Nothing)
                cmbfromtab.Enabled = True
                cmbtotab.Enabled = True
            Case "a"
                passjoin = New QJoin
                passjoin.joinsource = "def"
                passjoin.Table1 = passtabfrom
                passjoin.Table2 = passtabto
                'one has to become the from table
                table1_selected = passtabfrom
                ' The to table is passed as the last argument, the one that the from combo must
                ' not offer.
                build_tab_combobox(cmbfromtab, QB.QTabs, passtabfrom, passtabto) ' table cant be same as to tab
                build_tab_combobox(cmbtotab, QB.QTabs, passtabto, Nothing)
                cmbfromtab.Enabled = True
                ' Only the from side can change in "a" mode; the to table stays as passed in.
                cmbtotab.Enabled = False
            Case "m"
                table1_selected = passjoin.Table1
                table2_selected = passjoin.Table2
                build_tab_combobox(cmbfromtab, QB.QTabs, table1_selected, Nothing)
                build_tab_combobox(cmbtotab, QB.QTabs, table2_selected, table1_selected)
                ' In modify mode the table pair is locked, and only the column conditions and join
                ' type can change.
                cmbfromtab.Enabled = False
                cmbtotab.Enabled = False
        End Select
        grid_setup_xg(xgjoin, False, True, "simple")
        ' Five columns are set up: Column and Joins to (cells 0 and 1, holding QTabCol tags), then
        ' Op, LFunc and Rfunc (cells 2 to 4), the indexes used across this form.
        grid_setcols_xg(xgjoin, "Column,Joins to,Op,LFunc,Rfunc", "150,150", False, "", "t,t,f,f,f", "", True, "", False, "")
        xgjoin.ReadOnly = True
        xgjoin.RowSelectorPane.Visible = True
        If joinmode = "m" Then
            ' The save button starts enabled only for joins whose source is "def"; check_joinok
            ' below then sets it again from the grid rows.
            comudj.Enabled = passjoin.joinsource = "def"
            xgjoin.DataRows.Clear()
            Dim jc As QJoinCol
            Dim r As Xceed.Grid.DataRow
            ' Each stored condition becomes a row, with the QTabCol tags restored so that saving
            ' hands back the same column objects.
            For Each jc In passjoin.JoinCols
                r = xgjoin.DataRows.AddNew()
                If jc.TabCol1 Is Nothing = False Then
                    r.Cells(0).Value = jc.TabCol1.Colname
                Else
                    r.Cells(0).Value = Nothing
                End If
                If jc.TabCol2 Is Nothing = False Then
                    r.Cells(1).Value = jc.TabCol2.Colname
                Else
                    r.Cells(1).Value = Nothing
                End If
                r.Cells(0).Tag = jc.TabCol1
                r.Cells(1).Tag = jc.TabCol2
                r.Cells(2).Value = jc.JoinOp
                r.Cells(3).Value = jc.Func1
                r.Cells(4).Value = jc.Func2
                r.EndEdit()
                r = Nothing
            Next
            If xgjoin.DataRows.Count > 0 Then set_type1(xgjoin.DataRows(0))
            If xgjoin.DataRows.Count > 0 Then set_type2(xgjoin.DataRows(0))
        Else
            Dim i As Short
            For i = 1 To 5
                xgjoin.DataRows.AddNew().EndEdit()
            Next
        End If
        check_joinok()
        If joinmode = "m" Then
            ' The stored join type is turned back into its index to check the matching option.
            Select Case jtype_toint(passjoin.jointype)
                Case 0 : optjtype_0.Checked = True
                Case 1 : optjtype_1.Checked = True
                Case 2 : optjtype_2.Checked = True
                Case 3 : optjtype_3.Checked = True
            End Select
        End If
        ' Row 0 is selected, so CurrentRowChanged loads its operator and functions into the combos
        ' and the lists fill it at once.
        If xgjoin.DataRows.Count > 0 Then xgjoin.CurrentRow = xgjoin.DataRows(0)
tdone:
        Exit Sub
erend:
        MsgBox("Error in dbajoin_load: " & Err.Description)
    End Sub
    Private Sub dbajoin_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        window_savepos_simple(Me, 1, 3, False, 0, 0)
    End Sub

    ''' <summary>
    ''' Writes the clicked from column into the current row's cell 0 and its Tag. fromtype is
    ''' cleared first, so any early exit leaves it empty rather than stale.
    ''' </summary>
    Private Sub lsttabfrom_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lsttabfrom.SelectedIndexChanged


        On Error GoTo erend
        fromtype = ""
        If xgjoin.CurrentRow Is Nothing = True Then Exit Sub
        If TypeOf xgjoin.CurrentRow Is Xceed.Grid.DataRow = False Then Exit Sub
        Dim r As Xceed.Grid.DataRow
        Dim c As QTabCol
        r = xgjoin.CurrentRow()
        If lsttabfrom.SelectedIndex < 0 Then Exit Sub
        Dim lio As ListItemObj = lsttabfrom.SelectedItem
        c = lio.Data
        r.Cells(0).Value = c.Colname
        r.Cells(0).Tag = c
        show_col_info(statcol, 0, 0, c)
        fromtype = c.coltype
        frame1.Enabled = True
        ' With the "same" option, the to list is refiltered to columns of the newly chosen type.
        If optshowto_same.Checked = True Then build_tocols()
        check_joinok()
tdone:
        Exit Sub
erend:
        err_msg_simple("lsttabfrom", Err.Description, "")
    End Sub
    ''' <summary>
    ''' Writes the clicked to column into cell 1 and its Tag, then rebuilds the right function combo
    ''' for that column's type before recording totype.
    ''' </summary>
    Private Sub lsttabto_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lsttabto.SelectedIndexChanged
        On Error GoTo erend
        If lsttabto.SelectedIndex < 0 Then Exit Sub
        If xgjoin.CurrentRow Is Nothing = True Then Exit Sub
        If TypeOf xgjoin.CurrentRow Is Xceed.Grid.DataRow = False Then Exit Sub
        Dim r As Xceed.Grid.DataRow
        Dim c As QTabCol
        r = xgjoin.CurrentRow()
        Dim lio As ListItemObj = lsttabto.SelectedItem()
        If lio Is Nothing Then seterr("lto1") : Exit Sub
        c = lio.Data
        r.Cells(1).Value = c.Colname
        r.Cells(1).Tag = c
        build_func_combobox(db, cmbrfunc, c.coltype, False, "", False)
        frame3.Enabled = True
        show_col_info(statcol, 0, 0, c)
        check_joinok()
        frame3.Enabled = True
        totype = c.coltype
        ' With the "same" option, the from list is refiltered to the new to type.
        If optshowfrom_same.Checked = True Then build_fromcols()
tdone:
        Exit Sub
erend:
        err_msg_simple("lsttabto", Err.Description, "")
    End Sub
    Private Sub optshowto_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optshowto_all.CheckedChanged, optshowto_same.CheckedChanged
        ' The Checked test matters because both options of a pair raise the event on a switch, and
        ' only the newly checked one should rebuild the list.
        If eventSender.Checked Then build_tocols()
    End Sub
    Private Sub optshowfrom_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optshowfrom_all.CheckedChanged, optshowfrom_same.CheckedChanged
        If eventSender.Checked Then build_fromcols()
    End Sub


    Private Sub unused_txtfromcol_Click(ByRef index As Short)

    End Sub
    ''' <summary>
    ''' Remembers the row in selcol and loads its Op, LFunc and Rfunc into the combos. Setting each
    ''' combo's text fires its TextChanged handler, which writes the same value back into the
    ''' current row.
    ''' </summary>
    Sub setcol(ByRef r As Xceed.Grid.Row)
        If r Is Nothing Then Exit Sub
        If (TypeOf r Is Xceed.Grid.DataRow) = False Then Exit Sub
        Dim dr As Xceed.Grid.DataRow
        dr = r
        selcol = dr
        cmbop.Text = dr.Cells(2).Value
        cmblfunc.Text = dr.Cells(3).Value
        cmbrfunc.Text = dr.Cells(4).Value
    End Sub
    Private Sub unused_txttocol_Click(ByRef index As Short)

    End Sub
    ''' <summary>
    ''' Writes a trace entry tagged with errcode, and only when dbug is on; the calling routine
    ''' still exits quietly.
    ''' </summary>
    Private Sub seterr(ByVal errcode As String)
        If dbug Then mod_trace("dbajoin hit exception " & errcode, "", "", "", "", "", "", "", "")
    End Sub
    Private Sub dbajoin_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MdiChildActivate

    End Sub
    ''' <summary>
    ''' On every row change the combos, the column types and the to list are reloaded from the new
    ''' row. Because set_type1 skips rows without a to column tag, a blank row keeps the previous
    ''' row's types for filtering.
    ''' </summary>
    Private Sub xgjoin_CurrentRowChanged(ByVal sender As Object, ByVal e As EventArgs) Handles xgjoin.CurrentRowChanged
        Dim r As Xceed.Grid.Row = xgjoin.CurrentRow
        setcol(r)
        xgjoin.CurrentRow = r
        set_type1(xgjoin.CurrentRow())
        build_tocols()
    End Sub

    Private Sub comup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comup.Click
        swap_rows(xgjoin, xgjoin.CurrentRow, True)
    End Sub
    ''' <summary>
    ''' Moves a condition up or down by swapping every cell's value and Tag with the next row in
    ''' that direction, then making that neighbour current so the selection follows the moved
    ''' condition. For example, moving row 2 up swaps it with row 1, and row 1 becomes current.
    ''' Nothing moves at either end of the grid or when either row is blank.
    ''' </summary>
    Sub swap_rows(ByVal xg As Xceed.Grid.GridControl, ByVal r As Xceed.Grid.Row, ByVal moveup As Boolean)
        If r Is Nothing Then Exit Sub
        If (TypeOf r Is Xceed.Grid.DataRow) = False Then Exit Sub
        Dim dr As Xceed.Grid.DataRow = r
        Dim dr2 As Xceed.Grid.DataRow
        If moveup = True Then
            If dr.Index = 0 Then Exit Sub
            dr2 = xg.DataRows(dr.Index - 1)
        Else
            If dr.Index >= xg.DataRows.Count - 1 Then Exit Sub
            dr2 = xg.DataRows(dr.Index + 1)
        End If
        Dim i As Short
        Dim tmp_val As String
        Dim tmp_tag As Object
        Dim mxi As Short
        mxi = xg.Columns.Count - 1
        If xg_row_blank(dr2) Then Exit Sub
        If xg_row_blank(dr) Then Exit Sub
        For i = 0 To mxi
            tmp_val = dr2.Cells(i).Value
            tmp_tag = dr2.Cells(i).Tag
            dr2.Cells(i).Value = dr.Cells(i).Value
            dr2.Cells(i).Tag = dr.Cells(i).Tag
            dr.Cells(i).Value = tmp_val
            dr.Cells(i).Tag = tmp_tag
        Next
        xg.CurrentRow = dr2
    End Sub
    Private Sub comdown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdown.Click
        swap_rows(xgjoin, xgjoin.CurrentRow, False)
    End Sub
    ''' <summary>
    ''' True only when every cell's value compares equal to the empty string; the first non-empty
    ''' cell returns False.
    ''' </summary>
    Function xg_row_blank(ByVal dr As Xceed.Grid.DataRow) As Boolean
        xg_row_blank = False
        For Each c As Xceed.Grid.Cell In dr.Cells
            If c.Value <> "" Then Exit Function
        Next
        Return True
    End Function

    Private Sub dbajoin_LostFocus(sender As Object, e As EventArgs) Handles MyBase.LostFocus

    End Sub
End Class
