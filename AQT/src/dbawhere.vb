' Builds or edits one WHERE condition for a query: the user picks a table and column, or types a
' free-text expression, then an optional function, an operator and one or two values. Nearly every
' control change runs set_clause, which copies the controls into the working QWhere wc and shows
' its generated text in txtclause. load_where fills the controls from wc while dbawhere_setting_up
' is True, so the change handlers return early instead of overwriting wc. pass_where_action picks
' the mode: "n" adds new clauses through QB and fgui, or through fsql, and "m" copies wc back into
' passwhere on save. In modify mode the Next and Prev menus step through the clauses in the grid's
' sorted order, using dbawhere_num.
Option Strict Off
Option Explicit On
Friend Class dbawhere
	Inherits System.Windows.Forms.Form

    'User selection of a column and operator for a where clause.
    Dim sql_where_count As Short
	''' <summary>
	''' 1-based position of passwhere within QB.QWheresSorted, set by load_where in modify mode; 0
	''' means no position, which disables Prev and Next and skips the save on menu Close.
	''' </summary>
	Dim dbawhere_num As Short

    Public fgui As dbagui
    Public fsql As dbasql
    ''' <summary>
    ''' True while load_where fills the controls; handlers that check it return early, so the
    ''' filling neither marks the form changed nor rebuilds wc.
    ''' </summary>
    Dim dbawhere_setting_up As Boolean
    ''' <summary>
    ''' "V" when the value list came from column data and "C" when it came from constants; "C" stops
    ''' format_val and the IN dialog from wrapping values in to_date.
    ''' </summary>
    Dim lstvaltype As String
    Public QB As aqtQB
    Public QOpt As QOptions
    Dim selected_tab As QTab
    Dim selected_col As QTabCol
    Dim selected_coltype As String
    ''' <summary>
    ''' The caller's clause being modified; it changes only when save_changes or goto_prev_next
    ''' copies into or out of it.
    ''' </summary>
    Public passwhere As QWhere
    ''' <summary>
    ''' Working copy that every control edit writes to; it is copied back into passwhere or handed
    ''' to QB only by save_changes.
    ''' </summary>
    Public wc As QWhere

    ''' <summary>
    ''' Placeholder shown in an empty value box; set_clause strips it from the clause text, and
    ''' getval, get_values and comin treat it as an empty value.
    ''' </summary>
    Const ENTER_VALUE_HERE As String = "Enter value here"

    Public db As AQTDatabase
    Public groupquery As Boolean 'Have we got a Group By clause or aggregate functions?
    ''' <summary>
    ''' Set by user edits; save_changes does nothing while it is False, and load_where clears it
    ''' after its own set_clause call.
    ''' </summary>
    Dim changed As Boolean
    Public optsql_sortcols As Boolean
    ''' <summary>
    ''' True when the first value box is the current target; getval and setval read and write that
    ''' box, and get_values drops down the matching list.
    ''' </summary>
    Dim showingval1 As Boolean
    ''' <summary>
    ''' pass_sql and pass_rc are exchanged with the IN-list dialog; only a pass_rc of 1 after the
    ''' dialog closes replaces the value text.
    ''' </summary>
    Public pass_sql As String
    Public pass_rc As Integer

    ''' <summary>
    ''' Rebuilds the list used by the Other operator option. LIKE is offered only for type "C", so
    ''' the Tag, which holds the item count before the fixed operators, is "1" for character columns
    ''' and "0" otherwise. The Starts With and Contains options are enabled only for "C".
    ''' </summary>
    Private Sub build_ops(ByRef coltype As String)
        cmbop.Items.Clear()
        If coltype = "C" Then cmbop.Items.Add("LIKE")
        cmbop.Tag = cmbop.Items.Count.ToString
        cmbop.Items.Add(">=")
        cmbop.Items.Add("<=")
        cmbop.Items.Add("<>")
        cmbop.Items.Add("!=")
        cmbop.Items.Add("EXISTS")

        optstarts.Enabled = coltype = "C"
        optcontains.Enabled = coltype = "C"
    End Sub
    ''' <summary>
    ''' Fills cmbcols with ListItemObj entries that pair each column name with its QTabCol. When
    ''' chkqcols is checked only columns with insql are listed. The entry named colname is selected;
    ''' otherwise the first one is. For example, if colname matches the second of three listed
    ''' columns, index 1 is selected. An empty list clears the text.
    ''' </summary>
    Private Sub load_cols(ByRef tab As QTab, ByVal colname As String)
        Dim tc As QTabCol
        Dim cval As String
        Dim selcnt As Integer
        Dim add_col As Boolean
        On Error GoTo lc_err

        selcnt = -1
        cmbcols.Items.Clear()
        If tab Is Nothing Then Exit Sub
        For Each tc In tab.Cols
            add_col = True
            If chkqcols.Checked Then add_col = tc.insql
            If add_col Then
                cval = tc.Colname
                cmbcols.Items.Add(New ListItemObj(cval, tc))
                If cval = colname Then selcnt = cmbcols.Items.Count - 1
            End If
        Next
        ' No name match, or colname was "", so fall back to the first column.
        If selcnt = -1 And cmbcols.Items.Count > 0 Then selcnt = 0
        If selcnt >= 0 Then
            cmbcols.SelectedIndex = selcnt
        Else
            cmbcols.Text = ""
        End If
        Exit Sub
lc_err:
        err_msg_simple("lc", Err.Description)
    End Sub
    ''' <summary>
    ''' Regenerates the clause preview from the controls and decides whether OK and Another are
    ''' enabled. In column mode it copies the column, function, operator and values into wc. NOT is
    ''' folded into the operator where possible, so NOT with "&lt;" and value 5 becomes "&gt;= 5"
    ''' with opnot cleared.
    ''' </summary>
    Private Sub set_clause()
        Dim tab As QTab
        Dim clause_is_complete As Boolean
        On Error GoTo qtc_err

        ' Skipped during load_where; load_where calls this once itself after clearing the flag.
        If dbawhere_setting_up Then Exit Sub
        If chknocol.Checked = False And (selected_tab Is Nothing Or selected_col Is Nothing) Then Exit Sub

        clause_is_complete = True
        ' Refreshes the navigation menus on each pass, so they follow dbawhere_num after a move.
        set_prev_next()

        If chknocol.Checked = False Then
            If selected_tab Is Nothing Or selected_col Is Nothing Then Exit Sub
            tab = selected_tab
            wc.tabcol = selected_col
            wc.func = cmbfunc.Text
            wc.op = getop()
            get_values()
            wc.opnot = chknot.Checked
            ' The null option overrides the operator with "is" and value "NULL"; load_where reads
            ' that pair back into optnull.
            If optnull.Checked Then
                wc.op = "is"
                wc.value1 = "NULL"
            End If
            If chknot.Checked Then
                If wc.op = "<" Then
                    wc.op = ">="
                    wc.opnot = False
                ElseIf wc.op = ">" Then
                    wc.op = "<="
                    wc.opnot = False
                End If
            End If
            ' EXISTS is accepted only when the value parses as a subselect, such as "(select 1
            ' from t)".
            If wc.op.ToUpper = "EXISTS" And Not is_subselect(wc.value1) Then
                statmsg1.Text = "EXISTS can only be used with a SubSelect"
                clause_is_complete = False

            End If
            txtclause.Text = wc.GenWhereClause
            ' Removes the placeholder so it never appears in the clause text.
            txtclause.Text = txtclause.Text.Replace(ENTER_VALUE_HERE, "")
            ' When the status text starts with "Note:" (set by the function handler) this check is
            ' passed over; the ElseIf then clears that note if nothing else failed, so the next
            ' call checks again.
            If (Len(txtclause.Text) = 0 Or Len(wc.value1) = 0 Or selected_col Is Nothing) And strLeft(statmsg.Items(0).Text, 5) <> "Note:" Then
                statmsg1.Text = "Where Clause not complete. Specify a Table/Column, Operator and Value"
                clause_is_complete = False
            ElseIf clause_is_complete Then
                statmsg.Items(0).Text = ""
            End If
        Else
            'User has typed directly into the Where text box
            wc.value1 = txtclause.Text
            wc.value2 = ""
            clause_is_complete = Len(txtclause.Text) > 0

            statmsg1.Text = "Type your Where Clause directly into the Where Clause box. This must be an expression which returns TRUE or FALSE."
        End If
        comok.Enabled = clause_is_complete
        ' Another is never enabled in modify mode.
        comanother.Enabled = clause_is_complete And pass_where_action <> "m"

        Exit Sub
qtc_err:
        err_msg_simple("set_clause", Err.Description)
    End Sub
    Private Sub set_subselect()

    End Sub
    Private Sub set_subselect_value(ByVal inquery As String)

    End Sub
    Public Sub set_value()

    End Sub
    ''' <summary>
    ''' Maps the checked option button to an operator string. Other returns whatever is in cmbop,
    ''' and no checked option returns "". The null option's "is null" is replaced with "is" in
    ''' set_clause.
    ''' </summary>
    Public Function getop() As String
        If opts.Checked Then
            getop = "="
        ElseIf optgt.Checked Then
            getop = ">"
        ElseIf optlt.Checked Then
            getop = "<"
        ElseIf optstarts.Checked Then
            getop = "STARTS WITH"
        ElseIf optcontains.Checked Then
            getop = "CONTAINS"
        ElseIf optbt.Checked Then
            getop = "BETWEEN"
        ElseIf optin.Checked Then
            getop = "IN"
        ElseIf optother.Checked Then
            getop = cmbop.Text
        ElseIf optnull.Checked Then
            getop = "is null"
        Else
            getop = ""
        End If
    End Function
    Public Sub splitup_inlist(ByVal inval As String)

    End Sub
    ''' <summary>
    ''' Shows the column's details in stattab, shows the to_date checkbox only when db.aqt_type is
    ''' "O" and the type starts with DATE, then rebuilds the function list for the having state and
    ''' the operator list for the column type's group.
    ''' </summary>
    Private Sub set_col_info()
        'Get the column info and build the funcs combobox
        On Error GoTo qcf_err

        If selected_col Is Nothing Then Exit Sub
        show_col_info(stattab, 0, 0, selected_col)
        chktdate.Visible = db.aqt_type = "O" And strLeft(selected_coltype, 4) = "DATE"

        Dim qot As String = ""
        ' With an empty value, set_chkquotes_ decides quoting from the column type alone.
        set_chkquotes_(qot, selected_coltype)

        build_func_combobox(db, cmbfunc, selected_coltype, wc.having, "")
        ' The type is passed through col_type_rev and col_type2 to reach the group code that
        ' build_ops tests against "C".
        build_ops(col_type2(col_type_rev(db.db_group, selected_coltype)))

        Exit Sub
qcf_err:
        err_msg_simple("sci", Err.Description)
    End Sub
    ''' <summary>
    ''' New mode has no navigation. Otherwise Prev is off at position 1 and Next is off at the last
    ''' position; with 3 clauses and dbawhere_num 3, only Prev is enabled. Position 0 disables both.
    ''' </summary>
    Private Sub set_prev_next()
        If pass_where_action = "n" Then
            menprev.Enabled = False
            mennext.Enabled = False
        Else
            menprev.Enabled = Not (dbawhere_num = 0 Or dbawhere_num = 1)
            mennext.Enabled = Not (dbawhere_num = 0 Or dbawhere_num = sql_where_count)
        End If
    End Sub
    ''' <summary>
    ''' Updates wc first so the regenerated clause reflects NOT even during setup; changed is set
    ''' only for user clicks.
    ''' </summary>
    Private Sub chknot_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chknot.CheckStateChanged
        wc.opnot = chknot.Checked
        set_clause()
        If dbawhere_setting_up Then Exit Sub
        changed = True
    End Sub
    Private Sub chkquotes_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkquotes.CheckStateChanged
        set_clause()
    End Sub
    Private Sub chktdate_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chktdate.CheckStateChanged
        set_clause()
    End Sub
    ''' <summary>
    ''' Typed function text goes through the same handler as a list pick.
    ''' </summary>
    Private Sub cmbfunc_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbfunc.TextChanged
        cmbfunc_SelectedIndexChanged(cmbfunc, New System.EventArgs())
    End Sub
    ''' <summary>
    ''' Looks up the function name against db.db_group.funcs, so a function that converts the column
    ''' (for example to a character type) changes quoting. "SUBSTR(a,1,2)" is cut at the first "("
    ''' and uppercased to "SUBSTR". The first match with a non-empty to_type sets coltype and a
    ''' "Note:" status; with no match coltype stays "".
    ''' </summary>
    Private Sub cmbfunc_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbfunc.SelectedIndexChanged
        'what if they give a function which changes the coltype
        On Error GoTo qcf_err

        If dbawhere_setting_up Then Exit Sub
        If selected_tab Is Nothing Or selected_col Is Nothing Then Exit Sub
        changed = True

        Dim pos As Short
        Dim s, coltype As String
        coltype = ""
        statmsg.Items(0).Text = ""
        If Len(cmbfunc.Text) > 0 Then
            pos = InStr(cmbfunc.Text, "(")
            If pos = 0 Then
                s = cmbfunc.Text
            Else
                s = strLeft(cmbfunc.Text, pos - 1)
            End If
            s = UCase(s)
            With db.db_group
                Dim col_func As AQTCfgFunc
                For Each col_func In .funcs
                    If s = col_func.funcname Then
                        If Len(col_func.to_type) > 0 Then
                            coltype = col_func.to_type
                            statmsg.Items(0).Text = "Note: function " & col_func.funcname & " changes the column type to " & coltype
                            Exit For
                        End If
                    End If
                Next
            End With
        End If

        ' Re-derives the quotes checkbox from the function's result type rather than the column's.
        set_chkquotes_("", coltype)
        changed = True
        set_clause()
        Exit Sub
qcf_err:
        err_msg_simple("func", Err.Description)
    End Sub
    Private Sub cmbop_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbop.SelectedIndexChanged
        op_changed()
    End Sub
    ''' <summary>
    ''' Sets the visibility and state of the value controls for the newly chosen operator, then
    ''' regenerates the clause. setting_up is True only from the Load handler, so a stored IN list
    ''' is not cleared.
    ''' </summary>
    Private Sub op_changed(Optional ByVal setting_up As Boolean = False)
        Dim runcmb, setfocus2, sety, useval, setcmborval, usequotes As Boolean

        On Error GoTo qco_err

        'if we're moving from IN to something else, and the in list still has a comma in it, clear it out
        If StrComp(wc.op, "IN", CompareMethod.Text) = 0 And InStr(cmbvalue.Text, ",") > 0 And Not setting_up Then
            cmbvalue.Text = ""
        End If
        wc.op = getop()
        setfocus2 = False
        setcmborval = False
        sety = False
        useval = True
        usequotes = True
        runcmb = True
        setfocus2 = False
        comin.Visible = False

        ' sety shows the hint text, useval enables Build SubSelect, usequotes allows the quotes
        ' checkbox, setcmborval shows the placeholder, and setfocus2 shows the second value box
        ' for BETWEEN.
        If StrComp(wc.op, "IN", CompareMethod.Text) = 0 Then
            sety = True
            lblmsg.Text = "Enter your values as a comma separated list, or click on " & comin.Text
            comin.Visible = True
        ElseIf StrComp(wc.op, "LIKE", CompareMethod.Text) = 0 Then
            sety = True
            useval = False
            usequotes = False
            lblmsg.Text = "Wildcard values can be specified with % (any characters) and _ (any one character)"
            setcmborval = True
        ElseIf wc.op = "CONTAINS" Or wc.op = "STARTS WITH" Then
            useval = False
            lblmsg.Text = "Enter your text in the box at the top"
            usequotes = False
            setcmborval = True
        ElseIf StrComp(wc.op, "BETWEEN", CompareMethod.Text) = 0 Then
            sety = True
            lblmsg.Text = "Enter your two values in the boxes at the top, or click on Get Values and select from the list"
            setfocus2 = True
            runcmb = False
        ElseIf optnull.Checked Then
            useval = False
        Else
            If StrComp(wc.op, "EXISTS", CompareMethod.Text) = 0 Then
                sety = True
                lblmsg.Text = "EXISTS must be used with a SubSelect. Click on Build SubSelect"
            Else
                sety = True
                setcmborval = True
                lblmsg.Text = "Enter your column value, or click on Get Values to populate the dropdown list"
            End If
        End If

        ' The placeholder goes only into an empty box, so a typed value survives an operator
        ' change.
        If cmbvalue.Text = "" And setcmborval Then
            cmbvalue.Text = ENTER_VALUE_HERE
        End If
        lblmsg.Visible = sety
        comsubs.Enabled = useval
        cmbop.Enabled = optother.Checked

        If setfocus2 Then
            cmbvalue2.Visible = True
            Label4.Visible = True
            cmbvalue.Focus()
            lbl1.Visible = True
            lbl2.Visible = False
        Else
            cmbvalue2.Visible = False
            Label4.Visible = False
            ' Leaving BETWEEN drops the second value from wc.
            wc.value2 = ""
            lbl1.Visible = False
            lbl2.Visible = False
        End If
        ' Single-value operators use a Simple combobox whose list is always shown, sized down to
        ' the Get Values button; BETWEEN uses a DropDown so both boxes fit.
        If runcmb Then
            cmbvalue.DropDownStyle = ComboBoxStyle.Simple
            cmbvalue.Height = _comvals_0.Top - cmbvalue.Top - 5
        Else
            cmbvalue.DropDownStyle = ComboBoxStyle.DropDown
        End If
        ' LIKE, Contains and Starts With force quoting on and lock the checkbox.
        If Not usequotes Then chkquotes.Checked = True
        chkquotes.Enabled = usequotes

        If sety Then
            statmsg.Text = lblmsg.Text
        Else
            statmsg.Text = ""
        End If
        showingval1 = True
        set_value()
        If dbawhere_setting_up Then Exit Sub
        changed = True
        set_clause()
        Exit Sub
qco_err:
        err_msg_simple("op", Err.Description)
    End Sub
    ''' <summary>
    ''' Each entry's Data is the QTab; selecting a table reloads its columns with none preselected
    ''' by name.
    ''' </summary>
    Private Sub cmbtabs_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbtabs.SelectedIndexChanged
        'Based on the tab, populate the column combobox
        On Error GoTo qct_err

        If cmbtabs.SelectedIndex < 0 Then Exit Sub
        If dbawhere_setting_up Then Exit Sub
        With CType(cmbtabs.SelectedItem, ListItemObj)
            selected_tab = .Data
        End With
        load_cols(selected_tab, "")
        Exit Sub
qct_err:
        err_msg_simple("tabs", Err.Description)
    End Sub
    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        Call AbortQuery(db, comabort.Tag)
    End Sub
    ''' <summary>
    ''' Saves through save_changes and closes; unlike OK it does not set pass_where_return.
    ''' </summary>
    Private Sub comanother_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comanother.Click
        On Error GoTo anoth_err
        save_changes()
        Me.Close()
        Exit Sub
anoth_err:
        err_msg_simple("anoth", Err.Description)
    End Sub
    ''' <summary>
    ''' Tells the caller nothing was accepted.
    ''' </summary>
    Private Sub comcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcancel.Click
        pass_where_return = False
        Me.Close()
    End Sub
    ''' <summary>
    ''' Edits the function text in the larger text dialog, exchanged through txtdetail.
    ''' </summary>
    Private Sub comdetailf_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdetailf.Click
        txtdetail = cmbfunc.Text
        dbatxtdetail.ShowDialog()
        cmbfunc.Text = txtdetail
    End Sub
    ''' <summary>
    ''' Edits whichever value box is current, as chosen by showingval1.
    ''' </summary>
    Private Sub comdetailv_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comdetailv.Click
        txtdetail = getval()
        dbatxtdetail.ShowDialog()
        setval(txtdetail)
    End Sub
    ''' <summary>
    ''' In new mode the saved clause is replaced by a fresh QWhere that keeps the same values and
    ''' having setting, so the next clause starts from them. The form stays open for the gui caller
    ''' and closes with pass_where_return True for an SQL caller.
    ''' </summary>
    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        Dim v1, v2 As String
        save_changes()
        If pass_where_action = "n" Then
            statmsg.Items(0).Text = "Where Clause added. Specify another or hit Close."
            If Not (wc Is Nothing) Then
                v1 = wc.value1
                v2 = wc.value2
            Else
                v1 = ""
                v2 = ""
            End If
            wc = New QWhere
            wc.QOpt = QOpt
            If groupquery Then
                wc.having = chkhaving.Checked
            Else
                wc.having = False
            End If
            wc.value1 = v1
            wc.value2 = v2
            If Not fsql Is Nothing Then
                pass_where_return = True
                Me.Close()
            End If
        Else
            pass_where_return = True
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Pushes wc to the caller. It does nothing when the clause is empty or unchanged, and it
    ''' disables OK and Another until the next edit. New clauses go to QB and fgui, or as text to
    ''' fsql; in modify mode wc is copied into passwhere and fgui is told.
    ''' </summary>
    Public Sub save_changes()
        On Error GoTo sc_err

        If Len(txtclause.Text) = 0 Then Exit Sub
        If Not changed Then Exit Sub
        changed = False
        comok.Enabled = False
        comanother.Enabled = False
        wc.indentlevel = 0
        wc.having = chkhaving.Checked
        ' In free-text mode only value1 holds the expression, so column, function and operator
        ' fields are cleared.
        If chknocol.Checked Then
            wc.tabcol = Nothing
            wc.func = ""
            wc.value1 = txtclause.Text
            wc.value2 = ""
            wc.op = ""
            wc.opnot = False
        End If
        If pass_where_action = "n" Then
            If fgui IsNot Nothing Then
                ' wc itself is passed here, which is why comok replaces wc with a new object
                ' afterwards.
                QB.AddWhere(wc)
                fgui.add_where()
            ElseIf fsql IsNot Nothing Then
                fsql.pass_where_sql = txtclause.Text
            End If
        End If

        If pass_where_action = "m" And fgui IsNot Nothing Then
            copy_where_obj(passwhere, wc)
            fgui.change_where()
        End If
        Exit Sub

sc_err:
        MsgBox("Error in dbawhere.save_changes: " & Err.Description)
    End Sub
    ''' <summary>
    ''' Discards edits by copying the stored clause back into wc and reloading the controls.
    ''' </summary>
    Private Sub comref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comref.Click
        copy_where_obj(wc, passwhere)
        load_where()
    End Sub
    Private Sub comvals_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _comvals_0.Click
        get_values(0)
    End Sub
    Private Sub Form_Initialize_Renamed()
        selected_coltype = ""
        lstvaltype = ""
    End Sub
    ''' <summary>
    ''' Order matters: the tables list and wc must exist before load_where fills them, and
    ''' op_changed(True) runs last to lay out the value controls for the loaded operator.
    ''' </summary>
    Private Sub dbawhere_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo dbawhere_load_err

        Call initialise_form(Me)
        Call init_menubar(Me.MainMenu1)
        Call set_backcolor(Me, db)
        Call load_ops_list(cmbop)

        Call window_setpos_simple(Me)
        Call build_tab_combobox(cmbtabs, QB.QTabs)
        showingval1 = True

        selected_tab = Nothing
        selected_col = Nothing

        sql_where_count = QB.QWheres.Count

        wc = New QWhere
        wc.QOpt = QOpt

        Select Case pass_where_action
            Case "n"
                comref.Visible = False
                comanother.Visible = True
                Me.Text = "New Where Clause"
                comok.Text = "Add and New"
                ' The having default is the opposite of the gui's first having option.
                If groupquery Then wc.having = Not fgui.opthaving(0).Checked Else wc.having = False
                If Not fsql Is Nothing Then
                    comanother.Visible = False
                    comok.Text = "OK"
                End If
            Case "m"
                Me.Text = "Modify Where Clause"
                comok.Text = "Save"
                comanother.Visible = False
                comref.Visible = True
                copy_where_obj(wc, passwhere)
        End Select

        Call load_where()
        Call op_changed(True)

        ' With no gui form only columns already in the query are offered.
        If fgui Is Nothing Then
            'If we've got a SQL statement, then we can't choose whether to show only the columns in the query
            chkqcols.Enabled = False
            chkqcols.Checked = True
        End If

        cmbvalue.Focus()
        Exit Sub
dbawhere_load_err:
        err_msg_simple("dbawhere_load", Err.Description)
    End Sub
    ''' <summary>
    ''' Lists every query table and selects tab's entry. j starts at 1, so an unmatched tab selects
    ''' the first table; with no tables j is 1, beyond the count of 0, and the column list is
    ''' cleared. During load_where the direct handler call returns early because of the setup flag,
    ''' so load_where loads the columns itself.
    ''' </summary>
    Private Sub load_tables(ByVal tab As QTab)
        On Error GoTo lt_err

        Dim j As Integer
        Dim lstval As ListItemObj
        Dim tt As QTab
        j = 1
        cmbtabs.Items.Clear()
        For Each tt In QB.QTabs
            lstval = New ListItemObj(tt.TabName & " " & tt.Correl_formatted, tt)
            cmbtabs.Items.Add(lstval)
            If Object.Equals(tab, tt) Then
                j = cmbtabs.Items.Count
            End If
        Next
        If Not j > cmbtabs.Items.Count Then
            cmbtabs.SelectedIndex = j - 1
            cmbtabs_SelectedIndexChanged(cmbtabs, New System.EventArgs())
        Else
            cmbcols.Items.Clear()
        End If
        Exit Sub
lt_err:
        err_msg_simple("ltab", Err.Description)
    End Sub
    ''' <summary>
    ''' Fills every control from wc without triggering handler side effects. New mode picks the
    ''' first table and its first eligible column. Modify mode finds passwhere's position and takes
    ''' the table from wc's column.
    ''' </summary>
    Private Sub load_where()
        Dim v1, v2 As String
        Dim tc As QTabCol
        Dim wx As QWhere
        Dim cnt As Integer
        Dim sel_tabname As String
        Dim add_tabcol As Boolean
        On Error GoTo lw_err

        dbawhere_setting_up = True
        txtclause.Text = ""
        cmbvalue.Items.Clear()
        cmbvalue.Text = ""

        If pass_where_action = "n" Then
            ' QTabs is indexed from 1.
            If QB.QTabs.Count > 0 Then selected_tab = QB.QTabs.Item(1)
            If Not selected_tab Is Nothing Then
                For Each tc In selected_tab.Cols
                    add_tabcol = True
                    If chkqcols.Checked Then
                        add_tabcol = tc.insql
                    End If
                    If add_tabcol Then
                        selected_col = tc
                        Exit For
                    End If
                Next
                If selected_col Is Nothing Then
                    selected_coltype = ""
                Else
                    selected_coltype = selected_col.coltype
                End If
            End If
        Else
            cnt = 0
            ' Counts 1-based positions in sorted order; dbawhere_num stays unchanged if passwhere
            ' is absent.
            For Each wx In QB.QWheresSorted
                cnt = cnt + 1
                If Object.Equals(passwhere, wx) Then
                    dbawhere_num = cnt
                End If
            Next


            selected_col = wc.tabcol
            If selected_col Is Nothing Then
                chknocol.Checked = True
                selected_coltype = ""
                selected_tab = Nothing
            Else
                chknocol.Checked = False
                selected_coltype = selected_col.coltype
                selected_tab = selected_col.Tab
            End If
        End If
        load_tables(selected_tab)

        If selected_col Is Nothing Then
            sel_tabname = ""
        Else
            sel_tabname = selected_col.Colname
        End If
        load_cols(selected_tab, sel_tabname)
        set_col()

        ' The stored operator is read first: selecting its list entry runs op_changed, which resets wc.op.
        Dim tempop As String = wc.op
        ' Case-insensitive match against the Other list; the last match wins.
        For cnt = 0 To cmbop.Items.Count - 1
            If StrComp(VB6GetItemString(cmbop, cnt), wc.op, CompareMethod.Text) = 0 Then
                cmbop.SelectedIndex = cnt
            End If
        Next cnt

        'sort out the right radio button
        ' "is" is treated as "=" so that an "is NULL" clause selects optnull. value1 is then
        ' cleared so NULL does not show as a typed value.
        If StrComp(tempop, "IS", CompareMethod.Text) = 0 Then
            tempop = "="
        End If
        Select Case tempop.ToUpper
            Case "="
                If wc.value1.ToLower = "null" Then
                    optnull.Checked = True
                    wc.value1 = ""
                Else
                    opts.Checked = True
                End If
            Case "<"
                optlt.Checked = True
            Case ">"
                optgt.Checked = True
            Case "CONTAINS"
                optcontains.Checked = True
            Case "STARTS WITH"
                optstarts.Checked = True
            Case "BETWEEN"
                optbt.Checked = True
            Case "IN"
                optin.Checked = True
            Case "LIKE"
                ' A stored LIKE is shown as Contains when the value starts with "%", as in
                ' "%abc%", and as Starts With otherwise, as in "abc%".
                If strLeft(wc.value1, 1) = "%" Then
                    optcontains.Checked = True
                Else
                    optstarts.Checked = True
                End If
            ' Any unlisted operator, such as ">=", is shown through Other with its text put in
            ' cmbop.
            Case Else
                optother.Checked = True
                cmbop.Text = tempop
        End Select

        ' A modified clause with no column is shown as free text.
        If wc.tabcol Is Nothing And pass_where_action = "m" Then
            chknocol.Checked = True
            txtclause.Text = wc.value1
            cmbvalue.Text = ""
            cmbvalue2.Text = ""
            cmbfunc.Text = ""
        Else
            chknocol.Checked = False
            v1 = wc.value1
            v2 = wc.value2
            If db.aqt_type = "O" Then
                If strLeft(selected_coltype, 4) = "DATE" Then
                    chktdate.Visible = True
                    ' A to_date wrapper is removed for display and the checkbox is checked
                    ' instead; IN lists are left as stored.
                    If StrComp(strLeft(v1, 7), "to_date", CompareMethod.Text) = 0 And StrComp(wc.op, "IN", CompareMethod.Text) <> 0 Then
                        v1 = unformat_date_todate(db, v1)
                        v2 = unformat_date_todate(db, v2)
                        chktdate.Checked = True
                    Else
                        chktdate.Checked = False
                    End If
                End If
            End If
            ' set_chkquotes_ takes the values ByRef, so this strips their stored quoting before
            ' display and sets the quotes checkbox to match.
            If StrComp(wc.op, "IN", CompareMethod.Text) <> 0 Then
                set_chkquotes_(v1, selected_coltype)
                set_chkquotes_(v2, selected_coltype)
            End If
            showingval1 = True
            cmbvalue.Text = v1
            cmbvalue2.Text = v2
            cmbfunc.Text = wc.func
        End If
        ' The function text is saved and restored around the two checkboxes because the having
        ' handler can rebuild cmbfunc's list.
        sel_tabname = cmbfunc.Text
        chknot.Checked = wc.opnot
        chkhaving.Checked = wc.having
        cmbfunc.Text = sel_tabname
        ' Cleared before set_clause so that it actually regenerates the preview.
        dbawhere_setting_up = False
        chkhaving.Visible = groupquery

        Call set_clause()
        Call set_prev_next()
        ' Reset after set_clause because its get_values call marks the form changed.
        changed = False
        Exit Sub
lw_err:
        MsgBox("Error in dbawhere.load_where: " & Err.Description)
        ' The error path also clears the flag so handlers are not left disabled.
        dbawhere_setting_up = False
    End Sub
    ''' <summary>
    ''' Sets the quotes checkbox from a value and type. An empty value is quoted when
    ''' format_literal_string gives a non-empty result for an empty literal of that type. Otherwise
    ''' unformat_literal strips the value's quoting in place and reports through s whether it was
    ''' quoted. The checkbox is enabled only when checked.
    ''' </summary>
    Private Sub set_chkquotes_(ByRef v As String, ByRef coltype As String)
        Dim s As Boolean
        On Error GoTo setq_err
        If Len(v) = 0 Then
            If Len(format_literal_string(db, "", coltype, False)) = 0 Then
                s = False
            Else
                s = True
            End If
        Else
            v = unformat_literal(db, coltype, v, s)
        End If
        chkquotes.Checked = s
        chkquotes.Enabled = s
        Exit Sub
setq_err:
        err_msg_simple("setq", Err.Description)
    End Sub
    Private Sub dbawhere_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        window_savepos_simple(Me)
    End Sub
    ''' <summary>
    ''' Only a clause with a known position is saved on close.
    ''' </summary>
    Private Sub menclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menclose.Click
        If dbawhere_num > 0 Then
            save_changes()
        End If
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves only when the clause is complete, shown by OK being enabled, then loads the next
    ''' clause.
    ''' </summary>
    Private Sub mennext_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mennext.Click
        On Error GoTo next_err
        If dbawhere_num < sql_where_count Then
            If comok.Enabled Then save_changes()
            dbawhere_num = dbawhere_num + 1
            goto_prev_next()
        End If
        Exit Sub
next_err:
        err_msg_simple("next", Err.Description)
    End Sub
    Private Sub menprev_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menprev.Click
        On Error GoTo prev_err
        If dbawhere_num > 1 Then
            If comok.Enabled Then save_changes()
            dbawhere_num = dbawhere_num - 1
            goto_prev_next()
        End If
        Exit Sub
prev_err:
        err_msg_simple("prev", Err.Description)
    End Sub
    ''' <summary>
    ''' The grid's sorted rows are zero-based, so position n is row n - 1; each row's Tag holds its
    ''' QWhere. This needs fgui.
    ''' </summary>
    Private Sub goto_prev_next()
        Dim new_row As Xceed.Grid.DataRow

        If dbawhere_num >= 1 And dbawhere_num <= fgui.getXGWhere.DataRows.Count Then
            new_row = fgui.getXGWhere.GetSortedDataRows(False)(dbawhere_num - 1)
            fgui.getXGWhere.CurrentRow = new_row
            passwhere = new_row.Tag
            copy_where_obj(wc, passwhere)
            Call load_where()
        End If

    End Sub
    ''' <summary>
    ''' Accepts only text wrapped in brackets that starts with select in any case, so "( SELECT a
    ''' FROM t )" returns True with subselect1 "SELECT a FROM t". Anything else returns False with
    ''' subselect1 "".
    ''' </summary>
    Public Function interpret_subselect(ByVal v As String, ByRef subselect1 As String) As Boolean
        'Deal with a select clause embedded within a where clause.
        'Return true and the subselect (if successful) or return false 
        Dim rc As Boolean
        rc = False
        subselect1 = ""
        v = Trim(v)
        If strLeft(v, 1) <> "(" Or strRight(v, 1) <> ")" Then
            'not a subselect or nested subselect, could possibly be a union
        Else
            'Have begun with a bracket to mark the subselect start. Remove the outer brackets
            v = removebrak(v).Trim
            If strLeft(v, 6).ToLower = "select" Then
                subselect1 = v
                rc = True
            End If
        End If
        interpret_subselect = rc
    End Function
    ''' <summary>
    ''' Fills the value list: index 0 gets up to 500 values from the column, 1 uses the extended
    ''' lookup, and 2 lists constants for the type. The list is copied to the second box for
    ''' BETWEEN, and comabort is visible only while values are fetched.
    ''' </summary>
    Public Sub get_values(ByVal index As Integer)
        'from the value combobox
        On Error GoTo comvals_err
        If Len(cmbcols.Text) = 0 Or Len(cmbtabs.Text) = 0 Then
            MsgBox("Select a column first")
            Exit Sub
        End If
        If selected_tab Is Nothing Then Exit Sub
        If selected_col Is Nothing Then Exit Sub

        comabort.Visible = True
        cmbvalue.Items.Clear()
        Select Case index
            Case 0
                'normal
                lstvaltype = "V"
                get_vals(db, selected_col.Colname, cmbvalue, statmsg1, _
                    comabort, selected_tab.tabname_quoted, "", 500, selected_coltype)
                set_chkquotes_("", selected_coltype)
            Case 1 'Extended
                lstvaltype = "V"
                get_vals_extended(db, cmbcols.Text, cmbvalue, statmsg1, _
                        comabort, selected_tab.tabname_quoted, Me, Nothing, selected_coltype)
                set_chkquotes_("", selected_coltype)
            Case 2
                lstvaltype = "C"
                build_constants_combobox(db, cmbvalue, selected_coltype, groupquery)
                ' Constants are inserted as typed, so quoting is turned off.
                chkquotes.Checked = False
        End Select
        comabort.Visible = False

        Dim mc As Object
        cmbvalue2.Items.Clear()
        For Each mc In cmbvalue.Items
            cmbvalue2.Items.Add(mc)
        Next
        ' Dropping down is done only in DropDown style, which is BETWEEN; the Simple style already
        ' shows its list.
        If cmbvalue.Items.Count > 0 And cmbvalue.DropDownStyle = ComboBoxStyle.DropDown Then
            'Drop down the first or second combo
            If cmbvalue2.Visible And Not showingval1 Then
                cmbvalue2.DroppedDown = True
            Else
                'Drop down the 1st value combo
                cmbvalue.DroppedDown = True
            End If
        End If
        Exit Sub
comvals_err:
        comabort.Visible = False
        err_msg_simple("vals", Err.Description)
    End Sub
    ''' <summary>
    ''' OK follows the text directly; only free-text typing counts as a change.
    ''' </summary>
    Private Sub txtclause_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtclause.TextChanged
        comok.Enabled = Len(txtclause.Text) > 0
        If chknocol.Checked Then changed = True
    End Sub
    Private Sub comdetailv2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comdetailv2.Click
        txtdetail = cmbvalue2.Text
        dbatxtdetail.ShowDialog()
        cmbvalue2.Text = txtdetail
    End Sub
    ''' <summary>
    ''' Copies field by field so passwhere keeps its identity; tabcol is copied as a reference.
    ''' </summary>
    Private Sub copy_where_obj(ByVal towhere As QWhere, ByVal fromwhere As QWhere)
        towhere.expression = fromwhere.expression
        towhere.func = fromwhere.func
        towhere.having = fromwhere.having
        towhere.indentlevel = fromwhere.indentlevel
        towhere.join_clause = fromwhere.join_clause
        towhere.leftbrak = fromwhere.leftbrak
        towhere.op = fromwhere.op
        towhere.opnot = fromwhere.opnot
        towhere.prevop = fromwhere.prevop
        towhere.rightbrak = fromwhere.rightbrak
        towhere.tabcol = fromwhere.tabcol
        towhere.value1 = fromwhere.value1
        towhere.value2 = fromwhere.value2
        towhere.whereorder = fromwhere.whereorder
    End Sub
    ''' <summary>
    ''' A new column resets the function, operator and values, and clears wc's values so old ones do
    ''' not appear in the new clause.
    ''' </summary>
    Private Sub cmbcols_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcols.SelectedIndexChanged
        Dim tc As QTabCol
        On Error GoTo lstcols_sic

        If dbawhere_setting_up Then Exit Sub
        If cmbcols.SelectedIndex < 0 Then Exit Sub
        cmbfunc.Text = ""
        cmbop.Text = "="
        cmbvalue.Items.Clear()
        cmbvalue2.Items.Clear()
        cmbvalue.Text = ""
        cmbvalue2.Text = ""
        With CType(cmbcols.SelectedItem, ListItemObj)
            tc = CType(.Data, QTabCol)
            selected_col = tc
        End With

        set_col()
        If Not selected_col Is Nothing Then
            wc.value1 = ""
            wc.value2 = ""
        End If
        set_clause()
        Exit Sub
lstcols_sic:
        err_msg_simple("lstcols_sic", Err.Description)
    End Sub
    ''' <summary>
    ''' Sets selected_coltype and the column-dependent controls; with no column it clears the
    ''' details and the function list.
    ''' </summary>
    Private Sub set_col()
        'when the column combobox is changed
        If selected_col Is Nothing Then
            selected_coltype = ""
            stattab.Items(0).Text = ""
            stattab.Items(1).Text = ""
            stattab.Items(2).Text = ""
            cmbfunc.Items.Clear()
        Else
            selected_coltype = selected_col.coltype
            set_col_info()
        End If
        ' The date picker is offered when the type contains "date" or "time" in any case, as in
        ' "TIMESTAMP".
        comsdate.Visible = selected_coltype.ToLower.Contains("date") Or selected_coltype.ToLower.Contains("time")
        If Not dbawhere_setting_up Then
            cmbvalue.Items.Clear()
            cmbvalue.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Checking reloads the columns through the table handler; unchecking leaves the list as it is.
    ''' </summary>
    Private Sub chkqcols_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkqcols.CheckedChanged
        On Error GoTo chkq_err
        If sender.Checked Then
            cmbtabs_SelectedIndexChanged(cmbtabs, New System.EventArgs())
        End If
        Exit Sub
chkq_err:
        err_msg_simple("chkq", Err.Description)
    End Sub
    Private Sub opts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opts.CheckedChanged
        op_changed()
    End Sub
    Private Sub optgt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optgt.CheckedChanged
        op_changed()
    End Sub
    Private Sub optlt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optlt.CheckedChanged
        op_changed()
    End Sub
    Private Sub optstarts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optstarts.CheckedChanged
        op_changed()
    End Sub
    Private Sub optcontains_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optcontains.CheckedChanged
        op_changed()
    End Sub
    Private Sub optl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optin.CheckedChanged
        op_changed()
    End Sub
    ''' <summary>
    ''' Copies the value boxes into wc, only while pnlval is visible. IN, Contains and Starts With
    ''' take the raw text, and other operators pass through format_val. A single IN value without a
    ''' comma, with quoting on and no leading or trailing quote, is formatted: abc is formatted,
    ''' while 'abc' is kept.
    ''' </summary>
    Private Sub get_values()
        Dim tempstr As String
        On Error GoTo get_value_err

        If dbawhere_setting_up Then Exit Sub
        changed = True

        If pnlval.Visible Then
            If StrComp(wc.op, "IN", CompareMethod.Text) = 0 Or StrComp(wc.op, "CONTAINS", CompareMethod.Text) = 0 Or StrComp(wc.op, "STARTS WITH", CompareMethod.Text) = 0 Then
                If cmbvalue.Text = ENTER_VALUE_HERE Then
                    wc.value1 = ""
                Else
                    wc.value1 = cmbvalue.Text
                End If
            Else
                wc.value1 = format_val(cmbvalue.Text)
            End If
            If StrComp(wc.op, "IN", CompareMethod.Text) = 0 Then
                wc.value1 = removebrak(wc.value1)
                If InStr(wc.value1, ",") = 0 And chkquotes.Checked Then

                    If strLeft(wc.value1, 1) <> "'" And strRight(wc.value1, 1) <> "'" Then
                        wc.value1 = format_val(cmbvalue.Text)
                    End If
                End If
            End If
            ' Case-sensitive, so only the "BETWEEN" from getop keeps a second value.
            If wc.op = "BETWEEN" Then
                wc.value2 = format_val(cmbvalue2.Text)
            Else
                wc.value2 = ""
            End If
        End If
        Exit Sub
get_value_err:
        tempstr = "valt"
        err_msg_simple(tempstr, Err.Description)
    End Sub
    ''' <summary>
    ''' Chooses between three formats. to_date is used when the checkbox is shown and checked and
    ''' the values are not constants. The column type is used when quoting without to_date, or for
    ''' BIT. Otherwise "INT" formatting is used. A subselect is never quoted.
    ''' </summary>
    Function format_val(ByVal v As String) As String
        Dim qot As Boolean
        qot = chkquotes.Checked
        If is_subselect(v) Then
            qot = False
        End If

        If chktdate.Visible And chktdate.Checked And lstvaltype <> "C" Then
            format_val = format_date_todate(db, v, qot)
        ElseIf (qot And Not chktdate.Checked) Or UCase(selected_coltype) = "BIT" Then
            format_val = format_literal_string(db, v, selected_coltype)
        Else
            format_val = format_literal_string(db, v, "INT")
        End If
    End Function
    ''' <summary>
    ''' Checking the box records having in wc and rebuilds the function list.
    ''' </summary>
    Private Sub chkhaving_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkhaving.CheckStateChanged
        On Error GoTo having_err
        If sender.checked Then
            wc.having = chkhaving.Checked
            build_func_combobox(db, cmbfunc, selected_coltype, wc.having, "")
            changed = True
        End If

        Exit Sub
having_err:
        err_msg_simple("having", Err.Description)
    End Sub

    Private Sub optnull_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optnull.CheckedChanged
        op_changed()
    End Sub

    Private Sub dbawhere_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub optbt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optbt.CheckedChanged
        op_changed()
    End Sub
    ''' <summary>
    ''' dis is True in column mode. Free-text mode makes the preview editable, disables the column
    ''' and value controls and, unless a stored clause is loading, clears the values.
    ''' </summary>
    Private Sub chknocol_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chknocol.CheckedChanged
        Dim dis As Boolean
        optb.Enabled = chknocol.Checked

        On Error GoTo qtype_err
        ' dis is True in column mode. Free-text mode makes the preview editable, disables the
        ' column and value controls and, unless a stored clause is loading, clears the values.
        dis = Not (DirectCast(sender, CheckBox)).Checked
        txtclause.ReadOnly = dis
        cmbtabs.Enabled = dis
        cmbcols.Enabled = dis
        cmbfunc.Enabled = dis
        chkqcols.Enabled = dis
        comdetailf.Enabled = dis
        optb.Enabled = dis
        pnlvalue.Enabled = dis
        If dis = False And Not dbawhere_setting_up Then
            statmsg1.Text = "Type your Where Clause directly into the Where Clause box. This must be an expression which returns TRUE or FALSE."
        Else
            statmsg1.Text = ""
        End If
        If dis = False And Not dbawhere_setting_up Then
            wc.value1 = ""
            wc.value2 = ""
        End If
        set_clause()
        changed = True
        Exit Sub
qtype_err:
        err_msg_simple("qtype", Err.Description)
    End Sub

    Private Sub comstab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub load_collist(ByVal schema As String, ByVal tname As String, ByRef cname As String)
    End Sub

    ''' <summary>
    ''' Makes the first box the target for getval, setval and the value list, and shows its label
    ''' only when BETWEEN's second box is visible.
    ''' </summary>
    Private Sub cmbvalue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbvalue.GotFocus
        cmbvalue.SelectAll()
        lbl1.Visible = cmbvalue2.Visible
        lbl2.Visible = False
        showingval1 = True
        set_value()

    End Sub

    Private Sub cmbvalue_TabStopChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbvalue.TabStopChanged

    End Sub

    ''' <summary>
    ''' Each keystroke in either value box regenerates the clause.
    ''' </summary>
    Private Sub cmbvalue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbvalue.TextChanged
        set_clause()
    End Sub

    ''' <summary>
    ''' Makes the second box the target for getval and setval.
    ''' </summary>
    Private Sub cmbvalue2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbvalue2.GotFocus
        cmbvalue2.SelectAll()
        lbl1.Visible = False
        lbl2.Visible = True
        showingval1 = False
        set_value()
    End Sub

    Private Sub cmbvalue2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbvalue2.TextChanged
        set_clause()
    End Sub
    ''' <summary>
    ''' Opens the IN-list dialog with the column and current quoting and to_date choices; the
    ''' placeholder is sent as "". pass_rc is reset first so an earlier result is not reused.
    ''' </summary>
    Private Sub comin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comin.Click
        On Error GoTo comin_err

        If selected_tab Is Nothing Then Exit Sub
        If selected_col Is Nothing Then Exit Sub
        If db Is Nothing Then Exit Sub

        pass_sql = cmbvalue.Text
        If pass_sql = ENTER_VALUE_HERE Then pass_sql = ""
        pass_rc = 0
        dbawherein.f = Me
        dbawherein.db = db
        dbawherein.tabname = selected_tab.TabName
        dbawherein.colname = selected_col.Colname
        dbawherein.do_quotes = chkquotes.Checked And Not chktdate.Checked
        dbawherein.do_todate = chktdate.Visible And chktdate.Checked And lstvaltype <> "C"
        dbawherein.coltype = selected_coltype
        dbawherein.ShowDialog()
        If pass_rc = 1 Then
            cmbvalue.Text = pass_sql
        End If
        Exit Sub
comin_err:
        err_msg_simple("comin", Err.Description)
    End Sub
    ''' <summary>
    ''' Opens the subselect builder on the current box's value and writes back its SQL only when it
    ''' returns pass_rc 1.
    ''' </summary>
    Private Sub comsubs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsubs.Click
        On Error GoTo comsubs_err
        If db Is Nothing Then Exit Sub
        dbawheresub.pass_sql = getval()
        dbawheresub.pass_rc = 0
        dbawheresub.qb = QB
        dbawheresub.db = db
        dbawheresub.IsWhereClause = True
        dbawheresub.ShowDialog()
        If dbawheresub.pass_rc = 1 Then
            setval(dbawheresub.pass_sql)
        End If
        Exit Sub
comsubs_err:
        err_msg_simple("comsubs", Err.Description)
    End Sub
    ''' <summary>
    ''' Nothing gives False; otherwise outer brackets are removed and the text must start with
    ''' select in any case, so "(select 1)" is True and "" is False.
    ''' </summary>
    Private Function is_subselect(ByVal sql As String) As Boolean
        is_subselect = False
        If sql Is Nothing Then
            is_subselect = False
            Exit Function
        End If
        sql = removebrak(sql.Trim)
        If sql = "" Then Exit Function
        If strLeft(sql.Trim.ToLower, 6) = "select" Then is_subselect = True
    End Function
    ''' <summary>
    ''' Opens the date picker with the current value and the column's length and type; a non-empty
    ''' result goes to the current box.
    ''' </summary>
    Private Sub comsdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comsdate.Click
        On Error GoTo comdate_err

        dbadate.db = db
        dbadate.indate = getval()
        dbadate.colprecision = selected_col.collen
        dbadate.datatype = col_type2(db.db_group, selected_coltype)
        dbadate.ShowDialog()

        If dbadate_result <> "" Then
            setval(dbadate_result)
        End If
        Exit Sub
comdate_err:
        err_msg_simple("comsdate", Err.Description)
    End Sub

    ''' <summary>
    ''' Reads the current box; the placeholder in the first box reads as "".
    ''' </summary>
    Private Function getval() As String
        If showingval1 Then
            If cmbvalue.Text = ENTER_VALUE_HERE Then
                getval = ""
            Else
                getval = cmbvalue.Text
            End If
        Else
            getval = cmbvalue2.Text
        End If
    End Function
    Private Sub setval(ByVal v As String)
        If showingval1 Then
            cmbvalue.Text = v
        Else
            cmbvalue2.Text = v
        End If
    End Sub

    ''' <summary>
    ''' Keeps the value boxes clear of the Get Values buttons and the pnlval panel; widths are set
    ''' only when positive.
    ''' </summary>
    Private Sub pnlvalue_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlvalue.Resize
        Dim w As Integer
        If cmbvalue.DropDownStyle = ComboBoxStyle.Simple Then
            cmbvalue.Height = _comvals_0.Top - cmbvalue.Top - 10
        End If
        w = pnlval.Left - cmbvalue.Left - 10
        If w > 0 Then
            cmbvalue.Width = w
            cmbvalue2.Width = w
        End If
    End Sub
    Private Sub menh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menh.Click
        Call show_help(220)
    End Sub

    ''' <summary>
    ''' Extended values, as in get_values index 1.
    ''' </summary>
    Private Sub _comvals_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comvals_1.Click
        Call get_values(1)
    End Sub

    ''' <summary>
    ''' Constants list, as in get_values index 2.
    ''' </summary>
    Private Sub _comvals_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comvals_2.Click
        Call get_values(2)
    End Sub
End Class
