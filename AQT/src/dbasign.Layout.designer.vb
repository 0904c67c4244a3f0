Partial Class dbasign
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
	Me.components = New System.ComponentModel.Container
	Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
	Me.compurge = New System.Windows.Forms.Button
	Me.comdesc = New System.Windows.Forms.Button
	Me._comman_1 = New System.Windows.Forms.Button
	Me._comconfig_3 = New System.Windows.Forms.Button
	Me._comconfig_2 = New System.Windows.Forms.Button
	Me._comman_0 = New System.Windows.Forms.Button
	Me._comref_2 = New System.Windows.Forms.Button
	Me._comconfig_1 = New System.Windows.Forms.Button
	Me._comconfig_0 = New System.Windows.Forms.Button
	Me.comnew = New System.Windows.Forms.Button
	Me.comsign = New System.Windows.Forms.Button
	Me.comoptions = New System.Windows.Forms.Button
	Me.btnnew = New System.Windows.Forms.Button
	Me.lvrecent = New System.Windows.Forms.ListView
	Me._lvrecent_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
	Me._lvrecent_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
	Me._lvrecent_ColumnHeader_3 = New System.Windows.Forms.ColumnHeader
	Me._lvrecent_ColumnHeader_4 = New System.Windows.Forms.ColumnHeader
	Me._lvrecent_ColumnHeader_5 = New System.Windows.Forms.ColumnHeader
	Me._lvrecent_ColumnHeader_6 = New System.Windows.Forms.ColumnHeader
	Me._lvrecent_ColumnHeader_7 = New System.Windows.Forms.ColumnHeader
	Me._optstype_2 = New System.Windows.Forms.RadioButton
	Me._optstype_1 = New System.Windows.Forms.RadioButton
	Me._optstype_0 = New System.Windows.Forms.RadioButton
	Me.comcancel = New System.Windows.Forms.Button
	Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
	Me.dlgSave = New System.Windows.Forms.SaveFileDialog
	Me.dlgFont = New System.Windows.Forms.FontDialog
	Me.dlgColor = New System.Windows.Forms.ColorDialog
	Me.dlgPrint = New System.Windows.Forms.PrintDialog
	Me.statmsg = New System.Windows.Forms.StatusStrip
	Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
	Me.fpok = New System.Windows.Forms.Panel
	Me.comhelp = New System.Windows.Forms.Button
	Me.comexit = New System.Windows.Forms.Button
	Me.fpsign = New System.Windows.Forms.GroupBox
	Me.txtsys = New System.Windows.Forms.TextBox
	Me.txtuid = New System.Windows.Forms.TextBox
	Me.txtpass = New System.Windows.Forms.TextBox
	Me.chkrpass = New System.Windows.Forms.CheckBox
	Me.lbldirect = New System.Windows.Forms.Label
	Me.Label14 = New System.Windows.Forms.Label
	Me.Label2 = New System.Windows.Forms.Label
	Me.Label1 = New System.Windows.Forms.Label
	Me.fpmore = New System.Windows.Forms.GroupBox
	Me.chksetpwd = New System.Windows.Forms.CheckBox
	Me.comset = New System.Windows.Forms.Button
	Me.txtrecent = New System.Windows.Forms.TextBox
	Me.chkprompt2 = New System.Windows.Forms.CheckBox
	Me.chkshowpw = New System.Windows.Forms.CheckBox
	Me.chkprompt = New System.Windows.Forms.CheckBox
	Me.cmboracleuser = New System.Windows.Forms.ComboBox
	Me.txtdbs = New System.Windows.Forms.TextBox
	Me.chkdbs = New System.Windows.Forms.CheckBox
	Me.chkpass = New System.Windows.Forms.CheckBox
	Me.lblrecent = New System.Windows.Forms.Label
	Me.Label3 = New System.Windows.Forms.Label
	Me.Label6 = New System.Windows.Forms.Label
	Me.Label7 = New System.Windows.Forms.Label
	Me.fprec = New System.Windows.Forms.GroupBox
	Me.TextBox1 = New System.Windows.Forms.TextBox
	Me.Label15 = New System.Windows.Forms.Label
	Me.fprec2 = New System.Windows.Forms.Panel
	Me.chkconn = New System.Windows.Forms.CheckBox
	Me.lbltsys = New System.Windows.Forms.Label
	Me.fpdb = New System.Windows.Forms.GroupBox
	Me.txtfilter = New System.Windows.Forms.TextBox
	Me.cmbtype = New System.Windows.Forms.ComboBox
	Me.lvdbs = New System.Windows.Forms.ListView
	Me._lvdbs_ColumnHeader_1 = New System.Windows.Forms.ColumnHeader
	Me._lvdbs_ColumnHeader_2 = New System.Windows.Forms.ColumnHeader
	Me.Label12 = New System.Windows.Forms.Label
	Me.Label4 = New System.Windows.Forms.Label
	Me.fpnew = New System.Windows.Forms.Panel
	Me.fpconn = New System.Windows.Forms.GroupBox
	Me.panconn = New System.Windows.Forms.Panel
	Me.Label10 = New System.Windows.Forms.Label
	Me.comsel = New System.Windows.Forms.Button
	Me.txtconn = New System.Windows.Forms.TextBox
	Me.txtfname = New System.Windows.Forms.TextBox
	Me.Label8 = New System.Windows.Forms.Label
	Me.Label9 = New System.Windows.Forms.Label
	Me.txtname = New System.Windows.Forms.TextBox
	Me.Label11 = New System.Windows.Forms.Label
	Me.Label5 = New System.Windows.Forms.Label
	Me.Text2 = New System.Windows.Forms.TextBox
	Me.lstdriver = New System.Windows.Forms.ListBox
	Me.lblsign = New System.Windows.Forms.Label
	Me.lblmore = New System.Windows.Forms.Label
	Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
	Me.menexit = New System.Windows.Forms.ToolStripMenuItem()
	Me.mennewt = New System.Windows.Forms.ToolStripMenuItem
	Me.mensamp = New System.Windows.Forms.ToolStripMenuItem
	Me.menopt = New System.Windows.Forms.ToolStripMenuItem()
	Me.menhelpt = New System.Windows.Forms.ToolStripMenuItem
	Me.menhelpq = New System.Windows.Forms.ToolStripMenuItem
	Me.menwnew = New System.Windows.Forms.ToolStripMenuItem
	Me.menhelp = New System.Windows.Forms.ToolStripMenuItem
	Me.menhelp1 = New System.Windows.Forms.ToolStripSeparator
	Me.menreg = New System.Windows.Forms.ToolStripMenuItem
	Me.x = New System.Windows.Forms.ToolStripSeparator
	Me.menhom = New System.Windows.Forms.ToolStripMenuItem
	Me.menforum = New System.Windows.Forms.ToolStripMenuItem
	Me.menemail = New System.Windows.Forms.ToolStripMenuItem
	Me.menhelp2 = New System.Windows.Forms.ToolStripSeparator
	Me.menabout = New System.Windows.Forms.ToolStripMenuItem
    Me.menupd = New System.Windows.Forms.ToolStripMenuItem
    Me.statmsg.SuspendLayout()
    Me.fpok.SuspendLayout()
    Me.fpsign.SuspendLayout()
    Me.fpmore.SuspendLayout()
    Me.fprec.SuspendLayout()
    Me.fprec2.SuspendLayout()
    Me.fpdb.SuspendLayout()
    Me.fpnew.SuspendLayout()
    Me.fpconn.SuspendLayout()
    Me.panconn.SuspendLayout()
    Me.MainMenu1.SuspendLayout()
    Me.SuspendLayout()
    '
    'compurge
    '
    Me.compurge.BackColor = System.Drawing.SystemColors.Control
    Me.compurge.Cursor = System.Windows.Forms.Cursors.Default
    Me.compurge.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.compurge.ForeColor = System.Drawing.SystemColors.ControlText
    Me.compurge.Location = New System.Drawing.Point(0, 150)
    Me.compurge.Name = "compurge"
    Me.compurge.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.compurge.Size = New System.Drawing.Size(84, 25)
    Me.compurge.TabIndex = 36
    Me.compurge.TabStop = False
    Me.compurge.Text = "Purge"
    Me.ToolTip1.SetToolTip(Me.compurge, "Purge deleted Datasources from Recent list")
    Me.compurge.UseVisualStyleBackColor = True
    '
    'comdesc
    '
    Me.comdesc.BackColor = System.Drawing.SystemColors.Control
    Me.comdesc.Cursor = System.Windows.Forms.Cursors.Default
    Me.comdesc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.comdesc.ForeColor = System.Drawing.SystemColors.ControlText
    Me.comdesc.Location = New System.Drawing.Point(0, 90)
    Me.comdesc.Name = "comdesc"
    Me.comdesc.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comdesc.Size = New System.Drawing.Size(84, 25)
    Me.comdesc.TabIndex = 10
    Me.comdesc.TabStop = False
    Me.comdesc.Text = "Description"
    Me.ToolTip1.SetToolTip(Me.comdesc, "Set a Description for the entry")
    Me.comdesc.UseVisualStyleBackColor = True
    '
    '_comman_1
    '
    Me._comman_1.BackColor = System.Drawing.SystemColors.Control
    Me._comman_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._comman_1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._comman_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me._comman_1.Location = New System.Drawing.Point(0, 120)
    Me._comman_1.Name = "_comman_1"
    Me._comman_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._comman_1.Size = New System.Drawing.Size(84, 25)
    Me._comman_1.TabIndex = 12
    Me._comman_1.TabStop = False
    Me._comman_1.Tag = "1"
    Me._comman_1.Text = "ODBC Admin"
    Me.ToolTip1.SetToolTip(Me._comman_1, "Invoke ODBC Administrator")
    Me._comman_1.UseVisualStyleBackColor = True
    '
    '_comconfig_3
    '
    Me._comconfig_3.BackColor = System.Drawing.SystemColors.Control
    Me._comconfig_3.Cursor = System.Windows.Forms.Cursors.Default
    Me._comconfig_3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._comconfig_3.ForeColor = System.Drawing.SystemColors.ControlText
    Me._comconfig_3.Location = New System.Drawing.Point(0, 60)
    Me._comconfig_3.Name = "_comconfig_3"
    Me._comconfig_3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._comconfig_3.Size = New System.Drawing.Size(84, 25)
    Me._comconfig_3.TabIndex = 7
    Me._comconfig_3.TabStop = False
    Me._comconfig_3.Tag = "3"
    Me._comconfig_3.Text = "Remove"
    Me.ToolTip1.SetToolTip(Me._comconfig_3, "Remove entry from Recent list")
    Me._comconfig_3.UseVisualStyleBackColor = True
    '
    '_comconfig_2
    '
    Me._comconfig_2.BackColor = System.Drawing.SystemColors.Control
    Me._comconfig_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._comconfig_2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._comconfig_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me._comconfig_2.Location = New System.Drawing.Point(0, 30)
    Me._comconfig_2.Name = "_comconfig_2"
    Me._comconfig_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._comconfig_2.Size = New System.Drawing.Size(84, 25)
    Me._comconfig_2.TabIndex = 5
    Me._comconfig_2.TabStop = False
    Me._comconfig_2.Tag = "2"
    Me._comconfig_2.Text = "Configure"
    Me.ToolTip1.SetToolTip(Me._comconfig_2, "Configure ODBC Datasource")
    Me._comconfig_2.UseVisualStyleBackColor = True
    '
    '_comman_0
    '
    Me._comman_0.BackColor = System.Drawing.SystemColors.Control
    Me._comman_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._comman_0.Font = New System.Drawing.Font("Arial", 8.0!)
    Me._comman_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me._comman_0.Location = New System.Drawing.Point(0, 90)
    Me._comman_0.Name = "_comman_0"
    Me._comman_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._comman_0.Size = New System.Drawing.Size(84, 25)
    Me._comman_0.TabIndex = 3
    Me._comman_0.TabStop = False
    Me._comman_0.Tag = "0"
    Me._comman_0.Text = "ODBC Admin"
    Me.ToolTip1.SetToolTip(Me._comman_0, "Invoke ODBC Administrator")
    Me._comman_0.UseVisualStyleBackColor = True
    '
    '_comref_2
    '
    Me._comref_2.BackColor = System.Drawing.SystemColors.Control
    Me._comref_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._comref_2.Font = New System.Drawing.Font("Arial", 8.0!)
    Me._comref_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me._comref_2.Location = New System.Drawing.Point(0, 120)
    Me._comref_2.Name = "_comref_2"
    Me._comref_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._comref_2.Size = New System.Drawing.Size(84, 25)
    Me._comref_2.TabIndex = 4
    Me._comref_2.TabStop = False
    Me._comref_2.Tag = "2"
    Me._comref_2.Text = "Refresh"
    Me.ToolTip1.SetToolTip(Me._comref_2, "Refresh list")
    Me._comref_2.UseVisualStyleBackColor = True
    '
    '_comconfig_1
    '
    Me._comconfig_1.BackColor = System.Drawing.SystemColors.Control
    Me._comconfig_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._comconfig_1.Font = New System.Drawing.Font("Arial", 8.0!)
    Me._comconfig_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me._comconfig_1.Location = New System.Drawing.Point(0, 60)
    Me._comconfig_1.Name = "_comconfig_1"
    Me._comconfig_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._comconfig_1.Size = New System.Drawing.Size(84, 25)
    Me._comconfig_1.TabIndex = 2
    Me._comconfig_1.TabStop = False
    Me._comconfig_1.Tag = "1"
    Me._comconfig_1.Text = "Delete"
    Me.ToolTip1.SetToolTip(Me._comconfig_1, "Delete ODBC Datasource")
    Me._comconfig_1.UseVisualStyleBackColor = True
    '
    '_comconfig_0
    '
    Me._comconfig_0.BackColor = System.Drawing.SystemColors.Control
    Me._comconfig_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._comconfig_0.Font = New System.Drawing.Font("Arial", 8.0!)
    Me._comconfig_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me._comconfig_0.Location = New System.Drawing.Point(0, 30)
    Me._comconfig_0.Name = "_comconfig_0"
    Me._comconfig_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._comconfig_0.Size = New System.Drawing.Size(84, 25)
    Me._comconfig_0.TabIndex = 1
    Me._comconfig_0.TabStop = False
    Me._comconfig_0.Tag = "0"
    Me._comconfig_0.Text = "Configure"
    Me.ToolTip1.SetToolTip(Me._comconfig_0, "Configure ODBC Datasource")
    Me._comconfig_0.UseVisualStyleBackColor = True
    '
    'comnew
    '
    Me.comnew.BackColor = System.Drawing.SystemColors.Control
    Me.comnew.Cursor = System.Windows.Forms.Cursors.Default
    Me.comnew.Font = New System.Drawing.Font("Arial", 8.0!)
    Me.comnew.ForeColor = System.Drawing.SystemColors.ControlText
    Me.comnew.Location = New System.Drawing.Point(0, 0)
    Me.comnew.Name = "comnew"
    Me.comnew.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comnew.Size = New System.Drawing.Size(84, 25)
    Me.comnew.TabIndex = 0
    Me.comnew.TabStop = False
    Me.comnew.Text = "New"
    Me.ToolTip1.SetToolTip(Me.comnew, "Create new ODBC Datasource")
    Me.comnew.UseVisualStyleBackColor = True
    '
    'comsign
    '
    Me.comsign.BackColor = System.Drawing.SystemColors.Control
    Me.comsign.Cursor = System.Windows.Forms.Cursors.Default
    Me.comsign.ForeColor = System.Drawing.SystemColors.ControlText
    Me.comsign.Location = New System.Drawing.Point(8, 8)
    Me.comsign.Name = "comsign"
    Me.comsign.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comsign.Size = New System.Drawing.Size(73, 25)
    Me.comsign.TabIndex = 4
    Me.comsign.Text = "Sign On"
    Me.ToolTip1.SetToolTip(Me.comsign, "Sign onto the database")
    Me.comsign.UseVisualStyleBackColor = True
    '
    'comoptions
    '
    Me.comoptions.BackColor = System.Drawing.SystemColors.Control
    Me.comoptions.Cursor = System.Windows.Forms.Cursors.Default
    Me.comoptions.ForeColor = System.Drawing.SystemColors.ControlText
    Me.comoptions.Location = New System.Drawing.Point(378, 58)
    Me.comoptions.Name = "comoptions"
    Me.comoptions.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comoptions.Size = New System.Drawing.Size(97, 25)
    Me.comoptions.TabIndex = 25
    Me.comoptions.Text = "Advanced >>"
    Me.ToolTip1.SetToolTip(Me.comoptions, "Specify Advanced options")
    Me.comoptions.UseVisualStyleBackColor = True
    '
    'btnnew
    '
    Me.btnnew.BackColor = System.Drawing.SystemColors.Control
    Me.btnnew.Cursor = System.Windows.Forms.Cursors.Default
    Me.btnnew.Font = New System.Drawing.Font("Arial", 8.0!)
    Me.btnnew.ForeColor = System.Drawing.SystemColors.ControlText
    Me.btnnew.Location = New System.Drawing.Point(0, 0)
    Me.btnnew.Name = "btnnew"
    Me.btnnew.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.btnnew.Size = New System.Drawing.Size(84, 25)
    Me.btnnew.TabIndex = 37
    Me.btnnew.TabStop = False
    Me.btnnew.Text = "New"
    Me.ToolTip1.SetToolTip(Me.btnnew, "Create new ODBC Datasource")
    Me.btnnew.UseVisualStyleBackColor = True
    '
    'lvrecent
    '
    Me.lvrecent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lvrecent.BackColor = System.Drawing.SystemColors.Window
    Me.lvrecent.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvrecent_ColumnHeader_1, Me._lvrecent_ColumnHeader_2, Me._lvrecent_ColumnHeader_3, Me._lvrecent_ColumnHeader_4, Me._lvrecent_ColumnHeader_5, Me._lvrecent_ColumnHeader_6, Me._lvrecent_ColumnHeader_7})
    Me.lvrecent.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lvrecent.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lvrecent.FullRowSelect = True
    Me.lvrecent.HideSelection = False
    Me.lvrecent.Location = New System.Drawing.Point(8, 16)
    Me.lvrecent.Name = "lvrecent"
    Me.lvrecent.Size = New System.Drawing.Size(486, 249)
    Me.lvrecent.TabIndex = 3
    Me.lvrecent.UseCompatibleStateImageBehavior = False
    Me.lvrecent.View = System.Windows.Forms.View.Details
    '
    '_lvrecent_ColumnHeader_1
    '
    Me._lvrecent_ColumnHeader_1.Text = "Database"
    Me._lvrecent_ColumnHeader_1.Width = 236
    '
    '_lvrecent_ColumnHeader_2
    '
    Me._lvrecent_ColumnHeader_2.Text = "Userid"
    Me._lvrecent_ColumnHeader_2.Width = 142
    '
    '_lvrecent_ColumnHeader_3
    '
    Me._lvrecent_ColumnHeader_3.Text = "DBName"
    Me._lvrecent_ColumnHeader_3.Width = 170
    '
    '_lvrecent_ColumnHeader_4
    '
    Me._lvrecent_ColumnHeader_4.Text = "Priv"
    Me._lvrecent_ColumnHeader_4.Width = 142
    '
    '_lvrecent_ColumnHeader_5
    '
    Me._lvrecent_ColumnHeader_5.Text = "Description"
    Me._lvrecent_ColumnHeader_5.Width = 306
    '
    '_lvrecent_ColumnHeader_6
    '
    Me._lvrecent_ColumnHeader_6.Text = "Connect String"
    Me._lvrecent_ColumnHeader_6.Width = 236
    '
    '_lvrecent_ColumnHeader_7
    '
    Me._lvrecent_ColumnHeader_7.Text = "Auto"
    Me._lvrecent_ColumnHeader_7.Width = 95
    '
    '_optstype_2
    '
    Me._optstype_2.BackColor = System.Drawing.SystemColors.Control
    Me._optstype_2.Cursor = System.Windows.Forms.Cursors.Default
    Me._optstype_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optstype_2.ForeColor = System.Drawing.SystemColors.ControlText
    Me._optstype_2.Location = New System.Drawing.Point(354, 30)
    Me._optstype_2.Name = "_optstype_2"
    Me._optstype_2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optstype_2.Size = New System.Drawing.Size(113, 17)
    Me._optstype_2.TabIndex = 2
    Me._optstype_2.Tag = "2"
    Me._optstype_2.Text = "Direct Connect"
    Me._optstype_2.UseVisualStyleBackColor = True
    '
    '_optstype_1
    '
    Me._optstype_1.BackColor = System.Drawing.SystemColors.Control
    Me._optstype_1.Cursor = System.Windows.Forms.Cursors.Default
    Me._optstype_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optstype_1.ForeColor = System.Drawing.SystemColors.ControlText
    Me._optstype_1.Location = New System.Drawing.Point(239, 30)
    Me._optstype_1.Name = "_optstype_1"
    Me._optstype_1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optstype_1.Size = New System.Drawing.Size(97, 17)
    Me._optstype_1.TabIndex = 1
    Me._optstype_1.Tag = "1"
    Me._optstype_1.Text = "Show recent"
    Me._optstype_1.UseVisualStyleBackColor = True
    '
    '_optstype_0
    '
    Me._optstype_0.BackColor = System.Drawing.SystemColors.Control
    Me._optstype_0.Cursor = System.Windows.Forms.Cursors.Default
    Me._optstype_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me._optstype_0.ForeColor = System.Drawing.SystemColors.ControlText
    Me._optstype_0.Location = New System.Drawing.Point(153, 30)
    Me._optstype_0.Name = "_optstype_0"
    Me._optstype_0.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me._optstype_0.Size = New System.Drawing.Size(73, 17)
    Me._optstype_0.TabIndex = 0
    Me._optstype_0.Tag = "0"
    Me._optstype_0.Text = "Show all"
    Me._optstype_0.UseVisualStyleBackColor = True
    '
    'comcancel
    '
    Me.comcancel.BackColor = System.Drawing.SystemColors.Control
    Me.comcancel.Cursor = System.Windows.Forms.Cursors.Default
    Me.comcancel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.comcancel.Location = New System.Drawing.Point(241, 12)
    Me.comcancel.Name = "comcancel"
    Me.comcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comcancel.Size = New System.Drawing.Size(49, 21)
    Me.comcancel.TabIndex = 2
    Me.comcancel.TabStop = False
    Me.comcancel.Text = "Cancel"
    Me.comcancel.UseVisualStyleBackColor = True
    Me.comcancel.Visible = False
    '
    'statmsg
    '
    Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
    Me.statmsg.Location = New System.Drawing.Point(0, 608)
    Me.statmsg.Name = "statmsg"
    Me.statmsg.Size = New System.Drawing.Size(616, 22)
    Me.statmsg.TabIndex = 41
    '
    'ToolStripStatusLabel1
    '
    Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
    Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(601, 17)
    Me.ToolStripStatusLabel1.Spring = True
    Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
    Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'fpok
    '
    Me.fpok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.fpok.BackColor = System.Drawing.SystemColors.Control
    Me.fpok.Controls.Add(Me.comhelp)
    Me.fpok.Controls.Add(Me.comexit)
    Me.fpok.Controls.Add(Me.comsign)
    Me.fpok.Controls.Add(Me.comcancel)
    Me.fpok.Cursor = System.Windows.Forms.Cursors.Default
    Me.fpok.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fpok.Location = New System.Drawing.Point(3, 564)
    Me.fpok.Name = "fpok"
    Me.fpok.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fpok.Size = New System.Drawing.Size(369, 41)
    Me.fpok.TabIndex = 3
    '
    'comhelp
    '
    Me.comhelp.BackColor = System.Drawing.SystemColors.Control
    Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
    Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
    Me.comhelp.Location = New System.Drawing.Point(144, 8)
    Me.comhelp.Name = "comhelp"
    Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comhelp.Size = New System.Drawing.Size(73, 25)
    Me.comhelp.TabIndex = 5
    Me.comhelp.Text = "Help"
    Me.comhelp.UseVisualStyleBackColor = True
    '
    'comexit
    '
    Me.comexit.BackColor = System.Drawing.SystemColors.Control
    Me.comexit.Cursor = System.Windows.Forms.Cursors.Default
    Me.comexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.comexit.ForeColor = System.Drawing.SystemColors.ControlText
    Me.comexit.Location = New System.Drawing.Point(296, 8)
    Me.comexit.Name = "comexit"
    Me.comexit.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comexit.Size = New System.Drawing.Size(73, 25)
    Me.comexit.TabIndex = 6
    Me.comexit.Text = "Close"
    Me.comexit.UseVisualStyleBackColor = True
    '
    'fpsign
    '
    Me.fpsign.BackColor = System.Drawing.SystemColors.Control
    Me.fpsign.Controls.Add(Me.txtsys)
    Me.fpsign.Controls.Add(Me.comoptions)
    Me.fpsign.Controls.Add(Me.txtuid)
    Me.fpsign.Controls.Add(Me.txtpass)
    Me.fpsign.Controls.Add(Me.chkrpass)
    Me.fpsign.Controls.Add(Me.lbldirect)
    Me.fpsign.Controls.Add(Me.Label14)
    Me.fpsign.Controls.Add(Me.Label2)
    Me.fpsign.Controls.Add(Me.Label1)
    Me.fpsign.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fpsign.Location = New System.Drawing.Point(7, 305)
    Me.fpsign.Name = "fpsign"
    Me.fpsign.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fpsign.Size = New System.Drawing.Size(510, 87)
    Me.fpsign.TabIndex = 1
    Me.fpsign.TabStop = False
    '
    'txtsys
    '
    Me.txtsys.AcceptsReturn = True
    Me.txtsys.BackColor = System.Drawing.SystemColors.Control
    Me.txtsys.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtsys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtsys.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtsys.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.txtsys.Location = New System.Drawing.Point(88, 13)
    Me.txtsys.MaxLength = 0
    Me.txtsys.Name = "txtsys"
    Me.txtsys.ReadOnly = True
    Me.txtsys.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtsys.Size = New System.Drawing.Size(209, 20)
    Me.txtsys.TabIndex = 1
    '
    'txtuid
    '
    Me.txtuid.AcceptsReturn = True
    Me.txtuid.BackColor = System.Drawing.SystemColors.Window
    Me.txtuid.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtuid.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtuid.Location = New System.Drawing.Point(88, 37)
    Me.txtuid.MaxLength = 0
    Me.txtuid.Name = "txtuid"
    Me.txtuid.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtuid.Size = New System.Drawing.Size(145, 20)
    Me.txtuid.TabIndex = 2
    '
    'txtpass
    '
    Me.txtpass.AcceptsReturn = True
    Me.txtpass.BackColor = System.Drawing.SystemColors.Window
    Me.txtpass.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtpass.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtpass.ImeMode = System.Windows.Forms.ImeMode.Disable
    Me.txtpass.Location = New System.Drawing.Point(88, 61)
    Me.txtpass.MaxLength = 0
    Me.txtpass.Name = "txtpass"
    Me.txtpass.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.txtpass.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtpass.Size = New System.Drawing.Size(145, 20)
    Me.txtpass.TabIndex = 3
    '
    'chkrpass
    '
    Me.chkrpass.BackColor = System.Drawing.SystemColors.Control
    Me.chkrpass.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkrpass.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkrpass.Location = New System.Drawing.Point(240, 63)
    Me.chkrpass.Name = "chkrpass"
    Me.chkrpass.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkrpass.Size = New System.Drawing.Size(105, 17)
    Me.chkrpass.TabIndex = 24
    Me.chkrpass.TabStop = False
    Me.chkrpass.Text = "Save Password"
    Me.chkrpass.UseVisualStyleBackColor = True
    '
    'lbldirect
    '
    Me.lbldirect.BackColor = System.Drawing.SystemColors.Control
    Me.lbldirect.Cursor = System.Windows.Forms.Cursors.Default
    Me.lbldirect.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lbldirect.Location = New System.Drawing.Point(303, 13)
    Me.lbldirect.Name = "lbldirect"
    Me.lbldirect.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lbldirect.Size = New System.Drawing.Size(169, 17)
    Me.lbldirect.TabIndex = 64
    '
    'Label14
    '
    Me.Label14.BackColor = System.Drawing.Color.Transparent
    Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label14.Location = New System.Drawing.Point(10, 14)
    Me.Label14.Name = "Label14"
    Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label14.Size = New System.Drawing.Size(73, 17)
    Me.Label14.TabIndex = 63
    Me.Label14.Text = "Database"
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(10, 61)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(81, 17)
    Me.Label2.TabIndex = 44
    Me.Label2.Text = "Password"
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(10, 37)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(73, 17)
    Me.Label1.TabIndex = 43
    Me.Label1.Text = "Userid"
    '
    'fpmore
    '
    Me.fpmore.BackColor = System.Drawing.SystemColors.Control
    Me.fpmore.Controls.Add(Me.chksetpwd)
    Me.fpmore.Controls.Add(Me.comset)
    Me.fpmore.Controls.Add(Me.txtrecent)
    Me.fpmore.Controls.Add(Me.chkprompt2)
    Me.fpmore.Controls.Add(Me.chkshowpw)
    Me.fpmore.Controls.Add(Me.chkprompt)
    Me.fpmore.Controls.Add(Me.cmboracleuser)
    Me.fpmore.Controls.Add(Me.txtdbs)
    Me.fpmore.Controls.Add(Me.chkdbs)
    Me.fpmore.Controls.Add(Me.chkpass)
    Me.fpmore.Controls.Add(Me.lblrecent)
    Me.fpmore.Controls.Add(Me.Label3)
    Me.fpmore.Controls.Add(Me.Label6)
    Me.fpmore.Controls.Add(Me.Label7)
    Me.fpmore.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fpmore.Location = New System.Drawing.Point(6, 428)
    Me.fpmore.Name = "fpmore"
    Me.fpmore.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fpmore.Size = New System.Drawing.Size(511, 129)
    Me.fpmore.TabIndex = 2
    Me.fpmore.TabStop = False
    '
    'chksetpwd
    '
    Me.chksetpwd.AutoSize = True
    Me.chksetpwd.Location = New System.Drawing.Point(16, 95)
    Me.chksetpwd.Name = "chksetpwd"
    Me.chksetpwd.Size = New System.Drawing.Size(145, 17)
    Me.chksetpwd.TabIndex = 66
    Me.chksetpwd.TabStop = False
    Me.chksetpwd.Text = "Set pwd when select dbs"
    Me.chksetpwd.UseVisualStyleBackColor = True
    '
    'comset
    '
    Me.comset.BackColor = System.Drawing.SystemColors.Control
    Me.comset.Cursor = System.Windows.Forms.Cursors.Default
    Me.comset.ForeColor = System.Drawing.SystemColors.ControlText
    Me.comset.Location = New System.Drawing.Point(432, 95)
    Me.comset.Name = "comset"
    Me.comset.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comset.Size = New System.Drawing.Size(41, 19)
    Me.comset.TabIndex = 0
    Me.comset.TabStop = False
    Me.comset.Text = "Set"
    Me.comset.UseVisualStyleBackColor = True
    '
    'txtrecent
    '
    Me.txtrecent.AcceptsReturn = True
    Me.txtrecent.BackColor = System.Drawing.SystemColors.Window
    Me.txtrecent.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtrecent.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtrecent.Location = New System.Drawing.Point(385, 94)
    Me.txtrecent.MaxLength = 0
    Me.txtrecent.Name = "txtrecent"
    Me.txtrecent.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtrecent.Size = New System.Drawing.Size(41, 20)
    Me.txtrecent.TabIndex = 4
    '
    'chkprompt2
    '
    Me.chkprompt2.BackColor = System.Drawing.SystemColors.Control
    Me.chkprompt2.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkprompt2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkprompt2.Location = New System.Drawing.Point(16, 51)
    Me.chkprompt2.Name = "chkprompt2"
    Me.chkprompt2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkprompt2.Size = New System.Drawing.Size(146, 18)
    Me.chkprompt2.TabIndex = 2
    Me.chkprompt2.TabStop = False
    Me.chkprompt2.Text = "Prompt for Missing Info"
    Me.chkprompt2.UseVisualStyleBackColor = True
    '
    'chkshowpw
    '
    Me.chkshowpw.BackColor = System.Drawing.SystemColors.Control
    Me.chkshowpw.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkshowpw.Enabled = False
    Me.chkshowpw.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkshowpw.Location = New System.Drawing.Point(16, 71)
    Me.chkshowpw.Name = "chkshowpw"
    Me.chkshowpw.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkshowpw.Size = New System.Drawing.Size(131, 21)
    Me.chkshowpw.TabIndex = 3
    Me.chkshowpw.TabStop = False
    Me.chkshowpw.Text = "Show Password"
    Me.chkshowpw.UseVisualStyleBackColor = True
    '
    'chkprompt
    '
    Me.chkprompt.BackColor = System.Drawing.SystemColors.Control
    Me.chkprompt.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkprompt.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkprompt.Location = New System.Drawing.Point(16, 30)
    Me.chkprompt.Name = "chkprompt"
    Me.chkprompt.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkprompt.Size = New System.Drawing.Size(121, 17)
    Me.chkprompt.TabIndex = 1
    Me.chkprompt.TabStop = False
    Me.chkprompt.Text = "Prompted Signon"
    Me.chkprompt.UseVisualStyleBackColor = True
    '
    'cmboracleuser
    '
    Me.cmboracleuser.BackColor = System.Drawing.SystemColors.Window
    Me.cmboracleuser.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmboracleuser.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cmboracleuser.Location = New System.Drawing.Point(289, 65)
    Me.cmboracleuser.Name = "cmboracleuser"
    Me.cmboracleuser.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmboracleuser.Size = New System.Drawing.Size(137, 21)
    Me.cmboracleuser.TabIndex = 31
    '
    'txtdbs
    '
    Me.txtdbs.AcceptsReturn = True
    Me.txtdbs.BackColor = System.Drawing.SystemColors.Window
    Me.txtdbs.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtdbs.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtdbs.Location = New System.Drawing.Point(289, 13)
    Me.txtdbs.MaxLength = 0
    Me.txtdbs.Name = "txtdbs"
    Me.txtdbs.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtdbs.Size = New System.Drawing.Size(137, 20)
    Me.txtdbs.TabIndex = 30
    '
    'chkdbs
    '
    Me.chkdbs.BackColor = System.Drawing.SystemColors.Control
    Me.chkdbs.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkdbs.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkdbs.Location = New System.Drawing.Point(432, 14)
    Me.chkdbs.Name = "chkdbs"
    Me.chkdbs.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkdbs.Size = New System.Drawing.Size(73, 17)
    Me.chkdbs.TabIndex = 20
    Me.chkdbs.TabStop = False
    Me.chkdbs.Text = "Default"
    Me.chkdbs.UseVisualStyleBackColor = True
    '
    'chkpass
    '
    Me.chkpass.BackColor = System.Drawing.SystemColors.Control
    Me.chkpass.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkpass.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkpass.Location = New System.Drawing.Point(16, 11)
    Me.chkpass.Name = "chkpass"
    Me.chkpass.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkpass.Size = New System.Drawing.Size(121, 17)
    Me.chkpass.TabIndex = 0
    Me.chkpass.TabStop = False
    Me.chkpass.Text = "No Password"
    Me.chkpass.UseVisualStyleBackColor = True
    '
    'lblrecent
    '
    Me.lblrecent.BackColor = System.Drawing.SystemColors.Control
    Me.lblrecent.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblrecent.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblrecent.Location = New System.Drawing.Point(185, 98)
    Me.lblrecent.Name = "lblrecent"
    Me.lblrecent.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblrecent.Size = New System.Drawing.Size(165, 15)
    Me.lblrecent.TabIndex = 5
    Me.lblrecent.Text = "Number of entries in recent list"
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label3.Location = New System.Drawing.Point(256, 36)
    Me.Label3.Name = "Label3"
    Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label3.Size = New System.Drawing.Size(193, 13)
    Me.Label3.TabIndex = 54
    Me.Label3.Text = "(SQL Server, Sybase, Informix only)"
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label6.Location = New System.Drawing.Point(185, 66)
    Me.Label6.Name = "Label6"
    Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label6.Size = New System.Drawing.Size(89, 17)
    Me.Label6.TabIndex = 53
    Me.Label6.Text = "Oracle privileges"
    '
    'Label7
    '
    Me.Label7.BackColor = System.Drawing.Color.Transparent
    Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label7.Location = New System.Drawing.Point(184, 14)
    Me.Label7.Name = "Label7"
    Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label7.Size = New System.Drawing.Size(137, 17)
    Me.Label7.TabIndex = 52
    Me.Label7.Text = "Database name"
    '
    'fprec
    '
    Me.fprec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.fprec.BackColor = System.Drawing.SystemColors.Control
    Me.fprec.Controls.Add(Me.TextBox1)
    Me.fprec.Controls.Add(Me.Label15)
    Me.fprec.Controls.Add(Me.fprec2)
    Me.fprec.Controls.Add(Me.chkconn)
    Me.fprec.Controls.Add(Me.lvrecent)
    Me.fprec.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.fprec.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fprec.Location = New System.Drawing.Point(6, 44)
    Me.fprec.Name = "fprec"
    Me.fprec.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fprec.Size = New System.Drawing.Size(598, 300)
    Me.fprec.TabIndex = 45
    Me.fprec.TabStop = False
    '
    'TextBox1
    '
    Me.TextBox1.Location = New System.Drawing.Point(591, 243)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(100, 21)
    Me.TextBox1.TabIndex = 73
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label15.ForeColor = System.Drawing.Color.Blue
    Me.Label15.Location = New System.Drawing.Point(277, 278)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(264, 14)
    Me.Label15.TabIndex = 72
    Me.Label15.Text = "You can sign onto multiple databases - use Ctrl / Shift"
    '
    'fprec2
    '
    Me.fprec2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.fprec2.BackColor = System.Drawing.SystemColors.Control
    Me.fprec2.Controls.Add(Me.btnnew)
    Me.fprec2.Controls.Add(Me.compurge)
    Me.fprec2.Controls.Add(Me.comdesc)
    Me.fprec2.Controls.Add(Me._comman_1)
    Me.fprec2.Controls.Add(Me._comconfig_3)
    Me.fprec2.Controls.Add(Me._comconfig_2)
    Me.fprec2.Cursor = System.Windows.Forms.Cursors.Default
    Me.fprec2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fprec2.Location = New System.Drawing.Point(500, 15)
    Me.fprec2.Name = "fprec2"
    Me.fprec2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fprec2.Size = New System.Drawing.Size(91, 192)
    Me.fprec2.TabIndex = 46
    '
    'chkconn
    '
    Me.chkconn.BackColor = System.Drawing.SystemColors.Control
    Me.chkconn.Cursor = System.Windows.Forms.Cursors.Default
    Me.chkconn.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.chkconn.ForeColor = System.Drawing.SystemColors.ControlText
    Me.chkconn.Location = New System.Drawing.Point(11, 275)
    Me.chkconn.Name = "chkconn"
    Me.chkconn.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.chkconn.Size = New System.Drawing.Size(216, 19)
    Me.chkconn.TabIndex = 71
    Me.chkconn.TabStop = False
    Me.chkconn.Text = "Auto-connect when AQT starts"
    Me.chkconn.UseVisualStyleBackColor = True
    '
    'lbltsys
    '
    Me.lbltsys.BackColor = System.Drawing.Color.Transparent
    Me.lbltsys.Cursor = System.Windows.Forms.Cursors.Default
    Me.lbltsys.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbltsys.ForeColor = System.Drawing.Color.Blue
    Me.lbltsys.Location = New System.Drawing.Point(9, 29)
    Me.lbltsys.Name = "lbltsys"
    Me.lbltsys.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lbltsys.Size = New System.Drawing.Size(137, 17)
    Me.lbltsys.TabIndex = 55
    Me.lbltsys.Text = "Select Database"
    '
    'fpdb
    '
    Me.fpdb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.fpdb.BackColor = System.Drawing.SystemColors.Control
    Me.fpdb.Controls.Add(Me.txtfilter)
    Me.fpdb.Controls.Add(Me.cmbtype)
    Me.fpdb.Controls.Add(Me.lvdbs)
    Me.fpdb.Controls.Add(Me.Label12)
    Me.fpdb.Controls.Add(Me.Label4)
    Me.fpdb.Controls.Add(Me.fpnew)
    Me.fpdb.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.fpdb.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fpdb.Location = New System.Drawing.Point(3, 49)
    Me.fpdb.Name = "fpdb"
    Me.fpdb.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fpdb.Size = New System.Drawing.Size(598, 250)
    Me.fpdb.TabIndex = 0
    Me.fpdb.TabStop = False
    '
    'txtfilter
    '
    Me.txtfilter.AcceptsReturn = True
    Me.txtfilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.txtfilter.BackColor = System.Drawing.SystemColors.Window
    Me.txtfilter.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtfilter.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtfilter.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtfilter.Location = New System.Drawing.Point(97, 223)
    Me.txtfilter.MaxLength = 0
    Me.txtfilter.Name = "txtfilter"
    Me.txtfilter.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtfilter.Size = New System.Drawing.Size(57, 20)
    Me.txtfilter.TabIndex = 10
    Me.txtfilter.TabStop = False
    '
    'cmbtype
    '
    Me.cmbtype.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.cmbtype.BackColor = System.Drawing.SystemColors.Window
    Me.cmbtype.Cursor = System.Windows.Forms.Cursors.Default
    Me.cmbtype.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cmbtype.ForeColor = System.Drawing.SystemColors.WindowText
    Me.cmbtype.Location = New System.Drawing.Point(253, 223)
    Me.cmbtype.Name = "cmbtype"
    Me.cmbtype.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.cmbtype.Size = New System.Drawing.Size(197, 22)
    Me.cmbtype.Sorted = True
    Me.cmbtype.TabIndex = 11
    Me.cmbtype.TabStop = False
    Me.cmbtype.Text = "cmbtype"
    '
    'lvdbs
    '
    Me.lvdbs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lvdbs.BackColor = System.Drawing.SystemColors.Window
    Me.lvdbs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me._lvdbs_ColumnHeader_1, Me._lvdbs_ColumnHeader_2})
    Me.lvdbs.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lvdbs.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lvdbs.HideSelection = False
    Me.lvdbs.Location = New System.Drawing.Point(8, 16)
    Me.lvdbs.MultiSelect = False
    Me.lvdbs.Name = "lvdbs"
    Me.lvdbs.Size = New System.Drawing.Size(486, 171)
    Me.lvdbs.TabIndex = 0
    Me.lvdbs.UseCompatibleStateImageBehavior = False
    Me.lvdbs.View = System.Windows.Forms.View.Details
    '
    '_lvdbs_ColumnHeader_1
    '
    Me._lvdbs_ColumnHeader_1.Text = "Database"
    Me._lvdbs_ColumnHeader_1.Width = 236
    '
    '_lvdbs_ColumnHeader_2
    '
    Me._lvdbs_ColumnHeader_2.Text = "Driver"
    Me._lvdbs_ColumnHeader_2.Width = 353
    '
    'Label12
    '
    Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label12.BackColor = System.Drawing.SystemColors.Control
    Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label12.Location = New System.Drawing.Point(8, 225)
    Me.Label12.Name = "Label12"
    Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label12.Size = New System.Drawing.Size(91, 16)
    Me.Label12.TabIndex = 70
    Me.Label12.Text = "Filter Database"
    '
    'Label4
    '
    Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
    Me.Label4.BackColor = System.Drawing.SystemColors.Control
    Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label4.Font = New System.Drawing.Font("Arial", 8.25!)
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(179, 225)
    Me.Label4.Name = "Label4"
    Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label4.Size = New System.Drawing.Size(73, 13)
    Me.Label4.TabIndex = 49
    Me.Label4.Text = "Filter Driver"
    '
    'fpnew
    '
    Me.fpnew.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.fpnew.Controls.Add(Me.comnew)
    Me.fpnew.Controls.Add(Me._comref_2)
    Me.fpnew.Controls.Add(Me._comconfig_0)
    Me.fpnew.Controls.Add(Me._comman_0)
    Me.fpnew.Controls.Add(Me._comconfig_1)
    Me.fpnew.Location = New System.Drawing.Point(500, 15)
    Me.fpnew.Name = "fpnew"
    Me.fpnew.Size = New System.Drawing.Size(90, 190)
    Me.fpnew.TabIndex = 71
    '
    'fpconn
    '
    Me.fpconn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.fpconn.BackColor = System.Drawing.SystemColors.Control
    Me.fpconn.Controls.Add(Me.panconn)
    Me.fpconn.Controls.Add(Me.Label9)
    Me.fpconn.Controls.Add(Me.txtname)
    Me.fpconn.Controls.Add(Me.Label11)
    Me.fpconn.Controls.Add(Me.Label5)
    Me.fpconn.Controls.Add(Me.Text2)
    Me.fpconn.Controls.Add(Me.lstdriver)
    Me.fpconn.ForeColor = System.Drawing.SystemColors.ControlText
    Me.fpconn.Location = New System.Drawing.Point(24, 39)
    Me.fpconn.Name = "fpconn"
    Me.fpconn.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.fpconn.Size = New System.Drawing.Size(592, 438)
    Me.fpconn.TabIndex = 58
    Me.fpconn.TabStop = False
    '
    'panconn
    '
    Me.panconn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.panconn.Controls.Add(Me.Label10)
    Me.panconn.Controls.Add(Me.comsel)
    Me.panconn.Controls.Add(Me.txtconn)
    Me.panconn.Controls.Add(Me.txtfname)
    Me.panconn.Controls.Add(Me.Label8)
    Me.panconn.Location = New System.Drawing.Point(6, 321)
    Me.panconn.Name = "panconn"
    Me.panconn.Size = New System.Drawing.Size(576, 83)
    Me.panconn.TabIndex = 71
    '
    'Label10
    '
    Me.Label10.BackColor = System.Drawing.SystemColors.Control
    Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label10.Enabled = False
    Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label10.Location = New System.Drawing.Point(0, 9)
    Me.Label10.Name = "Label10"
    Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label10.Size = New System.Drawing.Size(81, 17)
    Me.Label10.TabIndex = 61
    Me.Label10.Text = "File name"
    '
    'comsel
    '
    Me.comsel.BackColor = System.Drawing.SystemColors.Control
    Me.comsel.Cursor = System.Windows.Forms.Cursors.Default
    Me.comsel.Enabled = False
    Me.comsel.ForeColor = System.Drawing.SystemColors.ControlText
    Me.comsel.Location = New System.Drawing.Point(390, 5)
    Me.comsel.Name = "comsel"
    Me.comsel.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.comsel.Size = New System.Drawing.Size(33, 19)
    Me.comsel.TabIndex = 7
    Me.comsel.Text = "..."
    Me.comsel.UseVisualStyleBackColor = True
    '
    'txtconn
    '
    Me.txtconn.AcceptsReturn = True
    Me.txtconn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.txtconn.BackColor = System.Drawing.SystemColors.Window
    Me.txtconn.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtconn.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtconn.Location = New System.Drawing.Point(91, 32)
    Me.txtconn.MaxLength = 0
    Me.txtconn.Multiline = True
    Me.txtconn.Name = "txtconn"
    Me.txtconn.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtconn.Size = New System.Drawing.Size(479, 49)
    Me.txtconn.TabIndex = 8
    '
    'txtfname
    '
    Me.txtfname.AcceptsReturn = True
    Me.txtfname.BackColor = System.Drawing.SystemColors.Window
    Me.txtfname.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtfname.Enabled = False
    Me.txtfname.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtfname.Location = New System.Drawing.Point(91, 6)
    Me.txtfname.MaxLength = 0
    Me.txtfname.Name = "txtfname"
    Me.txtfname.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtfname.Size = New System.Drawing.Size(293, 20)
    Me.txtfname.TabIndex = 0
    '
    'Label8
    '
    Me.Label8.BackColor = System.Drawing.SystemColors.Control
    Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(0, 32)
    Me.Label8.Name = "Label8"
    Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label8.Size = New System.Drawing.Size(81, 17)
    Me.Label8.TabIndex = 60
    Me.Label8.Text = "Connect String"
    '
    'Label9
    '
    Me.Label9.BackColor = System.Drawing.SystemColors.Control
    Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label9.Location = New System.Drawing.Point(259, 41)
    Me.Label9.Name = "Label9"
    Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label9.Size = New System.Drawing.Size(217, 17)
    Me.Label9.TabIndex = 68
    Me.Label9.Text = "(this identifies the database within AQT)"
    '
    'txtname
    '
    Me.txtname.AcceptsReturn = True
    Me.txtname.BackColor = System.Drawing.SystemColors.Window
    Me.txtname.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtname.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtname.Location = New System.Drawing.Point(97, 41)
    Me.txtname.MaxLength = 0
    Me.txtname.Name = "txtname"
    Me.txtname.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtname.Size = New System.Drawing.Size(153, 20)
    Me.txtname.TabIndex = 4
    '
    'Label11
    '
    Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
    Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label11.ForeColor = System.Drawing.Color.Blue
    Me.Label11.Location = New System.Drawing.Point(5, 15)
    Me.Label11.Name = "Label11"
    Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label11.Size = New System.Drawing.Size(449, 17)
    Me.Label11.TabIndex = 69
    Me.Label11.Text = "Use this to connect directly to a database without defining a Datasource"
    '
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.SystemColors.Control
    Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label5.Location = New System.Drawing.Point(6, 41)
    Me.Label5.Name = "Label5"
    Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label5.Size = New System.Drawing.Size(89, 17)
    Me.Label5.TabIndex = 67
    Me.Label5.Text = "Connection name"
    '
    'Text2
    '
    Me.Text2.AcceptsReturn = True
    Me.Text2.BackColor = System.Drawing.SystemColors.Control
    Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
    Me.Text2.Location = New System.Drawing.Point(8, 68)
    Me.Text2.MaxLength = 0
    Me.Text2.Name = "Text2"
    Me.Text2.ReadOnly = True
    Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Text2.Size = New System.Drawing.Size(73, 13)
    Me.Text2.TabIndex = 39
    Me.Text2.TabStop = False
    Me.Text2.Text = "Select Driver"
    '
    'lstdriver
    '
    Me.lstdriver.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
        Or System.Windows.Forms.AnchorStyles.Left) _
        Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.lstdriver.BackColor = System.Drawing.SystemColors.Window
    Me.lstdriver.Cursor = System.Windows.Forms.Cursors.Default
    Me.lstdriver.ForeColor = System.Drawing.SystemColors.WindowText
    Me.lstdriver.Location = New System.Drawing.Point(97, 66)
    Me.lstdriver.Name = "lstdriver"
    Me.lstdriver.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lstdriver.Size = New System.Drawing.Size(479, 251)
    Me.lstdriver.Sorted = True
    Me.lstdriver.TabIndex = 5
    '
    'lblsign
    '
    Me.lblsign.BackColor = System.Drawing.Color.Transparent
    Me.lblsign.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblsign.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblsign.ForeColor = System.Drawing.Color.Blue
    Me.lblsign.Location = New System.Drawing.Point(8, 289)
    Me.lblsign.Name = "lblsign"
    Me.lblsign.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblsign.Size = New System.Drawing.Size(272, 19)
    Me.lblsign.TabIndex = 56
    Me.lblsign.Text = "Specify Userid and Password"
    '
    'lblmore
    '
    Me.lblmore.BackColor = System.Drawing.Color.Transparent
    Me.lblmore.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblmore.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblmore.ForeColor = System.Drawing.Color.Blue
    Me.lblmore.Location = New System.Drawing.Point(8, 411)
    Me.lblmore.Name = "lblmore"
    Me.lblmore.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblmore.Size = New System.Drawing.Size(217, 21)
    Me.lblmore.TabIndex = 57
    Me.lblmore.Text = "Advanced Options"
    Me.lblmore.Visible = False
    '
    'MainMenu1
    '
    Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menexit, Me.mennewt, Me.menopt, Me.menhelpt})
    Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
    Me.MainMenu1.Name = "MainMenu1"
    Me.MainMenu1.Size = New System.Drawing.Size(616, 24)
    Me.MainMenu1.TabIndex = 59
    '
    'menexit
    '
    Me.menexit.Name = "menexit"
    Me.menexit.Size = New System.Drawing.Size(48, 20)
    Me.menexit.Text = "&Close"
    '
    'mennewt
    '
    Me.mennewt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mensamp})
    Me.mennewt.Name = "mennewt"
    Me.mennewt.Size = New System.Drawing.Size(51, 20)
    Me.mennewt.Text = "&Demo"
    '
    'mensamp
    '
    Me.mensamp.Name = "mensamp"
    Me.mensamp.Size = New System.Drawing.Size(194, 22)
    Me.mensamp.Text = "&Create Demo Database"
    '
    'menopt
    '
    Me.menopt.Name = "menopt"
    Me.menopt.Size = New System.Drawing.Size(61, 20)
    Me.menopt.Text = "&Options"
    '
    'menhelpt
    '
    Me.menhelpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhelpq, Me.menwnew, Me.menhelp, Me.menhelp1, Me.menreg, Me.x, Me.menhom, Me.menforum, Me.menemail, Me.menhelp2, Me.menabout, Me.menupd})
    Me.menhelpt.Name = "menhelpt"
    Me.menhelpt.Size = New System.Drawing.Size(44, 20)
    Me.menhelpt.Text = "&Help"
    '
    'menhelpq
    '
    Me.menhelpq.Name = "menhelpq"
    Me.menhelpq.Size = New System.Drawing.Size(203, 22)
    Me.menhelpq.Text = "Quick Start"
    '
    'menwnew
    '
    Me.menwnew.Name = "menwnew"
    Me.menwnew.Size = New System.Drawing.Size(203, 22)
    Me.menwnew.Text = "What's New"
    '
    'menhelp
    '
    Me.menhelp.Name = "menhelp"
    Me.menhelp.ShortcutKeys = System.Windows.Forms.Keys.F1
    Me.menhelp.Size = New System.Drawing.Size(203, 22)
    Me.menhelp.Text = "H&elp"
    '
    'menhelp1
    '
    Me.menhelp1.Name = "menhelp1"
    Me.menhelp1.Size = New System.Drawing.Size(200, 6)
    '
    'menreg
    '
    Me.menreg.Name = "menreg"
    Me.menreg.Size = New System.Drawing.Size(203, 22)
    Me.menreg.Text = "&How to Pay and Register"
    '
    'x
    '
    Me.x.Name = "x"
    Me.x.Size = New System.Drawing.Size(200, 6)
    '
    'menhom
    '
    Me.menhom.Name = "menhom"
    Me.menhom.Size = New System.Drawing.Size(203, 22)
    Me.menhom.Text = "&Go To Web Site"
    '
    'menforum
    '
    Me.menforum.Name = "menforum"
    Me.menforum.Size = New System.Drawing.Size(203, 22)
    Me.menforum.Text = "Go To AQT &Forum"
    '
    'menemail
    '
    Me.menemail.Name = "menemail"
    Me.menemail.Size = New System.Drawing.Size(203, 22)
    Me.menemail.Text = "&Send us an email"
    '
    'menhelp2
    '
    Me.menhelp2.Name = "menhelp2"
    Me.menhelp2.Size = New System.Drawing.Size(200, 6)
    '
    'menabout
    '
    Me.menabout.Name = "menabout"
    Me.menabout.Size = New System.Drawing.Size(203, 22)
    Me.menabout.Text = "&About"
    '
    'menupd
    '
    Me.menupd.Name = "menupd"
    Me.menupd.Size = New System.Drawing.Size(203, 22)
    Me.menupd.Text = "&Check for Updates"
    '
    'dbasign
    '
    Me.AcceptButton = Me.comsign
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.CancelButton = Me.comexit
    Me.ClientSize = New System.Drawing.Size(616, 630)
    Me.Controls.Add(Me.fpsign)
    Me.Controls.Add(Me.lblsign)
    Me.Controls.Add(Me.fpmore)
    Me.Controls.Add(Me.lblmore)
    Me.Controls.Add(Me.fpok)
    Me.Controls.Add(Me._optstype_2)
    Me.Controls.Add(Me._optstype_1)
    Me.Controls.Add(Me.lbltsys)
    Me.Controls.Add(Me._optstype_0)
    Me.Controls.Add(Me.statmsg)
    Me.Controls.Add(Me.MainMenu1)
    Me.Controls.Add(Me.fpdb)
    Me.Controls.Add(Me.fprec)
    Me.Controls.Add(Me.fpconn)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Location = New System.Drawing.Point(234, 183)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "dbasign"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Database Signon"
    Me.statmsg.ResumeLayout(False)
    Me.statmsg.PerformLayout()
    Me.fpok.ResumeLayout(False)
    Me.fpsign.ResumeLayout(False)
    Me.fpsign.PerformLayout()
    Me.fpmore.ResumeLayout(False)
    Me.fpmore.PerformLayout()
    Me.fprec.ResumeLayout(False)
    Me.fprec.PerformLayout()
    Me.fprec2.ResumeLayout(False)
    Me.fpdb.ResumeLayout(False)
    Me.fpdb.PerformLayout()
    Me.fpnew.ResumeLayout(False)
    Me.fpconn.ResumeLayout(False)
    Me.fpconn.PerformLayout()
    Me.panconn.ResumeLayout(False)
    Me.panconn.PerformLayout()
    Me.MainMenu1.ResumeLayout(False)
    Me.MainMenu1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

End Sub
#End Region
End Class
