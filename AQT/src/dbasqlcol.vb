' Edits one entry of a query builder's select list: either a table column with an optional
' function, or a free-typed literal expression, plus an alias, a GROUP BY position and ORDER BY
' settings. load_info copies passcol (or nothing, when adding) into the working QCol `col` and
' fills the controls. Control events then set `changed` and rebuild the preview in txtexpr through
' build_expr. save_changes writes the controls back into `col` and either adds it to QB or copies
' it onto passcol and notifies fgui. The Prev/Next menus save the current entry, step
' dbasqlcol_colid through fgui's sorted grid rows and reload, while QB, db and groupquery are read
' during Load.
Option Strict Off
Option Explicit On
Imports Xceed.Grid
Friend Class dbasqlcol
	Inherits System.Windows.Forms.Form
	
	Dim setting_up As Boolean 'flag that a set_up process is being carried out (cmbcols etc should not call their SelectChanged handler)
	Public QB As aqtQB
	Public db As AQTDatabase
	Public groupquery As Boolean
	''' <summary>
	''' Column being edited when dbasqlcol_calltype is "m"; save_changes copies the edits into it
	''' with SetValue, and goto_prev_next replaces it with the QCol tagged on the newly chosen grid
	''' row.
	''' </summary>
	Public passcol As QCol
	''' <summary>
	''' Working copy rebuilt by every load_info, so edits reach passcol or QB only when save_changes
	''' runs.
	''' </summary>
	Private col As QCol
	
	Private selected_tab As QTab
	''' <summary>
	''' Stays Nothing until a column is picked, which keeps OK disabled outside literal mode and
	''' stops build_expr from producing an expression.
	''' </summary>
	Private selected_tabcol As QTabCol
	
	''' <summary>
	''' 1-based position of the edited entry; compared with QB.QCols.Count to enable the menus, and
	''' used minus one as an index into the grid's sorted rows.
	''' </summary>
	Public dbasqlcol_colid As Short
	Public fgui As dbagui
	
	''' <summary>
	''' Set by almost every control handler; save_changes writes nothing unless it is true, and
	''' load_info clears it last so that filling the controls does not count as an edit.
	''' </summary>
	Private changed As Boolean
	Public optsql_sortcols As Boolean
    
    ''' <summary>
    ''' Adds every column of tab, each wrapped with its QTabCol, and selects the one equal to
    ''' tabcol; when none matches, for example tabcol is Nothing, index 0 stays and the first column
    ''' is selected, which raises SelectedIndexChanged.
    ''' </summary>
    Private Sub load_cols(ByRef tab As QTab, ByRef tabcol As QTabCol)
        
        Dim i As Short
        Dim newitem As ListItemObj
        
        i = 0
        cmbcols.Items.Clear()

        For Each tcol As QTabCol In tab.Cols
            newitem = New ListItemObj(tcol.Colname, tcol)
            cmbcols.Items.Add(newitem)
            If Equals(tcol, tabcol) Then
                i = cmbcols.Items.Count - 1
            End If
        Next
        cmbcols.SetSelected(i, True)
        
    End Sub
    
    ''' <summary>
    ''' Literal mode copies the chosen text as is; otherwise the column name is combined with the
    ''' function text, the table's correlation name, table name and the number of query tables by
    ''' sql_format_colname_simple.
    ''' </summary>
    Private Sub build_expr()
        
        If chkliteral.Checked Then
            txtexpr.Text = cmbfuncs.Text
        Else
            If selected_tabcol Is Nothing Then
                Exit Sub
            End If

            With selected_tabcol.Tab
                txtexpr.Text = sql_format_colname_simple(db, selected_tabcol.Colname, .Correl, cmbfuncs.Text, .TabName, QB.QTabs.Count, 0)
            End With
        End If

        ' The alias is appended in both modes, formatted by format_col_name, giving "<expression>
        ' as <alias>".
        If txtcolas.Text <> "" Then
            txtexpr.Text = txtexpr.Text & " as " & format_col_name(db, txtcolas.Text, False, False)
        End If

    End Sub
    
    ''' <summary>
    ''' OK needs a chosen column in column mode, or non-empty expression text in literal mode.
    ''' </summary>
    Private Sub checkok()
        If Not chkliteral.Checked Then
            comok.Enabled = Not (selected_tabcol Is Nothing)
        Else
            comok.Enabled = (Len(txtexpr.Text) > 0)
        End If
    End Sub
    
    ''' <summary>
    ''' Both menus are off when adding; otherwise they stop at the ends, e.g. with 3 columns and
    ''' colid 3, Prev is on and Next is off.
    ''' </summary>
    Private Sub checkprevnext()
        menprev.Enabled = Not (dbasqlcol_calltype = "a" Or dbasqlcol_colid = 1)
        mennext.Enabled = Not (dbasqlcol_calltype = "a" Or dbasqlcol_colid = QB.QCols.Count)
    End Sub
    
    Private Sub save_changes()
        On Error GoTo err_save_changes

        ' Clearing the flag first means a repeated call, such as Next followed by OK with no
        ' further edits, writes nothing twice.
        If Not changed Then Exit Sub
        changed = False

        ' The previous table column loses its insql mark before the chosen one gets it, so an
        ' unchanged column is cleared and then set again below.
        If dbasqlcol_calltype = "m" And Not passcol Is Nothing Then
            If passcol.TabCol IsNot Nothing Then
                passcol.TabCol.insql = False
            End If
        End If
        If Not chkliteral.Checked Then
            col.TabCol = selected_tabcol
            If selected_tabcol IsNot Nothing Then selected_tabcol.insql = True
            col.Func = cmbfuncs.Text
        Else
            col.TabCol = Nothing
            col.Func = txtexpr.Text
        End If
        col.asname = txtcolas.Text
        If groupquery Then
            ' Val turns empty or non-numeric text into 0.
            col.GroupOrder = Val(txtgby.Text)
        End If
        ' Sort settings are kept only for a positive order; otherwise the entry is reset to no
        ' sorting, ascending and shown in the select list.
        If Val(txtoby.Text) > 0 Then
            col.SortOrder = Val(txtoby.Text)
            col.SortAsc = _optordasc_0.Checked
            col.ShowCol = chkorddisp.Checked

        Else
            col.SortOrder = Nothing
            col.SortAsc = True
            col.ShowCol = True
        End If

        ' Adding appends the new QCol to the builder; modifying updates passcol in place and asks
        ' fgui to refresh its column expression.
        If dbasqlcol_calltype = "a" Then
            QB.AddCol((col))
        Else
            passcol.SetValue(col)
            fgui.change_colexpression()

        End If
        Exit Sub

' An error reports through err_msg_simple and skips the remaining steps, with changed already
' cleared.
err_save_changes:
        err_msg_simple("save_changes", Err.Description, "")
    End Sub
    
    Private Sub chkorddisp_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkorddisp.CheckStateChanged
        changed = True
    End Sub
    
    Private Sub cmbcols_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbcols.SelectedIndexChanged
        ' Ignored while nothing is selected or while setting_up is true.
        If cmbcols.SelectedIndex = -1 Or setting_up Then Exit Sub
        changed = True
        selected_tabcol = DirectCast(cmbcols.SelectedItem, ListItemObj).Data
        checkok()
        stattab.Items(0).Text = selected_tabcol.Colname
        stattab.Items(1).Text = selected_tabcol.coltype
        stattab.Items(2).Text = selected_tabcol.coldesc
        ' The function list depends on the column type; the last flag is true only in a group
        ' query when col has no GROUP BY position (GroupOrder 0), read from col rather than from
        ' txtgby.
        build_func_combobox(db, cmbfuncs, selected_tabcol.coltype, groupquery And col.GroupOrder = 0, "", False)
        build_expr()
    End Sub
    
    Private Sub cmbfuncs_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbfuncs.TextChanged
        ' Typing into the combo is handled the same as picking an item from it.
        cmbfuncs_SelectedIndexChanged(cmbfuncs, New System.EventArgs())
    End Sub
    
    Private Sub cmbfuncs_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbfuncs.SelectedIndexChanged
        checkok()
        build_expr()
        changed = True
    End Sub
    
    Private Sub cmbtabs_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbtabs.SelectedIndexChanged
        If cmbtabs.SelectedIndex = -1 Or setting_up Then Exit Sub
        changed = True
        ' A new table reloads its columns with no preselection, so load_cols selects its first
        ' column.
        selected_tab = DirectCast(cmbtabs.SelectedItem, ListItemObj).Data
        If Not selected_tab Is Nothing Then
            load_cols(selected_tab, Nothing)
            checkok()
        End If
    End Sub
    
    Private Sub comcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcancel.Click
        Me.Close()
    End Sub

    Private Sub comdetail_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdetail.Click

        ' The function text travels to dbatxtdetail through the shared txtdetail variable and is
        ' read back after the dialog closes, whether or not it was edited.
        txtdetail = cmbfuncs.Text
        dbatxtdetail.ShowDialog()
        cmbfuncs.Text = txtdetail
    End Sub

    Private Sub cominc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cominc.Click
        MsgBox("For some databases it is possible to ORDER BY a column but not have it in the SELECT list. This box specifies whether or not the column is to be in the SELECT list.")

    End Sub
    
	
	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        ' save_changes only writes when something changed.
        save_changes()
        Me.Close()
    End Sub
	
	Private Sub comref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comref.Click
        ' Rebuilds col from passcol, discarding unsaved edits.
        load_info()
    End Sub
	
	Private Sub Form_Initialize_Renamed()
	End Sub
	
	''' <summary>
	''' Group-by controls follow groupquery, and the saved window position is restored before the
	''' controls are filled.
	''' </summary>
	Private Sub dbasqlcol_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		initialise_form(Me, False)
		Label7.Enabled = groupquery
        txtgby.Enabled = groupquery
        window_setpos_simple(Me, 1, 2, "", False, False, 0, 0, 0, 0, False)
        load_info()
        init_menubar(MainMenu1)
	End Sub
    
    Sub load_info()
        On Error GoTo err_load_info
        Dim tab As QTab

        ' A fresh QCol per load keeps values from a previously shown entry from carrying over.
        col = New QCol(QB)
        If dbasqlcol_calltype = "m" Then col.SetValue(passcol)
        ' Shows the entry's own table, otherwise the query's first table (Item is 1-based here).
        If Not col.TabCol Is Nothing Then
            tab = col.TabCol.Tab
        Else
            If QB.QTabs.Count > 0 Then
                tab = QB.QTabs.Item(1)
            End If
        End If
        build_tab_combobox(cmbtabs, QB.QTabs, tab, Nothing)
        If Not tab Is Nothing Then load_cols(tab, col.TabCol)
        txtcolas.Text = col.asname

        If groupquery Then
            txtgby.Text = col.GroupOrder
        Else
            txtgby.Text = ""
        End If
        If col.SortOrder > 0 Then
            txtoby.Text = col.SortOrder
            _optordasc_0.Checked = col.SortAsc
            chkorddisp.Checked = col.ShowCol
        Else
            txtoby.Text = ""
            _optordasc_0.Checked = True
            cominc.Enabled = False
            chkorddisp.CheckState = System.Windows.Forms.CheckState.Checked
        End If
        ' This overrides the Enabled value set in either branch above: the info button is
        ' available only when the column is hidden from the select list.
        cominc.Enabled = (chkorddisp.CheckState = System.Windows.Forms.CheckState.Unchecked)

        ' A modified entry with no table column is shown as a literal; checking chkliteral fires
        ' its handler, which clears txtexpr, so the expression is written after it.
        If col.TabCol Is Nothing And dbasqlcol_calltype = "m" Then
            chkliteral.Checked = True
            cmbfuncs.Text = ""
            txtexpr.Text = RTrim(col.Func)
        Else

            chkliteral.Checked = False
            cmbfuncs.Text = RTrim(col.Func)
            
        End If

        setting_up = False

        ' Table and column can be changed only when adding; this runs after the chkliteral handler
        ' so it takes precedence.
        cmbtabs.Enabled = (dbasqlcol_calltype = "a")
        cmbcols.Enabled = (dbasqlcol_calltype = "a")
        checkok()
        checkprevnext()
        ' Cleared last because the assignments above fire handlers that set it.
        changed = False

        Exit Sub

err_load_info:
        err_msg_simple("load_info", Err.Description, "")
    End Sub
    
    Private Sub lstconst_Click()
        
    End Sub
    
    Private Sub Frame2_DragDrop(ByRef source As Control, ByRef x As Single, ByRef y As Single)
    End Sub
    
    Private Sub lstvars_Click()
        
    End Sub
	
	Private Sub dbasqlcol_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Remembers the window position for the next Load.
        window_savepos_simple(Me, 1, 2, False, 0, 0)
    End Sub
	Public Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub
	
	Public Sub menhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menhelp.Click
        show_help(240)
    End Sub
	
	Public Sub mennext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mennext.Click
        On Error GoTo err_mennext

        ' The current entry is saved only when OK is enabled, i.e. when it is complete enough to
        ' accept.
        If dbasqlcol_colid < QB.QCols.Count Then
            If comok.Enabled Then
                save_changes()
            End If
            dbasqlcol_colid = dbasqlcol_colid + 1
            goto_prev_next()
        End If
        Exit Sub

err_mennext:
        err_msg_simple("next", Err.Description, "")
    End Sub
	
	Public Sub menprev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menprev.Click
		If dbasqlcol_colid > 1 Then
			If comok.Enabled Then
                save_changes()
            End If
            dbasqlcol_colid = dbasqlcol_colid - 1
			goto_prev_next()
		End If
	End Sub
	
    ''' <summary>
    ''' The row range is checked against the grid, not QB.QCols; colid 2 picks sorted row index 1,
    ''' whose Tag becomes passcol before reloading.
    ''' </summary>
    Private Sub goto_prev_next()
        If dbasqlcol_colid >= 1 And dbasqlcol_colid <= fgui.getXGCols.DataRows.Count Then
            Dim selrow As Xceed.Grid.DataRow = fgui.getXGCols().GetSortedDataRows(False).Item(dbasqlcol_colid - 1)
            fgui.getXGCols().CurrentRow = selrow
            passcol = selrow.Tag
            load_info()
        End If
    End Sub
	
	Private Sub optordasc_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optordasc_1.CheckedChanged, _optordasc_0.CheckedChanged
		' Both option buttons share this handler; only the newly checked one sets changed, so one
		' toggle counts once.
		If eventSender.Checked Then
			changed = True
		End If
        
    End Sub
	
	Private Sub optqtype_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
		
	End Sub
	
	Private Sub txtcolas_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtcolas.TextChanged
        ' In literal mode the alias does not rebuild the expression text.
        If Not chkliteral.Checked Then build_expr()
        changed = True
    End Sub
	
	Private Sub txtexpr_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtexpr.TextChanged
		' Any expression text enables OK in either mode, but only literal-mode edits count as a
		' change.
		comok.Enabled = (Len(txtexpr.Text) > 0)
		If chkliteral.Checked Then changed = True
	End Sub
	
	Private Sub txtgby_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtgby.Leave
		' Non-numeric or zero input becomes blank; "3x" becomes "3" because Val reads leading
		' digits.
		txtgby.Text = CStr(IIf(Val(txtgby.Text) = 0, "", Val(txtgby.Text)))
		changed = True
	End Sub
	
	Private Sub txtoby_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtoby.TextChanged
		' Ordering controls need a positive order; a zero or blank order forces the column to be
		' displayed.
		frame1.Enabled = Len(txtoby.Text) > 0
        chkorddisp.Enabled = Val(txtoby.Text) > 0
        cominc.Enabled = Val(txtoby.Text) > 0
		If Val(txtoby.Text) = 0 Then
            chkorddisp.CheckState = System.Windows.Forms.CheckState.Checked
        End If
        changed = True
    End Sub
	
	Private Sub txtoby_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtoby.Leave
		' Normalises the number, e.g. "02" becomes "2", and blank or zero becomes "".
		txtoby.Text = CStr(Val(txtoby.Text))
		If txtoby.Text = "0" Then txtoby.Text = ""
	End Sub
	
    Private Sub VScroll1_Change(ByVal newScrollValue As Integer)
        ' The scroll value is negated so that moving up raises the number, e.g. -3 gives "3"; col
        ' is updated at once because the function list depends on GroupOrder.
        txtgby.Text = CStr(newScrollValue * -1)
        changed = True
        col.GroupOrder = Val(txtgby.Text)
        If Not chkliteral.Checked AndAlso Not selected_tabcol Is Nothing Then
            build_func_combobox(db, cmbfuncs, selected_tabcol.coltype, groupquery And col.GroupOrder = 0, "", False)
        End If
    End Sub
	Private Sub VScroll2_Change(ByVal newScrollValue As Integer)
        On Error GoTo err_vscroll2
		txtoby.Text = CStr(newScrollValue * -1)
        Exit Sub

err_vscroll2:
        err_msg_simple("VScroll2_Change", Err.Description, "")
    End Sub
	Private Sub VScroll1_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll1.Scroll
		' Only the end of a scroll applies the value, not each intermediate step.
		Select Case eventArgs.Type
			Case System.Windows.Forms.ScrollEventType.EndScroll
                VScroll1_Change(eventArgs.NewValue)
        End Select
	End Sub
	Private Sub VScroll2_Scroll(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ScrollEventArgs) Handles VScroll2.Scroll
		Select Case eventArgs.Type
			Case System.Windows.Forms.ScrollEventType.EndScroll
                VScroll2_Change(eventArgs.NewValue)
        End Select
	End Sub

    Private Sub chkliteral_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkliteral.CheckedChanged
        Dim literal As Boolean = chkliteral.Checked
        ' Leaving literal mode empties the function list until a column is chosen again; entering
        ' it lists the available constants, with groupquery passed to the builder.
        If literal = False Then
            cmbfuncs.Items.Clear()
            sstatmsg.Text = ""
            Label1.Text = "Column Function"
        Else
            'populate combobox with available consts
            build_constants_combobox(db, cmbfuncs, "all", groupquery)
            sstatmsg.Text = "Select an Expression, or type one into the Column Expression box"
            Label1.Text = "Expression"
        End If
        cmbtabs.Enabled = Not literal
        cmbcols.Enabled = Not literal
        ' The expression box is editable only in literal mode; the expression is cleared on every
        ' switch.
        txtexpr.ReadOnly = Not literal
        txtexpr.Text = ""
        checkok()
        changed = True
    End Sub

    Private Sub btnsuns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsuns.Click
        ' Does a subselect into the txtexpr field.

        Dim expr As String = ""     ' default to nothing passed

        Try
            ' get either txtbox text or cmbfuncs.text and see if it looks like a SELECT
            Dim str As String
            If chkliteral.Checked Then
                str = txtexpr.Text
            Else
                str = cmbfuncs.Text.Trim   ' hopefully holds subselect causing this
            End If
            ' The dialog is pre-filled only when the text starts with "(" and ModString.IsSelect
            ' accepts it; otherwise it opens empty.
            If str.StartsWith("(") Then
                If ModString.IsSelect(str.Trim, 2) Then expr = str
            End If

            dbawheresub.pass_sql = expr

            dbawheresub.pass_rc = 0
            dbawheresub.qb = QB
            dbawheresub.db = db

            dbawheresub.IsWhereClause = False
            dbawheresub.ShowDialog()

            ' A pass_rc of 1 means the dialog returned an expression, which goes to txtexpr in
            ' literal mode or into the function text otherwise.
            If dbawheresub.pass_rc = 1 Then
                If chkliteral.Checked Then
                    txtexpr.Text = dbawheresub.pass_sql
                Else
                    cmbfuncs.Text = dbawheresub.pass_sql
                    build_expr()
                End If
                changed = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btncase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncase.Click

        Dim expr As String = ""     ' default to nothing passed      

        Try
            ' get either txtbox text or cmbfuncs.text and see if it looks like a SELECT
            Dim str As String
            If chkliteral.Checked Then
                str = txtexpr.Text
            Else
                str = cmbfuncs.Text.Trim   ' hopefully holds subselect causing this
            End If

            If str.StartsWith("(") Then
                If ModString.IsSelect(str.Trim, 2) Then expr = str
            End If
            ' With a column selected, the text is passed through replace_colon with that column's
            ' name before going to the CASE dialog, and the column itself is passed as
            ' pass_tabcol.
            If Not (selected_tabcol Is Nothing) Then
                If Not (selected_tabcol Is Nothing) Then str = replace_colon(str, selected_tabcol.Colname)
            End If

            ' Pass what we have done so far to the Case window:
            dbasqlcase.pass_sql = str

            dbasqlcase.pass_rc = 0
            dbasqlcase.pass_tabcol = selected_tabcol    ' do this so we dont prompt for col.
            dbasqlcase.qb = QB
            dbasqlcase.db = db

            dbasqlcase.ShowDialog()

            ' As with the subselect dialog, the result is applied only when pass_rc is 1.
            If dbasqlcase.pass_rc = 1 Then
                If chkliteral.Checked Then
                    txtexpr.Text = dbasqlcase.pass_sql
                Else
                    cmbfuncs.Text = dbasqlcase.pass_sql
                    build_expr()
                End If
                changed = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
