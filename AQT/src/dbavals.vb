' Builds a SQL WHERE clause that limits which values are read from one column of a table, and
' returns the chosen settings through the shared get_vals_* variables. On load it fills the column
' list from the table info that get_colinfo returns, selects the starting column and restores the
' previous option and values. Choosing a column, switching option or typing a value each rerun
' gen_where, which writes the clause into txtwhere and enables OK only when the needed values are
' present. db must be set before the form loads, because Load reads db.Name.
Option Strict Off
Option Explicit On
Friend Class dbavals
	Inherits System.Windows.Forms.Form
	Public db As AQTDatabase
	
	Public cname As String
	Public stat1 As System.Windows.Forms.StatusStrip
	Public comabort As System.Windows.Forms.Button
	
	'indicates the name of the table
	Public valtname As String
	''' <summary>
	''' Slot in tabinfo for the current table, set by load_collist; while it is 0, set_col does
	''' nothing.
	''' </summary>
	Dim slotno As Short
	
	'column name and type for dbalist
	Private col_type As String
	''' <summary>
	''' One-letter type class from col_type2, which decides the enabled options in set_where and the
	''' date conversion in gen_where.
	''' </summary>
	Private coltype2 As String
	Private colname As String
	'used to return the selection value
    Public val1 As String
    Public val2 As String
	''' <summary>
	''' Index of the checked option button, taken from its tag: 0 all values, 1 starts with, 2
	''' contains, 3 between, 4 greater than or more recent than.
	''' </summary>
	Public opt As Short
	
	''' <summary>
	''' Options 1 and 2 build LIKE patterns from the raw txtval1 text with single quotes doubled, so
	''' O'B under option 1 gives LIKE 'O''B%'. Options 3 and 4 use the values formatted as literals
	''' for the column type.
	''' </summary>
	Sub gen_where()
		
		On Error GoTo gwh_err
		'
        Dim lwhere As String
        '
        Dim dummy As String

        lwhere = ""
		
		' No column has been chosen yet, so txtwhere keeps its old text.
		If col_type = "" Then
			Exit Sub
		End If
		
        Dim tval1, tval2 As String
        Dim coltext As String
        Dim pholder As String
        '
        pholder = "Enter a value here"
        ' Setting the placeholder raises TextChanged again, but that nested call stops here
        ' because the text now equals the placeholder.
        If opt > 0 Then
            If (txtval1.Text = "") Or (txtval1.Text = pholder) Then
                txtval1.Text = pholder
                comok.Enabled = False
                Exit Sub
            End If
        End If
        If opt = 3 Then
            If (txtval2.Text = "") Or (txtval2.Text = pholder) Then
                txtval2.Text = pholder
                comok.Enabled = False
                Exit Sub
            End If
        End If
        comok.Enabled = True
		' chktdate is shown only for databases whose aqt_type is "O", and the date conversion
		' applies only when the column class is "S".
		If chktdate.Visible And (chktdate.CheckState = CheckState.Checked) And (coltype2 = "S") Then
            tval1 = format_date_todate(db, txtval1.Text, True)
            tval2 = format_date_todate(db, txtval2.Text, True)
        Else
            tval1 = format_literal_string(db, txtval1.Text, col_type, False, False, False)
            tval2 = format_literal_string(db, txtval2.Text, col_type, False, False, False)

        End If
        '
        coltext = format_col_name(db, colname, False, False)
        If opt = 0 Then
            lwhere = ""
        ElseIf opt = 1 Then
            lwhere = coltext + " LIKE '" + Replace(txtval1.Text, "'", "''") + "%'"
        ElseIf opt = 2 Then
            lwhere = coltext + " LIKE '%" + Replace(txtval1.Text, "'", "''") + "%'"
        ElseIf opt = 3 Then
            lwhere = coltext + " BETWEEN " + tval1 + " AND " + tval2
        ElseIf opt = 4 Then
            lwhere = coltext + " > " + tval1
        End If

        ' Option 0 leaves lwhere empty, so txtwhere is cleared rather than left holding a bare
        ' WHERE.
        If Len(lwhere) > 0 Then lwhere = "WHERE " + lwhere

        txtwhere.Text = lwhere
		Exit Sub
		
' On error the message goes to err_msg_simple and txtwhere keeps its previous clause.
gwh_err: 
		Dim error_message As String
		Dim scrap As String
		
		'
		error_message = Err.Description
		scrap = ""
		Call err_msg_simple("gen_where", error_message, scrap)
		Err.Description = error_message
	End Sub
	
	''' <summary>
	''' Returns the colno of the column named cname, or 1 when cname is empty and the table has
	''' columns, otherwise 0, which set_col ignores.
	''' </summary>
	Function load_collist(ByRef cname As String) As Short
        '
        ' returns the current column number
        '
        Dim col As column_type
        Dim pos As Short


        pos = 0
        ' Loads column info for the table named in txttab; the returned slot is what set_col later
        ' reads.
        slotno = get_colinfo(db, txttab.Text, "", "", "", "", "", ToolStripStatusLabel1, comabort, False, False, False, "", Nothing, False, "T", True, "", False)
        cmbcol.Items.Clear()
        For Each col In tabinfo(slotno).cols
            cmbcol.Items.Add(col.Name)
        Next
        If cname <> "" Then
            cmbcol.Text = cname
            'select column "cname"
            For Each col In tabinfo(slotno).cols
                If col.Name = cname Then
                    pos = col.colno
                End If
            Next
        Else
            If tabinfo(slotno).cols.Count > 0 Then
                pos = 1
            End If
        End If
        load_collist = pos
    End Function

    ''' <summary>
    ''' cnum is a 1-based position in the table's column collection. The method caches the column's
    ''' name and type, updates the caption and status text, adjusts the options and regenerates the
    ''' clause.
    ''' </summary>
    Private Sub set_col(ByRef cnum As Short)
        Dim col As column_type
        Dim junk As String
        Dim col_type_short As Short

        On Error GoTo setcol_err
        '
        If slotno = 0 Or cnum = 0 Then
            Exit Sub
        End If
        '
        col = tabinfo(slotno).cols.Item(cnum)
        col_type = col.type
        colname = col.Name
        frame1.Text = "Get Values where " + colname

        ' Maps the type name to a numeric code for the database group, then to the class letter
        ' that set_where and gen_where test.
        col_type_short = col_type_rev(db.db_group, col_type, False)
        coltype2 = col_type2(col_type_short)

        statmsg.Text = col.typefull
        set_where((col_type)) 'set those radio buttons
        Call gen_where()
        Exit Sub
setcol_err:
        Dim error_message As String
        Dim scrap As String
        '
        error_message = Err.Description
        scrap = ""
        Call err_msg_simple("dbavals_setcols", error_message, scrap)
        Err.Description = error_message
    End Sub
    ''' <summary>
    ''' The parameter is not read; the choice depends on coltype2. For number and date classes the
    ''' LIKE options are disabled, and if one was checked the form falls back to All Values, whose
    ''' CheckedChanged sets opt to 0 and regenerates. Classes "B" and "Y" leave the buttons as they
    ''' were.
    ''' </summary>
    Sub set_where(ByRef ctype_Renamed As String)

        opts(0).Text = "All Values"

        Select Case coltype2
            Case "C"
                opts(1).Enabled = True
                opts(2).Enabled = True
                opts(4).Text = "is greater than"
            Case "N"
                opts(1).Enabled = False
                opts(2).Enabled = False
                opts(4).Text = "is greater than"
            If opts(1).Checked Or opts(2).Checked Then
                opts(0).Checked = True
            End If
            Case "D", "T", "S"
                opts(1).Enabled = False
                opts(2).Enabled = False
                opts(4).Text = "is more recent than"
            If opts(1).Checked Or opts(2).Checked Then
                opts(0).Checked = True
            End If
            Case "B"
            Case "Y"
        End Select
	End Sub
	
	''' <summary>
	''' SelectedIndex is 0-based, so 1 is added; with nothing selected it is -1, giving 0, which
	''' set_col ignores.
	''' </summary>
	Private Sub cmbcol_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbcol.SelectedIndexChanged
        'here if the current selection is changed next
        '
        set_col(cmbcol.SelectedIndex + 1)
    End Sub
	
	
	Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
		' Nothing in get_vals_db marks the dialog as cancelled. Load clears it too, so closing by
		' any route other than OK leaves it Nothing.
		get_vals_db = Nothing
		Me.Close()
	End Sub
	
	Private Sub Command1_Click()
	End Sub
	
	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		' OK is enabled only after gen_where finds the values it needs. The item count goes
		' through Val, so non-numeric text gives 0.
		get_vals_db = db
		get_vals_tname = txttab.Text
		get_vals_cname = colname
		get_vals_where = txtwhere.Text
		get_vals_val1 = txtval1.Text
		get_vals_val2 = txtval2.Text
		
		get_vals_opt = opt
		get_vals_coltype = col_type
		get_vals_numitems = CInt(Val(txtvals.Text))
		'
		Me.Close()
	End Sub
	
	''' <summary>
	''' After a table is picked, the column list is reloaded with an empty name so the first column
	''' is selected, and the date checkbox is shown or hidden for the database now in use.
	''' </summary>
	Private Sub comtab_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comtab.Click
		'brings up the module "dbanewtab.frm"
        ' which gives a list of tables in the current database
        Dim dummy As String = ""
        Dim numtables As Short

        dbanewtab_tabonly = True
        dbanewtab_schemaonly = False
        dbanewtab_comfrom = "C"
        dbanewtab.showdblist = True
        dbanewtab.allow_diffdb = True
        dbanewtab.showcopy = False
        dbanewtab.db = db
        dbanewtab.dbg = db.db_group
        Dim excl_tables As String
        ' The current table is passed as an exclusion list entry ending in Chr(1), so it is kept
        ' out of the picker.
        excl_tables = valtname + Chr(1)
        dbanewtab.set_table_list(excl_tables)
        dbanewtab.title = "Select Table"
        dbanewtab_type = ""
        dbanewtab.ShowDialog()
        If Len(dbanewtab_tabname) > 0 Then
            txttab.Text = dbanewtab_tabname_quoted
            If dbanewtab_db IsNot Nothing Then
                ' db is replaced only when the picker returned a different database object, and
                ' txtdbs then follows it.
                If Object.Equals(dbanewtab_db, db) = False Then
                    db = dbanewtab_db
                    txtdbs.Text = db.Name
                End If
            End If
            ' Holds the position from load_collist: 1 when the new table has columns, otherwise 0.
            numtables = load_collist(dummy)
            set_col(numtables) 'select first column
            cmbcol.Text = colname
            chktdate.Visible = (db.aqt_type = "O")
        End If
    End Sub
	
	''' <summary>
	''' The column list must be loaded before set_col so that slotno is valid. Checking opts(opt)
	''' fires CheckedChanged, which regenerates the clause, and the restored values then rerun it
	''' through TextChanged.
	''' </summary>
	Private Sub dbavals_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		initialise_form(Me, False)
		'
		txttab.Text = valtname
		txtdbs.Text = db.Name
		txtvals.Text = CStr(500)
        txtvals.Text = CStr(get_vals_numitems)
        Dim curr_col_num As Short

        curr_col_num = load_collist(cname)

        cmbcol.Text = cname

        set_col(curr_col_num)
        get_vals_db = Nothing
        chktdate.Visible = (db.aqt_type = "O")
        window_setpos_simple(Me, 1, 15, "getvals", False, False, 0, 0, 0, 0, False)
        opts(opt).Checked = True
		If opt > 0 Then
			txtval1.Text = get_vals_val1
			txtval2.Text = get_vals_val2
		End If
	End Sub
	
    Private Sub dbavals_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        window_savepos_simple(Me, 1, 15, False, 0, 0)
    End Sub

    ''' <summary>
    ''' Each button's tag holds its index. Only option 3 shows the second value box, and events from
    ''' buttons being unchecked are ignored, so each switch regenerates the clause once.
    ''' </summary>
    Private Sub opts_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _opts_4.CheckedChanged, _opts_3.CheckedChanged, _opts_2.CheckedChanged, _opts_1.CheckedChanged, _opts_0.CheckedChanged
        If eventSender.Checked Then
            Dim ind As Short
            ind = Val(eventSender.tag)
            If ind = 3 Then
                Label4.Visible = True
                txtval2.Visible = True
            Else
                Label4.Visible = False
                txtval2.Visible = False
            End If
            opt = ind
            gen_where()
        End If
    End Sub
	
	Private Sub ststmsg_PanelClick(ByVal Panel As System.Windows.Forms.ToolStripStatusLabel)
	End Sub
	
	Private Sub txtval1_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtval1.TextChanged
		gen_where()
	End Sub
	
	Private Sub txtval2_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtval2.TextChanged
		gen_where()
	End Sub
	
	''' <summary>
	''' Selecting the whole text on entry lets typing replace it, including the placeholder.
	''' </summary>
	Private Sub txtval2_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtval2.Enter
		If Len(txtval2.Text) > 0 Then
			txtval2.SelectionStart = 0
			txtval2.SelectionLength = Len(txtval2.Text)
		End If
	End Sub

    Private Sub txtval1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtval1.Enter
        txtval1.SelectAll()
    End Sub

    ''' <summary>
    ''' Any index outside 0 to 3 returns the fifth button.
    ''' </summary>
    Private Function opts(ByVal index As Short) As System.Windows.Forms.RadioButton
        Select Case index
            Case 0
                Return _opts_0
            Case 1
                Return _opts_1
            Case 2
                Return _opts_2
            Case 3
                Return _opts_3
            Case Else
                Return _opts_4
        End Select
    End Function
End Class
