Partial Class dbaconnect2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dbaconnect2))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.tshelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mendemo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendemos = New System.Windows.Forms.ToolStripSeparator()
        Me.menhelp1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mennew = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menreg = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mensite = New System.Windows.Forms.ToolStripMenuItem()
        Me.menforum = New System.Windows.Forms.ToolStripMenuItem()
        Me.menemail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menabout = New System.Windows.Forms.ToolStripMenuItem()
        Me.menupd = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsoptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblver = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lvwall = New System.Windows.Forms.ListView()
        Me.Database = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbltype = New System.Windows.Forms.Label()
        Me.lbldbtype = New System.Windows.Forms.Label()
        Me.pb2 = New System.Windows.Forms.PictureBox()
        Me.btncan = New System.Windows.Forms.Button()
        Me.btnsignon = New System.Windows.Forms.Button()
        Me.chkrpass = New System.Windows.Forms.CheckBox()
        Me.txtpwd = New System.Windows.Forms.TextBox()
        Me.txtuser = New System.Windows.Forms.TextBox()
        Me.txtdbs = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lvrecent = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cmrec = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mensortrec = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendesc = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendescr = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.txtfilter = New System.Windows.Forms.TextBox()
        Me.pnladv = New System.Windows.Forms.Panel()
        Me.btnset = New System.Windows.Forms.Button()
        Me.txtrecent = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtdbname = New System.Windows.Forms.TextBox()
        Me.lbldbname = New System.Windows.Forms.Label()
        Me.cmboracleuser = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chksetpwd = New System.Windows.Forms.CheckBox()
        Me.chkprompt2 = New System.Windows.Forms.CheckBox()
        Me.chkprompt = New System.Windows.Forms.CheckBox()
        Me.chkpass = New System.Windows.Forms.CheckBox()
        Me.ss = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtfilterD = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtdb2db = New System.Windows.Forms.TextBox()
        Me.txtdb2port = New System.Windows.Forms.TextBox()
        Me.txtdb2host = New System.Windows.Forms.TextBox()
        Me.txtoraserv = New System.Windows.Forms.TextBox()
        Me.txtoraport = New System.Windows.Forms.TextBox()
        Me.txtorahost = New System.Windows.Forms.TextBox()
        Me.txtsqlmach = New System.Windows.Forms.TextBox()
        Me.txtmysqlhost = New System.Windows.Forms.TextBox()
        Me.txtmysqlport = New System.Windows.Forms.TextBox()
        Me.txtdb2alias = New System.Windows.Forms.TextBox()
        Me.txtoratns = New System.Windows.Forms.TextBox()
        Me.pnldirect = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.comsel = New System.Windows.Forms.Button()
        Me.txtfname = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtconn = New System.Windows.Forms.TextBox()
        Me.lstdrivers = New System.Windows.Forms.ListBox()
        Me.pnldbs = New System.Windows.Forms.Panel()
        Me.pnlrec = New System.Windows.Forms.Panel()
        Me.txtfilterRD = New System.Windows.Forms.TextBox()
        Me.txtfilterR = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.pbrec = New System.Windows.Forms.PictureBox()
        Me.chkconn = New System.Windows.Forms.CheckBox()
        Me.pbfiltR = New System.Windows.Forms.PictureBox()
        Me.pnldsn = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.lstdsn = New System.Windows.Forms.ListBox()
        Me.txtdsndir = New System.Windows.Forms.TextBox()
        Me.comdsnsel = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.pnlmain = New System.Windows.Forms.Panel()
        Me.pnlacc = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtconnacc = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lstacc = New System.Windows.Forms.ListBox()
        Me.txtacc = New System.Windows.Forms.TextBox()
        Me.comselacc = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblpanelmsg = New System.Windows.Forms.Label()
        Me.pnldb2 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbdb2 = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.pnloracle = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.cmbora = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.pnlother = New System.Windows.Forms.Panel()
        Me.pnlmysql = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.txtmysqldbs = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.cmbmysql = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.pnlsqlserver = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lblsqlhint = New System.Windows.Forms.Label()
        Me.chksqltrust = New System.Windows.Forms.CheckBox()
        Me.txtsqldbs = New System.Windows.Forms.TextBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.cmbsqlserver = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.btncloseother = New System.Windows.Forms.Button()
        Me.pnlotherdb = New System.Windows.Forms.Panel()
        Me.btnshowconn = New System.Windows.Forms.Button()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.lbladv = New AQT.userlabel()
        Me.lbldelacc = New AQT.userlabel()
        Me.lblpurgeacc = New AQT.userlabel()
        Me.lblmysql = New AQT.userlabel()
        Me.lblsqlserver = New AQT.userlabel()
        Me.lbloracle = New AQT.userlabel()
        Me.lblconn = New AQT.userlabel()
        Me.lblacc = New AQT.userlabel()
        Me.lbldsn = New AQT.userlabel()
        Me.lbldb2 = New AQT.userlabel()
        Me.lblother = New AQT.userlabel()
        Me.lblrecdel = New AQT.userlabel()
        Me.lblpurge = New AQT.userlabel()
        Me.lbldeldb = New AQT.userlabel()
        Me.lblodbcmgr = New AQT.userlabel()
        Me.lblconfig = New AQT.userlabel()
        Me.lblnew = New AQT.userlabel()
        Me.Panel1.SuspendLayout()
        Me.ts.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cmrec.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.pnladv.SuspendLayout()
        Me.ss.SuspendLayout()
        Me.pnldirect.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.pnldbs.SuspendLayout()
        Me.pnlrec.SuspendLayout()
        CType(Me.pbrec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbfiltR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnldsn.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.pnlacc.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.pnldb2.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.pnloracle.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.pnlother.SuspendLayout()
        Me.pnlmysql.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.pnlsqlserver.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.pnlotherdb.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Connect to a Database"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Panel1.Controls.Add(Me.ts)
        Me.Panel1.Controls.Add(Me.lblver)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(835, 67)
        Me.Panel1.TabIndex = 1
        '
        'ts
        '
        Me.ts.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ts.BackColor = System.Drawing.Color.Transparent
        Me.ts.Dock = System.Windows.Forms.DockStyle.None
        Me.ts.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tshelp})
        Me.ts.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ts.Location = New System.Drawing.Point(795, 0)
        Me.ts.Name = "ts"
        Me.ts.Padding = New System.Windows.Forms.Padding(0)
        Me.ts.Size = New System.Drawing.Size(37, 31)
        Me.ts.TabIndex = 5
        Me.ts.Text = "ToolStrip1"
        '
        'tshelp
        '
        Me.tshelp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tshelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mendemo, Me.mendemos, Me.menhelp1, Me.mennew, Me.menhelp, Me.ToolStripSeparator1, Me.menreg, Me.ToolStripSeparator2, Me.mensite, Me.menforum, Me.menemail, Me.ToolStripSeparator4, Me.menabout, Me.menupd, Me.ToolStripSeparator3, Me.tsoptions})
        Me.tshelp.Image = My.Resources.Resources.help24
        Me.tshelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tshelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tshelp.Name = "tshelp"
        Me.tshelp.Size = New System.Drawing.Size(37, 28)
        Me.tshelp.Text = "Help"
        Me.tshelp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mendemo
        '
        Me.mendemo.Name = "mendemo"
        Me.mendemo.Size = New System.Drawing.Size(217, 22)
        Me.mendemo.Text = "Create AQTDemo database"
        '
        'mendemos
        '
        Me.mendemos.Name = "mendemos"
        Me.mendemos.Size = New System.Drawing.Size(214, 6)
        '
        'menhelp1
        '
        Me.menhelp1.Name = "menhelp1"
        Me.menhelp1.Size = New System.Drawing.Size(217, 22)
        Me.menhelp1.Text = "Quick Start"
        '
        'mennew
        '
        Me.mennew.Name = "mennew"
        Me.mennew.Size = New System.Drawing.Size(217, 22)
        Me.mennew.Text = "What's New"
        '
        'menhelp
        '
        Me.menhelp.Name = "menhelp"
        Me.menhelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.menhelp.Size = New System.Drawing.Size(217, 22)
        Me.menhelp.Text = "Help"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(214, 6)
        '
        'menreg
        '
        Me.menreg.Name = "menreg"
        Me.menreg.Size = New System.Drawing.Size(217, 22)
        Me.menreg.Text = "How to Pay and Register"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(214, 6)
        '
        'mensite
        '
        Me.mensite.Name = "mensite"
        Me.mensite.Size = New System.Drawing.Size(217, 22)
        Me.mensite.Text = "Go to Web Site"
        '
        'menforum
        '
        Me.menforum.Name = "menforum"
        Me.menforum.Size = New System.Drawing.Size(217, 22)
        Me.menforum.Text = "Go to AQT Forum"
        '
        'menemail
        '
        Me.menemail.Name = "menemail"
        Me.menemail.Size = New System.Drawing.Size(217, 22)
        Me.menemail.Text = "Send us an email"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(214, 6)
        '
        'menabout
        '
        Me.menabout.Name = "menabout"
        Me.menabout.Size = New System.Drawing.Size(217, 22)
        Me.menabout.Text = "About"
        '
        'menupd
        '
        Me.menupd.Name = "menupd"
        Me.menupd.Size = New System.Drawing.Size(217, 22)
        Me.menupd.Text = "Check for Updates"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(214, 6)
        '
        'tsoptions
        '
        Me.tsoptions.Image = My.Resources.Resources.gear
        Me.tsoptions.Name = "tsoptions"
        Me.tsoptions.Size = New System.Drawing.Size(217, 22)
        Me.tsoptions.Text = "Options"
        '
        'lblver
        '
        Me.lblver.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblver.ForeColor = System.Drawing.Color.White
        Me.lblver.Location = New System.Drawing.Point(537, 47)
        Me.lblver.Name = "lblver"
        Me.lblver.Size = New System.Drawing.Size(295, 20)
        Me.lblver.TabIndex = 3
        Me.lblver.Text = "Label7"
        Me.lblver.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(263, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(268, 29)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Advanced Query Tool"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.aqt48
        Me.PictureBox1.Location = New System.Drawing.Point(19, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(71, 72)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(134, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Recent Connections"
        '
        'lvwall
        '
        Me.lvwall.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwall.BackColor = System.Drawing.SystemColors.Window
        Me.lvwall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvwall.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Database})
        Me.lvwall.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvwall.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvwall.HideSelection = False
        Me.lvwall.Location = New System.Drawing.Point(6, 25)
        Me.lvwall.Name = "lvwall"
        Me.lvwall.Size = New System.Drawing.Size(230, 271)
        Me.lvwall.TabIndex = 3
        Me.lvwall.UseCompatibleStateImageBehavior = False
        Me.lvwall.View = System.Windows.Forms.View.Details
        '
        'Database
        '
        Me.Database.Width = 200
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lbltype)
        Me.Panel2.Controls.Add(Me.lbladv)
        Me.Panel2.Controls.Add(Me.lbldbtype)
        Me.Panel2.Controls.Add(Me.pb2)
        Me.Panel2.Controls.Add(Me.btncan)
        Me.Panel2.Controls.Add(Me.btnsignon)
        Me.Panel2.Controls.Add(Me.chkrpass)
        Me.Panel2.Controls.Add(Me.txtpwd)
        Me.Panel2.Controls.Add(Me.txtuser)
        Me.Panel2.Controls.Add(Me.txtdbs)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(17, 418)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(373, 150)
        Me.Panel2.TabIndex = 4
        '
        'lbltype
        '
        Me.lbltype.AutoSize = True
        Me.lbltype.Location = New System.Drawing.Point(307, 61)
        Me.lbltype.Name = "lbltype"
        Me.lbltype.Size = New System.Drawing.Size(45, 13)
        Me.lbltype.TabIndex = 13
        Me.lbltype.Text = "lbltype"
        Me.lbltype.Visible = False
        '
        'lbldbtype
        '
        Me.lbldbtype.AutoSize = True
        Me.lbldbtype.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldbtype.ForeColor = System.Drawing.Color.Blue
        Me.lbldbtype.Location = New System.Drawing.Point(111, 35)
        Me.lbldbtype.Name = "lbldbtype"
        Me.lbldbtype.Size = New System.Drawing.Size(0, 13)
        Me.lbldbtype.TabIndex = 11
        '
        'pb2
        '
        Me.pb2.Image = CType(resources.GetObject("pb2.Image"), System.Drawing.Image)
        Me.pb2.Location = New System.Drawing.Point(242, 77)
        Me.pb2.Name = "pb2"
        Me.pb2.Size = New System.Drawing.Size(25, 28)
        Me.pb2.TabIndex = 9
        Me.pb2.TabStop = False
        '
        'btncan
        '
        Me.btncan.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btncan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btncan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btncan.Location = New System.Drawing.Point(136, 113)
        Me.btncan.Name = "btncan"
        Me.btncan.Size = New System.Drawing.Size(99, 27)
        Me.btncan.TabIndex = 8
        Me.btncan.Text = "Cancel"
        Me.btncan.UseVisualStyleBackColor = False
        '
        'btnsignon
        '
        Me.btnsignon.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnsignon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnsignon.Location = New System.Drawing.Point(22, 113)
        Me.btnsignon.Name = "btnsignon"
        Me.btnsignon.Size = New System.Drawing.Size(99, 27)
        Me.btnsignon.TabIndex = 7
        Me.btnsignon.Text = "Connect"
        Me.btnsignon.UseVisualStyleBackColor = False
        '
        'chkrpass
        '
        Me.chkrpass.AutoSize = True
        Me.chkrpass.Location = New System.Drawing.Point(270, 83)
        Me.chkrpass.Name = "chkrpass"
        Me.chkrpass.Size = New System.Drawing.Size(82, 17)
        Me.chkrpass.TabIndex = 6
        Me.chkrpass.Text = "Save pwd"
        Me.chkrpass.UseVisualStyleBackColor = True
        '
        'txtpwd
        '
        Me.txtpwd.Location = New System.Drawing.Point(112, 79)
        Me.txtpwd.Name = "txtpwd"
        Me.txtpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpwd.Size = New System.Drawing.Size(123, 21)
        Me.txtpwd.TabIndex = 5
        '
        'txtuser
        '
        Me.txtuser.Location = New System.Drawing.Point(112, 54)
        Me.txtuser.Name = "txtuser"
        Me.txtuser.Size = New System.Drawing.Size(123, 21)
        Me.txtuser.TabIndex = 4
        '
        'txtdbs
        '
        Me.txtdbs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtdbs.Location = New System.Drawing.Point(112, 8)
        Me.txtdbs.Name = "txtdbs"
        Me.txtdbs.ReadOnly = True
        Me.txtdbs.Size = New System.Drawing.Size(192, 21)
        Me.txtdbs.TabIndex = 3
        Me.txtdbs.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Password"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 57)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Userid"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Database"
        '
        'lvrecent
        '
        Me.lvrecent.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvrecent.BackColor = System.Drawing.SystemColors.Window
        Me.lvrecent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lvrecent.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lvrecent.ContextMenuStrip = Me.cmrec
        Me.lvrecent.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvrecent.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lvrecent.HideSelection = False
        Me.lvrecent.Location = New System.Drawing.Point(6, 25)
        Me.lvrecent.Name = "lvrecent"
        Me.lvrecent.Size = New System.Drawing.Size(230, 271)
        Me.lvrecent.TabIndex = 5
        Me.lvrecent.UseCompatibleStateImageBehavior = False
        Me.lvrecent.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Database"
        Me.ColumnHeader1.Width = 200
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Description"
        '
        'cmrec
        '
        Me.cmrec.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mensortrec, Me.mendesc, Me.mendescr})
        Me.cmrec.Name = "cmrec"
        Me.cmrec.Size = New System.Drawing.Size(181, 70)
        '
        'mensortrec
        '
        Me.mensortrec.Name = "mensortrec"
        Me.mensortrec.Size = New System.Drawing.Size(180, 22)
        Me.mensortrec.Text = "Sort"
        '
        'mendesc
        '
        Me.mendesc.Name = "mendesc"
        Me.mendesc.Size = New System.Drawing.Size(180, 22)
        Me.mendesc.Tag = "a"
        Me.mendesc.Text = "Add Description"
        Me.mendesc.Visible = False
        '
        'mendescr
        '
        Me.mendescr.Name = "mendescr"
        Me.mendescr.Size = New System.Drawing.Size(180, 22)
        Me.mendescr.Tag = "r"
        Me.mendescr.Text = "Remove Description"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 304)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(35, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Filter"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(543, 79)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 7
        Me.Label8.Text = "Other Tasks"
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.AutoScroll = True
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.lblother)
        Me.Panel3.Controls.Add(Me.lblrecdel)
        Me.Panel3.Controls.Add(Me.lblpurge)
        Me.Panel3.Controls.Add(Me.lbldeldb)
        Me.Panel3.Controls.Add(Me.lblodbcmgr)
        Me.Panel3.Controls.Add(Me.lblconfig)
        Me.Panel3.Controls.Add(Me.lblnew)
        Me.Panel3.Location = New System.Drawing.Point(543, 101)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(267, 271)
        Me.Panel3.TabIndex = 8
        '
        'txtfilter
        '
        Me.txtfilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtfilter.Location = New System.Drawing.Point(48, 299)
        Me.txtfilter.Name = "txtfilter"
        Me.txtfilter.Size = New System.Drawing.Size(66, 21)
        Me.txtfilter.TabIndex = 9
        '
        'pnladv
        '
        Me.pnladv.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnladv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnladv.Controls.Add(Me.btnset)
        Me.pnladv.Controls.Add(Me.txtrecent)
        Me.pnladv.Controls.Add(Me.Label13)
        Me.pnladv.Controls.Add(Me.txtdbname)
        Me.pnladv.Controls.Add(Me.lbldbname)
        Me.pnladv.Controls.Add(Me.cmboracleuser)
        Me.pnladv.Controls.Add(Me.Label18)
        Me.pnladv.Controls.Add(Me.chksetpwd)
        Me.pnladv.Controls.Add(Me.chkprompt2)
        Me.pnladv.Controls.Add(Me.chkprompt)
        Me.pnladv.Controls.Add(Me.chkpass)
        Me.pnladv.Location = New System.Drawing.Point(417, 418)
        Me.pnladv.Name = "pnladv"
        Me.pnladv.Size = New System.Drawing.Size(379, 150)
        Me.pnladv.TabIndex = 10
        Me.pnladv.Visible = False
        '
        'btnset
        '
        Me.btnset.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnset.Location = New System.Drawing.Point(229, 123)
        Me.btnset.Name = "btnset"
        Me.btnset.Size = New System.Drawing.Size(46, 23)
        Me.btnset.TabIndex = 12
        Me.btnset.Text = "Set"
        Me.btnset.UseVisualStyleBackColor = False
        '
        'txtrecent
        '
        Me.txtrecent.Location = New System.Drawing.Point(183, 123)
        Me.txtrecent.Name = "txtrecent"
        Me.txtrecent.Size = New System.Drawing.Size(40, 21)
        Me.txtrecent.TabIndex = 11
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(7, 127)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 13)
        Me.Label13.TabIndex = 10
        Me.Label13.Text = "Num entries in recent list"
        '
        'txtdbname
        '
        Me.txtdbname.Location = New System.Drawing.Point(244, 8)
        Me.txtdbname.Name = "txtdbname"
        Me.txtdbname.Size = New System.Drawing.Size(118, 21)
        Me.txtdbname.TabIndex = 8
        '
        'lbldbname
        '
        Me.lbldbname.AutoSize = True
        Me.lbldbname.Location = New System.Drawing.Point(167, 11)
        Me.lbldbname.Name = "lbldbname"
        Me.lbldbname.Size = New System.Drawing.Size(56, 13)
        Me.lbldbname.TabIndex = 7
        Me.lbldbname.Text = "DBname"
        '
        'cmboracleuser
        '
        Me.cmboracleuser.FormattingEnabled = True
        Me.cmboracleuser.Location = New System.Drawing.Point(99, 100)
        Me.cmboracleuser.Name = "cmboracleuser"
        Me.cmboracleuser.Size = New System.Drawing.Size(124, 21)
        Me.cmboracleuser.TabIndex = 6
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(7, 103)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "Oracle priv"
        '
        'chksetpwd
        '
        Me.chksetpwd.AutoSize = True
        Me.chksetpwd.Location = New System.Drawing.Point(10, 78)
        Me.chksetpwd.Name = "chksetpwd"
        Me.chksetpwd.Size = New System.Drawing.Size(167, 17)
        Me.chksetpwd.TabIndex = 4
        Me.chksetpwd.Text = "Set pwd when select dbs"
        Me.chksetpwd.UseVisualStyleBackColor = True
        '
        'chkprompt2
        '
        Me.chkprompt2.AutoSize = True
        Me.chkprompt2.Location = New System.Drawing.Point(10, 55)
        Me.chkprompt2.Name = "chkprompt2"
        Me.chkprompt2.Size = New System.Drawing.Size(159, 17)
        Me.chkprompt2.TabIndex = 2
        Me.chkprompt2.Text = "Prompt for missing info"
        Me.chkprompt2.UseVisualStyleBackColor = True
        '
        'chkprompt
        '
        Me.chkprompt.AutoSize = True
        Me.chkprompt.Location = New System.Drawing.Point(10, 32)
        Me.chkprompt.Name = "chkprompt"
        Me.chkprompt.Size = New System.Drawing.Size(124, 17)
        Me.chkprompt.TabIndex = 1
        Me.chkprompt.Text = "Prompted Signon"
        Me.chkprompt.UseVisualStyleBackColor = True
        '
        'chkpass
        '
        Me.chkpass.AutoSize = True
        Me.chkpass.Location = New System.Drawing.Point(10, 11)
        Me.chkpass.Name = "chkpass"
        Me.chkpass.Size = New System.Drawing.Size(99, 17)
        Me.chkpass.TabIndex = 0
        Me.chkpass.Text = "No Password"
        Me.chkpass.UseVisualStyleBackColor = True
        '
        'ss
        '
        Me.ss.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.ss.Location = New System.Drawing.Point(0, 582)
        Me.ss.Name = "ss"
        Me.ss.Size = New System.Drawing.Size(835, 22)
        Me.ss.TabIndex = 11
        Me.ss.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(820, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(133, 303)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(35, 13)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "Type"
        '
        'txtfilterD
        '
        Me.txtfilterD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtfilterD.Location = New System.Drawing.Point(173, 301)
        Me.txtfilterD.Name = "txtfilterD"
        Me.txtfilterD.Size = New System.Drawing.Size(63, 21)
        Me.txtfilterD.TabIndex = 13
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'txtdb2db
        '
        Me.txtdb2db.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdb2db.Location = New System.Drawing.Point(198, 175)
        Me.txtdb2db.Name = "txtdb2db"
        Me.txtdb2db.Size = New System.Drawing.Size(171, 21)
        Me.txtdb2db.TabIndex = 31
        Me.ToolTip1.SetToolTip(Me.txtdb2db, "The name of the database within the database server")
        '
        'txtdb2port
        '
        Me.txtdb2port.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdb2port.Location = New System.Drawing.Point(198, 143)
        Me.txtdb2port.Name = "txtdb2port"
        Me.txtdb2port.Size = New System.Drawing.Size(172, 21)
        Me.txtdb2port.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me.txtdb2port, "The TCP/IP port the database server is listening on.")
        '
        'txtdb2host
        '
        Me.txtdb2host.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdb2host.Location = New System.Drawing.Point(198, 110)
        Me.txtdb2host.Name = "txtdb2host"
        Me.txtdb2host.Size = New System.Drawing.Size(272, 21)
        Me.txtdb2host.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.txtdb2host, "The machine where the database server resides. Use localhost if on this machine.")
        '
        'txtoraserv
        '
        Me.txtoraserv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtoraserv.Location = New System.Drawing.Point(197, 175)
        Me.txtoraserv.Name = "txtoraserv"
        Me.txtoraserv.Size = New System.Drawing.Size(171, 21)
        Me.txtoraserv.TabIndex = 23
        Me.ToolTip1.SetToolTip(Me.txtoraserv, "The name of the Oracle service on the database server")
        '
        'txtoraport
        '
        Me.txtoraport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtoraport.Location = New System.Drawing.Point(197, 143)
        Me.txtoraport.Name = "txtoraport"
        Me.txtoraport.Size = New System.Drawing.Size(172, 21)
        Me.txtoraport.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.txtoraport, "The TCP/IP port the database server is listening on.")
        '
        'txtorahost
        '
        Me.txtorahost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtorahost.Location = New System.Drawing.Point(197, 106)
        Me.txtorahost.Name = "txtorahost"
        Me.txtorahost.Size = New System.Drawing.Size(232, 21)
        Me.txtorahost.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.txtorahost, "The machine where the database server resides. Use localhost if on this machine.")
        '
        'txtsqlmach
        '
        Me.txtsqlmach.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsqlmach.Location = New System.Drawing.Point(197, 42)
        Me.txtsqlmach.Name = "txtsqlmach"
        Me.txtsqlmach.Size = New System.Drawing.Size(232, 21)
        Me.txtsqlmach.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.txtsqlmach, "The machine where the database server resides.  ")
        '
        'txtmysqlhost
        '
        Me.txtmysqlhost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtmysqlhost.Location = New System.Drawing.Point(197, 42)
        Me.txtmysqlhost.Name = "txtmysqlhost"
        Me.txtmysqlhost.Size = New System.Drawing.Size(232, 21)
        Me.txtmysqlhost.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.txtmysqlhost, "The machine where the database server resides.  ")
        '
        'txtmysqlport
        '
        Me.txtmysqlport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtmysqlport.Location = New System.Drawing.Point(197, 75)
        Me.txtmysqlport.Name = "txtmysqlport"
        Me.txtmysqlport.Size = New System.Drawing.Size(172, 21)
        Me.txtmysqlport.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtmysqlport, "The TCP/IP port the database server is listening on.")
        '
        'txtdb2alias
        '
        Me.txtdb2alias.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtdb2alias.Location = New System.Drawing.Point(198, 62)
        Me.txtdb2alias.Name = "txtdb2alias"
        Me.txtdb2alias.Size = New System.Drawing.Size(175, 21)
        Me.txtdb2alias.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.txtdb2alias, "The database Alias as defined to the DB2 Client")
        '
        'txtoratns
        '
        Me.txtoratns.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtoratns.Location = New System.Drawing.Point(197, 61)
        Me.txtoratns.Name = "txtoratns"
        Me.txtoratns.Size = New System.Drawing.Size(232, 21)
        Me.txtoratns.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.txtoratns, "The name of the database as defined in the TNSNAMES.ORA file")
        '
        'pnldirect
        '
        Me.pnldirect.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnldirect.Controls.Add(Me.Label19)
        Me.pnldirect.Controls.Add(Me.Panel4)
        Me.pnldirect.Location = New System.Drawing.Point(278, 113)
        Me.pnldirect.Name = "pnldirect"
        Me.pnldirect.Size = New System.Drawing.Size(522, 326)
        Me.pnldirect.TabIndex = 14
        Me.pnldirect.Tag = "c"
        Me.pnldirect.Visible = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(4, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(102, 13)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "Direct Connect"
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.comsel)
        Me.Panel4.Controls.Add(Me.txtfname)
        Me.Panel4.Controls.Add(Me.Label24)
        Me.Panel4.Controls.Add(Me.Label23)
        Me.Panel4.Controls.Add(Me.Label20)
        Me.Panel4.Controls.Add(Me.txtconn)
        Me.Panel4.Controls.Add(Me.lstdrivers)
        Me.Panel4.Location = New System.Drawing.Point(7, 25)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(500, 278)
        Me.Panel4.TabIndex = 8
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(6, 31)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(43, 13)
        Me.Label25.TabIndex = 75
        Me.Label25.Text = "Driver"
        '
        'comsel
        '
        Me.comsel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comsel.Enabled = False
        Me.comsel.Location = New System.Drawing.Point(458, 177)
        Me.comsel.Name = "comsel"
        Me.comsel.Size = New System.Drawing.Size(28, 22)
        Me.comsel.TabIndex = 74
        Me.comsel.Text = "..."
        Me.comsel.UseVisualStyleBackColor = True
        '
        'txtfname
        '
        Me.txtfname.Enabled = False
        Me.txtfname.Location = New System.Drawing.Point(106, 180)
        Me.txtfname.Name = "txtfname"
        Me.txtfname.ReadOnly = True
        Me.txtfname.Size = New System.Drawing.Size(347, 21)
        Me.txtfname.TabIndex = 73
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.Enabled = False
        Me.Label24.Location = New System.Drawing.Point(6, 174)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(58, 13)
        Me.Label24.TabIndex = 72
        Me.Label24.Text = "Filename"
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 205)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(92, 13)
        Me.Label23.TabIndex = 71
        Me.Label23.Text = "Connect String"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(5, 7)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(474, 21)
        Me.Label20.TabIndex = 70
        Me.Label20.Text = "Use this to specify an ODBC Connection String"
        '
        'txtconn
        '
        Me.txtconn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtconn.Location = New System.Drawing.Point(105, 214)
        Me.txtconn.Multiline = True
        Me.txtconn.Name = "txtconn"
        Me.txtconn.Size = New System.Drawing.Size(346, 48)
        Me.txtconn.TabIndex = 7
        '
        'lstdrivers
        '
        Me.lstdrivers.FormattingEnabled = True
        Me.lstdrivers.Location = New System.Drawing.Point(106, 31)
        Me.lstdrivers.Name = "lstdrivers"
        Me.lstdrivers.Size = New System.Drawing.Size(347, 134)
        Me.lstdrivers.Sorted = True
        Me.lstdrivers.TabIndex = 4
        '
        'pnldbs
        '
        Me.pnldbs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnldbs.Controls.Add(Me.txtfilterD)
        Me.pnldbs.Controls.Add(Me.Label17)
        Me.pnldbs.Controls.Add(Me.txtfilter)
        Me.pnldbs.Controls.Add(Me.Label7)
        Me.pnldbs.Controls.Add(Me.lvwall)
        Me.pnldbs.Controls.Add(Me.Label1)
        Me.pnldbs.Location = New System.Drawing.Point(17, 76)
        Me.pnldbs.Name = "pnldbs"
        Me.pnldbs.Size = New System.Drawing.Size(246, 326)
        Me.pnldbs.TabIndex = 15
        '
        'pnlrec
        '
        Me.pnlrec.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlrec.Controls.Add(Me.txtfilterRD)
        Me.pnlrec.Controls.Add(Me.txtfilterR)
        Me.pnlrec.Controls.Add(Me.Label16)
        Me.pnlrec.Controls.Add(Me.Label15)
        Me.pnlrec.Controls.Add(Me.pbrec)
        Me.pnlrec.Controls.Add(Me.chkconn)
        Me.pnlrec.Controls.Add(Me.lvrecent)
        Me.pnlrec.Controls.Add(Me.Label3)
        Me.pnlrec.Controls.Add(Me.pbfiltR)
        Me.pnlrec.Location = New System.Drawing.Point(277, 76)
        Me.pnlrec.Name = "pnlrec"
        Me.pnlrec.Size = New System.Drawing.Size(243, 326)
        Me.pnlrec.TabIndex = 16
        '
        'txtfilterRD
        '
        Me.txtfilterRD.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtfilterRD.Location = New System.Drawing.Point(403, 299)
        Me.txtfilterRD.Name = "txtfilterRD"
        Me.txtfilterRD.Size = New System.Drawing.Size(60, 21)
        Me.txtfilterRD.TabIndex = 11
        '
        'txtfilterR
        '
        Me.txtfilterR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtfilterR.Location = New System.Drawing.Point(294, 299)
        Me.txtfilterR.Name = "txtfilterR"
        Me.txtfilterR.Size = New System.Drawing.Size(60, 21)
        Me.txtfilterR.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(364, 304)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "Desc"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(252, 304)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(35, 13)
        Me.Label15.TabIndex = 8
        Me.Label15.Text = "Filter"
        '
        'pbrec
        '
        Me.pbrec.Location = New System.Drawing.Point(217, 6)
        Me.pbrec.Name = "pbrec"
        Me.pbrec.Size = New System.Drawing.Size(16, 16)
        Me.pbrec.TabIndex = 7
        Me.pbrec.TabStop = False
        '
        'chkconn
        '
        Me.chkconn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkconn.AutoSize = True
        Me.chkconn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkconn.ForeColor = System.Drawing.Color.Blue
        Me.chkconn.Location = New System.Drawing.Point(6, 300)
        Me.chkconn.Name = "chkconn"
        Me.chkconn.Size = New System.Drawing.Size(209, 17)
        Me.chkconn.TabIndex = 6
        Me.chkconn.Text = "Connect to this when AQT starts"
        Me.chkconn.UseVisualStyleBackColor = True
        '
        'pbfiltR
        '
        Me.pbfiltR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pbfiltR.Location = New System.Drawing.Point(247, 291)
        Me.pbfiltR.Name = "pbfiltR"
        Me.pbfiltR.Size = New System.Drawing.Size(227, 28)
        Me.pbfiltR.TabIndex = 12
        Me.pbfiltR.TabStop = False
        Me.pbfiltR.Visible = False
        '
        'pnldsn
        '
        Me.pnldsn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnldsn.Controls.Add(Me.Label21)
        Me.pnldsn.Controls.Add(Me.Panel5)
        Me.pnldsn.Location = New System.Drawing.Point(578, 11)
        Me.pnldsn.Name = "pnldsn"
        Me.pnldsn.Size = New System.Drawing.Size(522, 328)
        Me.pnldsn.TabIndex = 17
        Me.pnldsn.Tag = "f"
        Me.pnldsn.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(7, 12)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(146, 13)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "Connect to a File DSN"
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.Label26)
        Me.Panel5.Controls.Add(Me.lstdsn)
        Me.Panel5.Controls.Add(Me.txtdsndir)
        Me.Panel5.Controls.Add(Me.comdsnsel)
        Me.Panel5.Controls.Add(Me.Label22)
        Me.Panel5.Location = New System.Drawing.Point(5, 31)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(500, 278)
        Me.Panel5.TabIndex = 9
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(3, 5)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(491, 43)
        Me.Label26.TabIndex = 9
        Me.Label26.Text = "File DSNs are an alternative to defining Datasources. The definition of a connect" & _
            "ion is contained in a dsn file. These files can be shared or copied between user" & _
            "s."
        '
        'lstdsn
        '
        Me.lstdsn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstdsn.FormattingEnabled = True
        Me.lstdsn.Location = New System.Drawing.Point(79, 84)
        Me.lstdsn.Name = "lstdsn"
        Me.lstdsn.Size = New System.Drawing.Size(203, 173)
        Me.lstdsn.TabIndex = 8
        '
        'txtdsndir
        '
        Me.txtdsndir.Location = New System.Drawing.Point(78, 49)
        Me.txtdsndir.Name = "txtdsndir"
        Me.txtdsndir.ReadOnly = True
        Me.txtdsndir.Size = New System.Drawing.Size(374, 21)
        Me.txtdsndir.TabIndex = 6
        '
        'comdsnsel
        '
        Me.comdsnsel.Location = New System.Drawing.Point(458, 49)
        Me.comdsnsel.Name = "comdsnsel"
        Me.comdsnsel.Size = New System.Drawing.Size(29, 19)
        Me.comdsnsel.TabIndex = 7
        Me.comdsnsel.Text = "..."
        Me.comdsnsel.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(12, 52)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(60, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "Directory"
        '
        'pnlmain
        '
        Me.pnlmain.Location = New System.Drawing.Point(992, 76)
        Me.pnlmain.Name = "pnlmain"
        Me.pnlmain.Size = New System.Drawing.Size(22, 19)
        Me.pnlmain.TabIndex = 18
        '
        'pnlacc
        '
        Me.pnlacc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlacc.Controls.Add(Me.Label11)
        Me.pnlacc.Controls.Add(Me.Panel7)
        Me.pnlacc.Location = New System.Drawing.Point(244, 165)
        Me.pnlacc.Name = "pnlacc"
        Me.pnlacc.Size = New System.Drawing.Size(522, 328)
        Me.pnlacc.TabIndex = 19
        Me.pnlacc.Tag = "a"
        Me.pnlacc.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(7, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(182, 13)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Connect to Access or Excel"
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel7.Controls.Add(Me.lbldelacc)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.lblpurgeacc)
        Me.Panel7.Controls.Add(Me.txtconnacc)
        Me.Panel7.Controls.Add(Me.Label12)
        Me.Panel7.Controls.Add(Me.lstacc)
        Me.Panel7.Controls.Add(Me.txtacc)
        Me.Panel7.Controls.Add(Me.comselacc)
        Me.Panel7.Controls.Add(Me.Label29)
        Me.Panel7.Location = New System.Drawing.Point(5, 31)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(500, 273)
        Me.Panel7.TabIndex = 24
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(4, 5)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(482, 28)
        Me.Label14.TabIndex = 24
        Me.Label14.Text = "Use this to connect to an Access or Excel file. You do not need Access or Excel i" & _
            "nstalled on your PC to do this."
        '
        'txtconnacc
        '
        Me.txtconnacc.Location = New System.Drawing.Point(20, 196)
        Me.txtconnacc.Name = "txtconnacc"
        Me.txtconnacc.Size = New System.Drawing.Size(33, 21)
        Me.txtconnacc.TabIndex = 22
        Me.txtconnacc.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(3, 78)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(73, 13)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Recent files"
        '
        'lstacc
        '
        Me.lstacc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstacc.FormattingEnabled = True
        Me.lstacc.Location = New System.Drawing.Point(101, 77)
        Me.lstacc.Name = "lstacc"
        Me.lstacc.Size = New System.Drawing.Size(347, 147)
        Me.lstacc.TabIndex = 17
        '
        'txtacc
        '
        Me.txtacc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtacc.Location = New System.Drawing.Point(101, 45)
        Me.txtacc.Name = "txtacc"
        Me.txtacc.ReadOnly = True
        Me.txtacc.Size = New System.Drawing.Size(348, 21)
        Me.txtacc.TabIndex = 15
        '
        'comselacc
        '
        Me.comselacc.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comselacc.Location = New System.Drawing.Point(455, 41)
        Me.comselacc.Name = "comselacc"
        Me.comselacc.Size = New System.Drawing.Size(29, 25)
        Me.comselacc.TabIndex = 16
        Me.comselacc.Text = "..."
        Me.comselacc.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(1, 48)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(65, 13)
        Me.Label29.TabIndex = 14
        Me.Label29.Text = "Select File"
        '
        'lblpanelmsg
        '
        Me.lblpanelmsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblpanelmsg.AutoSize = True
        Me.lblpanelmsg.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpanelmsg.ForeColor = System.Drawing.Color.Blue
        Me.lblpanelmsg.Location = New System.Drawing.Point(806, 496)
        Me.lblpanelmsg.Name = "lblpanelmsg"
        Me.lblpanelmsg.Size = New System.Drawing.Size(229, 13)
        Me.lblpanelmsg.TabIndex = 9
        Me.lblpanelmsg.Text = "Note: click a second time to hide panel"
        Me.lblpanelmsg.Visible = False
        '
        'pnldb2
        '
        Me.pnldb2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnldb2.Controls.Add(Me.Panel6)
        Me.pnldb2.Controls.Add(Me.Label30)
        Me.pnldb2.Location = New System.Drawing.Point(338, 30)
        Me.pnldb2.Name = "pnldb2"
        Me.pnldb2.Size = New System.Drawing.Size(521, 321)
        Me.pnldb2.TabIndex = 20
        Me.pnldb2.Tag = "db2"
        Me.pnldb2.Visible = False
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label58)
        Me.Panel6.Controls.Add(Me.txtdb2alias)
        Me.Panel6.Controls.Add(Me.Label57)
        Me.Panel6.Controls.Add(Me.Label55)
        Me.Panel6.Controls.Add(Me.Label10)
        Me.Panel6.Controls.Add(Me.cmbdb2)
        Me.Panel6.Controls.Add(Me.Label36)
        Me.Panel6.Controls.Add(Me.Label35)
        Me.Panel6.Controls.Add(Me.Label34)
        Me.Panel6.Controls.Add(Me.txtdb2db)
        Me.Panel6.Controls.Add(Me.Label33)
        Me.Panel6.Controls.Add(Me.txtdb2port)
        Me.Panel6.Controls.Add(Me.Label32)
        Me.Panel6.Controls.Add(Me.txtdb2host)
        Me.Panel6.Controls.Add(Me.Label31)
        Me.Panel6.Location = New System.Drawing.Point(5, 31)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(503, 278)
        Me.Panel6.TabIndex = 4
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(8, 68)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(98, 13)
        Me.Label58.TabIndex = 29
        Me.Label58.Text = "DB2 Alias name"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.Blue
        Me.Label57.Location = New System.Drawing.Point(8, 88)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(25, 13)
        Me.Label57.TabIndex = 27
        Me.Label57.Text = "or:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.Blue
        Me.Label55.Location = New System.Drawing.Point(7, 46)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(102, 13)
        Me.Label55.TabIndex = 26
        Me.Label55.Text = "Specify either:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Blue
        Me.Label10.Location = New System.Drawing.Point(8, 207)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(341, 14)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "You may need to contact a DB2 specialist for this info"
        '
        'cmbdb2
        '
        Me.cmbdb2.FormattingEnabled = True
        Me.cmbdb2.Location = New System.Drawing.Point(198, 12)
        Me.cmbdb2.Name = "cmbdb2"
        Me.cmbdb2.Size = New System.Drawing.Size(270, 21)
        Me.cmbdb2.TabIndex = 10
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(7, 15)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(82, 13)
        Me.Label36.TabIndex = 9
        Me.Label36.Text = "ODBC Driver"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Blue
        Me.Label35.Location = New System.Drawing.Point(7, 261)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(410, 14)
        Me.Label35.TabIndex = 8
        Me.Label35.Text = "The Userid and Password must also be specified - do this below"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(8, 15)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(15, 13)
        Me.Label34.TabIndex = 6
        Me.Label34.Text = "  "
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(8, 178)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(61, 13)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Database"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(8, 145)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(30, 13)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Port"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(7, 113)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(172, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Machine Name or IP Address"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(7, 12)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(181, 13)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "Connect to a DB2 database"
        '
        'pnloracle
        '
        Me.pnloracle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnloracle.Controls.Add(Me.Label37)
        Me.pnloracle.Controls.Add(Me.Panel8)
        Me.pnloracle.Location = New System.Drawing.Point(289, 52)
        Me.pnloracle.Name = "pnloracle"
        Me.pnloracle.Size = New System.Drawing.Size(509, 332)
        Me.pnloracle.TabIndex = 21
        Me.pnloracle.Tag = "o"
        Me.pnloracle.Visible = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.Location = New System.Drawing.Point(7, 12)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(206, 13)
        Me.Label37.TabIndex = 4
        Me.Label37.Text = "Connect to an Oracle database"
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Controls.Add(Me.txtoraserv)
        Me.Panel8.Controls.Add(Me.Label44)
        Me.Panel8.Controls.Add(Me.txtoraport)
        Me.Panel8.Controls.Add(Me.Label45)
        Me.Panel8.Controls.Add(Me.txtorahost)
        Me.Panel8.Controls.Add(Me.Label46)
        Me.Panel8.Controls.Add(Me.Label43)
        Me.Panel8.Controls.Add(Me.txtoratns)
        Me.Panel8.Controls.Add(Me.Label42)
        Me.Panel8.Controls.Add(Me.Label41)
        Me.Panel8.Controls.Add(Me.cmbora)
        Me.Panel8.Controls.Add(Me.Label39)
        Me.Panel8.Controls.Add(Me.Label38)
        Me.Panel8.Location = New System.Drawing.Point(5, 31)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(494, 278)
        Me.Panel8.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(7, 211)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(364, 14)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "You may need to contact an Oracle specialist for this info"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(7, 178)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(128, 13)
        Me.Label44.TabIndex = 22
        Me.Label44.Text = "Oracle Service Name"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(7, 145)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(30, 13)
        Me.Label45.TabIndex = 20
        Me.Label45.Text = "Port"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 110)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(172, 13)
        Me.Label46.TabIndex = 18
        Me.Label46.Text = "Machine Name or IP Address"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Blue
        Me.Label43.Location = New System.Drawing.Point(7, 87)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(25, 13)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "or:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Blue
        Me.Label42.Location = New System.Drawing.Point(5, 43)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(102, 13)
        Me.Label42.TabIndex = 15
        Me.Label42.Text = "Specify either:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(5, 64)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(114, 13)
        Me.Label41.TabIndex = 14
        Me.Label41.Text = "TNS Service Name"
        '
        'cmbora
        '
        Me.cmbora.FormattingEnabled = True
        Me.cmbora.Location = New System.Drawing.Point(197, 15)
        Me.cmbora.Name = "cmbora"
        Me.cmbora.Size = New System.Drawing.Size(270, 21)
        Me.cmbora.TabIndex = 11
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(8, 11)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(82, 13)
        Me.Label39.TabIndex = 10
        Me.Label39.Text = "ODBC Driver"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Blue
        Me.Label38.Location = New System.Drawing.Point(8, 264)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(410, 14)
        Me.Label38.TabIndex = 9
        Me.Label38.Text = "The Userid and Password must also be specified - do this below"
        '
        'pnlother
        '
        Me.pnlother.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlother.Controls.Add(Me.pnldb2)
        Me.pnlother.Controls.Add(Me.pnloracle)
        Me.pnlother.Controls.Add(Me.pnlmysql)
        Me.pnlother.Controls.Add(Me.pnldsn)
        Me.pnlother.Controls.Add(Me.pnlsqlserver)
        Me.pnlother.Controls.Add(Me.pnlacc)
        Me.pnlother.Controls.Add(Me.btncloseother)
        Me.pnlother.Controls.Add(Me.pnlotherdb)
        Me.pnlother.Controls.Add(Me.Label47)
        Me.pnlother.Controls.Add(Me.pnldirect)
        Me.pnlother.Location = New System.Drawing.Point(15, 217)
        Me.pnlother.Name = "pnlother"
        Me.pnlother.Size = New System.Drawing.Size(795, 326)
        Me.pnlother.TabIndex = 22
        Me.pnlother.Visible = False
        '
        'pnlmysql
        '
        Me.pnlmysql.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlmysql.Controls.Add(Me.Label28)
        Me.pnlmysql.Controls.Add(Me.Panel11)
        Me.pnlmysql.Location = New System.Drawing.Point(254, 84)
        Me.pnlmysql.Name = "pnlmysql"
        Me.pnlmysql.Size = New System.Drawing.Size(509, 332)
        Me.pnlmysql.TabIndex = 24
        Me.pnlmysql.Tag = "mysql"
        Me.pnlmysql.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(7, 12)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(198, 13)
        Me.Label28.TabIndex = 4
        Me.Label28.Text = "Connect to a MySQL database"
        '
        'Panel11
        '
        Me.Panel11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.txtmysqlport)
        Me.Panel11.Controls.Add(Me.Label56)
        Me.Panel11.Controls.Add(Me.Label48)
        Me.Panel11.Controls.Add(Me.txtmysqldbs)
        Me.Panel11.Controls.Add(Me.Label50)
        Me.Panel11.Controls.Add(Me.txtmysqlhost)
        Me.Panel11.Controls.Add(Me.Label51)
        Me.Panel11.Controls.Add(Me.cmbmysql)
        Me.Panel11.Controls.Add(Me.Label52)
        Me.Panel11.Location = New System.Drawing.Point(5, 31)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(494, 278)
        Me.Panel11.TabIndex = 5
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(8, 78)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(30, 13)
        Me.Label56.TabIndex = 26
        Me.Label56.Text = "Port"
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Blue
        Me.Label48.Location = New System.Drawing.Point(7, 222)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(468, 39)
        Me.Label48.TabIndex = 25
        Me.Label48.Text = "For a SQL Server instance on your local machine specify .\service-name. Example .\S" & _
            "qlExpress."
        Me.Label48.Visible = False
        '
        'txtmysqldbs
        '
        Me.txtmysqldbs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtmysqldbs.Location = New System.Drawing.Point(195, 108)
        Me.txtmysqldbs.Name = "txtmysqldbs"
        Me.txtmysqldbs.Size = New System.Drawing.Size(171, 21)
        Me.txtmysqldbs.TabIndex = 14
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(8, 110)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(61, 13)
        Me.Label50.TabIndex = 22
        Me.Label50.Text = "Database"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(8, 47)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(172, 13)
        Me.Label51.TabIndex = 18
        Me.Label51.Text = "Machine Name or IP Address"
        '
        'cmbmysql
        '
        Me.cmbmysql.FormattingEnabled = True
        Me.cmbmysql.Location = New System.Drawing.Point(197, 15)
        Me.cmbmysql.Name = "cmbmysql"
        Me.cmbmysql.Size = New System.Drawing.Size(270, 21)
        Me.cmbmysql.TabIndex = 11
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(10, 13)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(82, 13)
        Me.Label52.TabIndex = 10
        Me.Label52.Text = "ODBC Driver"
        '
        'pnlsqlserver
        '
        Me.pnlsqlserver.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlsqlserver.Controls.Add(Me.Label27)
        Me.pnlsqlserver.Controls.Add(Me.Panel10)
        Me.pnlsqlserver.Location = New System.Drawing.Point(411, 19)
        Me.pnlsqlserver.Name = "pnlsqlserver"
        Me.pnlsqlserver.Size = New System.Drawing.Size(509, 332)
        Me.pnlsqlserver.TabIndex = 23
        Me.pnlsqlserver.Tag = "sql"
        Me.pnlsqlserver.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(7, 12)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(228, 13)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "Connect to a SQL Server database"
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.lblsqlhint)
        Me.Panel10.Controls.Add(Me.chksqltrust)
        Me.Panel10.Controls.Add(Me.txtsqldbs)
        Me.Panel10.Controls.Add(Me.Label40)
        Me.Panel10.Controls.Add(Me.txtsqlmach)
        Me.Panel10.Controls.Add(Me.Label49)
        Me.Panel10.Controls.Add(Me.cmbsqlserver)
        Me.Panel10.Controls.Add(Me.Label53)
        Me.Panel10.Controls.Add(Me.Label54)
        Me.Panel10.Location = New System.Drawing.Point(5, 31)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(494, 278)
        Me.Panel10.TabIndex = 5
        '
        'lblsqlhint
        '
        Me.lblsqlhint.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsqlhint.ForeColor = System.Drawing.Color.Blue
        Me.lblsqlhint.Location = New System.Drawing.Point(7, 222)
        Me.lblsqlhint.Name = "lblsqlhint"
        Me.lblsqlhint.Size = New System.Drawing.Size(468, 39)
        Me.lblsqlhint.TabIndex = 25
        Me.lblsqlhint.Text = "For a SQL Server instance on your local machine specify .\service-name. Example .\S" & _
            "qlExpress."
        Me.lblsqlhint.Visible = False
        '
        'chksqltrust
        '
        Me.chksqltrust.AutoSize = True
        Me.chksqltrust.Checked = True
        Me.chksqltrust.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chksqltrust.Location = New System.Drawing.Point(10, 112)
        Me.chksqltrust.Name = "chksqltrust"
        Me.chksqltrust.Size = New System.Drawing.Size(137, 17)
        Me.chksqltrust.TabIndex = 24
        Me.chksqltrust.Text = "Trusted Connection"
        Me.chksqltrust.UseVisualStyleBackColor = True
        '
        'txtsqldbs
        '
        Me.txtsqldbs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsqldbs.Location = New System.Drawing.Point(197, 76)
        Me.txtsqldbs.Name = "txtsqldbs"
        Me.txtsqldbs.Size = New System.Drawing.Size(171, 21)
        Me.txtsqldbs.TabIndex = 23
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(8, 80)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(61, 13)
        Me.Label40.TabIndex = 22
        Me.Label40.Text = "Database"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(8, 47)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(172, 13)
        Me.Label49.TabIndex = 18
        Me.Label49.Text = "Machine Name or IP Address"
        '
        'cmbsqlserver
        '
        Me.cmbsqlserver.FormattingEnabled = True
        Me.cmbsqlserver.Location = New System.Drawing.Point(197, 15)
        Me.cmbsqlserver.Name = "cmbsqlserver"
        Me.cmbsqlserver.Size = New System.Drawing.Size(270, 21)
        Me.cmbsqlserver.TabIndex = 11
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(8, 11)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(82, 13)
        Me.Label53.TabIndex = 10
        Me.Label53.Text = "ODBC Driver"
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Blue
        Me.Label54.Location = New System.Drawing.Point(7, 163)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(468, 39)
        Me.Label54.TabIndex = 9
        Me.Label54.Text = "If Trusted Connection is not selected, you may need to enter Userid and Password " & _
            "below."
        '
        'btncloseother
        '
        Me.btncloseother.BackColor = System.Drawing.SystemColors.Control
        Me.btncloseother.ForeColor = System.Drawing.SystemColors.WindowText
        Me.btncloseother.Image = My.Resources.Resources.close
        Me.btncloseother.Location = New System.Drawing.Point(9, 6)
        Me.btncloseother.Name = "btncloseother"
        Me.btncloseother.Size = New System.Drawing.Size(23, 23)
        Me.btncloseother.TabIndex = 22
        Me.btncloseother.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.btncloseother.UseVisualStyleBackColor = False
        '
        'pnlotherdb
        '
        Me.pnlotherdb.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlotherdb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlotherdb.Controls.Add(Me.btnshowconn)
        Me.pnlotherdb.Controls.Add(Me.lblmysql)
        Me.pnlotherdb.Controls.Add(Me.lblsqlserver)
        Me.pnlotherdb.Controls.Add(Me.lbloracle)
        Me.pnlotherdb.Controls.Add(Me.lblconn)
        Me.pnlotherdb.Controls.Add(Me.lblacc)
        Me.pnlotherdb.Controls.Add(Me.lbldsn)
        Me.pnlotherdb.Controls.Add(Me.lbldb2)
        Me.pnlotherdb.Location = New System.Drawing.Point(9, 30)
        Me.pnlotherdb.Name = "pnlotherdb"
        Me.pnlotherdb.Size = New System.Drawing.Size(229, 278)
        Me.pnlotherdb.TabIndex = 20
        '
        'btnshowconn
        '
        Me.btnshowconn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnshowconn.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnshowconn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnshowconn.Location = New System.Drawing.Point(29, 248)
        Me.btnshowconn.Name = "btnshowconn"
        Me.btnshowconn.Size = New System.Drawing.Size(167, 26)
        Me.btnshowconn.TabIndex = 21
        Me.btnshowconn.Text = "Show Connection String"
        Me.btnshowconn.UseVisualStyleBackColor = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.Location = New System.Drawing.Point(36, 12)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(196, 13)
        Me.Label47.TabIndex = 19
        Me.Label47.Text = "Connect to another Database"
        '
        'lbladv
        '
        Me.lbladv.BackColor = System.Drawing.Color.White
        Me.lbladv.BaseColor = System.Drawing.Color.White
        Me.lbladv.Checked = False
        Me.lbladv.CheckedColor = System.Drawing.Color.LightCyan
        Me.lbladv.CheckOnClick = True
        Me.lbladv.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbladv.Image = My.Resources.Resources.gear1
        Me.lbladv.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbladv.Location = New System.Drawing.Point(268, 116)
        Me.lbladv.MouseOverColor = System.Drawing.Color.LightGray
        Me.lbladv.Name = "lbladv"
        Me.lbladv.Size = New System.Drawing.Size(84, 21)
        Me.lbladv.TabIndex = 12
        Me.lbladv.Text = "    Advanced"
        Me.lbladv.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldelacc
        '
        Me.lbldelacc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbldelacc.AutoSize = True
        Me.lbldelacc.BackColor = System.Drawing.Color.White
        Me.lbldelacc.BaseColor = System.Drawing.Color.White
        Me.lbldelacc.Checked = False
        Me.lbldelacc.CheckedColor = System.Drawing.Color.LightCyan
        Me.lbldelacc.CheckOnClick = False
        Me.lbldelacc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldelacc.Image = My.Resources.Resources.delete
        Me.lbldelacc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldelacc.Location = New System.Drawing.Point(100, 244)
        Me.lbldelacc.MouseOverColor = System.Drawing.Color.LightGray
        Me.lbldelacc.Name = "lbldelacc"
        Me.lbldelacc.Size = New System.Drawing.Size(94, 13)
        Me.lbldelacc.TabIndex = 25
        Me.lbldelacc.Text = "    Delete entry"
        Me.lbldelacc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblpurgeacc
        '
        Me.lblpurgeacc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblpurgeacc.AutoSize = True
        Me.lblpurgeacc.BackColor = System.Drawing.Color.White
        Me.lblpurgeacc.BaseColor = System.Drawing.Color.White
        Me.lblpurgeacc.Checked = False
        Me.lblpurgeacc.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblpurgeacc.CheckOnClick = False
        Me.lblpurgeacc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpurgeacc.Image = My.Resources.Resources.list_delete2
        Me.lblpurgeacc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpurgeacc.Location = New System.Drawing.Point(219, 245)
        Me.lblpurgeacc.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblpurgeacc.Name = "lblpurgeacc"
        Me.lblpurgeacc.Size = New System.Drawing.Size(221, 13)
        Me.lblpurgeacc.TabIndex = 23
        Me.lblpurgeacc.Text = "    Purge entries for non-existent files"
        Me.lblpurgeacc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblmysql
        '
        Me.lblmysql.BackColor = System.Drawing.Color.White
        Me.lblmysql.BaseColor = System.Drawing.Color.White
        Me.lblmysql.Checked = False
        Me.lblmysql.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblmysql.CheckOnClick = True
        Me.lblmysql.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmysql.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblmysql.Location = New System.Drawing.Point(9, 212)
        Me.lblmysql.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblmysql.Name = "lblmysql"
        Me.lblmysql.Size = New System.Drawing.Size(221, 25)
        Me.lblmysql.TabIndex = 20
        Me.lblmysql.Tag = "mysql"
        Me.lblmysql.Text = "     Connect to MySQL"
        Me.lblmysql.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblsqlserver
        '
        Me.lblsqlserver.BackColor = System.Drawing.Color.White
        Me.lblsqlserver.BaseColor = System.Drawing.Color.White
        Me.lblsqlserver.Checked = False
        Me.lblsqlserver.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblsqlserver.CheckOnClick = True
        Me.lblsqlserver.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblsqlserver.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblsqlserver.Location = New System.Drawing.Point(9, 182)
        Me.lblsqlserver.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblsqlserver.Name = "lblsqlserver"
        Me.lblsqlserver.Size = New System.Drawing.Size(221, 25)
        Me.lblsqlserver.TabIndex = 19
        Me.lblsqlserver.Tag = "sql"
        Me.lblsqlserver.Text = "     Connect to SQL Server"
        Me.lblsqlserver.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbloracle
        '
        Me.lbloracle.BackColor = System.Drawing.Color.White
        Me.lbloracle.BaseColor = System.Drawing.Color.White
        Me.lbloracle.Checked = False
        Me.lbloracle.CheckedColor = System.Drawing.Color.LightCyan
        Me.lbloracle.CheckOnClick = True
        Me.lbloracle.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbloracle.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbloracle.Location = New System.Drawing.Point(9, 111)
        Me.lbloracle.MouseOverColor = System.Drawing.Color.LightGray
        Me.lbloracle.Name = "lbloracle"
        Me.lbloracle.Size = New System.Drawing.Size(221, 25)
        Me.lbloracle.TabIndex = 18
        Me.lbloracle.Tag = "o"
        Me.lbloracle.Text = "     Connect to Oracle"
        Me.lbloracle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblconn
        '
        Me.lblconn.BackColor = System.Drawing.Color.White
        Me.lblconn.BaseColor = System.Drawing.Color.White
        Me.lblconn.Checked = False
        Me.lblconn.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblconn.CheckOnClick = True
        Me.lblconn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblconn.Image = My.Resources.Resources.database_export
        Me.lblconn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblconn.Location = New System.Drawing.Point(9, 148)
        Me.lblconn.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblconn.Name = "lblconn"
        Me.lblconn.Size = New System.Drawing.Size(221, 25)
        Me.lblconn.TabIndex = 15
        Me.lblconn.Tag = "d"
        Me.lblconn.Text = "     Direct Connect"
        Me.lblconn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblacc
        '
        Me.lblacc.BackColor = System.Drawing.Color.White
        Me.lblacc.BaseColor = System.Drawing.Color.White
        Me.lblacc.Checked = False
        Me.lblacc.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblacc.CheckOnClick = True
        Me.lblacc.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblacc.Image = My.Resources.Resources.access
        Me.lblacc.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblacc.Location = New System.Drawing.Point(9, 11)
        Me.lblacc.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblacc.Name = "lblacc"
        Me.lblacc.Size = New System.Drawing.Size(221, 25)
        Me.lblacc.TabIndex = 14
        Me.lblacc.Tag = "a"
        Me.lblacc.Text = "     Connect to Access or Excel"
        Me.lblacc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldsn
        '
        Me.lbldsn.BackColor = System.Drawing.Color.White
        Me.lbldsn.BaseColor = System.Drawing.Color.White
        Me.lbldsn.Checked = False
        Me.lbldsn.CheckedColor = System.Drawing.Color.LightCyan
        Me.lbldsn.CheckOnClick = True
        Me.lbldsn.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldsn.Image = My.Resources.Resources.document_color_red
        Me.lbldsn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldsn.Location = New System.Drawing.Point(9, 43)
        Me.lbldsn.MouseOverColor = System.Drawing.Color.LightGray
        Me.lbldsn.Name = "lbldsn"
        Me.lbldsn.Size = New System.Drawing.Size(221, 25)
        Me.lbldsn.TabIndex = 13
        Me.lbldsn.Tag = "f"
        Me.lbldsn.Text = "     Connect to File DSN"
        Me.lbldsn.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbldb2
        '
        Me.lbldb2.BackColor = System.Drawing.Color.White
        Me.lbldb2.BaseColor = System.Drawing.Color.White
        Me.lbldb2.Checked = False
        Me.lbldb2.CheckedColor = System.Drawing.Color.LightCyan
        Me.lbldb2.CheckOnClick = True
        Me.lbldb2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldb2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldb2.Location = New System.Drawing.Point(9, 77)
        Me.lbldb2.MouseOverColor = System.Drawing.Color.LightGray
        Me.lbldb2.Name = "lbldb2"
        Me.lbldb2.Size = New System.Drawing.Size(221, 25)
        Me.lbldb2.TabIndex = 17
        Me.lbldb2.Tag = "db2"
        Me.lbldb2.Text = "     Connect to DB2"
        Me.lbldb2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblother
        '
        Me.lblother.BackColor = System.Drawing.Color.White
        Me.lblother.BaseColor = System.Drawing.Color.White
        Me.lblother.Checked = False
        Me.lblother.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblother.CheckOnClick = False
        Me.lblother.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblother.Image = My.Resources.Resources.green_square
        Me.lblother.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblother.Location = New System.Drawing.Point(9, 15)
        Me.lblother.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblother.Name = "lblother"
        Me.lblother.Size = New System.Drawing.Size(221, 25)
        Me.lblother.TabIndex = 17
        Me.lblother.Text = "     Connect to another Database"
        Me.lblother.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblrecdel
        '
        Me.lblrecdel.BackColor = System.Drawing.Color.White
        Me.lblrecdel.BaseColor = System.Drawing.Color.White
        Me.lblrecdel.Checked = False
        Me.lblrecdel.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblrecdel.CheckOnClick = False
        Me.lblrecdel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblrecdel.Image = My.Resources.Resources.list_delete2
        Me.lblrecdel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrecdel.Location = New System.Drawing.Point(8, 195)
        Me.lblrecdel.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblrecdel.Name = "lblrecdel"
        Me.lblrecdel.Size = New System.Drawing.Size(221, 25)
        Me.lblrecdel.TabIndex = 16
        Me.lblrecdel.Text = "     Remove item from Recent"
        Me.lblrecdel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblrecdel.Visible = False
        '
        'lblpurge
        '
        Me.lblpurge.BackColor = System.Drawing.Color.White
        Me.lblpurge.BaseColor = System.Drawing.Color.White
        Me.lblpurge.Checked = False
        Me.lblpurge.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblpurge.CheckOnClick = False
        Me.lblpurge.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblpurge.Image = My.Resources.Resources.list_delete
        Me.lblpurge.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpurge.Location = New System.Drawing.Point(8, 238)
        Me.lblpurge.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblpurge.Name = "lblpurge"
        Me.lblpurge.Size = New System.Drawing.Size(221, 25)
        Me.lblpurge.TabIndex = 12
        Me.lblpurge.Text = "     Purge recent list"
        Me.lblpurge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblpurge.Visible = False
        '
        'lbldeldb
        '
        Me.lbldeldb.BackColor = System.Drawing.Color.White
        Me.lbldeldb.BaseColor = System.Drawing.Color.White
        Me.lbldeldb.Checked = False
        Me.lbldeldb.CheckedColor = System.Drawing.Color.LightCyan
        Me.lbldeldb.CheckOnClick = False
        Me.lbldeldb.Enabled = False
        Me.lbldeldb.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldeldb.Image = My.Resources.Resources.database_delete2
        Me.lbldeldb.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbldeldb.Location = New System.Drawing.Point(9, 125)
        Me.lbldeldb.MouseOverColor = System.Drawing.Color.LightGray
        Me.lbldeldb.Name = "lbldeldb"
        Me.lbldeldb.Size = New System.Drawing.Size(221, 25)
        Me.lbldeldb.TabIndex = 11
        Me.lbldeldb.Text = "     Delete selected Datasource"
        Me.lbldeldb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblodbcmgr
        '
        Me.lblodbcmgr.BackColor = System.Drawing.Color.White
        Me.lblodbcmgr.BaseColor = System.Drawing.Color.White
        Me.lblodbcmgr.Checked = False
        Me.lblodbcmgr.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblodbcmgr.CheckOnClick = False
        Me.lblodbcmgr.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblodbcmgr.Image = My.Resources.Resources.gear
        Me.lblodbcmgr.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblodbcmgr.Location = New System.Drawing.Point(10, 161)
        Me.lblodbcmgr.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblodbcmgr.Name = "lblodbcmgr"
        Me.lblodbcmgr.Size = New System.Drawing.Size(221, 25)
        Me.lblodbcmgr.TabIndex = 10
        Me.lblodbcmgr.Text = "     ODBC Manager"
        Me.lblodbcmgr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblconfig
        '
        Me.lblconfig.BackColor = System.Drawing.Color.White
        Me.lblconfig.BaseColor = System.Drawing.Color.White
        Me.lblconfig.Checked = False
        Me.lblconfig.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblconfig.CheckOnClick = False
        Me.lblconfig.Enabled = False
        Me.lblconfig.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblconfig.Image = My.Resources.Resources.database_gear
        Me.lblconfig.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblconfig.Location = New System.Drawing.Point(8, 89)
        Me.lblconfig.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblconfig.Name = "lblconfig"
        Me.lblconfig.Size = New System.Drawing.Size(221, 25)
        Me.lblconfig.TabIndex = 9
        Me.lblconfig.Text = "     Configure selected Datasource"
        Me.lblconfig.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblnew
        '
        Me.lblnew.BackColor = System.Drawing.Color.White
        Me.lblnew.BaseColor = System.Drawing.Color.White
        Me.lblnew.Checked = False
        Me.lblnew.CheckedColor = System.Drawing.Color.LightCyan
        Me.lblnew.CheckOnClick = False
        Me.lblnew.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnew.Image = My.Resources.Resources.database_add2
        Me.lblnew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblnew.Location = New System.Drawing.Point(9, 53)
        Me.lblnew.MouseOverColor = System.Drawing.Color.LightGray
        Me.lblnew.Name = "lblnew"
        Me.lblnew.Size = New System.Drawing.Size(221, 25)
        Me.lblnew.TabIndex = 8
        Me.lblnew.Text = "     Add new Datasource"
        Me.lblnew.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbaconnect2
        '
        Me.AcceptButton = Me.btnsignon
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.btncan
        Me.ClientSize = New System.Drawing.Size(835, 604)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlother)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.lblpanelmsg)
        Me.Controls.Add(Me.pnlrec)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.pnlmain)
        Me.Controls.Add(Me.ss)
        Me.Controls.Add(Me.pnladv)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnldbs)
        Me.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbaconnect2"
        Me.Text = "Connect to a Database"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.pb2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cmrec.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.pnladv.ResumeLayout(False)
        Me.pnladv.PerformLayout()
        Me.ss.ResumeLayout(False)
        Me.ss.PerformLayout()
        Me.pnldirect.ResumeLayout(False)
        Me.pnldirect.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.pnldbs.ResumeLayout(False)
        Me.pnldbs.PerformLayout()
        Me.pnlrec.ResumeLayout(False)
        Me.pnlrec.PerformLayout()
        CType(Me.pbrec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbfiltR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnldsn.ResumeLayout(False)
        Me.pnldsn.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.pnlacc.ResumeLayout(False)
        Me.pnlacc.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.pnldb2.ResumeLayout(False)
        Me.pnldb2.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.pnloracle.ResumeLayout(False)
        Me.pnloracle.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.pnlother.ResumeLayout(False)
        Me.pnlother.PerformLayout()
        Me.pnlmysql.ResumeLayout(False)
        Me.pnlmysql.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.pnlsqlserver.ResumeLayout(False)
        Me.pnlsqlserver.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.pnlotherdb.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
