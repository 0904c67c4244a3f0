''' <summary>
''' Copies the result of the query held in sql, run against db, into a table of a chosen target
''' database. set_load_options copies the form's controls into the load_options object, and must run
''' before load_data, before the options are displayed and before handing over to dbaload. While a
''' load runs, OK and Cancel are disabled and the abort button is enabled; its handler only sets
''' abort to True. Picking a target table goes through the dbanewtab dialog, whose choice comes back
''' through seltabs, seltabsnum and dbanewtab_db.
''' </summary>
Friend Class dbatabexp
	Inherits System.Windows.Forms.Form
	
	
	Public db As AQTDatabase
	Public sql As String
	
    Sub set_load_options()
        load_options.SetDefaults()
        load_options.dbname = cmbdbs.Text
        load_options.Tname = txttable.Text
        load_options.numrows = opt.maxrows(db)
        load_options.todate = True
        load_options.create_table = chknew.CheckState = CheckState.Checked
        load_options.create_table_prompt = False
        load_options.tablespace_name = txtspace.Text
        load_options.database_name = txtdbname.Text
        load_options.drop_table = chkdrop.CheckState = CheckState.Checked
        ' This later assignment replaces the False set above, so the preview check box decides
        ' create_table_prompt.
        load_options.create_table_prompt = chkprev.CheckState = CheckState.Checked
        load_options.insert_mode = False
        load_options.update_mode = False
        load_options.gen_script = False
        ' Source type "Q" makes the source the query text on the form's own db rather than a
        ' table.
        load_options.source_type = "Q"
        load_options.querytext = sql
        load_options.source_dbname = db.Name
        ' The column and load specs are cleared so that no mapping from an earlier use of
        ' load_options carries over.
        load_options.column_spec = ""
        load_options.column_spec_types = ""
        load_options.column_null = ""
        load_options.load_spec = ""
        load_options.load_spec_names = ""
        load_options.load_spec_types = ""
        load_options.delete_contents = chkdel.Checked
    End Sub
	
    ''' <summary>
    ''' With a new table, the name can be typed and the drop and preview options apply. With an
    ''' existing table, the name is read-only, set through the select button, and only
    ''' delete-contents applies.
    ''' </summary>
    Private Sub chknew_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chknew.CheckStateChanged
        chkdrop.Enabled = chknew.Checked
        chkdel.Enabled = Not chknew.Checked
        txttable.ReadOnly = Not chknew.Checked
        chkprev.Enabled = chknew.Checked
        If txttable.ReadOnly Then
            ' The form's background colour makes the read-only box look disabled.
            txttable.BackColor = BackColor
        Else
            txttable.BackColor = txtspace.BackColor
        End If
    End Sub

    Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
        abort = True
    End Sub
	
	Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
		Me.Close()
	End Sub
	
    Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
        ' Two-element arrays (indices 0 and 1) that load_data receives for its output.
        Dim what() As String = New String(1) {}
        Dim retstats() As String = New String(1) {}
        Dim ok As Boolean
        Dim sqlcode As Integer
        Dim ret As String
        set_load_options()

        ' Only the abort button stays usable while load_data runs; the buttons are restored when
        ' it returns.
        comabort.Enabled = True
        comok.Enabled = False
        comcan.Enabled = False
        ret = load_data(tsl1, comabort, False, what, retstats, ok, sqlcode, Nothing, Nothing, Nothing, 0, "", Nothing, Nothing, Nothing)
        ' Line breaks are replaced so the message fits the one-line status label; tsl1_Click shows
        ' the full text.
        tsl1.Text = Replace(ret, vbCrLf, " ")
        comabort.Enabled = False
        comok.Enabled = True
        comcan.Enabled = True
        load_show_msg(ret, sqlcode)
    End Sub

    Private Sub comsel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comsel.Click
		' Any error jumps to comsel_err and is reported, leaving the fields unchanged.
		On Error GoTo comsel_err
		
		dbanewtab_tabonly = True
		dbanewtab_schemaonly = False
		dbanewtab_comfrom = "T"
		
		dbanewtab.db = db
		dbanewtab.dbg = db.db_group
        dbanewtab.set_table_list(txttable.Text)
        dbanewtab.title = "Select table to be loaded"
        dbanewtab.showdblist = True
        dbanewtab.allow_diffdb = True
        dbanewtab.showcopy = False
        dbanewtab_type = ""
        dbanewtab.ShowDialog()
        ' A count of zero means the dialog closed without a choice.
        If seltabsnum = 0 Then
            Exit Sub
        End If
		' Only the first selected table is used. The database combo follows the dialog's database
		' because allow_diffdb lets the user pick another one.
		txttable.Text = seltabs(1).tabname_quoted
        cmbdbs.Text = dbanewtab_db.Name
        Exit Sub
comsel_err: 
        err_msg_simple("comsel", Err.Description, "")
    End Sub
	
    ''' <summary>
    ''' A fresh load_options on each load puts its default tablespace and database names into the
    ''' text boxes.
    ''' </summary>
    Private Sub dbatabexp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        initialise_form(Me, False)
        dbatabexp_ok = False
        ' Label6 is hidden only when regtype is "X".
        Label6.Visible = regtype <> "X"
        load_cmbdbs(cmbdbs, db)
        init_menubar(MainMenu1)
        load_options = New AQTLoadOptions(False)
        txtspace.Text = load_options.tablespace_name
        txtdbname.Text = load_options.database_name
        chknew.Checked = True
        chkdrop.Checked = False
        chkprev.Checked = False
        tsl1.Text = ""
    End Sub
	
	''' <summary>
	''' Moving over the form undoes the hover look that Label5_MouseMove gives Label5.
	''' </summary>
	Private Sub dbatabexp_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
		If Label5.BackColor <> Me.BackColor Then
			Label5.BackColor = Me.BackColor
			Label5.Font = New System.Drawing.Font(Label5.Font, System.Drawing.FontStyle.Regular)
		End If
	End Sub
	
    ''' <summary>
    ''' Options are filled in before the form closes. dbaload then gets the combo's database and the
    ''' table name split into schema and table. Any exception is silently dropped.
    ''' </summary>
    Private Sub Label5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label5.Click
        Try
            Dim sname As String = ""
            Dim tname As String = ""
            Dim db As AQTDatabase
            set_load_options()
            Me.Close()
            db = Databases.GetComboItem(cmbdbs)
            split_tabname(db, txttable.Text, sname, tname, False, "", "")
            dbaload.setvars(db, sname, tname, True)
            dbaload.Show()
            dbaload.Activate()
        Catch ex As Exception

        End Try
    End Sub
	
    Private Sub Label5_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Label5.MouseMove
        Label5.Font = New System.Drawing.Font(Label5.Font, System.Drawing.FontStyle.Underline)
        Label5.BackColor = System.Drawing.Color.Cyan
    End Sub

    ''' <summary>
    ''' Shows the options the current controls would produce, without loading anything.
    ''' </summary>
    Sub menviewc_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menviewc.Click
        Dim what As String
        set_load_options()
        what = load_options.ToString()
        msg_box(what, Me, "Table Export Options", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
    End Sub
	
	Private Sub tsl1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tsl1.Click
		' The full status text is shown only when it is longer than 30 characters.
		If Len(tsl1.Text) > 30 Then
			msg_box(tsl1.Text, Me, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
		End If
	End Sub
    Private Sub menclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menclose.Click
        Me.Close()
    End Sub

End Class
