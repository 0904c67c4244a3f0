Partial Friend Class dbaoutput
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.btnrecdir = New System.Windows.Forms.Button()
        Me.ss = New System.Windows.Forms.TabControl()
        Me._ss_TabPage0 = New System.Windows.Forms.TabPage()
        Me.frmgen = New System.Windows.Forms.GroupBox()
        Me.pnldir = New System.Windows.Forms.Panel()
        Me.btncmbdirx = New System.Windows.Forms.Button()
        Me.cmbdir = New System.Windows.Forms.ListBox()
        Me.txtdesc = New System.Windows.Forms.TextBox()
        Me.lbldesc = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtmaxrows = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.chkmultfiles = New System.Windows.Forms.CheckBox()
        Me.cmbencoding = New System.Windows.Forms.ComboBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.cmbfile = New System.Windows.Forms.ComboBox()
        Me.chkspace = New System.Windows.Forms.CheckBox()
        Me.chkprompt = New System.Windows.Forms.CheckBox()
        Me.comgoto = New System.Windows.Forms.Button()
        Me.chkhex00 = New System.Windows.Forms.CheckBox()
        Me.chknew = New System.Windows.Forms.CheckBox()
        Me.chktunicode = New System.Windows.Forms.CheckBox()
        Me.chkreplace = New System.Windows.Forms.CheckBox()
        Me.chkheader = New System.Windows.Forms.CheckBox()
        Me.chkfilemode = New System.Windows.Forms.CheckBox()
        Me.comfile = New System.Windows.Forms.Button()
        Me.txtlimit = New System.Windows.Forms.TextBox()
        Me.comhcol = New System.Windows.Forms.Button()
        Me.FramePlus2 = New System.Windows.Forms.GroupBox()
        Me.optnul2 = New System.Windows.Forms.RadioButton()
        Me.optnul1 = New System.Windows.Forms.RadioButton()
        Me.optnul0 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.frmlobs = New System.Windows.Forms.GroupBox()
        Me.chklobqual = New System.Windows.Forms.CheckBox()
        Me.chklobs = New System.Windows.Forms.CheckBox()
        Me.txtblob = New System.Windows.Forms.TextBox()
        Me.txtlobdir = New System.Windows.Forms.TextBox()
        Me.txtlobprefix = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me._frmopt_4 = New System.Windows.Forms.GroupBox()
        Me.chkxlnum = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.txtmacro = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.chkxlpwdo = New System.Windows.Forms.CheckBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmbxl = New System.Windows.Forms.ComboBox()
        Me.chkxlnative = New System.Windows.Forms.CheckBox()
        Me.txtxlpwd = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtstartcol = New System.Windows.Forms.TextBox()
        Me.txtstartrow = New System.Windows.Forms.TextBox()
        Me.txtsheet = New System.Windows.Forms.TextBox()
        Me.chkxstart = New System.Windows.Forms.CheckBox()
        Me.chkfastmode = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me._frmopt_0 = New System.Windows.Forms.GroupBox()
        Me._chkrem_1 = New System.Windows.Forms.CheckBox()
        Me._chkrem_0 = New System.Windows.Forms.CheckBox()
        Me.txtstring = New System.Windows.Forms.TextBox()
        Me.chkdelim = New System.Windows.Forms.CheckBox()
        Me.FramePlus7 = New System.Windows.Forms.GroupBox()
        Me.optdelim0 = New System.Windows.Forms.RadioButton()
        Me.optdelim1 = New System.Windows.Forms.RadioButton()
        Me.optdelim2 = New System.Windows.Forms.RadioButton()
        Me.txtdelim = New System.Windows.Forms.TextBox()
        Me._frmopt_1 = New System.Windows.Forms.GroupBox()
        Me.chkxgendtd = New System.Windows.Forms.CheckBox()
        Me.txtxdtd = New System.Windows.Forms.TextBox()
        Me.cmbxmlf = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me._frmopt_3 = New System.Windows.Forms.GroupBox()
        Me.comcol = New System.Windows.Forms.Button()
        Me.comabort = New System.Windows.Forms.Button()
        Me.chkcol = New System.Windows.Forms.CheckBox()
        Me.txttname = New System.Windows.Forms.ComboBox()
        Me.chktdate = New System.Windows.Forms.CheckBox()
        Me.txtmaxlen = New System.Windows.Forms.TextBox()
        Me.cmbinsertdelim = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me._frmopt_2 = New System.Windows.Forms.GroupBox()
        Me.chkcontrol = New System.Windows.Forms.CheckBox()
        Me.chkfdelim = New System.Windows.Forms.CheckBox()
        Me.comctl = New System.Windows.Forms.Button()
        Me.txtctl = New System.Windows.Forms.TextBox()
        Me.tab_tables = New System.Windows.Forms.TabPage()
        Me.chksaveatend = New System.Windows.Forms.CheckBox()
        Me.btnreset = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.chkerr = New System.Windows.Forms.CheckBox()
        Me.btnselnone = New System.Windows.Forms.Button()
        Me.btnselall = New System.Windows.Forms.Button()
        Me.chkshowsel = New System.Windows.Forms.CheckBox()
        Me.txtfilter = New System.Windows.Forms.TextBox()
        Me.btnsel1 = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtschema1 = New System.Windows.Forms.TextBox()
        Me.xg = New Xceed.Grid.GridControl()
        Me._ss_TabPage1 = New System.Windows.Forms.TabPage()
        Me.grpDL = New System.Windows.Forms.GroupBox()
        Me.cmbDLmode = New System.Windows.Forms.ComboBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtDLprop = New System.Windows.Forms.TextBox()
        Me.txtDLkey = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtDLdesc = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtDLprof = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.frmtext = New System.Windows.Forms.GroupBox()
        Me.txtbefore = New System.Windows.Forms.TextBox()
        Me.txtafter = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkdate = New System.Windows.Forms.CheckBox()
        Me._ss_TabPage2 = New System.Windows.Forms.TabPage()
        Me.frmhstyle = New System.Windows.Forms.GroupBox()
        Me.cmbhalign = New System.Windows.Forms.ComboBox()
        Me.txthexample = New System.Windows.Forms.TextBox()
        Me._comhcolor_1 = New System.Windows.Forms.Button()
        Me._txthcolor_1 = New System.Windows.Forms.TextBox()
        Me._comhcolor_0 = New System.Windows.Forms.Button()
        Me._txthcolor_0 = New System.Windows.Forms.TextBox()
        Me.chkhital = New System.Windows.Forms.CheckBox()
        Me.txthfont = New System.Windows.Forms.TextBox()
        Me.txthsize = New System.Windows.Forms.TextBox()
        Me.comsyntf = New System.Windows.Forms.Button()
        Me.chkhbold = New System.Windows.Forms.CheckBox()
        Me.lsthstyle = New System.Windows.Forms.ListBox()
        Me.comdef = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.FramePlus10 = New System.Windows.Forms.GroupBox()
        Me._optstyle_0 = New System.Windows.Forms.RadioButton()
        Me._optstyle_1 = New System.Windows.Forms.RadioButton()
        Me._optstyle_2 = New System.Windows.Forms.RadioButton()
        Me.txthstyle = New System.Windows.Forms.TextBox()
        Me.comhstyle = New System.Windows.Forms.Button()
        Me.FramePlus9 = New System.Windows.Forms.GroupBox()
        Me.txthborder = New System.Windows.Forms.TextBox()
        Me.txthpadding = New System.Windows.Forms.TextBox()
        Me.txthspacing = New System.Windows.Forms.TextBox()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.comclose = New System.Windows.Forms.Button()
        Me.comhelp = New System.Windows.Forms.Button()
        Me.comrun = New System.Windows.Forms.Button()
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.tvopt = New System.Windows.Forms.TreeView()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
        Me.ment = New System.Windows.Forms.ToolStripMenuItem()
        Me.menopen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
        Me.meng = New System.Windows.Forms.ToolStripMenuItem()
        Me.x1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menfast = New System.Windows.Forms.ToolStripMenuItem()
        Me.x = New System.Windows.Forms.ToolStripSeparator()
        Me.menhelpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.statstrip = New System.Windows.Forms.StatusStrip()
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnabort = New System.Windows.Forms.Button()
        Me.ss.SuspendLayout()
        Me._ss_TabPage0.SuspendLayout()
        Me.frmgen.SuspendLayout()
        Me.pnldir.SuspendLayout()
        Me.FramePlus2.SuspendLayout()
        Me.frmlobs.SuspendLayout()
        Me._frmopt_4.SuspendLayout()
        Me._frmopt_0.SuspendLayout()
        Me.FramePlus7.SuspendLayout()
        Me._frmopt_1.SuspendLayout()
        Me._frmopt_3.SuspendLayout()
        Me._frmopt_2.SuspendLayout()
        Me.tab_tables.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._ss_TabPage1.SuspendLayout()
        Me.grpDL.SuspendLayout()
        Me.frmtext.SuspendLayout()
        Me._ss_TabPage2.SuspendLayout()
        Me.frmhstyle.SuspendLayout()
        Me.FramePlus10.SuspendLayout()
        Me.FramePlus9.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.statstrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnrecdir
        '
        Me.btnrecdir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnrecdir.BackColor = System.Drawing.SystemColors.Control
        Me.btnrecdir.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnrecdir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnrecdir.Location = New System.Drawing.Point(552, 15)
        Me.btnrecdir.Name = "btnrecdir"
        Me.btnrecdir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnrecdir.Size = New System.Drawing.Size(34, 19)
        Me.btnrecdir.TabIndex = 62
        Me.btnrecdir.Text = "Dir"
        Me.ToolTip1.SetToolTip(Me.btnrecdir, "Select recent directory")
        Me.btnrecdir.UseVisualStyleBackColor = True
        '
        'ss
        '
        Me.ss.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ss.Controls.Add(Me._ss_TabPage0)
        Me.ss.Controls.Add(Me.tab_tables)
        Me.ss.Controls.Add(Me._ss_TabPage1)
        Me.ss.Controls.Add(Me._ss_TabPage2)
        Me.ss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ss.ItemSize = New System.Drawing.Size(42, 25)
        Me.ss.Location = New System.Drawing.Point(185, 34)
        Me.ss.Name = "ss"
        Me.ss.SelectedIndex = 2
        Me.ss.Size = New System.Drawing.Size(687, 559)
        Me.ss.TabIndex = 2
        '
        '_ss_TabPage0
        '
        Me._ss_TabPage0.AutoScroll = True
        Me._ss_TabPage0.Controls.Add(Me.frmgen)
        Me._ss_TabPage0.Controls.Add(Me._frmopt_4)
        Me._ss_TabPage0.Controls.Add(Me._frmopt_0)
        Me._ss_TabPage0.Controls.Add(Me._frmopt_1)
        Me._ss_TabPage0.Controls.Add(Me._frmopt_3)
        Me._ss_TabPage0.Controls.Add(Me._frmopt_2)
        Me._ss_TabPage0.Location = New System.Drawing.Point(4, 29)
        Me._ss_TabPage0.Name = "_ss_TabPage0"
        Me._ss_TabPage0.Size = New System.Drawing.Size(679, 526)
        Me._ss_TabPage0.TabIndex = 0
        Me._ss_TabPage0.Text = "Basic"
        '
        'frmgen
        '
        Me.frmgen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frmgen.BackColor = System.Drawing.SystemColors.Control
        Me.frmgen.Controls.Add(Me.pnldir)
        Me.frmgen.Controls.Add(Me.btnrecdir)
        Me.frmgen.Controls.Add(Me.txtdesc)
        Me.frmgen.Controls.Add(Me.lbldesc)
        Me.frmgen.Controls.Add(Me.Label38)
        Me.frmgen.Controls.Add(Me.txtmaxrows)
        Me.frmgen.Controls.Add(Me.Label37)
        Me.frmgen.Controls.Add(Me.chkmultfiles)
        Me.frmgen.Controls.Add(Me.cmbencoding)
        Me.frmgen.Controls.Add(Me.Label36)
        Me.frmgen.Controls.Add(Me.cmbfile)
        Me.frmgen.Controls.Add(Me.chkspace)
        Me.frmgen.Controls.Add(Me.chkprompt)
        Me.frmgen.Controls.Add(Me.comgoto)
        Me.frmgen.Controls.Add(Me.chkhex00)
        Me.frmgen.Controls.Add(Me.chknew)
        Me.frmgen.Controls.Add(Me.chktunicode)
        Me.frmgen.Controls.Add(Me.chkreplace)
        Me.frmgen.Controls.Add(Me.chkheader)
        Me.frmgen.Controls.Add(Me.chkfilemode)
        Me.frmgen.Controls.Add(Me.comfile)
        Me.frmgen.Controls.Add(Me.txtlimit)
        Me.frmgen.Controls.Add(Me.comhcol)
        Me.frmgen.Controls.Add(Me.FramePlus2)
        Me.frmgen.Controls.Add(Me.Label6)
        Me.frmgen.Controls.Add(Me.Label1)
        Me.frmgen.Controls.Add(Me.Label9)
        Me.frmgen.Controls.Add(Me.frmlobs)
        Me.frmgen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmgen.Location = New System.Drawing.Point(16, 6)
        Me.frmgen.Name = "frmgen"
        Me.frmgen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmgen.Size = New System.Drawing.Size(592, 373)
        Me.frmgen.TabIndex = 6
        Me.frmgen.TabStop = False
        '
        'pnldir
        '
        Me.pnldir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnldir.BackColor = System.Drawing.Color.White
        Me.pnldir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnldir.Controls.Add(Me.btncmbdirx)
        Me.pnldir.Controls.Add(Me.cmbdir)
        Me.pnldir.Location = New System.Drawing.Point(504, 49)
        Me.pnldir.Name = "pnldir"
        Me.pnldir.Size = New System.Drawing.Size(248, 140)
        Me.pnldir.TabIndex = 60
        Me.pnldir.Visible = False
        '
        'btncmbdirx
        '
        Me.btncmbdirx.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btncmbdirx.Image = My.Resources.Resources.close
        Me.btncmbdirx.Location = New System.Drawing.Point(229, 3)
        Me.btncmbdirx.Name = "btncmbdirx"
        Me.btncmbdirx.Size = New System.Drawing.Size(16, 16)
        Me.btncmbdirx.TabIndex = 64
        Me.btncmbdirx.UseVisualStyleBackColor = True
        '
        'cmbdir
        '
        Me.cmbdir.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbdir.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.cmbdir.FormattingEnabled = True
        Me.cmbdir.Location = New System.Drawing.Point(3, 3)
        Me.cmbdir.Name = "cmbdir"
        Me.cmbdir.Size = New System.Drawing.Size(224, 130)
        Me.cmbdir.TabIndex = 63
        '
        'txtdesc
        '
        Me.txtdesc.Location = New System.Drawing.Point(306, 173)
        Me.txtdesc.Name = "txtdesc"
        Me.txtdesc.Size = New System.Drawing.Size(254, 20)
        Me.txtdesc.TabIndex = 58
        Me.txtdesc.Visible = False
        '
        'lbldesc
        '
        Me.lbldesc.AutoSize = True
        Me.lbldesc.Location = New System.Drawing.Point(238, 176)
        Me.lbldesc.Name = "lbldesc"
        Me.lbldesc.Size = New System.Drawing.Size(60, 13)
        Me.lbldesc.TabIndex = 9
        Me.lbldesc.Text = "Description"
        Me.lbldesc.Visible = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(466, 204)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(69, 13)
        Me.Label38.TabIndex = 57
        Me.Label38.Text = "(0 for no limit)"
        '
        'txtmaxrows
        '
        Me.txtmaxrows.AcceptsReturn = True
        Me.txtmaxrows.BackColor = System.Drawing.SystemColors.Window
        Me.txtmaxrows.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtmaxrows.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtmaxrows.Location = New System.Drawing.Point(369, 202)
        Me.txtmaxrows.MaxLength = 0
        Me.txtmaxrows.Name = "txtmaxrows"
        Me.txtmaxrows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmaxrows.Size = New System.Drawing.Size(91, 20)
        Me.txtmaxrows.TabIndex = 56
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(277, 205)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(86, 13)
        Me.Label37.TabIndex = 55
        Me.Label37.Text = "Max rows per file"
        '
        'chkmultfiles
        '
        Me.chkmultfiles.AutoSize = True
        Me.chkmultfiles.Location = New System.Drawing.Point(8, 204)
        Me.chkmultfiles.Name = "chkmultfiles"
        Me.chkmultfiles.Size = New System.Drawing.Size(248, 17)
        Me.chkmultfiles.TabIndex = 54
        Me.chkmultfiles.Text = "Write to multiple files (see Help for more on this)"
        Me.chkmultfiles.UseVisualStyleBackColor = True
        '
        'cmbencoding
        '
        Me.cmbencoding.FormattingEnabled = True
        Me.cmbencoding.Location = New System.Drawing.Point(306, 253)
        Me.cmbencoding.Name = "cmbencoding"
        Me.cmbencoding.Size = New System.Drawing.Size(124, 21)
        Me.cmbencoding.TabIndex = 53
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(227, 255)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(71, 13)
        Me.Label36.TabIndex = 52
        Me.Label36.Text = "File Encoding"
        '
        'cmbfile
        '
        Me.cmbfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbfile.FormattingEnabled = True
        Me.cmbfile.Location = New System.Drawing.Point(35, 15)
        Me.cmbfile.Name = "cmbfile"
        Me.cmbfile.Size = New System.Drawing.Size(425, 21)
        Me.cmbfile.TabIndex = 51
        '
        'chkspace
        '
        Me.chkspace.AutoSize = True
        Me.chkspace.Location = New System.Drawing.Point(360, 130)
        Me.chkspace.Name = "chkspace"
        Me.chkspace.Size = New System.Drawing.Size(219, 17)
        Me.chkspace.TabIndex = 50
        Me.chkspace.Text = "Export Nulls as single space for char cols"
        Me.chkspace.UseVisualStyleBackColor = True
        '
        'chkprompt
        '
        Me.chkprompt.AutoSize = True
        Me.chkprompt.Location = New System.Drawing.Point(223, 51)
        Me.chkprompt.Name = "chkprompt"
        Me.chkprompt.Size = New System.Drawing.Size(122, 17)
        Me.chkprompt.TabIndex = 49
        Me.chkprompt.Text = "Prompt to display file"
        Me.chkprompt.UseVisualStyleBackColor = True
        '
        'comgoto
        '
        Me.comgoto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comgoto.BackColor = System.Drawing.SystemColors.Control
        Me.comgoto.Cursor = System.Windows.Forms.Cursors.Default
        Me.comgoto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comgoto.Location = New System.Drawing.Point(499, 15)
        Me.comgoto.Name = "comgoto"
        Me.comgoto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comgoto.Size = New System.Drawing.Size(47, 19)
        Me.comgoto.TabIndex = 48
        Me.comgoto.Text = "Goto"
        Me.comgoto.UseVisualStyleBackColor = True
        '
        'chkhex00
        '
        Me.chkhex00.AutoSize = True
        Me.chkhex00.Location = New System.Drawing.Point(8, 229)
        Me.chkhex00.Name = "chkhex00"
        Me.chkhex00.Size = New System.Drawing.Size(202, 17)
        Me.chkhex00.TabIndex = 47
        Me.chkhex00.Text = "Replace x'00' characters with spaces"
        Me.chkhex00.UseVisualStyleBackColor = True
        '
        'chknew
        '
        Me.chknew.AutoSize = True
        Me.chknew.BackColor = System.Drawing.SystemColors.Control
        Me.chknew.Cursor = System.Windows.Forms.Cursors.Default
        Me.chknew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chknew.Location = New System.Drawing.Point(8, 95)
        Me.chknew.Name = "chknew"
        Me.chknew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chknew.Size = New System.Drawing.Size(140, 17)
        Me.chknew.TabIndex = 46
        Me.chknew.Text = "Always create a new file"
        Me.chknew.UseVisualStyleBackColor = True
        '
        'chktunicode
        '
        Me.chktunicode.BackColor = System.Drawing.SystemColors.Control
        Me.chktunicode.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.chktunicode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chktunicode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chktunicode.Location = New System.Drawing.Point(8, 253)
        Me.chktunicode.Name = "chktunicode"
        Me.chktunicode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chktunicode.Size = New System.Drawing.Size(209, 17)
        Me.chktunicode.TabIndex = 45
        Me.chktunicode.Text = "Export data in Unicode format"
        Me.chktunicode.UseVisualStyleBackColor = True
        '
        'chkreplace
        '
        Me.chkreplace.BackColor = System.Drawing.SystemColors.Control
        Me.chkreplace.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkreplace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkreplace.Location = New System.Drawing.Point(8, 49)
        Me.chkreplace.Name = "chkreplace"
        Me.chkreplace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkreplace.Size = New System.Drawing.Size(169, 17)
        Me.chkreplace.TabIndex = 13
        Me.chkreplace.Text = "Replace file if exists"
        Me.chkreplace.UseVisualStyleBackColor = True
        '
        'chkheader
        '
        Me.chkheader.BackColor = System.Drawing.SystemColors.Control
        Me.chkheader.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkheader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkheader.Location = New System.Drawing.Point(8, 118)
        Me.chkheader.Name = "chkheader"
        Me.chkheader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkheader.Size = New System.Drawing.Size(209, 17)
        Me.chkheader.TabIndex = 12
        Me.chkheader.Text = "Include header line with column names"
        Me.chkheader.UseVisualStyleBackColor = True
        '
        'chkfilemode
        '
        Me.chkfilemode.BackColor = System.Drawing.SystemColors.Control
        Me.chkfilemode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkfilemode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkfilemode.Location = New System.Drawing.Point(8, 73)
        Me.chkfilemode.Name = "chkfilemode"
        Me.chkfilemode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkfilemode.Size = New System.Drawing.Size(161, 17)
        Me.chkfilemode.TabIndex = 11
        Me.chkfilemode.Text = "Append data to file"
        Me.chkfilemode.UseVisualStyleBackColor = True
        '
        'comfile
        '
        Me.comfile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comfile.BackColor = System.Drawing.SystemColors.Control
        Me.comfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.comfile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comfile.Location = New System.Drawing.Point(466, 15)
        Me.comfile.Name = "comfile"
        Me.comfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comfile.Size = New System.Drawing.Size(27, 19)
        Me.comfile.TabIndex = 9
        Me.comfile.Text = "..."
        Me.comfile.UseVisualStyleBackColor = True
        '
        'txtlimit
        '
        Me.txtlimit.AcceptsReturn = True
        Me.txtlimit.BackColor = System.Drawing.SystemColors.Window
        Me.txtlimit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlimit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlimit.Location = New System.Drawing.Point(64, 173)
        Me.txtlimit.MaxLength = 8
        Me.txtlimit.Name = "txtlimit"
        Me.txtlimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlimit.Size = New System.Drawing.Size(57, 20)
        Me.txtlimit.TabIndex = 8
        '
        'comhcol
        '
        Me.comhcol.BackColor = System.Drawing.SystemColors.Control
        Me.comhcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhcol.Enabled = False
        Me.comhcol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhcol.Location = New System.Drawing.Point(8, 141)
        Me.comhcol.Name = "comhcol"
        Me.comhcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhcol.Size = New System.Drawing.Size(156, 26)
        Me.comhcol.TabIndex = 7
        Me.comhcol.Text = "Customize Column Names"
        Me.comhcol.UseVisualStyleBackColor = True
        '
        'FramePlus2
        '
        Me.FramePlus2.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus2.Controls.Add(Me.optnul2)
        Me.FramePlus2.Controls.Add(Me.optnul1)
        Me.FramePlus2.Controls.Add(Me.optnul0)
        Me.FramePlus2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus2.Location = New System.Drawing.Point(360, 49)
        Me.FramePlus2.Name = "FramePlus2"
        Me.FramePlus2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus2.Size = New System.Drawing.Size(120, 75)
        Me.FramePlus2.TabIndex = 24
        Me.FramePlus2.TabStop = False
        Me.FramePlus2.Text = "Show Nulls as"
        '
        'optnul2
        '
        Me.optnul2.BackColor = System.Drawing.SystemColors.Control
        Me.optnul2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optnul2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optnul2.Location = New System.Drawing.Point(16, 51)
        Me.optnul2.Name = "optnul2"
        Me.optnul2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optnul2.Size = New System.Drawing.Size(67, 19)
        Me.optnul2.TabIndex = 27
        Me.optnul2.TabStop = True
        Me.optnul2.Tag = "2"
        Me.optnul2.Text = "NULL"
        Me.optnul2.UseVisualStyleBackColor = True
        '
        'optnul1
        '
        Me.optnul1.BackColor = System.Drawing.SystemColors.Control
        Me.optnul1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optnul1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optnul1.Location = New System.Drawing.Point(16, 34)
        Me.optnul1.Name = "optnul1"
        Me.optnul1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optnul1.Size = New System.Drawing.Size(65, 18)
        Me.optnul1.TabIndex = 26
        Me.optnul1.TabStop = True
        Me.optnul1.Tag = "1"
        Me.optnul1.Text = "blank"
        Me.optnul1.UseVisualStyleBackColor = True
        '
        'optnul0
        '
        Me.optnul0.BackColor = System.Drawing.SystemColors.Control
        Me.optnul0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optnul0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optnul0.Location = New System.Drawing.Point(16, 16)
        Me.optnul0.Name = "optnul0"
        Me.optnul0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optnul0.Size = New System.Drawing.Size(65, 18)
        Me.optnul0.TabIndex = 25
        Me.optnul0.TabStop = True
        Me.optnul0.Tag = "0"
        Me.optnul0.Text = "(null)"
        Me.optnul0.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 176)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(65, 17)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Max Rows"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(6, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(23, 13)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "File"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(127, 176)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(73, 17)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "(0 for no limit)"
        '
        'frmlobs
        '
        Me.frmlobs.BackColor = System.Drawing.SystemColors.Control
        Me.frmlobs.Controls.Add(Me.chklobqual)
        Me.frmlobs.Controls.Add(Me.chklobs)
        Me.frmlobs.Controls.Add(Me.txtblob)
        Me.frmlobs.Controls.Add(Me.txtlobdir)
        Me.frmlobs.Controls.Add(Me.txtlobprefix)
        Me.frmlobs.Controls.Add(Me.Label19)
        Me.frmlobs.Controls.Add(Me.Label20)
        Me.frmlobs.Controls.Add(Me.Label21)
        Me.frmlobs.ForeColor = System.Drawing.Color.Blue
        Me.frmlobs.Location = New System.Drawing.Point(10, 278)
        Me.frmlobs.Name = "frmlobs"
        Me.frmlobs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmlobs.Size = New System.Drawing.Size(472, 79)
        Me.frmlobs.TabIndex = 17
        Me.frmlobs.TabStop = False
        Me.frmlobs.Text = "LOB options"
        '
        'chklobqual
        '
        Me.chklobqual.BackColor = System.Drawing.SystemColors.Control
        Me.chklobqual.Cursor = System.Windows.Forms.Cursors.Default
        Me.chklobqual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chklobqual.Location = New System.Drawing.Point(16, 60)
        Me.chklobqual.Name = "chklobqual"
        Me.chklobqual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chklobqual.Size = New System.Drawing.Size(193, 17)
        Me.chklobqual.TabIndex = 110
        Me.chklobqual.Text = "Use qualified file names"
        Me.chklobqual.UseVisualStyleBackColor = True
        '
        'chklobs
        '
        Me.chklobs.BackColor = System.Drawing.SystemColors.Control
        Me.chklobs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chklobs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chklobs.Location = New System.Drawing.Point(16, 16)
        Me.chklobs.Name = "chklobs"
        Me.chklobs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chklobs.Size = New System.Drawing.Size(121, 17)
        Me.chklobs.TabIndex = 109
        Me.chklobs.Text = "Write LOBs to files"
        Me.chklobs.UseVisualStyleBackColor = True
        '
        'txtblob
        '
        Me.txtblob.AcceptsReturn = True
        Me.txtblob.BackColor = System.Drawing.SystemColors.Window
        Me.txtblob.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtblob.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtblob.Location = New System.Drawing.Point(88, 39)
        Me.txtblob.MaxLength = 0
        Me.txtblob.Name = "txtblob"
        Me.txtblob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtblob.Size = New System.Drawing.Size(41, 20)
        Me.txtblob.TabIndex = 20
        '
        'txtlobdir
        '
        Me.txtlobdir.AcceptsReturn = True
        Me.txtlobdir.BackColor = System.Drawing.SystemColors.Window
        Me.txtlobdir.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlobdir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlobdir.Location = New System.Drawing.Point(296, 16)
        Me.txtlobdir.MaxLength = 0
        Me.txtlobdir.Name = "txtlobdir"
        Me.txtlobdir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlobdir.Size = New System.Drawing.Size(129, 20)
        Me.txtlobdir.TabIndex = 19
        '
        'txtlobprefix
        '
        Me.txtlobprefix.AcceptsReturn = True
        Me.txtlobprefix.BackColor = System.Drawing.SystemColors.Window
        Me.txtlobprefix.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtlobprefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtlobprefix.Location = New System.Drawing.Point(296, 40)
        Me.txtlobprefix.MaxLength = 0
        Me.txtlobprefix.Name = "txtlobprefix"
        Me.txtlobprefix.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtlobprefix.Size = New System.Drawing.Size(113, 20)
        Me.txtlobprefix.TabIndex = 18
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(13, 40)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(73, 17)
        Me.Label19.TabIndex = 23
        Me.Label19.Text = "File Extension"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(216, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(73, 17)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "Sub Directory"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(216, 40)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(57, 17)
        Me.Label21.TabIndex = 21
        Me.Label21.Text = "File Prefix"
        '
        '_frmopt_4
        '
        Me._frmopt_4.BackColor = System.Drawing.SystemColors.Control
        Me._frmopt_4.Controls.Add(Me.chkxlnum)
        Me._frmopt_4.Controls.Add(Me.Label30)
        Me._frmopt_4.Controls.Add(Me.txtmacro)
        Me._frmopt_4.Controls.Add(Me.Label29)
        Me._frmopt_4.Controls.Add(Me.chkxlpwdo)
        Me._frmopt_4.Controls.Add(Me.Label28)
        Me._frmopt_4.Controls.Add(Me.Label27)
        Me._frmopt_4.Controls.Add(Me.Label25)
        Me._frmopt_4.Controls.Add(Me.cmbxl)
        Me._frmopt_4.Controls.Add(Me.chkxlnative)
        Me._frmopt_4.Controls.Add(Me.txtxlpwd)
        Me._frmopt_4.Controls.Add(Me.Label24)
        Me._frmopt_4.Controls.Add(Me.txtstartcol)
        Me._frmopt_4.Controls.Add(Me.txtstartrow)
        Me._frmopt_4.Controls.Add(Me.txtsheet)
        Me._frmopt_4.Controls.Add(Me.chkxstart)
        Me._frmopt_4.Controls.Add(Me.chkfastmode)
        Me._frmopt_4.Controls.Add(Me.Label2)
        Me._frmopt_4.Controls.Add(Me.Label23)
        Me._frmopt_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmopt_4.ForeColor = System.Drawing.Color.Blue
        Me._frmopt_4.Location = New System.Drawing.Point(18, 335)
        Me._frmopt_4.Name = "_frmopt_4"
        Me._frmopt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frmopt_4.Size = New System.Drawing.Size(465, 233)
        Me._frmopt_4.TabIndex = 28
        Me._frmopt_4.TabStop = False
        Me._frmopt_4.Tag = "excel"
        Me._frmopt_4.Text = "Excel Options"
        '
        'chkxlnum
        '
        Me.chkxlnum.BackColor = System.Drawing.SystemColors.Control
        Me.chkxlnum.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkxlnum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkxlnum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkxlnum.Location = New System.Drawing.Point(7, 151)
        Me.chkxlnum.Name = "chkxlnum"
        Me.chkxlnum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkxlnum.Size = New System.Drawing.Size(311, 19)
        Me.chkxlnum.TabIndex = 47
        Me.chkxlnum.Text = "Format numeric values as numbers"
        Me.chkxlnum.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(309, 204)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(119, 13)
        Me.Label30.TabIndex = 46
        Me.Label30.Text = "(non-Native export only)"
        '
        'txtmacro
        '
        Me.txtmacro.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmacro.Location = New System.Drawing.Point(134, 204)
        Me.txtmacro.Name = "txtmacro"
        Me.txtmacro.Size = New System.Drawing.Size(170, 20)
        Me.txtmacro.TabIndex = 45
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(8, 204)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(113, 17)
        Me.Label29.TabIndex = 44
        Me.Label29.Text = "Run Macro at end"
        '
        'chkxlpwdo
        '
        Me.chkxlpwdo.AutoSize = True
        Me.chkxlpwdo.BackColor = System.Drawing.SystemColors.Control
        Me.chkxlpwdo.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkxlpwdo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkxlpwdo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkxlpwdo.Location = New System.Drawing.Point(281, 52)
        Me.chkxlpwdo.Name = "chkxlpwdo"
        Me.chkxlpwdo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkxlpwdo.Size = New System.Drawing.Size(132, 17)
        Me.chkxlpwdo.TabIndex = 43
        Me.chkxlpwdo.Text = "Overwrite Worksheet?"
        Me.chkxlpwdo.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(309, 180)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(91, 13)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "(for Native export)"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.SystemColors.Control
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(320, 152)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(113, 17)
        Me.Label27.TabIndex = 41
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(8, 178)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(113, 17)
        Me.Label25.TabIndex = 40
        Me.Label25.Text = "Excel File Format"
        '
        'cmbxl
        '
        Me.cmbxl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbxl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbxl.FormattingEnabled = True
        Me.cmbxl.Location = New System.Drawing.Point(133, 177)
        Me.cmbxl.Name = "cmbxl"
        Me.cmbxl.Size = New System.Drawing.Size(172, 21)
        Me.cmbxl.TabIndex = 39
        '
        'chkxlnative
        '
        Me.chkxlnative.BackColor = System.Drawing.SystemColors.Control
        Me.chkxlnative.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkxlnative.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkxlnative.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkxlnative.Location = New System.Drawing.Point(8, 126)
        Me.chkxlnative.Name = "chkxlnative"
        Me.chkxlnative.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkxlnative.Size = New System.Drawing.Size(311, 19)
        Me.chkxlnative.TabIndex = 38
        Me.chkxlnative.Text = "Use Native file export (this doesn't require Excel on your PC)"
        Me.chkxlnative.UseVisualStyleBackColor = True
        '
        'txtxlpwd
        '
        Me.txtxlpwd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtxlpwd.Location = New System.Drawing.Point(133, 50)
        Me.txtxlpwd.Name = "txtxlpwd"
        Me.txtxlpwd.Size = New System.Drawing.Size(136, 20)
        Me.txtxlpwd.TabIndex = 37
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label24.Location = New System.Drawing.Point(8, 52)
        Me.Label24.Name = "Label24"
        Me.Label24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label24.Size = New System.Drawing.Size(113, 17)
        Me.Label24.TabIndex = 36
        Me.Label24.Text = "Worksheet password"
        '
        'txtstartcol
        '
        Me.txtstartcol.AcceptsReturn = True
        Me.txtstartcol.BackColor = System.Drawing.SystemColors.Window
        Me.txtstartcol.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtstartcol.Enabled = False
        Me.txtstartcol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstartcol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtstartcol.Location = New System.Drawing.Point(208, 79)
        Me.txtstartcol.MaxLength = 0
        Me.txtstartcol.Name = "txtstartcol"
        Me.txtstartcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtstartcol.Size = New System.Drawing.Size(61, 20)
        Me.txtstartcol.TabIndex = 33
        '
        'txtstartrow
        '
        Me.txtstartrow.AcceptsReturn = True
        Me.txtstartrow.BackColor = System.Drawing.SystemColors.Window
        Me.txtstartrow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtstartrow.Enabled = False
        Me.txtstartrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstartrow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtstartrow.Location = New System.Drawing.Point(130, 78)
        Me.txtstartrow.MaxLength = 0
        Me.txtstartrow.Name = "txtstartrow"
        Me.txtstartrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtstartrow.Size = New System.Drawing.Size(60, 20)
        Me.txtstartrow.TabIndex = 32
        '
        'txtsheet
        '
        Me.txtsheet.AcceptsReturn = True
        Me.txtsheet.BackColor = System.Drawing.SystemColors.Window
        Me.txtsheet.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsheet.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsheet.Location = New System.Drawing.Point(133, 24)
        Me.txtsheet.MaxLength = 0
        Me.txtsheet.Name = "txtsheet"
        Me.txtsheet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsheet.Size = New System.Drawing.Size(209, 20)
        Me.txtsheet.TabIndex = 31
        '
        'chkxstart
        '
        Me.chkxstart.BackColor = System.Drawing.SystemColors.Control
        Me.chkxstart.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkxstart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkxstart.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkxstart.Location = New System.Drawing.Point(8, 80)
        Me.chkxstart.Name = "chkxstart"
        Me.chkxstart.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkxstart.Size = New System.Drawing.Size(89, 17)
        Me.chkxstart.TabIndex = 30
        Me.chkxstart.Text = "Start from Cell"
        Me.chkxstart.UseVisualStyleBackColor = True
        '
        'chkfastmode
        '
        Me.chkfastmode.BackColor = System.Drawing.SystemColors.Control
        Me.chkfastmode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkfastmode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfastmode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkfastmode.Location = New System.Drawing.Point(8, 104)
        Me.chkfastmode.Name = "chkfastmode"
        Me.chkfastmode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkfastmode.Size = New System.Drawing.Size(281, 17)
        Me.chkfastmode.TabIndex = 29
        Me.chkfastmode.Text = "Use bulk exporting of data (this runs a lot faster)"
        Me.chkfastmode.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(93, 18)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Worksheet"
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.SystemColors.Control
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label23.Location = New System.Drawing.Point(275, 82)
        Me.Label23.Name = "Label23"
        Me.Label23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label23.Size = New System.Drawing.Size(73, 17)
        Me.Label23.TabIndex = 34
        Me.Label23.Text = " (row, col)"
        '
        '_frmopt_0
        '
        Me._frmopt_0.BackColor = System.Drawing.SystemColors.Control
        Me._frmopt_0.Controls.Add(Me._chkrem_1)
        Me._frmopt_0.Controls.Add(Me._chkrem_0)
        Me._frmopt_0.Controls.Add(Me.txtstring)
        Me._frmopt_0.Controls.Add(Me.chkdelim)
        Me._frmopt_0.Controls.Add(Me.FramePlus7)
        Me._frmopt_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmopt_0.ForeColor = System.Drawing.Color.Blue
        Me._frmopt_0.Location = New System.Drawing.Point(9, 299)
        Me._frmopt_0.Name = "_frmopt_0"
        Me._frmopt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frmopt_0.Size = New System.Drawing.Size(465, 129)
        Me._frmopt_0.TabIndex = 59
        Me._frmopt_0.TabStop = False
        Me._frmopt_0.Tag = "del"
        Me._frmopt_0.Text = "Delimited File options"
        '
        '_chkrem_1
        '
        Me._chkrem_1.AutoSize = True
        Me._chkrem_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkrem_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkrem_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkrem_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkrem_1.Location = New System.Drawing.Point(192, 96)
        Me._chkrem_1.Name = "_chkrem_1"
        Me._chkrem_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkrem_1.Size = New System.Drawing.Size(214, 17)
        Me._chkrem_1.TabIndex = 68
        Me._chkrem_1.Tag = "1"
        Me._chkrem_1.Text = "Remove newline characters from strings"
        Me._chkrem_1.UseVisualStyleBackColor = True
        '
        '_chkrem_0
        '
        Me._chkrem_0.AutoSize = True
        Me._chkrem_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkrem_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkrem_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._chkrem_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkrem_0.Location = New System.Drawing.Point(192, 64)
        Me._chkrem_0.Name = "_chkrem_0"
        Me._chkrem_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkrem_0.Size = New System.Drawing.Size(211, 17)
        Me._chkrem_0.TabIndex = 67
        Me._chkrem_0.Tag = "0"
        Me._chkrem_0.Text = "Remove delimiter character from strings"
        Me._chkrem_0.UseVisualStyleBackColor = True
        '
        'txtstring
        '
        Me.txtstring.AcceptsReturn = True
        Me.txtstring.BackColor = System.Drawing.SystemColors.Window
        Me.txtstring.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtstring.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstring.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtstring.Location = New System.Drawing.Point(304, 32)
        Me.txtstring.MaxLength = 0
        Me.txtstring.Name = "txtstring"
        Me.txtstring.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtstring.Size = New System.Drawing.Size(41, 20)
        Me.txtstring.TabIndex = 66
        '
        'chkdelim
        '
        Me.chkdelim.BackColor = System.Drawing.SystemColors.Control
        Me.chkdelim.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdelim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkdelim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdelim.Location = New System.Drawing.Point(192, 32)
        Me.chkdelim.Name = "chkdelim"
        Me.chkdelim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdelim.Size = New System.Drawing.Size(113, 17)
        Me.chkdelim.TabIndex = 65
        Me.chkdelim.Text = "Delimit strings with"
        Me.chkdelim.UseVisualStyleBackColor = True
        '
        'FramePlus7
        '
        Me.FramePlus7.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus7.Controls.Add(Me.optdelim0)
        Me.FramePlus7.Controls.Add(Me.optdelim1)
        Me.FramePlus7.Controls.Add(Me.optdelim2)
        Me.FramePlus7.Controls.Add(Me.txtdelim)
        Me.FramePlus7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus7.Location = New System.Drawing.Point(16, 24)
        Me.FramePlus7.Name = "FramePlus7"
        Me.FramePlus7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus7.Size = New System.Drawing.Size(153, 89)
        Me.FramePlus7.TabIndex = 60
        Me.FramePlus7.TabStop = False
        Me.FramePlus7.Text = "Delimiter"
        '
        'optdelim0
        '
        Me.optdelim0.AutoSize = True
        Me.optdelim0.BackColor = System.Drawing.SystemColors.Control
        Me.optdelim0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optdelim0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optdelim0.Location = New System.Drawing.Point(8, 16)
        Me.optdelim0.Name = "optdelim0"
        Me.optdelim0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optdelim0.Size = New System.Drawing.Size(133, 17)
        Me.optdelim0.TabIndex = 64
        Me.optdelim0.TabStop = True
        Me.optdelim0.Tag = "0"
        Me.optdelim0.Text = "CSV (comma delimited)"
        Me.optdelim0.UseVisualStyleBackColor = True
        '
        'optdelim1
        '
        Me.optdelim1.AutoSize = True
        Me.optdelim1.BackColor = System.Drawing.SystemColors.Control
        Me.optdelim1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optdelim1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optdelim1.Location = New System.Drawing.Point(8, 40)
        Me.optdelim1.Name = "optdelim1"
        Me.optdelim1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optdelim1.Size = New System.Drawing.Size(88, 17)
        Me.optdelim1.TabIndex = 63
        Me.optdelim1.TabStop = True
        Me.optdelim1.Tag = "1"
        Me.optdelim1.Text = "Tab delimited"
        Me.optdelim1.UseVisualStyleBackColor = True
        '
        'optdelim2
        '
        Me.optdelim2.BackColor = System.Drawing.SystemColors.Control
        Me.optdelim2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optdelim2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optdelim2.Location = New System.Drawing.Point(8, 64)
        Me.optdelim2.Name = "optdelim2"
        Me.optdelim2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optdelim2.Size = New System.Drawing.Size(89, 17)
        Me.optdelim2.TabIndex = 62
        Me.optdelim2.TabStop = True
        Me.optdelim2.Tag = "2"
        Me.optdelim2.Text = "Other delimiter"
        Me.optdelim2.UseVisualStyleBackColor = True
        '
        'txtdelim
        '
        Me.txtdelim.AcceptsReturn = True
        Me.txtdelim.BackColor = System.Drawing.SystemColors.Window
        Me.txtdelim.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdelim.Enabled = False
        Me.txtdelim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdelim.Location = New System.Drawing.Point(104, 64)
        Me.txtdelim.MaxLength = 0
        Me.txtdelim.Name = "txtdelim"
        Me.txtdelim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdelim.Size = New System.Drawing.Size(33, 20)
        Me.txtdelim.TabIndex = 61
        '
        '_frmopt_1
        '
        Me._frmopt_1.BackColor = System.Drawing.SystemColors.Control
        Me._frmopt_1.Controls.Add(Me.chkxgendtd)
        Me._frmopt_1.Controls.Add(Me.txtxdtd)
        Me._frmopt_1.Controls.Add(Me.cmbxmlf)
        Me._frmopt_1.Controls.Add(Me.Label17)
        Me._frmopt_1.Controls.Add(Me.Label18)
        Me._frmopt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmopt_1.ForeColor = System.Drawing.Color.Blue
        Me._frmopt_1.Location = New System.Drawing.Point(43, 323)
        Me._frmopt_1.Name = "_frmopt_1"
        Me._frmopt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frmopt_1.Size = New System.Drawing.Size(465, 105)
        Me._frmopt_1.TabIndex = 53
        Me._frmopt_1.TabStop = False
        Me._frmopt_1.Tag = "xml"
        Me._frmopt_1.Text = "XML Options"
        '
        'chkxgendtd
        '
        Me.chkxgendtd.BackColor = System.Drawing.SystemColors.Control
        Me.chkxgendtd.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkxgendtd.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkxgendtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkxgendtd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkxgendtd.Location = New System.Drawing.Point(8, 52)
        Me.chkxgendtd.Name = "chkxgendtd"
        Me.chkxgendtd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkxgendtd.Size = New System.Drawing.Size(113, 15)
        Me.chkxgendtd.TabIndex = 56
        Me.chkxgendtd.Text = "Generate DTD?"
        Me.chkxgendtd.UseVisualStyleBackColor = True
        '
        'txtxdtd
        '
        Me.txtxdtd.AcceptsReturn = True
        Me.txtxdtd.BackColor = System.Drawing.SystemColors.Window
        Me.txtxdtd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtxdtd.Enabled = False
        Me.txtxdtd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtxdtd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtxdtd.Location = New System.Drawing.Point(107, 72)
        Me.txtxdtd.MaxLength = 0
        Me.txtxdtd.Name = "txtxdtd"
        Me.txtxdtd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtxdtd.Size = New System.Drawing.Size(177, 20)
        Me.txtxdtd.TabIndex = 55
        '
        'cmbxmlf
        '
        Me.cmbxmlf.BackColor = System.Drawing.SystemColors.Window
        Me.cmbxmlf.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbxmlf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbxmlf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbxmlf.Location = New System.Drawing.Point(107, 24)
        Me.cmbxmlf.Name = "cmbxmlf"
        Me.cmbxmlf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbxmlf.Size = New System.Drawing.Size(177, 21)
        Me.cmbxmlf.TabIndex = 54
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 24)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(65, 17)
        Me.Label17.TabIndex = 58
        Me.Label17.Text = "XML Format"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(11, 80)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(73, 17)
        Me.Label18.TabIndex = 57
        Me.Label18.Text = "DTD Name"
        '
        '_frmopt_3
        '
        Me._frmopt_3.BackColor = System.Drawing.SystemColors.Control
        Me._frmopt_3.Controls.Add(Me.comcol)
        Me._frmopt_3.Controls.Add(Me.comabort)
        Me._frmopt_3.Controls.Add(Me.chkcol)
        Me._frmopt_3.Controls.Add(Me.txttname)
        Me._frmopt_3.Controls.Add(Me.chktdate)
        Me._frmopt_3.Controls.Add(Me.txtmaxlen)
        Me._frmopt_3.Controls.Add(Me.cmbinsertdelim)
        Me._frmopt_3.Controls.Add(Me.Label8)
        Me._frmopt_3.Controls.Add(Me.Label7)
        Me._frmopt_3.Controls.Add(Me.Label22)
        Me._frmopt_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmopt_3.ForeColor = System.Drawing.Color.Blue
        Me._frmopt_3.Location = New System.Drawing.Point(9, 444)
        Me._frmopt_3.Name = "_frmopt_3"
        Me._frmopt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frmopt_3.Size = New System.Drawing.Size(465, 182)
        Me._frmopt_3.TabIndex = 36
        Me._frmopt_3.TabStop = False
        Me._frmopt_3.Tag = "insert"
        Me._frmopt_3.Text = "Export as Inserts options"
        '
        'comcol
        '
        Me.comcol.BackColor = System.Drawing.SystemColors.Control
        Me.comcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcol.Enabled = False
        Me.comcol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comcol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcol.Location = New System.Drawing.Point(215, 78)
        Me.comcol.Name = "comcol"
        Me.comcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcol.Size = New System.Drawing.Size(145, 26)
        Me.comcol.TabIndex = 43
        Me.comcol.Text = "Customize Column Names"
        Me.comcol.UseVisualStyleBackColor = True
        '
        'comabort
        '
        Me.comabort.BackColor = System.Drawing.SystemColors.Control
        Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
        Me.comabort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comabort.Location = New System.Drawing.Point(400, 128)
        Me.comabort.Name = "comabort"
        Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comabort.Size = New System.Drawing.Size(41, 19)
        Me.comabort.TabIndex = 42
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = True
        Me.comabort.Visible = False
        '
        'chkcol
        '
        Me.chkcol.BackColor = System.Drawing.SystemColors.Control
        Me.chkcol.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcol.Location = New System.Drawing.Point(9, 82)
        Me.chkcol.Name = "chkcol"
        Me.chkcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcol.Size = New System.Drawing.Size(196, 20)
        Me.chkcol.TabIndex = 41
        Me.chkcol.Text = "Include Column List?"
        Me.chkcol.UseVisualStyleBackColor = True
        '
        'txttname
        '
        Me.txttname.BackColor = System.Drawing.SystemColors.Window
        Me.txttname.Cursor = System.Windows.Forms.Cursors.Default
        Me.txttname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttname.Location = New System.Drawing.Point(191, 17)
        Me.txttname.Name = "txttname"
        Me.txttname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttname.Size = New System.Drawing.Size(249, 21)
        Me.txttname.TabIndex = 40
        '
        'chktdate
        '
        Me.chktdate.BackColor = System.Drawing.SystemColors.Control
        Me.chktdate.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chktdate.Checked = True
        Me.chktdate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chktdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chktdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chktdate.Location = New System.Drawing.Point(9, 146)
        Me.chktdate.Name = "chktdate"
        Me.chktdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chktdate.Size = New System.Drawing.Size(195, 15)
        Me.chktdate.TabIndex = 39
        Me.chktdate.Text = "Include TO_DATE on date cols?"
        Me.chktdate.UseVisualStyleBackColor = True
        Me.chktdate.Visible = False
        '
        'txtmaxlen
        '
        Me.txtmaxlen.AcceptsReturn = True
        Me.txtmaxlen.BackColor = System.Drawing.SystemColors.Window
        Me.txtmaxlen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtmaxlen.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtmaxlen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtmaxlen.Location = New System.Drawing.Point(191, 49)
        Me.txtmaxlen.MaxLength = 0
        Me.txtmaxlen.Name = "txtmaxlen"
        Me.txtmaxlen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmaxlen.Size = New System.Drawing.Size(57, 20)
        Me.txtmaxlen.TabIndex = 38
        '
        'cmbinsertdelim
        '
        Me.cmbinsertdelim.BackColor = System.Drawing.SystemColors.Window
        Me.cmbinsertdelim.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbinsertdelim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbinsertdelim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbinsertdelim.Location = New System.Drawing.Point(191, 115)
        Me.cmbinsertdelim.Name = "cmbinsertdelim"
        Me.cmbinsertdelim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbinsertdelim.Size = New System.Drawing.Size(57, 21)
        Me.cmbinsertdelim.TabIndex = 37
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 52)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(177, 17)
        Me.Label8.TabIndex = 47
        Me.Label8.Text = "Maximum Line Length of Output File"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(161, 17)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "Table name for Insert Statements"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(9, 115)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(145, 17)
        Me.Label22.TabIndex = 45
        Me.Label22.Text = "Statement Delimiter"
        '
        '_frmopt_2
        '
        Me._frmopt_2.BackColor = System.Drawing.SystemColors.Control
        Me._frmopt_2.Controls.Add(Me.chkcontrol)
        Me._frmopt_2.Controls.Add(Me.chkfdelim)
        Me._frmopt_2.Controls.Add(Me.comctl)
        Me._frmopt_2.Controls.Add(Me.txtctl)
        Me._frmopt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._frmopt_2.ForeColor = System.Drawing.Color.Blue
        Me._frmopt_2.Location = New System.Drawing.Point(3, 341)
        Me._frmopt_2.Name = "_frmopt_2"
        Me._frmopt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frmopt_2.Size = New System.Drawing.Size(465, 97)
        Me._frmopt_2.TabIndex = 48
        Me._frmopt_2.TabStop = False
        Me._frmopt_2.Tag = "fixed"
        Me._frmopt_2.Text = "Fixed Format options"
        '
        'chkcontrol
        '
        Me.chkcontrol.BackColor = System.Drawing.SystemColors.Control
        Me.chkcontrol.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcontrol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcontrol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcontrol.Location = New System.Drawing.Point(8, 16)
        Me.chkcontrol.Name = "chkcontrol"
        Me.chkcontrol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcontrol.Size = New System.Drawing.Size(137, 17)
        Me.chkcontrol.TabIndex = 52
        Me.chkcontrol.Text = "Generate Control file"
        Me.chkcontrol.UseVisualStyleBackColor = True
        '
        'chkfdelim
        '
        Me.chkfdelim.BackColor = System.Drawing.SystemColors.Control
        Me.chkfdelim.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkfdelim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkfdelim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkfdelim.Location = New System.Drawing.Point(8, 69)
        Me.chkfdelim.Name = "chkfdelim"
        Me.chkfdelim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkfdelim.Size = New System.Drawing.Size(185, 19)
        Me.chkfdelim.TabIndex = 51
        Me.chkfdelim.Text = "Include blank between columns?"
        Me.chkfdelim.UseVisualStyleBackColor = True
        '
        'comctl
        '
        Me.comctl.BackColor = System.Drawing.SystemColors.Control
        Me.comctl.Cursor = System.Windows.Forms.Cursors.Default
        Me.comctl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comctl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comctl.Location = New System.Drawing.Point(396, 40)
        Me.comctl.Name = "comctl"
        Me.comctl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comctl.Size = New System.Drawing.Size(17, 17)
        Me.comctl.TabIndex = 50
        Me.comctl.Text = "..."
        Me.comctl.UseVisualStyleBackColor = True
        '
        'txtctl
        '
        Me.txtctl.AcceptsReturn = True
        Me.txtctl.BackColor = System.Drawing.SystemColors.Window
        Me.txtctl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtctl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtctl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtctl.Location = New System.Drawing.Point(8, 40)
        Me.txtctl.MaxLength = 0
        Me.txtctl.Name = "txtctl"
        Me.txtctl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtctl.Size = New System.Drawing.Size(385, 20)
        Me.txtctl.TabIndex = 49
        '
        'tab_tables
        '
        Me.tab_tables.Controls.Add(Me.chksaveatend)
        Me.tab_tables.Controls.Add(Me.btnreset)
        Me.tab_tables.Controls.Add(Me.Panel1)
        Me.tab_tables.Controls.Add(Me.chkerr)
        Me.tab_tables.Controls.Add(Me.btnselnone)
        Me.tab_tables.Controls.Add(Me.btnselall)
        Me.tab_tables.Controls.Add(Me.chkshowsel)
        Me.tab_tables.Controls.Add(Me.txtfilter)
        Me.tab_tables.Controls.Add(Me.btnsel1)
        Me.tab_tables.Controls.Add(Me.Label39)
        Me.tab_tables.Controls.Add(Me.txtschema1)
        Me.tab_tables.Controls.Add(Me.xg)
        Me.tab_tables.Location = New System.Drawing.Point(4, 29)
        Me.tab_tables.Name = "tab_tables"
        Me.tab_tables.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_tables.Size = New System.Drawing.Size(667, 607)
        Me.tab_tables.TabIndex = 3
        Me.tab_tables.Text = "Tables to Export"
        Me.tab_tables.UseVisualStyleBackColor = True
        '
        'chksaveatend
        '
        Me.chksaveatend.AutoSize = True
        Me.chksaveatend.Location = New System.Drawing.Point(132, 80)
        Me.chksaveatend.Name = "chksaveatend"
        Me.chksaveatend.Size = New System.Drawing.Size(274, 17)
        Me.chksaveatend.TabIndex = 45
        Me.chksaveatend.Text = "Only save Excel file once all exports have completed"
        Me.chksaveatend.UseVisualStyleBackColor = True
        '
        'btnreset
        '
        Me.btnreset.Location = New System.Drawing.Point(193, 45)
        Me.btnreset.Name = "btnreset"
        Me.btnreset.Size = New System.Drawing.Size(52, 24)
        Me.btnreset.TabIndex = 44
        Me.btnreset.Text = "Reset"
        Me.btnreset.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label40)
        Me.Panel1.Location = New System.Drawing.Point(7, 464)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(507, 37)
        Me.Panel1.TabIndex = 43
        '
        'Label40
        '
        Me.Label40.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label40.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label40.Location = New System.Drawing.Point(-1, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(499, 39)
        Me.Label40.TabIndex = 0
        Me.Label40.Text = "Your File or Worksheet name should contain <schema> or <table> to ensure your exp" & _
    "orts go to different files."
        '
        'chkerr
        '
        Me.chkerr.AutoSize = True
        Me.chkerr.Location = New System.Drawing.Point(10, 80)
        Me.chkerr.Name = "chkerr"
        Me.chkerr.Size = New System.Drawing.Size(87, 17)
        Me.chkerr.TabIndex = 42
        Me.chkerr.Text = "Stop on error"
        Me.chkerr.UseVisualStyleBackColor = True
        '
        'btnselnone
        '
        Me.btnselnone.Location = New System.Drawing.Point(85, 45)
        Me.btnselnone.Name = "btnselnone"
        Me.btnselnone.Size = New System.Drawing.Size(89, 24)
        Me.btnselnone.TabIndex = 41
        Me.btnselnone.Text = "Select None"
        Me.btnselnone.UseVisualStyleBackColor = True
        '
        'btnselall
        '
        Me.btnselall.Location = New System.Drawing.Point(9, 44)
        Me.btnselall.Name = "btnselall"
        Me.btnselall.Size = New System.Drawing.Size(70, 24)
        Me.btnselall.TabIndex = 40
        Me.btnselall.Text = "Select All"
        Me.btnselall.UseVisualStyleBackColor = True
        '
        'chkshowsel
        '
        Me.chkshowsel.AutoSize = True
        Me.chkshowsel.Location = New System.Drawing.Point(287, 49)
        Me.chkshowsel.Name = "chkshowsel"
        Me.chkshowsel.Size = New System.Drawing.Size(149, 17)
        Me.chkshowsel.TabIndex = 39
        Me.chkshowsel.Text = "Only show selected tables"
        Me.chkshowsel.UseVisualStyleBackColor = True
        '
        'txtfilter
        '
        Me.txtfilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtfilter.Location = New System.Drawing.Point(403, 47)
        Me.txtfilter.Name = "txtfilter"
        Me.txtfilter.Size = New System.Drawing.Size(111, 20)
        Me.txtfilter.TabIndex = 37
        '
        'btnsel1
        '
        Me.btnsel1.Location = New System.Drawing.Point(356, 11)
        Me.btnsel1.Name = "btnsel1"
        Me.btnsel1.Size = New System.Drawing.Size(45, 20)
        Me.btnsel1.TabIndex = 26
        Me.btnsel1.Text = "..."
        Me.btnsel1.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(6, 14)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(119, 13)
        Me.Label39.TabIndex = 22
        Me.Label39.Text = "Export tables in schema"
        '
        'txtschema1
        '
        Me.txtschema1.Location = New System.Drawing.Point(143, 11)
        Me.txtschema1.Name = "txtschema1"
        Me.txtschema1.ReadOnly = True
        Me.txtschema1.Size = New System.Drawing.Size(207, 20)
        Me.txtschema1.TabIndex = 23
        Me.txtschema1.TabStop = False
        '
        'xg
        '
        Me.xg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xg.Location = New System.Drawing.Point(6, 110)
        Me.xg.Name = "xg"
        Me.xg.ScrollBars = Xceed.Grid.GridScrollBars.None
        Me.xg.Size = New System.Drawing.Size(508, 343)
        Me.xg.TabIndex = 9
        '
        '_ss_TabPage1
        '
        Me._ss_TabPage1.Controls.Add(Me.grpDL)
        Me._ss_TabPage1.Controls.Add(Me.frmtext)
        Me._ss_TabPage1.Controls.Add(Me.chkdate)
        Me._ss_TabPage1.Location = New System.Drawing.Point(4, 29)
        Me._ss_TabPage1.Name = "_ss_TabPage1"
        Me._ss_TabPage1.Size = New System.Drawing.Size(667, 607)
        Me._ss_TabPage1.TabIndex = 1
        Me._ss_TabPage1.Text = "Advanced"
        '
        'grpDL
        '
        Me.grpDL.Controls.Add(Me.cmbDLmode)
        Me.grpDL.Controls.Add(Me.Label35)
        Me.grpDL.Controls.Add(Me.txtDLprop)
        Me.grpDL.Controls.Add(Me.txtDLkey)
        Me.grpDL.Controls.Add(Me.Label34)
        Me.grpDL.Controls.Add(Me.Label33)
        Me.grpDL.Controls.Add(Me.txtDLdesc)
        Me.grpDL.Controls.Add(Me.Label32)
        Me.grpDL.Controls.Add(Me.txtDLprof)
        Me.grpDL.Controls.Add(Me.Label31)
        Me.grpDL.ForeColor = System.Drawing.Color.Blue
        Me.grpDL.Location = New System.Drawing.Point(16, 239)
        Me.grpDL.Name = "grpDL"
        Me.grpDL.Size = New System.Drawing.Size(456, 182)
        Me.grpDL.TabIndex = 104
        Me.grpDL.TabStop = False
        Me.grpDL.Text = "Data Locator options"
        Me.grpDL.Visible = False
        '
        'cmbDLmode
        '
        Me.cmbDLmode.FormattingEnabled = True
        Me.cmbDLmode.Location = New System.Drawing.Point(102, 28)
        Me.cmbDLmode.Name = "cmbDLmode"
        Me.cmbDLmode.Size = New System.Drawing.Size(169, 21)
        Me.cmbDLmode.TabIndex = 118
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(8, 30)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(88, 13)
        Me.Label35.TabIndex = 117
        Me.Label35.Text = "Existing-file mode"
        '
        'txtDLprop
        '
        Me.txtDLprop.Location = New System.Drawing.Point(102, 150)
        Me.txtDLprop.Name = "txtDLprop"
        Me.txtDLprop.Size = New System.Drawing.Size(235, 20)
        Me.txtDLprop.TabIndex = 116
        '
        'txtDLkey
        '
        Me.txtDLkey.Location = New System.Drawing.Point(102, 119)
        Me.txtDLkey.Name = "txtDLkey"
        Me.txtDLkey.Size = New System.Drawing.Size(235, 20)
        Me.txtDLkey.TabIndex = 115
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(8, 150)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(65, 17)
        Me.Label34.TabIndex = 114
        Me.Label34.Text = "Properties"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(8, 119)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(79, 20)
        Me.Label33.TabIndex = 113
        Me.Label33.Text = "Version Notes"
        '
        'txtDLdesc
        '
        Me.txtDLdesc.Location = New System.Drawing.Point(102, 84)
        Me.txtDLdesc.Name = "txtDLdesc"
        Me.txtDLdesc.Size = New System.Drawing.Size(327, 20)
        Me.txtDLdesc.TabIndex = 112
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(8, 87)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(65, 17)
        Me.Label32.TabIndex = 111
        Me.Label32.Text = "Description"
        '
        'txtDLprof
        '
        Me.txtDLprof.Location = New System.Drawing.Point(102, 55)
        Me.txtDLprof.Name = "txtDLprof"
        Me.txtDLprof.Size = New System.Drawing.Size(235, 20)
        Me.txtDLprof.TabIndex = 110
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(8, 58)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(65, 17)
        Me.Label31.TabIndex = 109
        Me.Label31.Text = "Profile "
        '
        'frmtext
        '
        Me.frmtext.BackColor = System.Drawing.SystemColors.Control
        Me.frmtext.Controls.Add(Me.txtbefore)
        Me.frmtext.Controls.Add(Me.txtafter)
        Me.frmtext.Controls.Add(Me.Label4)
        Me.frmtext.Controls.Add(Me.Label5)
        Me.frmtext.Controls.Add(Me.Label3)
        Me.frmtext.ForeColor = System.Drawing.Color.Blue
        Me.frmtext.Location = New System.Drawing.Point(16, 13)
        Me.frmtext.Name = "frmtext"
        Me.frmtext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmtext.Size = New System.Drawing.Size(465, 161)
        Me.frmtext.TabIndex = 103
        Me.frmtext.TabStop = False
        Me.frmtext.Text = "Write Text"
        '
        'txtbefore
        '
        Me.txtbefore.AcceptsReturn = True
        Me.txtbefore.BackColor = System.Drawing.SystemColors.Window
        Me.txtbefore.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtbefore.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtbefore.Location = New System.Drawing.Point(72, 24)
        Me.txtbefore.MaxLength = 0
        Me.txtbefore.Name = "txtbefore"
        Me.txtbefore.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtbefore.Size = New System.Drawing.Size(369, 20)
        Me.txtbefore.TabIndex = 105
        '
        'txtafter
        '
        Me.txtafter.AcceptsReturn = True
        Me.txtafter.BackColor = System.Drawing.SystemColors.Window
        Me.txtafter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtafter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtafter.Location = New System.Drawing.Point(72, 80)
        Me.txtafter.MaxLength = 0
        Me.txtafter.Name = "txtafter"
        Me.txtafter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtafter.Size = New System.Drawing.Size(369, 20)
        Me.txtafter.TabIndex = 104
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(65, 17)
        Me.Label4.TabIndex = 108
        Me.Label4.Text = "Before data"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(65, 17)
        Me.Label5.TabIndex = 107
        Me.Label5.Text = "After data"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(409, 17)
        Me.Label3.TabIndex = 106
        Me.Label3.Text = "Note: to create multi-line text, code a <cr> (carriage-return) in your text."
        '
        'chkdate
        '
        Me.chkdate.AutoSize = True
        Me.chkdate.BackColor = System.Drawing.SystemColors.Control
        Me.chkdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdate.Location = New System.Drawing.Point(16, 190)
        Me.chkdate.Name = "chkdate"
        Me.chkdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdate.Size = New System.Drawing.Size(291, 17)
        Me.chkdate.TabIndex = 0
        Me.chkdate.Text = "Use date format as specified in Options > Display Format"
        Me.chkdate.UseVisualStyleBackColor = True
        '
        '_ss_TabPage2
        '
        Me._ss_TabPage2.Controls.Add(Me.frmhstyle)
        Me._ss_TabPage2.Controls.Add(Me.FramePlus10)
        Me._ss_TabPage2.Controls.Add(Me.FramePlus9)
        Me._ss_TabPage2.Location = New System.Drawing.Point(4, 29)
        Me._ss_TabPage2.Name = "_ss_TabPage2"
        Me._ss_TabPage2.Size = New System.Drawing.Size(667, 607)
        Me._ss_TabPage2.TabIndex = 2
        Me._ss_TabPage2.Text = "HTML Options"
        '
        'frmhstyle
        '
        Me.frmhstyle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frmhstyle.BackColor = System.Drawing.SystemColors.Control
        Me.frmhstyle.Controls.Add(Me.cmbhalign)
        Me.frmhstyle.Controls.Add(Me.txthexample)
        Me.frmhstyle.Controls.Add(Me._comhcolor_1)
        Me.frmhstyle.Controls.Add(Me._txthcolor_1)
        Me.frmhstyle.Controls.Add(Me._comhcolor_0)
        Me.frmhstyle.Controls.Add(Me._txthcolor_0)
        Me.frmhstyle.Controls.Add(Me.chkhital)
        Me.frmhstyle.Controls.Add(Me.txthfont)
        Me.frmhstyle.Controls.Add(Me.txthsize)
        Me.frmhstyle.Controls.Add(Me.comsyntf)
        Me.frmhstyle.Controls.Add(Me.chkhbold)
        Me.frmhstyle.Controls.Add(Me.lsthstyle)
        Me.frmhstyle.Controls.Add(Me.comdef)
        Me.frmhstyle.Controls.Add(Me.Label12)
        Me.frmhstyle.Controls.Add(Me.Label11)
        Me.frmhstyle.Controls.Add(Me.Label10)
        Me.frmhstyle.Controls.Add(Me.Label26)
        Me.frmhstyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmhstyle.ForeColor = System.Drawing.Color.Blue
        Me.frmhstyle.Location = New System.Drawing.Point(16, 198)
        Me.frmhstyle.Name = "frmhstyle"
        Me.frmhstyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmhstyle.Size = New System.Drawing.Size(482, 161)
        Me.frmhstyle.TabIndex = 79
        Me.frmhstyle.TabStop = False
        Me.frmhstyle.Text = "Styles"
        '
        'cmbhalign
        '
        Me.cmbhalign.BackColor = System.Drawing.SystemColors.Window
        Me.cmbhalign.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbhalign.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbhalign.Location = New System.Drawing.Point(184, 48)
        Me.cmbhalign.Name = "cmbhalign"
        Me.cmbhalign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbhalign.Size = New System.Drawing.Size(81, 21)
        Me.cmbhalign.TabIndex = 92
        '
        'txthexample
        '
        Me.txthexample.AcceptsReturn = True
        Me.txthexample.BackColor = System.Drawing.SystemColors.Window
        Me.txthexample.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthexample.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthexample.Location = New System.Drawing.Point(132, 128)
        Me.txthexample.MaxLength = 0
        Me.txthexample.Name = "txthexample"
        Me.txthexample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthexample.Size = New System.Drawing.Size(289, 20)
        Me.txthexample.TabIndex = 91
        Me.txthexample.Text = "Sample text"
        '
        '_comhcolor_1
        '
        Me._comhcolor_1.BackColor = System.Drawing.SystemColors.Control
        Me._comhcolor_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comhcolor_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comhcolor_1.Location = New System.Drawing.Point(272, 96)
        Me._comhcolor_1.Name = "_comhcolor_1"
        Me._comhcolor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comhcolor_1.Size = New System.Drawing.Size(25, 17)
        Me._comhcolor_1.TabIndex = 90
        Me._comhcolor_1.Tag = "1"
        Me._comhcolor_1.Text = "..."
        Me._comhcolor_1.UseVisualStyleBackColor = True
        '
        '_txthcolor_1
        '
        Me._txthcolor_1.AcceptsReturn = True
        Me._txthcolor_1.BackColor = System.Drawing.SystemColors.Window
        Me._txthcolor_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txthcolor_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txthcolor_1.Location = New System.Drawing.Point(184, 96)
        Me._txthcolor_1.MaxLength = 0
        Me._txthcolor_1.Name = "_txthcolor_1"
        Me._txthcolor_1.ReadOnly = True
        Me._txthcolor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txthcolor_1.Size = New System.Drawing.Size(81, 20)
        Me._txthcolor_1.TabIndex = 89
        Me._txthcolor_1.Tag = "1"
        '
        '_comhcolor_0
        '
        Me._comhcolor_0.BackColor = System.Drawing.SystemColors.Control
        Me._comhcolor_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comhcolor_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comhcolor_0.Location = New System.Drawing.Point(272, 72)
        Me._comhcolor_0.Name = "_comhcolor_0"
        Me._comhcolor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comhcolor_0.Size = New System.Drawing.Size(25, 17)
        Me._comhcolor_0.TabIndex = 88
        Me._comhcolor_0.Tag = "0"
        Me._comhcolor_0.Text = "..."
        Me._comhcolor_0.UseVisualStyleBackColor = True
        '
        '_txthcolor_0
        '
        Me._txthcolor_0.AcceptsReturn = True
        Me._txthcolor_0.BackColor = System.Drawing.SystemColors.Window
        Me._txthcolor_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txthcolor_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txthcolor_0.Location = New System.Drawing.Point(184, 72)
        Me._txthcolor_0.MaxLength = 0
        Me._txthcolor_0.Name = "_txthcolor_0"
        Me._txthcolor_0.ReadOnly = True
        Me._txthcolor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txthcolor_0.Size = New System.Drawing.Size(81, 20)
        Me._txthcolor_0.TabIndex = 87
        Me._txthcolor_0.Tag = "0"
        '
        'chkhital
        '
        Me.chkhital.BackColor = System.Drawing.SystemColors.Control
        Me.chkhital.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkhital.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkhital.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkhital.Location = New System.Drawing.Point(352, 64)
        Me.chkhital.Name = "chkhital"
        Me.chkhital.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkhital.Size = New System.Drawing.Size(49, 17)
        Me.chkhital.TabIndex = 86
        Me.chkhital.Text = "Italics"
        Me.chkhital.UseVisualStyleBackColor = True
        '
        'txthfont
        '
        Me.txthfont.AcceptsReturn = True
        Me.txthfont.BackColor = System.Drawing.Color.White
        Me.txthfont.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthfont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthfont.Location = New System.Drawing.Point(184, 24)
        Me.txthfont.MaxLength = 0
        Me.txthfont.Name = "txthfont"
        Me.txthfont.ReadOnly = True
        Me.txthfont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthfont.Size = New System.Drawing.Size(153, 20)
        Me.txthfont.TabIndex = 85
        '
        'txthsize
        '
        Me.txthsize.AcceptsReturn = True
        Me.txthsize.BackColor = System.Drawing.SystemColors.Window
        Me.txthsize.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthsize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthsize.Location = New System.Drawing.Point(352, 24)
        Me.txthsize.MaxLength = 0
        Me.txthsize.Name = "txthsize"
        Me.txthsize.ReadOnly = True
        Me.txthsize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthsize.Size = New System.Drawing.Size(33, 20)
        Me.txthsize.TabIndex = 84
        '
        'comsyntf
        '
        Me.comsyntf.BackColor = System.Drawing.SystemColors.Control
        Me.comsyntf.Cursor = System.Windows.Forms.Cursors.Default
        Me.comsyntf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comsyntf.Location = New System.Drawing.Point(392, 24)
        Me.comsyntf.Name = "comsyntf"
        Me.comsyntf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comsyntf.Size = New System.Drawing.Size(25, 20)
        Me.comsyntf.TabIndex = 83
        Me.comsyntf.Text = "..."
        Me.comsyntf.UseVisualStyleBackColor = True
        '
        'chkhbold
        '
        Me.chkhbold.BackColor = System.Drawing.SystemColors.Control
        Me.chkhbold.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkhbold.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkhbold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkhbold.Location = New System.Drawing.Point(352, 48)
        Me.chkhbold.Name = "chkhbold"
        Me.chkhbold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkhbold.Size = New System.Drawing.Size(49, 17)
        Me.chkhbold.TabIndex = 82
        Me.chkhbold.Text = "Bold"
        Me.chkhbold.UseVisualStyleBackColor = True
        '
        'lsthstyle
        '
        Me.lsthstyle.BackColor = System.Drawing.SystemColors.Window
        Me.lsthstyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.lsthstyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lsthstyle.Location = New System.Drawing.Point(16, 24)
        Me.lsthstyle.Name = "lsthstyle"
        Me.lsthstyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lsthstyle.Size = New System.Drawing.Size(97, 95)
        Me.lsthstyle.TabIndex = 81
        '
        'comdef
        '
        Me.comdef.BackColor = System.Drawing.SystemColors.Control
        Me.comdef.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdef.Location = New System.Drawing.Point(16, 125)
        Me.comdef.Name = "comdef"
        Me.comdef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdef.Size = New System.Drawing.Size(110, 25)
        Me.comdef.TabIndex = 80
        Me.comdef.Text = "Revert to defaults"
        Me.comdef.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(120, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(57, 17)
        Me.Label12.TabIndex = 96
        Me.Label12.Text = "Alignment"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(120, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(65, 17)
        Me.Label11.TabIndex = 95
        Me.Label11.Text = "Background"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(120, 72)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(49, 17)
        Me.Label10.TabIndex = 94
        Me.Label10.Text = "Text color"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.SystemColors.Control
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(120, 24)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(49, 20)
        Me.Label26.TabIndex = 93
        Me.Label26.Text = "Font"
        '
        'FramePlus10
        '
        Me.FramePlus10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FramePlus10.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus10.Controls.Add(Me._optstyle_0)
        Me.FramePlus10.Controls.Add(Me._optstyle_1)
        Me.FramePlus10.Controls.Add(Me._optstyle_2)
        Me.FramePlus10.Controls.Add(Me.txthstyle)
        Me.FramePlus10.Controls.Add(Me.comhstyle)
        Me.FramePlus10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus10.ForeColor = System.Drawing.Color.Blue
        Me.FramePlus10.Location = New System.Drawing.Point(16, 108)
        Me.FramePlus10.Name = "FramePlus10"
        Me.FramePlus10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus10.Size = New System.Drawing.Size(474, 73)
        Me.FramePlus10.TabIndex = 97
        Me.FramePlus10.TabStop = False
        Me.FramePlus10.Text = "Stylesheet information"
        '
        '_optstyle_0
        '
        Me._optstyle_0.BackColor = System.Drawing.SystemColors.Control
        Me._optstyle_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optstyle_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optstyle_0.Location = New System.Drawing.Point(16, 16)
        Me._optstyle_0.Name = "_optstyle_0"
        Me._optstyle_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optstyle_0.Size = New System.Drawing.Size(81, 17)
        Me._optstyle_0.TabIndex = 102
        Me._optstyle_0.TabStop = True
        Me._optstyle_0.Tag = "0"
        Me._optstyle_0.Text = "Inline"
        Me._optstyle_0.UseVisualStyleBackColor = True
        '
        '_optstyle_1
        '
        Me._optstyle_1.BackColor = System.Drawing.SystemColors.Control
        Me._optstyle_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optstyle_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optstyle_1.Location = New System.Drawing.Point(104, 16)
        Me._optstyle_1.Name = "_optstyle_1"
        Me._optstyle_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optstyle_1.Size = New System.Drawing.Size(114, 17)
        Me._optstyle_1.TabIndex = 101
        Me._optstyle_1.TabStop = True
        Me._optstyle_1.Tag = "1"
        Me._optstyle_1.Text = "Write to css file"
        Me._optstyle_1.UseVisualStyleBackColor = True
        '
        '_optstyle_2
        '
        Me._optstyle_2.BackColor = System.Drawing.SystemColors.Control
        Me._optstyle_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optstyle_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optstyle_2.Location = New System.Drawing.Point(224, 16)
        Me._optstyle_2.Name = "_optstyle_2"
        Me._optstyle_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optstyle_2.Size = New System.Drawing.Size(129, 17)
        Me._optstyle_2.TabIndex = 100
        Me._optstyle_2.TabStop = True
        Me._optstyle_2.Tag = "2"
        Me._optstyle_2.Text = "Use existing css file"
        Me._optstyle_2.UseVisualStyleBackColor = True
        '
        'txthstyle
        '
        Me.txthstyle.AcceptsReturn = True
        Me.txthstyle.BackColor = System.Drawing.SystemColors.Window
        Me.txthstyle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthstyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthstyle.Location = New System.Drawing.Point(16, 40)
        Me.txthstyle.MaxLength = 0
        Me.txthstyle.Name = "txthstyle"
        Me.txthstyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthstyle.Size = New System.Drawing.Size(377, 20)
        Me.txthstyle.TabIndex = 99
        '
        'comhstyle
        '
        Me.comhstyle.BackColor = System.Drawing.SystemColors.Control
        Me.comhstyle.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhstyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhstyle.Location = New System.Drawing.Point(400, 40)
        Me.comhstyle.Name = "comhstyle"
        Me.comhstyle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhstyle.Size = New System.Drawing.Size(25, 20)
        Me.comhstyle.TabIndex = 98
        Me.comhstyle.Text = "..."
        Me.comhstyle.UseVisualStyleBackColor = True
        '
        'FramePlus9
        '
        Me.FramePlus9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FramePlus9.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus9.Controls.Add(Me.txthborder)
        Me.FramePlus9.Controls.Add(Me.txthpadding)
        Me.FramePlus9.Controls.Add(Me.txthspacing)
        Me.FramePlus9.Controls.Add(Me.txttitle)
        Me.FramePlus9.Controls.Add(Me.Label13)
        Me.FramePlus9.Controls.Add(Me.Label14)
        Me.FramePlus9.Controls.Add(Me.Label15)
        Me.FramePlus9.Controls.Add(Me.Label16)
        Me.FramePlus9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus9.ForeColor = System.Drawing.Color.Blue
        Me.FramePlus9.Location = New System.Drawing.Point(16, 16)
        Me.FramePlus9.Name = "FramePlus9"
        Me.FramePlus9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus9.Size = New System.Drawing.Size(474, 73)
        Me.FramePlus9.TabIndex = 70
        Me.FramePlus9.TabStop = False
        Me.FramePlus9.Text = "General HTML Options"
        '
        'txthborder
        '
        Me.txthborder.AcceptsReturn = True
        Me.txthborder.BackColor = System.Drawing.SystemColors.Window
        Me.txthborder.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthborder.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthborder.Location = New System.Drawing.Point(56, 48)
        Me.txthborder.MaxLength = 0
        Me.txthborder.Name = "txthborder"
        Me.txthborder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthborder.Size = New System.Drawing.Size(33, 20)
        Me.txthborder.TabIndex = 74
        '
        'txthpadding
        '
        Me.txthpadding.AcceptsReturn = True
        Me.txthpadding.BackColor = System.Drawing.SystemColors.Window
        Me.txthpadding.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthpadding.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthpadding.Location = New System.Drawing.Point(160, 48)
        Me.txthpadding.MaxLength = 0
        Me.txthpadding.Name = "txthpadding"
        Me.txthpadding.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthpadding.Size = New System.Drawing.Size(33, 20)
        Me.txthpadding.TabIndex = 73
        '
        'txthspacing
        '
        Me.txthspacing.AcceptsReturn = True
        Me.txthspacing.BackColor = System.Drawing.SystemColors.Window
        Me.txthspacing.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthspacing.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthspacing.Location = New System.Drawing.Point(264, 48)
        Me.txthspacing.MaxLength = 0
        Me.txthspacing.Name = "txthspacing"
        Me.txthspacing.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthspacing.Size = New System.Drawing.Size(33, 20)
        Me.txthspacing.TabIndex = 72
        '
        'txttitle
        '
        Me.txttitle.AcceptsReturn = True
        Me.txttitle.BackColor = System.Drawing.SystemColors.Window
        Me.txttitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttitle.Location = New System.Drawing.Point(56, 24)
        Me.txttitle.MaxLength = 0
        Me.txttitle.Name = "txttitle"
        Me.txttitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttitle.Size = New System.Drawing.Size(353, 20)
        Me.txttitle.TabIndex = 71
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(16, 51)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(41, 17)
        Me.Label13.TabIndex = 78
        Me.Label13.Text = "Border"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(108, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(46, 13)
        Me.Label14.TabIndex = 77
        Me.Label14.Text = "Padding"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(212, 51)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(46, 13)
        Me.Label15.TabIndex = 76
        Me.Label15.Text = "Spacing"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(16, 24)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(41, 17)
        Me.Label16.TabIndex = 75
        Me.Label16.Text = "Title"
        '
        'comclose
        '
        Me.comclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comclose.BackColor = System.Drawing.SystemColors.Control
        Me.comclose.Cursor = System.Windows.Forms.Cursors.Default
        Me.comclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comclose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comclose.Location = New System.Drawing.Point(425, 599)
        Me.comclose.Name = "comclose"
        Me.comclose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comclose.Size = New System.Drawing.Size(89, 25)
        Me.comclose.TabIndex = 5
        Me.comclose.Text = "Cancel"
        Me.comclose.UseVisualStyleBackColor = True
        '
        'comhelp
        '
        Me.comhelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comhelp.BackColor = System.Drawing.SystemColors.Control
        Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhelp.Location = New System.Drawing.Point(256, 599)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhelp.Size = New System.Drawing.Size(89, 25)
        Me.comhelp.TabIndex = 4
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = True
        '
        'comrun
        '
        Me.comrun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comrun.BackColor = System.Drawing.SystemColors.Control
        Me.comrun.Cursor = System.Windows.Forms.Cursors.Default
        Me.comrun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comrun.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.comrun.Location = New System.Drawing.Point(89, 599)
        Me.comrun.Name = "comrun"
        Me.comrun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comrun.Size = New System.Drawing.Size(89, 25)
        Me.comrun.TabIndex = 3
        Me.comrun.Text = "Run"
        Me.comrun.UseVisualStyleBackColor = True
        '
        'tvopt
        '
        Me.tvopt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvopt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvopt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvopt.Indent = 15
        Me.tvopt.Location = New System.Drawing.Point(12, 34)
        Me.tvopt.Name = "tvopt"
        Me.tvopt.Size = New System.Drawing.Size(166, 559)
        Me.tvopt.TabIndex = 1
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menclose, Me.ment, Me.menhelpt})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(884, 24)
        Me.MainMenu1.TabIndex = 6
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(48, 20)
        Me.menclose.Text = "&Close"
        '
        'ment
        '
        Me.ment.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menopen, Me.mensave, Me.meng, Me.x1, Me.menfast, Me.x})
        Me.ment.Name = "ment"
        Me.ment.Size = New System.Drawing.Size(37, 20)
        Me.ment.Text = "&File"
        '
        'menopen
        '
        Me.menopen.Name = "menopen"
        Me.menopen.Size = New System.Drawing.Size(221, 22)
        Me.menopen.Text = "Open Export options"
        '
        'mensave
        '
        Me.mensave.Name = "mensave"
        Me.mensave.Size = New System.Drawing.Size(221, 22)
        Me.mensave.Text = "Save Export options"
        '
        'meng
        '
        Me.meng.Name = "meng"
        Me.meng.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.meng.Size = New System.Drawing.Size(221, 22)
        Me.meng.Text = "View Export options"
        '
        'x1
        '
        Me.x1.Name = "x1"
        Me.x1.Size = New System.Drawing.Size(218, 6)
        '
        'menfast
        '
        Me.menfast.Name = "menfast"
        Me.menfast.Size = New System.Drawing.Size(221, 22)
        Me.menfast.Text = "Generate Fast Export script"
        '
        'x
        '
        Me.x.Name = "x"
        Me.x.Size = New System.Drawing.Size(218, 6)
        '
        'menhelpt
        '
        Me.menhelpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhelp})
        Me.menhelpt.Name = "menhelpt"
        Me.menhelpt.Size = New System.Drawing.Size(44, 20)
        Me.menhelpt.Text = "&Help"
        '
        'menhelp
        '
        Me.menhelp.Name = "menhelp"
        Me.menhelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.menhelp.Size = New System.Drawing.Size(118, 22)
        Me.menhelp.Text = "H&elp"
        '
        'statstrip
        '
        Me.statstrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg})
        Me.statstrip.Location = New System.Drawing.Point(0, 636)
        Me.statstrip.Name = "statstrip"
        Me.statstrip.Size = New System.Drawing.Size(884, 22)
        Me.statstrip.TabIndex = 7
        Me.statstrip.Text = "StatusStrip1"
        '
        'statmsg
        '
        Me.statmsg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(831, 17)
        Me.statmsg.Spring = True
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnabort
        '
        Me.btnabort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnabort.BackColor = System.Drawing.SystemColors.Control
        Me.btnabort.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnabort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnabort.Enabled = False
        Me.btnabort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnabort.Location = New System.Drawing.Point(576, 599)
        Me.btnabort.Name = "btnabort"
        Me.btnabort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnabort.Size = New System.Drawing.Size(89, 25)
        Me.btnabort.TabIndex = 8
        Me.btnabort.Text = "Abort"
        Me.btnabort.UseVisualStyleBackColor = True
        Me.btnabort.Visible = False
        '
        'dbaoutput
        '
        Me.AcceptButton = Me.comrun
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.comclose
        Me.ClientSize = New System.Drawing.Size(884, 658)
        Me.Controls.Add(Me.btnabort)
        Me.Controls.Add(Me.statstrip)
        Me.Controls.Add(Me.ss)
        Me.Controls.Add(Me.comclose)
        Me.Controls.Add(Me.comhelp)
        Me.Controls.Add(Me.comrun)
        Me.Controls.Add(Me.tvopt)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(10, 37)
        Me.MainMenuStrip = Me.MainMenu1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbaoutput"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Export Options"
        Me.ss.ResumeLayout(False)
        Me._ss_TabPage0.ResumeLayout(False)
        Me.frmgen.ResumeLayout(False)
        Me.frmgen.PerformLayout()
        Me.pnldir.ResumeLayout(False)
        Me.FramePlus2.ResumeLayout(False)
        Me.frmlobs.ResumeLayout(False)
        Me.frmlobs.PerformLayout()
        Me._frmopt_4.ResumeLayout(False)
        Me._frmopt_4.PerformLayout()
        Me._frmopt_0.ResumeLayout(False)
        Me._frmopt_0.PerformLayout()
        Me.FramePlus7.ResumeLayout(False)
        Me.FramePlus7.PerformLayout()
        Me._frmopt_1.ResumeLayout(False)
        Me._frmopt_1.PerformLayout()
        Me._frmopt_3.ResumeLayout(False)
        Me._frmopt_3.PerformLayout()
        Me._frmopt_2.ResumeLayout(False)
        Me._frmopt_2.PerformLayout()
        Me.tab_tables.ResumeLayout(False)
        Me.tab_tables.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        Me._ss_TabPage1.ResumeLayout(False)
        Me._ss_TabPage1.PerformLayout()
        Me.grpDL.ResumeLayout(False)
        Me.grpDL.PerformLayout()
        Me.frmtext.ResumeLayout(False)
        Me.frmtext.PerformLayout()
        Me._ss_TabPage2.ResumeLayout(False)
        Me.frmhstyle.ResumeLayout(False)
        Me.frmhstyle.PerformLayout()
        Me.FramePlus10.ResumeLayout(False)
        Me.FramePlus10.PerformLayout()
        Me.FramePlus9.ResumeLayout(False)
        Me.FramePlus9.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.statstrip.ResumeLayout(False)
        Me.statstrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
