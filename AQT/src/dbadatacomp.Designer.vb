Partial Class dbadatacomp
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dbadatacomp))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me._txtquery_0 = New System.Windows.Forms.TextBox()
        Me.ss = New System.Windows.Forms.TabControl()
        Me._ss_TabPage0 = New System.Windows.Forms.TabPage()
        Me.FramePlus3 = New System.Windows.Forms.GroupBox()
        Me.txtnc = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.chktstamp = New System.Windows.Forms.CheckBox()
        Me.chkshowdiff = New System.Windows.Forms.CheckBox()
        Me.chkblobs = New System.Windows.Forms.CheckBox()
        Me.txtrows = New System.Windows.Forms.TextBox()
        Me.txtdiff = New System.Windows.Forms.TextBox()
        Me.chkcase = New System.Windows.Forms.CheckBox()
        Me.chknulls = New System.Windows.Forms.CheckBox()
        Me.chkscriptappend = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.gbcomp = New System.Windows.Forms.GroupBox()
        Me.pnlcomp = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._txtfilter_0 = New System.Windows.Forms.TextBox()
        Me._txtpk_0 = New System.Windows.Forms.TextBox()
        Me._compksel_0 = New System.Windows.Forms.Button()
        Me._lblfilter_0 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me._txttable_0 = New System.Windows.Forms.TextBox()
        Me._cmbdbs_0 = New System.Windows.Forms.ComboBox()
        Me._optcompfrom_0 = New System.Windows.Forms.RadioButton()
        Me._optcompfrom_1 = New System.Windows.Forms.RadioButton()
        Me._Label1_0 = New System.Windows.Forms.Label()
        Me.gbcompto = New System.Windows.Forms.GroupBox()
        Me.pnlcompto = New System.Windows.Forms.Panel()
        Me._txtfilter_1 = New System.Windows.Forms.TextBox()
        Me._txtpk_1 = New System.Windows.Forms.TextBox()
        Me._compksel_1 = New System.Windows.Forms.Button()
        Me._lblfilter_1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._Label2_1 = New System.Windows.Forms.Label()
        Me._txttable_1 = New System.Windows.Forms.TextBox()
        Me._cmbdbs_1 = New System.Windows.Forms.ComboBox()
        Me._comsel_1 = New System.Windows.Forms.Button()
        Me._optcompto_1 = New System.Windows.Forms.RadioButton()
        Me._optcompto_0 = New System.Windows.Forms.RadioButton()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me._txtquery_1 = New System.Windows.Forms.TextBox()
        Me.FramePlus2 = New System.Windows.Forms.GroupBox()
        Me.chkrshow = New System.Windows.Forms.CheckBox()
        Me.chkrep = New System.Windows.Forms.CheckBox()
        Me._txtgenfile_1 = New System.Windows.Forms.TextBox()
        Me._comfsel_1 = New System.Windows.Forms.Button()
        Me.combview = New System.Windows.Forms.Button()
        Me._Label3_1 = New System.Windows.Forms.Label()
        Me.tpscript = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkgeninsert = New System.Windows.Forms.CheckBox()
        Me.chkgenupddelinsert = New System.Windows.Forms.CheckBox()
        Me.chkgenupd = New System.Windows.Forms.CheckBox()
        Me.chkgendel = New System.Windows.Forms.CheckBox()
        Me.fpsec = New System.Windows.Forms.GroupBox()
        Me.chkseponly = New System.Windows.Forms.CheckBox()
        Me.comsepview_2 = New System.Windows.Forms.Button()
        Me.comsepview_1 = New System.Windows.Forms.Button()
        Me.comsepview_0 = New System.Windows.Forms.Button()
        Me._comfsel_4 = New System.Windows.Forms.Button()
        Me._comfsel_3 = New System.Windows.Forms.Button()
        Me._comfsel_2 = New System.Windows.Forms.Button()
        Me.txtgensep_2 = New System.Windows.Forms.TextBox()
        Me.txtgensep_1 = New System.Windows.Forms.TextBox()
        Me.txtgensep_0 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.chksep = New System.Windows.Forms.CheckBox()
        Me.FramePlus1 = New System.Windows.Forms.GroupBox()
        Me.chk72 = New System.Windows.Forms.CheckBox()
        Me.cmbshowscript = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblresync = New System.Windows.Forms.Label()
        Me.comviews = New System.Windows.Forms.Button()
        Me._txtgenfile_0 = New System.Windows.Forms.TextBox()
        Me._comfsel_0 = New System.Windows.Forms.Button()
        Me._optgen_0 = New System.Windows.Forms.RadioButton()
        Me._optgen_1 = New System.Windows.Forms.RadioButton()
        Me._optgen_2 = New System.Windows.Forms.RadioButton()
        Me._Label3_0 = New System.Windows.Forms.Label()
        Me._ss_TabPage1 = New System.Windows.Forms.TabPage()
        Me.gbexcel = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.comxlview = New System.Windows.Forms.Button()
        Me.chkxldiff = New System.Windows.Forms.CheckBox()
        Me.cmbxlformat = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtxlsheet = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.btnxlselfile = New System.Windows.Forms.Button()
        Me.txtxlfile = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.chkxlwrite = New System.Windows.Forms.CheckBox()
        Me.gpbomask = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtorder1 = New System.Windows.Forms.TextBox()
        Me.txtorder0 = New System.Windows.Forms.TextBox()
        Me.fpdiff = New System.Windows.Forms.GroupBox()
        Me.comdiffview = New System.Windows.Forms.Button()
        Me.comdiffsel = New System.Windows.Forms.Button()
        Me.txtdifffile = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.chkgendiff = New System.Windows.Forms.CheckBox()
        Me.fptwo = New System.Windows.Forms.GroupBox()
        Me.chk2parm = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txttwopassd = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chktwopass = New System.Windows.Forms.CheckBox()
        Me._ss_TabPage2 = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.frmcol2 = New System.Windows.Forms.Panel()
        Me._comref_0 = New System.Windows.Forms.Button()
        Me.xgcols0 = New Xceed.Grid.GridControl()
        Me.drt1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.frmcol = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me._cominsert_0 = New System.Windows.Forms.Button()
        Me._cominsert_1 = New System.Windows.Forms.Button()
        Me._comref_1 = New System.Windows.Forms.Button()
        Me.xgcols1 = New Xceed.Grid.GridControl()
        Me.drt2 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.xg0 = New Xceed.Grid.GridControl()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mendet2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencopy2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.drt3 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow3 = New Xceed.Grid.ColumnManagerRow()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.xg1 = New Xceed.Grid.GridControl()
        Me.drt4 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow4 = New Xceed.Grid.ColumnManagerRow()
        Me.frame1 = New System.Windows.Forms.Panel()
        Me.comhideg = New System.Windows.Forms.Button()
        Me.comshowg = New System.Windows.Forms.Button()
        Me.comcomp = New System.Windows.Forms.Button()
        Me.comexit = New System.Windows.Forms.Button()
        Me.comabort = New System.Windows.Forms.Button()
        Me.comview = New System.Windows.Forms.Button()
        Me.comrunscript = New System.Windows.Forms.Button()
        Me._s_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me._s_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me._s_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me._s_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me._s_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me._s_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me._s_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me._s_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me._s_9 = New System.Windows.Forms.ToolStripMenuItem()
        Me._s_10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mf = New System.Windows.Forms.ToolStripMenuItem()
        Me.menopen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menview = New System.Windows.Forms.ToolStripMenuItem()
        Me.x = New System.Windows.Forms.ToolStripSeparator()
        Me.mengprint = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmenuPrintRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mened = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensellall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mennonmatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menexcel = New System.Windows.Forms.ToolStripMenuItem()
        Me.menv = New System.Windows.Forms.ToolStripMenuItem()
        Me.menshowD = New System.Windows.Forms.ToolStripMenuItem()
        Me.menshowA = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mendet = New System.Windows.Forms.ToolStripMenuItem()
        Me.menoptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.menht = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mengrid = New System.Windows.Forms.ToolStripMenuItem()
        Me.menviewdata = New System.Windows.Forms.ToolStripMenuItem()
        Me.xx = New System.Windows.Forms.ToolStripSeparator()
        Me.menvas = New System.Windows.Forms.ToolStripMenuItem()
        Me.vd = New System.Windows.Forms.ToolStripSeparator()
        Me.mencust = New System.Windows.Forms.ToolStripMenuItem()
        Me.statmsg = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._comsel_0 = New System.Windows.Forms.Button()
        Me.ss.SuspendLayout()
        Me._ss_TabPage0.SuspendLayout()
        Me.FramePlus3.SuspendLayout()
        Me.gbcomp.SuspendLayout()
        Me.pnlcomp.SuspendLayout()
        Me.gbcompto.SuspendLayout()
        Me.pnlcompto.SuspendLayout()
        Me.FramePlus2.SuspendLayout()
        Me.tpscript.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.fpsec.SuspendLayout()
        Me.FramePlus1.SuspendLayout()
        Me._ss_TabPage1.SuspendLayout()
        Me.gbexcel.SuspendLayout()
        Me.gpbomask.SuspendLayout()
        Me.fpdiff.SuspendLayout()
        Me.fptwo.SuspendLayout()
        Me._ss_TabPage2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.frmcol2.SuspendLayout()
        CType(Me.xgcols0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmcol.SuspendLayout()
        CType(Me.xgcols1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.xg0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.drt3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xg1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drt4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frame1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        '_txtquery_0
        '
        Me._txtquery_0.AcceptsReturn = True
        Me._txtquery_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._txtquery_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtquery_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtquery_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtquery_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtquery_0.Location = New System.Drawing.Point(95, 12)
        Me._txtquery_0.MaxLength = 0
        Me._txtquery_0.Multiline = True
        Me._txtquery_0.Name = "_txtquery_0"
        Me._txtquery_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtquery_0.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtquery_0.Size = New System.Drawing.Size(296, 41)
        Me._txtquery_0.TabIndex = 30
        Me.ToolTip1.SetToolTip(Me._txtquery_0, "Your query MUST return rows in the Unique Key order")
        Me._txtquery_0.Visible = False
        '
        'ss
        '
        Me.ss.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ss.Controls.Add(Me._ss_TabPage0)
        Me.ss.Controls.Add(Me.tpscript)
        Me.ss.Controls.Add(Me._ss_TabPage1)
        Me.ss.Controls.Add(Me._ss_TabPage2)
        Me.ss.Controls.Add(Me.TabPage1)
        Me.ss.ItemSize = New System.Drawing.Size(42, 18)
        Me.ss.Location = New System.Drawing.Point(8, 27)
        Me.ss.Name = "ss"
        Me.ss.SelectedIndex = 0
        Me.ss.Size = New System.Drawing.Size(815, 533)
        Me.ss.TabIndex = 0
        '
        '_ss_TabPage0
        '
        Me._ss_TabPage0.Controls.Add(Me.FramePlus3)
        Me._ss_TabPage0.Controls.Add(Me.gbcomp)
        Me._ss_TabPage0.Controls.Add(Me.gbcompto)
        Me._ss_TabPage0.Controls.Add(Me.FramePlus2)
        Me._ss_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._ss_TabPage0.Name = "_ss_TabPage0"
        Me._ss_TabPage0.Size = New System.Drawing.Size(807, 507)
        Me._ss_TabPage0.TabIndex = 0
        Me._ss_TabPage0.Text = "Options"
        '
        'FramePlus3
        '
        Me.FramePlus3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FramePlus3.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus3.Controls.Add(Me.txtnc)
        Me.FramePlus3.Controls.Add(Me.Label20)
        Me.FramePlus3.Controls.Add(Me.chktstamp)
        Me.FramePlus3.Controls.Add(Me.chkshowdiff)
        Me.FramePlus3.Controls.Add(Me.chkblobs)
        Me.FramePlus3.Controls.Add(Me.txtrows)
        Me.FramePlus3.Controls.Add(Me.txtdiff)
        Me.FramePlus3.Controls.Add(Me.chkcase)
        Me.FramePlus3.Controls.Add(Me.chknulls)
        Me.FramePlus3.Controls.Add(Me.chkscriptappend)
        Me.FramePlus3.Controls.Add(Me.Label5)
        Me.FramePlus3.Controls.Add(Me.Label6)
        Me.FramePlus3.Controls.Add(Me.Label8)
        Me.FramePlus3.Controls.Add(Me.Label9)
        Me.FramePlus3.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus3.ForeColor = System.Drawing.Color.Blue
        Me.FramePlus3.Location = New System.Drawing.Point(21, 356)
        Me.FramePlus3.Name = "FramePlus3"
        Me.FramePlus3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus3.Size = New System.Drawing.Size(703, 139)
        Me.FramePlus3.TabIndex = 60
        Me.FramePlus3.TabStop = False
        Me.FramePlus3.Text = "Other Options"
        '
        'txtnc
        '
        Me.txtnc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtnc.Location = New System.Drawing.Point(552, 85)
        Me.txtnc.Name = "txtnc"
        Me.txtnc.Size = New System.Drawing.Size(20, 20)
        Me.txtnc.TabIndex = 75
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(372, 88)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(174, 13)
        Me.Label20.TabIndex = 74
        Me.Label20.Text = "Numeric Compare option (see Help)"
        '
        'chktstamp
        '
        Me.chktstamp.AutoSize = True
        Me.chktstamp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktstamp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chktstamp.Location = New System.Drawing.Point(375, 61)
        Me.chktstamp.Name = "chktstamp"
        Me.chktstamp.Size = New System.Drawing.Size(162, 17)
        Me.chktstamp.TabIndex = 72
        Me.chktstamp.Text = "Ignore diff in timestamp scale"
        Me.chktstamp.UseVisualStyleBackColor = True
        '
        'chkshowdiff
        '
        Me.chkshowdiff.BackColor = System.Drawing.SystemColors.Control
        Me.chkshowdiff.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkshowdiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkshowdiff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkshowdiff.Location = New System.Drawing.Point(8, 19)
        Me.chkshowdiff.Name = "chkshowdiff"
        Me.chkshowdiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkshowdiff.Size = New System.Drawing.Size(187, 17)
        Me.chkshowdiff.TabIndex = 67
        Me.chkshowdiff.Text = "Only show rows that are different"
        Me.chkshowdiff.UseVisualStyleBackColor = True
        '
        'chkblobs
        '
        Me.chkblobs.BackColor = System.Drawing.SystemColors.Control
        Me.chkblobs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkblobs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkblobs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkblobs.Location = New System.Drawing.Point(375, 16)
        Me.chkblobs.Name = "chkblobs"
        Me.chkblobs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkblobs.Size = New System.Drawing.Size(177, 17)
        Me.chkblobs.TabIndex = 66
        Me.chkblobs.Text = "Compare full LOB values"
        Me.chkblobs.UseVisualStyleBackColor = True
        '
        'txtrows
        '
        Me.txtrows.AcceptsReturn = True
        Me.txtrows.BackColor = System.Drawing.SystemColors.Window
        Me.txtrows.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtrows.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtrows.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtrows.Location = New System.Drawing.Point(64, 59)
        Me.txtrows.MaxLength = 0
        Me.txtrows.Name = "txtrows"
        Me.txtrows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtrows.Size = New System.Drawing.Size(57, 20)
        Me.txtrows.TabIndex = 65
        '
        'txtdiff
        '
        Me.txtdiff.AcceptsReturn = True
        Me.txtdiff.BackColor = System.Drawing.SystemColors.Window
        Me.txtdiff.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdiff.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdiff.Location = New System.Drawing.Point(64, 90)
        Me.txtdiff.MaxLength = 0
        Me.txtdiff.Name = "txtdiff"
        Me.txtdiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdiff.Size = New System.Drawing.Size(57, 20)
        Me.txtdiff.TabIndex = 64
        '
        'chkcase
        '
        Me.chkcase.BackColor = System.Drawing.SystemColors.Control
        Me.chkcase.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcase.Location = New System.Drawing.Point(8, 40)
        Me.chkcase.Name = "chkcase"
        Me.chkcase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcase.Size = New System.Drawing.Size(105, 17)
        Me.chkcase.TabIndex = 63
        Me.chkcase.Text = "Ignore case"
        Me.chkcase.UseVisualStyleBackColor = True
        '
        'chknulls
        '
        Me.chknulls.BackColor = System.Drawing.SystemColors.Control
        Me.chknulls.Cursor = System.Windows.Forms.Cursors.Default
        Me.chknulls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chknulls.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chknulls.Location = New System.Drawing.Point(375, 38)
        Me.chknulls.Name = "chknulls"
        Me.chknulls.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chknulls.Size = New System.Drawing.Size(177, 17)
        Me.chknulls.TabIndex = 62
        Me.chknulls.Text = "Treat zero-length strings as nulls"
        Me.chknulls.UseVisualStyleBackColor = True
        '
        'chkscriptappend
        '
        Me.chkscriptappend.BackColor = System.Drawing.SystemColors.Control
        Me.chkscriptappend.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkscriptappend.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscriptappend.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkscriptappend.Location = New System.Drawing.Point(11, 116)
        Me.chkscriptappend.Name = "chkscriptappend"
        Me.chkscriptappend.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkscriptappend.Size = New System.Drawing.Size(169, 17)
        Me.chkscriptappend.TabIndex = 61
        Me.chkscriptappend.Text = "Append to Script / Report files"
        Me.chkscriptappend.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 62)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(57, 17)
        Me.Label5.TabIndex = 71
        Me.Label5.Text = "Max rows"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(133, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(67, 17)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "(0 for all)"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 90)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(57, 17)
        Me.Label8.TabIndex = 69
        Me.Label8.Text = "Stop after"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(133, 92)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(67, 17)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "differences"
        '
        'gbcomp
        '
        Me.gbcomp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbcomp.BackColor = System.Drawing.SystemColors.Control
        Me.gbcomp.Controls.Add(Me.pnlcomp)
        Me.gbcomp.Controls.Add(Me._txttable_0)
        Me.gbcomp.Controls.Add(Me._txtquery_0)
        Me.gbcomp.Controls.Add(Me._comsel_0)
        Me.gbcomp.Controls.Add(Me._cmbdbs_0)
        Me.gbcomp.Controls.Add(Me._optcompfrom_0)
        Me.gbcomp.Controls.Add(Me._optcompfrom_1)
        Me.gbcomp.Controls.Add(Me._Label1_0)
        Me.gbcomp.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbcomp.ForeColor = System.Drawing.Color.Blue
        Me.gbcomp.Location = New System.Drawing.Point(16, 12)
        Me.gbcomp.Name = "gbcomp"
        Me.gbcomp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbcomp.Size = New System.Drawing.Size(708, 118)
        Me.gbcomp.TabIndex = 19
        Me.gbcomp.TabStop = False
        Me.gbcomp.Text = "Compare"
        '
        'pnlcomp
        '
        Me.pnlcomp.Controls.Add(Me.Label1)
        Me.pnlcomp.Controls.Add(Me._txtfilter_0)
        Me.pnlcomp.Controls.Add(Me._txtpk_0)
        Me.pnlcomp.Controls.Add(Me._compksel_0)
        Me.pnlcomp.Controls.Add(Me._lblfilter_0)
        Me.pnlcomp.Controls.Add(Me.Label4)
        Me.pnlcomp.Location = New System.Drawing.Point(7, 59)
        Me.pnlcomp.Name = "pnlcomp"
        Me.pnlcomp.Size = New System.Drawing.Size(691, 50)
        Me.pnlcomp.TabIndex = 78
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(1, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(66, 19)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Unique Key"
        '
        '_txtfilter_0
        '
        Me._txtfilter_0.AcceptsReturn = True
        Me._txtfilter_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txtfilter_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtfilter_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtfilter_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtfilter_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtfilter_0.Location = New System.Drawing.Point(88, 27)
        Me._txtfilter_0.MaxLength = 0
        Me._txtfilter_0.Name = "_txtfilter_0"
        Me._txtfilter_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtfilter_0.Size = New System.Drawing.Size(312, 20)
        Me._txtfilter_0.TabIndex = 77
        '
        '_txtpk_0
        '
        Me._txtpk_0.AcceptsReturn = True
        Me._txtpk_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txtpk_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtpk_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtpk_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtpk_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtpk_0.Location = New System.Drawing.Point(88, 1)
        Me._txtpk_0.MaxLength = 0
        Me._txtpk_0.Name = "_txtpk_0"
        Me._txtpk_0.ReadOnly = True
        Me._txtpk_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtpk_0.Size = New System.Drawing.Size(312, 20)
        Me._txtpk_0.TabIndex = 25
        '
        '_compksel_0
        '
        Me._compksel_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._compksel_0.BackColor = System.Drawing.SystemColors.Control
        Me._compksel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._compksel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._compksel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._compksel_0.Location = New System.Drawing.Point(411, 2)
        Me._compksel_0.Name = "_compksel_0"
        Me._compksel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._compksel_0.Size = New System.Drawing.Size(25, 19)
        Me._compksel_0.TabIndex = 24
        Me._compksel_0.Text = "..."
        Me._compksel_0.UseVisualStyleBackColor = True
        '
        '_lblfilter_0
        '
        Me._lblfilter_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblfilter_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblfilter_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblfilter_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblfilter_0.Location = New System.Drawing.Point(1, 30)
        Me._lblfilter_0.Name = "_lblfilter_0"
        Me._lblfilter_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblfilter_0.Size = New System.Drawing.Size(65, 17)
        Me._lblfilter_0.TabIndex = 76
        Me._lblfilter_0.Text = "Filter Rows"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(441, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(218, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "You can also specify this on the Columns tab"
        '
        '_txttable_0
        '
        Me._txttable_0.AcceptsReturn = True
        Me._txttable_0.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txttable_0.BackColor = System.Drawing.SystemColors.Window
        Me._txttable_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txttable_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txttable_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txttable_0.Location = New System.Drawing.Point(95, 12)
        Me._txttable_0.MaxLength = 0
        Me._txttable_0.Name = "_txttable_0"
        Me._txttable_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txttable_0.Size = New System.Drawing.Size(296, 20)
        Me._txttable_0.TabIndex = 32
        '
        '_cmbdbs_0
        '
        Me._cmbdbs_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cmbdbs_0.BackColor = System.Drawing.SystemColors.Window
        Me._cmbdbs_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmbdbs_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbdbs_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbdbs_0.Location = New System.Drawing.Point(442, 14)
        Me._cmbdbs_0.Name = "_cmbdbs_0"
        Me._cmbdbs_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmbdbs_0.Size = New System.Drawing.Size(161, 21)
        Me._cmbdbs_0.TabIndex = 22
        '
        '_optcompfrom_0
        '
        Me._optcompfrom_0.BackColor = System.Drawing.SystemColors.Control
        Me._optcompfrom_0.Checked = True
        Me._optcompfrom_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcompfrom_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optcompfrom_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcompfrom_0.Location = New System.Drawing.Point(16, 16)
        Me._optcompfrom_0.Name = "_optcompfrom_0"
        Me._optcompfrom_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcompfrom_0.Size = New System.Drawing.Size(61, 19)
        Me._optcompfrom_0.TabIndex = 21
        Me._optcompfrom_0.TabStop = True
        Me._optcompfrom_0.Text = "Table"
        Me._optcompfrom_0.UseVisualStyleBackColor = True
        '
        '_optcompfrom_1
        '
        Me._optcompfrom_1.BackColor = System.Drawing.SystemColors.Control
        Me._optcompfrom_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcompfrom_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optcompfrom_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcompfrom_1.Location = New System.Drawing.Point(16, 36)
        Me._optcompfrom_1.Name = "_optcompfrom_1"
        Me._optcompfrom_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcompfrom_1.Size = New System.Drawing.Size(61, 21)
        Me._optcompfrom_1.TabIndex = 20
        Me._optcompfrom_1.TabStop = True
        Me._optcompfrom_1.Text = "Query"
        Me._optcompfrom_1.UseVisualStyleBackColor = True
        '
        '_Label1_0
        '
        Me._Label1_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_0.Location = New System.Drawing.Point(423, 18)
        Me._Label1_0.Name = "_Label1_0"
        Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_0.Size = New System.Drawing.Size(17, 17)
        Me._Label1_0.TabIndex = 26
        Me._Label1_0.Text = "in"
        '
        'gbcompto
        '
        Me.gbcompto.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbcompto.BackColor = System.Drawing.SystemColors.Control
        Me.gbcompto.Controls.Add(Me.pnlcompto)
        Me.gbcompto.Controls.Add(Me._txttable_1)
        Me.gbcompto.Controls.Add(Me._cmbdbs_1)
        Me.gbcompto.Controls.Add(Me._comsel_1)
        Me.gbcompto.Controls.Add(Me._optcompto_1)
        Me.gbcompto.Controls.Add(Me._optcompto_0)
        Me.gbcompto.Controls.Add(Me._Label1_1)
        Me.gbcompto.Controls.Add(Me._txtquery_1)
        Me.gbcompto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbcompto.ForeColor = System.Drawing.Color.Blue
        Me.gbcompto.Location = New System.Drawing.Point(16, 136)
        Me.gbcompto.Name = "gbcompto"
        Me.gbcompto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbcompto.Size = New System.Drawing.Size(708, 119)
        Me.gbcompto.TabIndex = 33
        Me.gbcompto.TabStop = False
        Me.gbcompto.Text = "Compare to"
        '
        'pnlcompto
        '
        Me.pnlcompto.Controls.Add(Me._txtfilter_1)
        Me.pnlcompto.Controls.Add(Me._txtpk_1)
        Me.pnlcompto.Controls.Add(Me._compksel_1)
        Me.pnlcompto.Controls.Add(Me._lblfilter_1)
        Me.pnlcompto.Controls.Add(Me.Label7)
        Me.pnlcompto.Controls.Add(Me._Label2_1)
        Me.pnlcompto.Location = New System.Drawing.Point(7, 58)
        Me.pnlcompto.Name = "pnlcompto"
        Me.pnlcompto.Size = New System.Drawing.Size(691, 55)
        Me.pnlcompto.TabIndex = 76
        '
        '_txtfilter_1
        '
        Me._txtfilter_1.AcceptsReturn = True
        Me._txtfilter_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txtfilter_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtfilter_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtfilter_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtfilter_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtfilter_1.Location = New System.Drawing.Point(92, 30)
        Me._txtfilter_1.MaxLength = 0
        Me._txtfilter_1.Name = "_txtfilter_1"
        Me._txtfilter_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtfilter_1.Size = New System.Drawing.Size(300, 20)
        Me._txtfilter_1.TabIndex = 75
        '
        '_txtpk_1
        '
        Me._txtpk_1.AcceptsReturn = True
        Me._txtpk_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txtpk_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtpk_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtpk_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtpk_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtpk_1.Location = New System.Drawing.Point(92, 2)
        Me._txtpk_1.MaxLength = 0
        Me._txtpk_1.Name = "_txtpk_1"
        Me._txtpk_1.ReadOnly = True
        Me._txtpk_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtpk_1.Size = New System.Drawing.Size(300, 20)
        Me._txtpk_1.TabIndex = 37
        '
        '_compksel_1
        '
        Me._compksel_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._compksel_1.BackColor = System.Drawing.SystemColors.Control
        Me._compksel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._compksel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._compksel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._compksel_1.Location = New System.Drawing.Point(403, 3)
        Me._compksel_1.Name = "_compksel_1"
        Me._compksel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._compksel_1.Size = New System.Drawing.Size(25, 19)
        Me._compksel_1.TabIndex = 36
        Me._compksel_1.Text = "..."
        Me._compksel_1.UseVisualStyleBackColor = True
        '
        '_lblfilter_1
        '
        Me._lblfilter_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblfilter_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblfilter_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblfilter_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblfilter_1.Location = New System.Drawing.Point(0, 30)
        Me._lblfilter_1.Name = "_lblfilter_1"
        Me._lblfilter_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblfilter_1.Size = New System.Drawing.Size(57, 17)
        Me._lblfilter_1.TabIndex = 74
        Me._lblfilter_1.Text = "Filter Rows"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(434, 9)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(218, 13)
        Me.Label7.TabIndex = 46
        Me.Label7.Text = "You can also specify this on the Columns tab"
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label2_1.Location = New System.Drawing.Point(0, 6)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(66, 19)
        Me._Label2_1.TabIndex = 38
        Me._Label2_1.Text = "Unique Key"
        '
        '_txttable_1
        '
        Me._txttable_1.AcceptsReturn = True
        Me._txttable_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._txttable_1.BackColor = System.Drawing.SystemColors.Window
        Me._txttable_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txttable_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txttable_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txttable_1.Location = New System.Drawing.Point(100, 13)
        Me._txttable_1.MaxLength = 0
        Me._txttable_1.Name = "_txttable_1"
        Me._txttable_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txttable_1.Size = New System.Drawing.Size(296, 20)
        Me._txttable_1.TabIndex = 40
        '
        '_cmbdbs_1
        '
        Me._cmbdbs_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._cmbdbs_1.BackColor = System.Drawing.SystemColors.Window
        Me._cmbdbs_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cmbdbs_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._cmbdbs_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._cmbdbs_1.Location = New System.Drawing.Point(447, 16)
        Me._cmbdbs_1.Name = "_cmbdbs_1"
        Me._cmbdbs_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cmbdbs_1.Size = New System.Drawing.Size(161, 21)
        Me._cmbdbs_1.TabIndex = 44
        '
        '_comsel_1
        '
        Me._comsel_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._comsel_1.BackColor = System.Drawing.SystemColors.Control
        Me._comsel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comsel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comsel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comsel_1.Location = New System.Drawing.Point(615, 17)
        Me._comsel_1.Name = "_comsel_1"
        Me._comsel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comsel_1.Size = New System.Drawing.Size(25, 19)
        Me._comsel_1.TabIndex = 43
        Me._comsel_1.Text = "..."
        Me._comsel_1.UseVisualStyleBackColor = True
        '
        '_optcompto_1
        '
        Me._optcompto_1.BackColor = System.Drawing.SystemColors.Control
        Me._optcompto_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcompto_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optcompto_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcompto_1.Location = New System.Drawing.Point(16, 37)
        Me._optcompto_1.Name = "_optcompto_1"
        Me._optcompto_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcompto_1.Size = New System.Drawing.Size(61, 17)
        Me._optcompto_1.TabIndex = 35
        Me._optcompto_1.TabStop = True
        Me._optcompto_1.Text = "Query"
        Me._optcompto_1.UseVisualStyleBackColor = True
        '
        '_optcompto_0
        '
        Me._optcompto_0.BackColor = System.Drawing.SystemColors.Control
        Me._optcompto_0.Checked = True
        Me._optcompto_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcompto_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optcompto_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcompto_0.Location = New System.Drawing.Point(16, 16)
        Me._optcompto_0.Name = "_optcompto_0"
        Me._optcompto_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcompto_0.Size = New System.Drawing.Size(61, 17)
        Me._optcompto_0.TabIndex = 34
        Me._optcompto_0.TabStop = True
        Me._optcompto_0.Text = "Table"
        Me._optcompto_0.UseVisualStyleBackColor = True
        '
        '_Label1_1
        '
        Me._Label1_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(428, 20)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(17, 17)
        Me._Label1_1.TabIndex = 45
        Me._Label1_1.Text = "in"
        '
        '_txtquery_1
        '
        Me._txtquery_1.AcceptsReturn = True
        Me._txtquery_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me._txtquery_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtquery_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtquery_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtquery_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtquery_1.Location = New System.Drawing.Point(100, 13)
        Me._txtquery_1.MaxLength = 0
        Me._txtquery_1.Multiline = True
        Me._txtquery_1.Name = "_txtquery_1"
        Me._txtquery_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtquery_1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtquery_1.Size = New System.Drawing.Size(297, 41)
        Me._txtquery_1.TabIndex = 42
        Me._txtquery_1.Visible = False
        '
        'FramePlus2
        '
        Me.FramePlus2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FramePlus2.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus2.Controls.Add(Me.chkrshow)
        Me.FramePlus2.Controls.Add(Me.chkrep)
        Me.FramePlus2.Controls.Add(Me._txtgenfile_1)
        Me.FramePlus2.Controls.Add(Me._comfsel_1)
        Me.FramePlus2.Controls.Add(Me.combview)
        Me.FramePlus2.Controls.Add(Me._Label3_1)
        Me.FramePlus2.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus2.ForeColor = System.Drawing.Color.Blue
        Me.FramePlus2.Location = New System.Drawing.Point(21, 261)
        Me.FramePlus2.Name = "FramePlus2"
        Me.FramePlus2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus2.Size = New System.Drawing.Size(703, 89)
        Me.FramePlus2.TabIndex = 54
        Me.FramePlus2.TabStop = False
        Me.FramePlus2.Text = "Report File"
        '
        'chkrshow
        '
        Me.chkrshow.BackColor = System.Drawing.SystemColors.Control
        Me.chkrshow.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkrshow.Enabled = False
        Me.chkrshow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrshow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkrshow.Location = New System.Drawing.Point(6, 66)
        Me.chkrshow.Name = "chkrshow"
        Me.chkrshow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkrshow.Size = New System.Drawing.Size(279, 17)
        Me.chkrshow.TabIndex = 72
        Me.chkrshow.Text = "Show report file when compare completes"
        Me.chkrshow.UseVisualStyleBackColor = True
        '
        'chkrep
        '
        Me.chkrep.BackColor = System.Drawing.SystemColors.Control
        Me.chkrep.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkrep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrep.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkrep.Location = New System.Drawing.Point(8, 19)
        Me.chkrep.Name = "chkrep"
        Me.chkrep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkrep.Size = New System.Drawing.Size(145, 17)
        Me.chkrep.TabIndex = 58
        Me.chkrep.Text = "Generate report file"
        Me.chkrep.UseVisualStyleBackColor = True
        '
        '_txtgenfile_1
        '
        Me._txtgenfile_1.AcceptsReturn = True
        Me._txtgenfile_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtgenfile_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtgenfile_1.Enabled = False
        Me._txtgenfile_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtgenfile_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtgenfile_1.Location = New System.Drawing.Point(32, 40)
        Me._txtgenfile_1.MaxLength = 0
        Me._txtgenfile_1.Name = "_txtgenfile_1"
        Me._txtgenfile_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtgenfile_1.Size = New System.Drawing.Size(367, 20)
        Me._txtgenfile_1.TabIndex = 57
        '
        '_comfsel_1
        '
        Me._comfsel_1.BackColor = System.Drawing.SystemColors.Control
        Me._comfsel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comfsel_1.Enabled = False
        Me._comfsel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comfsel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comfsel_1.Location = New System.Drawing.Point(405, 41)
        Me._comfsel_1.Name = "_comfsel_1"
        Me._comfsel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comfsel_1.Size = New System.Drawing.Size(25, 19)
        Me._comfsel_1.TabIndex = 56
        Me._comfsel_1.Text = "..."
        Me._comfsel_1.UseVisualStyleBackColor = True
        '
        'combview
        '
        Me.combview.BackColor = System.Drawing.SystemColors.Control
        Me.combview.Cursor = System.Windows.Forms.Cursors.Default
        Me.combview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.combview.Location = New System.Drawing.Point(443, 41)
        Me.combview.Name = "combview"
        Me.combview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.combview.Size = New System.Drawing.Size(44, 19)
        Me.combview.TabIndex = 55
        Me.combview.Text = "View"
        Me.combview.UseVisualStyleBackColor = True
        '
        '_Label3_1
        '
        Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_1.Location = New System.Drawing.Point(8, 40)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(25, 17)
        Me._Label3_1.TabIndex = 59
        Me._Label3_1.Text = "File"
        '
        'tpscript
        '
        Me.tpscript.BackColor = System.Drawing.SystemColors.Control
        Me.tpscript.Controls.Add(Me.GroupBox1)
        Me.tpscript.Controls.Add(Me.fpsec)
        Me.tpscript.Controls.Add(Me.FramePlus1)
        Me.tpscript.Location = New System.Drawing.Point(4, 22)
        Me.tpscript.Name = "tpscript"
        Me.tpscript.Padding = New System.Windows.Forms.Padding(3)
        Me.tpscript.Size = New System.Drawing.Size(807, 507)
        Me.tpscript.TabIndex = 4
        Me.tpscript.Text = "Script Options"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkgeninsert)
        Me.GroupBox1.Controls.Add(Me.chkgenupddelinsert)
        Me.GroupBox1.Controls.Add(Me.chkgenupd)
        Me.GroupBox1.Controls.Add(Me.chkgendel)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(16, 210)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(546, 125)
        Me.GroupBox1.TabIndex = 67
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Which Statements to Generate"
        '
        'chkgeninsert
        '
        Me.chkgeninsert.AutoSize = True
        Me.chkgeninsert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgeninsert.ForeColor = System.Drawing.Color.Black
        Me.chkgeninsert.Location = New System.Drawing.Point(20, 42)
        Me.chkgeninsert.Name = "chkgeninsert"
        Me.chkgeninsert.Size = New System.Drawing.Size(57, 17)
        Me.chkgeninsert.TabIndex = 64
        Me.chkgeninsert.Text = "Inserts"
        Me.chkgeninsert.UseVisualStyleBackColor = True
        '
        'chkgenupddelinsert
        '
        Me.chkgenupddelinsert.AutoSize = True
        Me.chkgenupddelinsert.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgenupddelinsert.ForeColor = System.Drawing.Color.Black
        Me.chkgenupddelinsert.Location = New System.Drawing.Point(20, 99)
        Me.chkgenupddelinsert.Name = "chkgenupddelinsert"
        Me.chkgenupddelinsert.Size = New System.Drawing.Size(208, 17)
        Me.chkgenupddelinsert.TabIndex = 66
        Me.chkgenupddelinsert.Text = "Generate Updates as Deletes / Inserts"
        Me.chkgenupddelinsert.UseVisualStyleBackColor = True
        '
        'chkgenupd
        '
        Me.chkgenupd.AutoSize = True
        Me.chkgenupd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgenupd.ForeColor = System.Drawing.Color.Black
        Me.chkgenupd.Location = New System.Drawing.Point(20, 21)
        Me.chkgenupd.Name = "chkgenupd"
        Me.chkgenupd.Size = New System.Drawing.Size(66, 17)
        Me.chkgenupd.TabIndex = 63
        Me.chkgenupd.Text = "Updates"
        Me.chkgenupd.UseVisualStyleBackColor = True
        '
        'chkgendel
        '
        Me.chkgendel.AutoSize = True
        Me.chkgendel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgendel.ForeColor = System.Drawing.Color.Black
        Me.chkgendel.Location = New System.Drawing.Point(20, 63)
        Me.chkgendel.Name = "chkgendel"
        Me.chkgendel.Size = New System.Drawing.Size(62, 17)
        Me.chkgendel.TabIndex = 65
        Me.chkgendel.Text = "Deletes"
        Me.chkgendel.UseVisualStyleBackColor = True
        '
        'fpsec
        '
        Me.fpsec.Controls.Add(Me.chkseponly)
        Me.fpsec.Controls.Add(Me.comsepview_2)
        Me.fpsec.Controls.Add(Me.comsepview_1)
        Me.fpsec.Controls.Add(Me.comsepview_0)
        Me.fpsec.Controls.Add(Me._comfsel_4)
        Me.fpsec.Controls.Add(Me._comfsel_3)
        Me.fpsec.Controls.Add(Me._comfsel_2)
        Me.fpsec.Controls.Add(Me.txtgensep_2)
        Me.fpsec.Controls.Add(Me.txtgensep_1)
        Me.fpsec.Controls.Add(Me.txtgensep_0)
        Me.fpsec.Controls.Add(Me.Label13)
        Me.fpsec.Controls.Add(Me.Label12)
        Me.fpsec.Controls.Add(Me.Label11)
        Me.fpsec.Controls.Add(Me.chksep)
        Me.fpsec.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpsec.ForeColor = System.Drawing.Color.Blue
        Me.fpsec.Location = New System.Drawing.Point(16, 343)
        Me.fpsec.Name = "fpsec"
        Me.fpsec.Size = New System.Drawing.Size(546, 148)
        Me.fpsec.TabIndex = 2
        Me.fpsec.TabStop = False
        Me.fpsec.Text = "Generate into Separate Files"
        '
        'chkseponly
        '
        Me.chkseponly.AutoSize = True
        Me.chkseponly.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkseponly.ForeColor = System.Drawing.Color.Black
        Me.chkseponly.Location = New System.Drawing.Point(20, 119)
        Me.chkseponly.Name = "chkseponly"
        Me.chkseponly.Size = New System.Drawing.Size(260, 17)
        Me.chkseponly.TabIndex = 64
        Me.chkseponly.Text = "Only write to these files (and not to main script file)"
        Me.chkseponly.UseVisualStyleBackColor = True
        '
        'comsepview_2
        '
        Me.comsepview_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comsepview_2.ForeColor = System.Drawing.Color.Black
        Me.comsepview_2.Location = New System.Drawing.Point(478, 90)
        Me.comsepview_2.Name = "comsepview_2"
        Me.comsepview_2.Size = New System.Drawing.Size(42, 20)
        Me.comsepview_2.TabIndex = 62
        Me.comsepview_2.Text = "View"
        Me.comsepview_2.UseVisualStyleBackColor = True
        '
        'comsepview_1
        '
        Me.comsepview_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comsepview_1.ForeColor = System.Drawing.Color.Black
        Me.comsepview_1.Location = New System.Drawing.Point(478, 65)
        Me.comsepview_1.Name = "comsepview_1"
        Me.comsepview_1.Size = New System.Drawing.Size(42, 20)
        Me.comsepview_1.TabIndex = 61
        Me.comsepview_1.Text = "View"
        Me.comsepview_1.UseVisualStyleBackColor = True
        '
        'comsepview_0
        '
        Me.comsepview_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comsepview_0.ForeColor = System.Drawing.Color.Black
        Me.comsepview_0.Location = New System.Drawing.Point(478, 44)
        Me.comsepview_0.Name = "comsepview_0"
        Me.comsepview_0.Size = New System.Drawing.Size(42, 20)
        Me.comsepview_0.TabIndex = 60
        Me.comsepview_0.Text = "View"
        Me.comsepview_0.UseVisualStyleBackColor = True
        '
        '_comfsel_4
        '
        Me._comfsel_4.BackColor = System.Drawing.SystemColors.Control
        Me._comfsel_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._comfsel_4.Enabled = False
        Me._comfsel_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comfsel_4.ForeColor = System.Drawing.Color.Black
        Me._comfsel_4.Location = New System.Drawing.Point(447, 92)
        Me._comfsel_4.Name = "_comfsel_4"
        Me._comfsel_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comfsel_4.Size = New System.Drawing.Size(25, 19)
        Me._comfsel_4.TabIndex = 59
        Me._comfsel_4.Tag = "4"
        Me._comfsel_4.Text = "..."
        Me._comfsel_4.UseVisualStyleBackColor = True
        '
        '_comfsel_3
        '
        Me._comfsel_3.BackColor = System.Drawing.SystemColors.Control
        Me._comfsel_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._comfsel_3.Enabled = False
        Me._comfsel_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comfsel_3.ForeColor = System.Drawing.Color.Black
        Me._comfsel_3.Location = New System.Drawing.Point(447, 67)
        Me._comfsel_3.Name = "_comfsel_3"
        Me._comfsel_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comfsel_3.Size = New System.Drawing.Size(25, 19)
        Me._comfsel_3.TabIndex = 58
        Me._comfsel_3.Tag = "3"
        Me._comfsel_3.Text = "..."
        Me._comfsel_3.UseVisualStyleBackColor = True
        '
        '_comfsel_2
        '
        Me._comfsel_2.BackColor = System.Drawing.SystemColors.Control
        Me._comfsel_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._comfsel_2.Enabled = False
        Me._comfsel_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comfsel_2.ForeColor = System.Drawing.Color.Black
        Me._comfsel_2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me._comfsel_2.Location = New System.Drawing.Point(447, 45)
        Me._comfsel_2.Name = "_comfsel_2"
        Me._comfsel_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comfsel_2.Size = New System.Drawing.Size(25, 19)
        Me._comfsel_2.TabIndex = 57
        Me._comfsel_2.Tag = "2"
        Me._comfsel_2.Text = "..."
        Me._comfsel_2.UseVisualStyleBackColor = True
        '
        'txtgensep_2
        '
        Me.txtgensep_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgensep_2.ForeColor = System.Drawing.Color.Black
        Me.txtgensep_2.Location = New System.Drawing.Point(70, 91)
        Me.txtgensep_2.Name = "txtgensep_2"
        Me.txtgensep_2.Size = New System.Drawing.Size(371, 20)
        Me.txtgensep_2.TabIndex = 6
        '
        'txtgensep_1
        '
        Me.txtgensep_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgensep_1.ForeColor = System.Drawing.Color.Black
        Me.txtgensep_1.Location = New System.Drawing.Point(70, 68)
        Me.txtgensep_1.Name = "txtgensep_1"
        Me.txtgensep_1.Size = New System.Drawing.Size(371, 20)
        Me.txtgensep_1.TabIndex = 5
        '
        'txtgensep_0
        '
        Me.txtgensep_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgensep_0.ForeColor = System.Drawing.Color.Black
        Me.txtgensep_0.Location = New System.Drawing.Point(70, 44)
        Me.txtgensep_0.Name = "txtgensep_0"
        Me.txtgensep_0.Size = New System.Drawing.Size(371, 20)
        Me.txtgensep_0.TabIndex = 4
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(17, 94)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "Deletes"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(17, 71)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Inserts"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(17, 47)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(47, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Updates"
        '
        'chksep
        '
        Me.chksep.AutoSize = True
        Me.chksep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksep.ForeColor = System.Drawing.Color.Black
        Me.chksep.Location = New System.Drawing.Point(20, 23)
        Me.chksep.Name = "chksep"
        Me.chksep.Size = New System.Drawing.Size(269, 17)
        Me.chksep.TabIndex = 0
        Me.chksep.Text = "Generate Updates, Inserts, Deletes to separate files"
        Me.chksep.UseVisualStyleBackColor = True
        '
        'FramePlus1
        '
        Me.FramePlus1.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus1.Controls.Add(Me.chk72)
        Me.FramePlus1.Controls.Add(Me.cmbshowscript)
        Me.FramePlus1.Controls.Add(Me.Label21)
        Me.FramePlus1.Controls.Add(Me.lblresync)
        Me.FramePlus1.Controls.Add(Me.comviews)
        Me.FramePlus1.Controls.Add(Me._txtgenfile_0)
        Me.FramePlus1.Controls.Add(Me._comfsel_0)
        Me.FramePlus1.Controls.Add(Me._optgen_0)
        Me.FramePlus1.Controls.Add(Me._optgen_1)
        Me.FramePlus1.Controls.Add(Me._optgen_2)
        Me.FramePlus1.Controls.Add(Me._Label3_0)
        Me.FramePlus1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus1.ForeColor = System.Drawing.Color.Blue
        Me.FramePlus1.Location = New System.Drawing.Point(16, 21)
        Me.FramePlus1.Name = "FramePlus1"
        Me.FramePlus1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus1.Size = New System.Drawing.Size(546, 183)
        Me.FramePlus1.TabIndex = 47
        Me.FramePlus1.TabStop = False
        Me.FramePlus1.Text = "Generate Script"
        '
        'chk72
        '
        Me.chk72.AutoSize = True
        Me.chk72.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk72.ForeColor = System.Drawing.Color.Black
        Me.chk72.Location = New System.Drawing.Point(9, 152)
        Me.chk72.Name = "chk72"
        Me.chk72.Size = New System.Drawing.Size(189, 17)
        Me.chk72.TabIndex = 77
        Me.chk72.Text = "Ensure lines are less than 72 bytes"
        Me.chk72.UseVisualStyleBackColor = True
        '
        'cmbshowscript
        '
        Me.cmbshowscript.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbshowscript.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbshowscript.FormattingEnabled = True
        Me.cmbshowscript.Items.AddRange(New Object() {"No", "Prompt", "Yes"})
        Me.cmbshowscript.Location = New System.Drawing.Point(195, 126)
        Me.cmbshowscript.Name = "cmbshowscript"
        Me.cmbshowscript.Size = New System.Drawing.Size(116, 21)
        Me.cmbshowscript.TabIndex = 76
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(6, 129)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(174, 13)
        Me.Label21.TabIndex = 75
        Me.Label21.Text = "Show file when compare completes"
        '
        'lblresync
        '
        Me.lblresync.AutoSize = True
        Me.lblresync.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblresync.Location = New System.Drawing.Point(13, 73)
        Me.lblresync.Name = "lblresync"
        Me.lblresync.Size = New System.Drawing.Size(0, 13)
        Me.lblresync.TabIndex = 74
        '
        'comviews
        '
        Me.comviews.BackColor = System.Drawing.SystemColors.Control
        Me.comviews.Cursor = System.Windows.Forms.Cursors.Default
        Me.comviews.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comviews.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comviews.Location = New System.Drawing.Point(496, 96)
        Me.comviews.Name = "comviews"
        Me.comviews.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comviews.Size = New System.Drawing.Size(44, 19)
        Me.comviews.TabIndex = 73
        Me.comviews.Text = "View"
        Me.comviews.UseVisualStyleBackColor = True
        '
        '_txtgenfile_0
        '
        Me._txtgenfile_0.AcceptsReturn = True
        Me._txtgenfile_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtgenfile_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtgenfile_0.Enabled = False
        Me._txtgenfile_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtgenfile_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtgenfile_0.Location = New System.Drawing.Point(32, 96)
        Me._txtgenfile_0.MaxLength = 0
        Me._txtgenfile_0.Name = "_txtgenfile_0"
        Me._txtgenfile_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtgenfile_0.Size = New System.Drawing.Size(427, 20)
        Me._txtgenfile_0.TabIndex = 52
        '
        '_comfsel_0
        '
        Me._comfsel_0.BackColor = System.Drawing.SystemColors.Control
        Me._comfsel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comfsel_0.Enabled = False
        Me._comfsel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comfsel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comfsel_0.Location = New System.Drawing.Point(465, 96)
        Me._comfsel_0.Name = "_comfsel_0"
        Me._comfsel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comfsel_0.Size = New System.Drawing.Size(25, 19)
        Me._comfsel_0.TabIndex = 51
        Me._comfsel_0.Text = "..."
        Me._comfsel_0.UseVisualStyleBackColor = True
        '
        '_optgen_0
        '
        Me._optgen_0.BackColor = System.Drawing.SystemColors.Control
        Me._optgen_0.Checked = True
        Me._optgen_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optgen_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optgen_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optgen_0.Location = New System.Drawing.Point(8, 16)
        Me._optgen_0.Name = "_optgen_0"
        Me._optgen_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optgen_0.Size = New System.Drawing.Size(137, 17)
        Me._optgen_0.TabIndex = 50
        Me._optgen_0.TabStop = True
        Me._optgen_0.Text = "None"
        Me._optgen_0.UseVisualStyleBackColor = True
        '
        '_optgen_1
        '
        Me._optgen_1.BackColor = System.Drawing.SystemColors.Control
        Me._optgen_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optgen_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optgen_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optgen_1.Location = New System.Drawing.Point(8, 34)
        Me._optgen_1.Name = "_optgen_1"
        Me._optgen_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optgen_1.Size = New System.Drawing.Size(345, 17)
        Me._optgen_1.TabIndex = 49
        Me._optgen_1.TabStop = True
        Me._optgen_1.Text = "To make the ""Compare"" table the same as the ""Compare to"" table"
        Me._optgen_1.UseVisualStyleBackColor = True
        '
        '_optgen_2
        '
        Me._optgen_2.BackColor = System.Drawing.SystemColors.Control
        Me._optgen_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optgen_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optgen_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optgen_2.Location = New System.Drawing.Point(8, 52)
        Me._optgen_2.Name = "_optgen_2"
        Me._optgen_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optgen_2.Size = New System.Drawing.Size(345, 17)
        Me._optgen_2.TabIndex = 48
        Me._optgen_2.TabStop = True
        Me._optgen_2.Text = "To make the ""Compare to"" table the same as the ""Compare"" table"
        Me._optgen_2.UseVisualStyleBackColor = True
        '
        '_Label3_0
        '
        Me._Label3_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label3_0.Location = New System.Drawing.Point(5, 97)
        Me._Label3_0.Name = "_Label3_0"
        Me._Label3_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_0.Size = New System.Drawing.Size(33, 17)
        Me._Label3_0.TabIndex = 53
        Me._Label3_0.Text = "File"
        '
        '_ss_TabPage1
        '
        Me._ss_TabPage1.BackColor = System.Drawing.Color.White
        Me._ss_TabPage1.Controls.Add(Me.gbexcel)
        Me._ss_TabPage1.Controls.Add(Me.gpbomask)
        Me._ss_TabPage1.Controls.Add(Me.fpdiff)
        Me._ss_TabPage1.Controls.Add(Me.fptwo)
        Me._ss_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._ss_TabPage1.Name = "_ss_TabPage1"
        Me._ss_TabPage1.Size = New System.Drawing.Size(807, 507)
        Me._ss_TabPage1.TabIndex = 1
        Me._ss_TabPage1.Text = "More Options"
        '
        'gbexcel
        '
        Me.gbexcel.BackColor = System.Drawing.Color.White
        Me.gbexcel.Controls.Add(Me.Label25)
        Me.gbexcel.Controls.Add(Me.comxlview)
        Me.gbexcel.Controls.Add(Me.chkxldiff)
        Me.gbexcel.Controls.Add(Me.cmbxlformat)
        Me.gbexcel.Controls.Add(Me.Label24)
        Me.gbexcel.Controls.Add(Me.txtxlsheet)
        Me.gbexcel.Controls.Add(Me.Label23)
        Me.gbexcel.Controls.Add(Me.btnxlselfile)
        Me.gbexcel.Controls.Add(Me.txtxlfile)
        Me.gbexcel.Controls.Add(Me.Label22)
        Me.gbexcel.Controls.Add(Me.chkxlwrite)
        Me.gbexcel.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbexcel.ForeColor = System.Drawing.Color.Blue
        Me.gbexcel.Location = New System.Drawing.Point(20, 331)
        Me.gbexcel.Name = "gbexcel"
        Me.gbexcel.Size = New System.Drawing.Size(591, 160)
        Me.gbexcel.TabIndex = 5
        Me.gbexcel.TabStop = False
        Me.gbexcel.Text = "Results to Excel"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(6, 142)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(399, 13)
        Me.Label25.TabIndex = 84
        Me.Label25.Text = "Note: you cannot run the Compare if you have this file open in Excel"
        '
        'comxlview
        '
        Me.comxlview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comxlview.ForeColor = System.Drawing.Color.Black
        Me.comxlview.Location = New System.Drawing.Point(540, 40)
        Me.comxlview.Name = "comxlview"
        Me.comxlview.Size = New System.Drawing.Size(40, 19)
        Me.comxlview.TabIndex = 15
        Me.comxlview.Text = "View"
        Me.comxlview.UseVisualStyleBackColor = True
        '
        'chkxldiff
        '
        Me.chkxldiff.AutoSize = True
        Me.chkxldiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkxldiff.ForeColor = System.Drawing.Color.Black
        Me.chkxldiff.Location = New System.Drawing.Point(9, 118)
        Me.chkxldiff.Name = "chkxldiff"
        Me.chkxldiff.Size = New System.Drawing.Size(133, 17)
        Me.chkxldiff.TabIndex = 14
        Me.chkxldiff.Text = "Only write differences?"
        Me.chkxldiff.UseVisualStyleBackColor = True
        '
        'cmbxlformat
        '
        Me.cmbxlformat.FormattingEnabled = True
        Me.cmbxlformat.Location = New System.Drawing.Point(93, 90)
        Me.cmbxlformat.Name = "cmbxlformat"
        Me.cmbxlformat.Size = New System.Drawing.Size(149, 22)
        Me.cmbxlformat.TabIndex = 13
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(6, 94)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(81, 13)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "Excel file format"
        '
        'txtxlsheet
        '
        Me.txtxlsheet.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtxlsheet.ForeColor = System.Drawing.Color.Black
        Me.txtxlsheet.Location = New System.Drawing.Point(88, 64)
        Me.txtxlsheet.Name = "txtxlsheet"
        Me.txtxlsheet.Size = New System.Drawing.Size(167, 20)
        Me.txtxlsheet.TabIndex = 11
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(6, 65)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(35, 13)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Sheet"
        '
        'btnxlselfile
        '
        Me.btnxlselfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnxlselfile.ForeColor = System.Drawing.Color.Black
        Me.btnxlselfile.Location = New System.Drawing.Point(498, 40)
        Me.btnxlselfile.Name = "btnxlselfile"
        Me.btnxlselfile.Size = New System.Drawing.Size(36, 19)
        Me.btnxlselfile.TabIndex = 9
        Me.btnxlselfile.Text = "..."
        Me.btnxlselfile.UseVisualStyleBackColor = True
        '
        'txtxlfile
        '
        Me.txtxlfile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtxlfile.ForeColor = System.Drawing.Color.Black
        Me.txtxlfile.Location = New System.Drawing.Point(88, 40)
        Me.txtxlfile.Name = "txtxlfile"
        Me.txtxlfile.Size = New System.Drawing.Size(404, 20)
        Me.txtxlfile.TabIndex = 8
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(6, 43)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(23, 13)
        Me.Label22.TabIndex = 7
        Me.Label22.Text = "File"
        '
        'chkxlwrite
        '
        Me.chkxlwrite.AutoSize = True
        Me.chkxlwrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkxlwrite.ForeColor = System.Drawing.Color.Black
        Me.chkxlwrite.Location = New System.Drawing.Point(6, 22)
        Me.chkxlwrite.Name = "chkxlwrite"
        Me.chkxlwrite.Size = New System.Drawing.Size(162, 17)
        Me.chkxlwrite.TabIndex = 6
        Me.chkxlwrite.Text = "Write results to an Excel file?"
        Me.chkxlwrite.UseVisualStyleBackColor = True
        '
        'gpbomask
        '
        Me.gpbomask.BackColor = System.Drawing.Color.White
        Me.gpbomask.Controls.Add(Me.Label19)
        Me.gpbomask.Controls.Add(Me.Label18)
        Me.gpbomask.Controls.Add(Me.Label17)
        Me.gpbomask.Controls.Add(Me.txtorder1)
        Me.gpbomask.Controls.Add(Me.txtorder0)
        Me.gpbomask.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpbomask.ForeColor = System.Drawing.Color.Blue
        Me.gpbomask.Location = New System.Drawing.Point(20, 223)
        Me.gpbomask.Name = "gpbomask"
        Me.gpbomask.Size = New System.Drawing.Size(592, 94)
        Me.gpbomask.TabIndex = 4
        Me.gpbomask.TabStop = False
        Me.gpbomask.Text = "Order By mask"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(15, 73)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(337, 13)
        Me.Label19.TabIndex = 83
        Me.Label19.Text = "Use this to customize the Order By clause that AQT builds"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(15, 47)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(87, 13)
        Me.Label18.TabIndex = 82
        Me.Label18.Text = "Compare-to table"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(15, 25)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 13)
        Me.Label17.TabIndex = 81
        Me.Label17.Text = "Compare table"
        '
        'txtorder1
        '
        Me.txtorder1.ForeColor = System.Drawing.Color.Black
        Me.txtorder1.Location = New System.Drawing.Point(126, 44)
        Me.txtorder1.Name = "txtorder1"
        Me.txtorder1.Size = New System.Drawing.Size(303, 22)
        Me.txtorder1.TabIndex = 80
        '
        'txtorder0
        '
        Me.txtorder0.ForeColor = System.Drawing.Color.Black
        Me.txtorder0.Location = New System.Drawing.Point(126, 18)
        Me.txtorder0.Name = "txtorder0"
        Me.txtorder0.Size = New System.Drawing.Size(303, 22)
        Me.txtorder0.TabIndex = 79
        '
        'fpdiff
        '
        Me.fpdiff.BackColor = System.Drawing.Color.White
        Me.fpdiff.Controls.Add(Me.comdiffview)
        Me.fpdiff.Controls.Add(Me.comdiffsel)
        Me.fpdiff.Controls.Add(Me.txtdifffile)
        Me.fpdiff.Controls.Add(Me.Label16)
        Me.fpdiff.Controls.Add(Me.chkgendiff)
        Me.fpdiff.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpdiff.ForeColor = System.Drawing.Color.Blue
        Me.fpdiff.Location = New System.Drawing.Point(20, 144)
        Me.fpdiff.Name = "fpdiff"
        Me.fpdiff.Size = New System.Drawing.Size(592, 73)
        Me.fpdiff.TabIndex = 3
        Me.fpdiff.TabStop = False
        Me.fpdiff.Text = "Difference File"
        '
        'comdiffview
        '
        Me.comdiffview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comdiffview.ForeColor = System.Drawing.Color.Black
        Me.comdiffview.Location = New System.Drawing.Point(540, 43)
        Me.comdiffview.Name = "comdiffview"
        Me.comdiffview.Size = New System.Drawing.Size(40, 19)
        Me.comdiffview.TabIndex = 4
        Me.comdiffview.Text = "View"
        Me.comdiffview.UseVisualStyleBackColor = True
        '
        'comdiffsel
        '
        Me.comdiffsel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comdiffsel.ForeColor = System.Drawing.Color.Black
        Me.comdiffsel.Location = New System.Drawing.Point(498, 42)
        Me.comdiffsel.Name = "comdiffsel"
        Me.comdiffsel.Size = New System.Drawing.Size(36, 19)
        Me.comdiffsel.TabIndex = 3
        Me.comdiffsel.Text = "..."
        Me.comdiffsel.UseVisualStyleBackColor = True
        '
        'txtdifffile
        '
        Me.txtdifffile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdifffile.ForeColor = System.Drawing.Color.Black
        Me.txtdifffile.Location = New System.Drawing.Point(44, 42)
        Me.txtdifffile.Name = "txtdifffile"
        Me.txtdifffile.Size = New System.Drawing.Size(448, 20)
        Me.txtdifffile.TabIndex = 2
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(15, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(23, 13)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "File"
        '
        'chkgendiff
        '
        Me.chkgendiff.AutoSize = True
        Me.chkgendiff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkgendiff.ForeColor = System.Drawing.Color.Black
        Me.chkgendiff.Location = New System.Drawing.Point(18, 19)
        Me.chkgendiff.Name = "chkgendiff"
        Me.chkgendiff.Size = New System.Drawing.Size(136, 17)
        Me.chkgendiff.TabIndex = 0
        Me.chkgendiff.Text = "Generate difference file"
        Me.chkgendiff.UseVisualStyleBackColor = True
        '
        'fptwo
        '
        Me.fptwo.BackColor = System.Drawing.Color.White
        Me.fptwo.Controls.Add(Me.chk2parm)
        Me.fptwo.Controls.Add(Me.Label15)
        Me.fptwo.Controls.Add(Me.Label14)
        Me.fptwo.Controls.Add(Me.txttwopassd)
        Me.fptwo.Controls.Add(Me.Label10)
        Me.fptwo.Controls.Add(Me.chktwopass)
        Me.fptwo.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fptwo.ForeColor = System.Drawing.Color.Blue
        Me.fptwo.Location = New System.Drawing.Point(20, 13)
        Me.fptwo.Name = "fptwo"
        Me.fptwo.Size = New System.Drawing.Size(592, 116)
        Me.fptwo.TabIndex = 2
        Me.fptwo.TabStop = False
        Me.fptwo.Text = "Two Pass Compare"
        '
        'chk2parm
        '
        Me.chk2parm.AutoSize = True
        Me.chk2parm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk2parm.ForeColor = System.Drawing.Color.Black
        Me.chk2parm.Location = New System.Drawing.Point(20, 67)
        Me.chk2parm.Name = "chk2parm"
        Me.chk2parm.Size = New System.Drawing.Size(157, 17)
        Me.chk2parm.TabIndex = 5
        Me.chk2parm.Text = "Use parameterized queries?"
        Me.chk2parm.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(17, 93)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(563, 13)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "This feature is only used in rare circumstances. Please read the AQT Help for into" & _
    "rmation on this."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(265, 45)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 13)
        Me.Label14.TabIndex = 3
        Me.Label14.Text = "secs (0 for no delay)"
        '
        'txttwopassd
        '
        Me.txttwopassd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttwopassd.ForeColor = System.Drawing.Color.Black
        Me.txttwopassd.Location = New System.Drawing.Point(200, 40)
        Me.txttwopassd.Name = "txttwopassd"
        Me.txttwopassd.Size = New System.Drawing.Size(59, 20)
        Me.txttwopassd.TabIndex = 2
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(17, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(181, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Delay between first and second pass"
        '
        'chktwopass
        '
        Me.chktwopass.AutoSize = True
        Me.chktwopass.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktwopass.ForeColor = System.Drawing.Color.Black
        Me.chktwopass.Location = New System.Drawing.Point(20, 19)
        Me.chktwopass.Name = "chktwopass"
        Me.chktwopass.Size = New System.Drawing.Size(134, 17)
        Me.chktwopass.TabIndex = 0
        Me.chktwopass.Text = "Use two pass compare"
        Me.chktwopass.UseVisualStyleBackColor = True
        '
        '_ss_TabPage2
        '
        Me._ss_TabPage2.Controls.Add(Me.SplitContainer1)
        Me._ss_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._ss_TabPage2.Name = "_ss_TabPage2"
        Me._ss_TabPage2.Size = New System.Drawing.Size(807, 507)
        Me._ss_TabPage2.TabIndex = 2
        Me._ss_TabPage2.Text = "Columns"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.frmcol2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.xgcols0)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.frmcol)
        Me.SplitContainer1.Panel2.Controls.Add(Me.xgcols1)
        Me.SplitContainer1.Size = New System.Drawing.Size(807, 507)
        Me.SplitContainer1.SplitterDistance = 392
        Me.SplitContainer1.TabIndex = 12
        '
        'frmcol2
        '
        Me.frmcol2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.frmcol2.BackColor = System.Drawing.SystemColors.Control
        Me.frmcol2.Controls.Add(Me._comref_0)
        Me.frmcol2.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmcol2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmcol2.Location = New System.Drawing.Point(3, 476)
        Me.frmcol2.Name = "frmcol2"
        Me.frmcol2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmcol2.Size = New System.Drawing.Size(129, 23)
        Me.frmcol2.TabIndex = 8
        '
        '_comref_0
        '
        Me._comref_0.BackColor = System.Drawing.SystemColors.Control
        Me._comref_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comref_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comref_0.Location = New System.Drawing.Point(0, 0)
        Me._comref_0.Name = "_comref_0"
        Me._comref_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comref_0.Size = New System.Drawing.Size(81, 25)
        Me._comref_0.TabIndex = 9
        Me._comref_0.Text = "Refresh Cols"
        Me._comref_0.UseVisualStyleBackColor = True
        '
        'xgcols0
        '
        Me.xgcols0.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgcols0.DataRowTemplate = Me.drt1
        Me.xgcols0.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgcols0.Location = New System.Drawing.Point(3, -1)
        Me.xgcols0.Name = "xgcols0"
        Me.xgcols0.Size = New System.Drawing.Size(384, 470)
        Me.xgcols0.TabIndex = 10
        '
        'ColumnManagerRow1
        '
        Me.ColumnManagerRow1.AllowColumnReorder = False
        Me.ColumnManagerRow1.AllowSort = False
        '
        'frmcol
        '
        Me.frmcol.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.frmcol.BackColor = System.Drawing.SystemColors.Control
        Me.frmcol.Controls.Add(Me.Button2)
        Me.frmcol.Controls.Add(Me.Button1)
        Me.frmcol.Controls.Add(Me._cominsert_0)
        Me.frmcol.Controls.Add(Me._cominsert_1)
        Me.frmcol.Controls.Add(Me._comref_1)
        Me.frmcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmcol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmcol.Location = New System.Drawing.Point(3, 476)
        Me.frmcol.Name = "frmcol"
        Me.frmcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmcol.Size = New System.Drawing.Size(409, 26)
        Me.frmcol.TabIndex = 9
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(245, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(68, 25)
        Me.Button2.TabIndex = 14
        Me.Button2.Text = "Move Up"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(315, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(81, 25)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Move Down"
        Me.Button1.UseVisualStyleBackColor = True
        '
        '_cominsert_0
        '
        Me._cominsert_0.BackColor = System.Drawing.SystemColors.Control
        Me._cominsert_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._cominsert_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cominsert_0.Location = New System.Drawing.Point(77, 0)
        Me._cominsert_0.Name = "_cominsert_0"
        Me._cominsert_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cominsert_0.Size = New System.Drawing.Size(85, 25)
        Me._cominsert_0.TabIndex = 12
        Me._cominsert_0.Text = "Insert Entry"
        Me._cominsert_0.UseVisualStyleBackColor = True
        '
        '_cominsert_1
        '
        Me._cominsert_1.BackColor = System.Drawing.SystemColors.Control
        Me._cominsert_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._cominsert_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._cominsert_1.Location = New System.Drawing.Point(166, 0)
        Me._cominsert_1.Name = "_cominsert_1"
        Me._cominsert_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._cominsert_1.Size = New System.Drawing.Size(73, 25)
        Me._cominsert_1.TabIndex = 11
        Me._cominsert_1.Text = "Delete Entry"
        Me._cominsert_1.UseVisualStyleBackColor = True
        '
        '_comref_1
        '
        Me._comref_1.BackColor = System.Drawing.SystemColors.Control
        Me._comref_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comref_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comref_1.Location = New System.Drawing.Point(0, 0)
        Me._comref_1.Name = "_comref_1"
        Me._comref_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comref_1.Size = New System.Drawing.Size(75, 25)
        Me._comref_1.TabIndex = 10
        Me._comref_1.Text = "Refresh Cols"
        Me._comref_1.UseVisualStyleBackColor = True
        '
        'xgcols1
        '
        Me.xgcols1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgcols1.DataRowTemplate = Me.drt2
        Me.xgcols1.FixedHeaderRows.Add(Me.ColumnManagerRow2)
        Me.xgcols1.Location = New System.Drawing.Point(3, 0)
        Me.xgcols1.Name = "xgcols1"
        Me.xgcols1.Size = New System.Drawing.Size(403, 470)
        Me.xgcols1.TabIndex = 11
        '
        'ColumnManagerRow2
        '
        Me.ColumnManagerRow2.AllowColumnReorder = False
        Me.ColumnManagerRow2.AllowSort = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(807, 507)
        Me.TabPage1.TabIndex = 3
        Me.TabPage1.Text = "Results"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.xg0)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblmsg)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.xg1)
        Me.SplitContainer2.Size = New System.Drawing.Size(801, 501)
        Me.SplitContainer2.SplitterDistance = 386
        Me.SplitContainer2.TabIndex = 9
        '
        'xg0
        '
        Me.xg0.ContextMenuStrip = Me.ContextMenuStrip1
        Me.xg0.DataRowTemplate = Me.drt3
        Me.xg0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xg0.FixedHeaderRows.Add(Me.ColumnManagerRow3)
        Me.xg0.Location = New System.Drawing.Point(0, 0)
        Me.xg0.Name = "xg0"
        Me.xg0.Size = New System.Drawing.Size(384, 499)
        Me.xg0.TabIndex = 7
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mendet2, Me.ViewToolStripMenuItem, Me.mencopy2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(137, 70)
        '
        'mendet2
        '
        Me.mendet2.Name = "mendet2"
        Me.mendet2.Size = New System.Drawing.Size(136, 22)
        Me.mendet2.Text = "Show Detail"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.ViewToolStripMenuItem.Text = "View Cell"
        '
        'mencopy2
        '
        Me.mencopy2.Name = "mencopy2"
        Me.mencopy2.Size = New System.Drawing.Size(136, 22)
        Me.mencopy2.Text = "Copy "
        '
        'ColumnManagerRow3
        '
        Me.ColumnManagerRow3.AllowColumnReorder = False
        Me.ColumnManagerRow3.AllowSort = False
        '
        'lblmsg
        '
        Me.lblmsg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblmsg.ForeColor = System.Drawing.Color.Blue
        Me.lblmsg.Location = New System.Drawing.Point(3, 11)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(365, 69)
        Me.lblmsg.TabIndex = 8
        Me.lblmsg.Text = resources.GetString("lblmsg.Text")
        '
        'xg1
        '
        Me.xg1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.xg1.DataRowTemplate = Me.drt4
        Me.xg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xg1.FixedHeaderRows.Add(Me.ColumnManagerRow4)
        Me.xg1.Location = New System.Drawing.Point(0, 0)
        Me.xg1.Name = "xg1"
        Me.xg1.Size = New System.Drawing.Size(409, 499)
        Me.xg1.TabIndex = 8
        '
        'ColumnManagerRow4
        '
        Me.ColumnManagerRow4.AllowColumnReorder = False
        Me.ColumnManagerRow4.AllowSort = False
        '
        'frame1
        '
        Me.frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.comhideg)
        Me.frame1.Controls.Add(Me.comshowg)
        Me.frame1.Controls.Add(Me.comcomp)
        Me.frame1.Controls.Add(Me.comexit)
        Me.frame1.Controls.Add(Me.comabort)
        Me.frame1.Controls.Add(Me.comview)
        Me.frame1.Controls.Add(Me.comrunscript)
        Me.frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(8, 576)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(806, 30)
        Me.frame1.TabIndex = 13
        '
        'comhideg
        '
        Me.comhideg.BackColor = System.Drawing.SystemColors.Control
        Me.comhideg.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhideg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhideg.Location = New System.Drawing.Point(578, 2)
        Me.comhideg.Name = "comhideg"
        Me.comhideg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhideg.Size = New System.Drawing.Size(97, 25)
        Me.comhideg.TabIndex = 20
        Me.comhideg.Text = "Hide Results"
        Me.comhideg.UseVisualStyleBackColor = True
        Me.comhideg.Visible = False
        '
        'comshowg
        '
        Me.comshowg.BackColor = System.Drawing.SystemColors.Control
        Me.comshowg.Cursor = System.Windows.Forms.Cursors.Default
        Me.comshowg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comshowg.Location = New System.Drawing.Point(454, 2)
        Me.comshowg.Name = "comshowg"
        Me.comshowg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comshowg.Size = New System.Drawing.Size(97, 25)
        Me.comshowg.TabIndex = 19
        Me.comshowg.Text = "Show Results"
        Me.comshowg.UseVisualStyleBackColor = True
        Me.comshowg.Visible = False
        '
        'comcomp
        '
        Me.comcomp.BackColor = System.Drawing.SystemColors.Control
        Me.comcomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcomp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcomp.Location = New System.Drawing.Point(0, 3)
        Me.comcomp.Name = "comcomp"
        Me.comcomp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcomp.Size = New System.Drawing.Size(97, 25)
        Me.comcomp.TabIndex = 18
        Me.comcomp.Text = "Compare"
        Me.comcomp.UseVisualStyleBackColor = True
        '
        'comexit
        '
        Me.comexit.BackColor = System.Drawing.SystemColors.Control
        Me.comexit.Cursor = System.Windows.Forms.Cursors.Default
        Me.comexit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexit.Location = New System.Drawing.Point(706, 2)
        Me.comexit.Name = "comexit"
        Me.comexit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comexit.Size = New System.Drawing.Size(97, 25)
        Me.comexit.TabIndex = 17
        Me.comexit.Text = "Close"
        Me.comexit.UseVisualStyleBackColor = True
        '
        'comabort
        '
        Me.comabort.BackColor = System.Drawing.SystemColors.Control
        Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
        Me.comabort.Enabled = False
        Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comabort.Location = New System.Drawing.Point(112, 3)
        Me.comabort.Name = "comabort"
        Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comabort.Size = New System.Drawing.Size(97, 25)
        Me.comabort.TabIndex = 16
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = True
        '
        'comview
        '
        Me.comview.BackColor = System.Drawing.SystemColors.Control
        Me.comview.Cursor = System.Windows.Forms.Cursors.Default
        Me.comview.Enabled = False
        Me.comview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comview.Location = New System.Drawing.Point(224, 3)
        Me.comview.Name = "comview"
        Me.comview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comview.Size = New System.Drawing.Size(97, 25)
        Me.comview.TabIndex = 15
        Me.comview.Text = "View Script"
        Me.comview.UseVisualStyleBackColor = True
        '
        'comrunscript
        '
        Me.comrunscript.BackColor = System.Drawing.SystemColors.Control
        Me.comrunscript.Cursor = System.Windows.Forms.Cursors.Default
        Me.comrunscript.Enabled = False
        Me.comrunscript.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comrunscript.Location = New System.Drawing.Point(342, 2)
        Me.comrunscript.Name = "comrunscript"
        Me.comrunscript.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comrunscript.Size = New System.Drawing.Size(97, 25)
        Me.comrunscript.TabIndex = 14
        Me.comrunscript.Text = "Run Script"
        Me.comrunscript.UseVisualStyleBackColor = True
        '
        '_s_1
        '
        Me._s_1.Name = "_s_1"
        Me._s_1.Size = New System.Drawing.Size(130, 22)
        Me._s_1.Tag = "1"
        Me._s_1.Text = "v1"
        '
        '_s_2
        '
        Me._s_2.Name = "_s_2"
        Me._s_2.Size = New System.Drawing.Size(130, 22)
        Me._s_2.Tag = "2"
        Me._s_2.Text = "v2"
        '
        '_s_3
        '
        Me._s_3.Name = "_s_3"
        Me._s_3.Size = New System.Drawing.Size(130, 22)
        Me._s_3.Tag = "3"
        Me._s_3.Text = "v3"
        '
        '_s_4
        '
        Me._s_4.Name = "_s_4"
        Me._s_4.Size = New System.Drawing.Size(130, 22)
        Me._s_4.Tag = "4"
        Me._s_4.Text = "v4"
        '
        '_s_5
        '
        Me._s_5.Name = "_s_5"
        Me._s_5.Size = New System.Drawing.Size(130, 22)
        Me._s_5.Tag = "5"
        Me._s_5.Text = "v5"
        '
        '_s_6
        '
        Me._s_6.Name = "_s_6"
        Me._s_6.Size = New System.Drawing.Size(130, 22)
        Me._s_6.Tag = "6"
        Me._s_6.Text = "v6"
        '
        '_s_7
        '
        Me._s_7.Name = "_s_7"
        Me._s_7.Size = New System.Drawing.Size(130, 22)
        Me._s_7.Tag = "7"
        Me._s_7.Text = "v7"
        '
        '_s_8
        '
        Me._s_8.Name = "_s_8"
        Me._s_8.Size = New System.Drawing.Size(130, 22)
        Me._s_8.Tag = "8"
        Me._s_8.Text = "v8"
        '
        '_s_9
        '
        Me._s_9.Name = "_s_9"
        Me._s_9.Size = New System.Drawing.Size(130, 22)
        Me._s_9.Tag = "9"
        Me._s_9.Text = "v9"
        '
        '_s_10
        '
        Me._s_10.Name = "_s_10"
        Me._s_10.Size = New System.Drawing.Size(130, 22)
        Me._s_10.Tag = "10"
        Me._s_10.Text = "v10"
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mf, Me.mened, Me.menv, Me.menoptions, Me.menht, Me.mengrid})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(835, 24)
        Me.MainMenu1.TabIndex = 14
        '
        'mf
        '
        Me.mf.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menopen, Me.mensave, Me.menview, Me.x, Me.mengprint, Me.tsmenuPrintRight, Me.menclose})
        Me.mf.Name = "mf"
        Me.mf.Size = New System.Drawing.Size(37, 20)
        Me.mf.Text = "&File"
        '
        'menopen
        '
        Me.menopen.Name = "menopen"
        Me.menopen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.menopen.Size = New System.Drawing.Size(243, 22)
        Me.menopen.Text = "Open Compare Options"
        '
        'mensave
        '
        Me.mensave.Name = "mensave"
        Me.mensave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mensave.Size = New System.Drawing.Size(243, 22)
        Me.mensave.Text = "Save Compare Options"
        '
        'menview
        '
        Me.menview.Name = "menview"
        Me.menview.Size = New System.Drawing.Size(243, 22)
        Me.menview.Text = "View Compare Options"
        '
        'x
        '
        Me.x.Name = "x"
        Me.x.Size = New System.Drawing.Size(240, 6)
        '
        'mengprint
        '
        Me.mengprint.Name = "mengprint"
        Me.mengprint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mengprint.Size = New System.Drawing.Size(243, 22)
        Me.mengprint.Text = "Print Left Grid"
        '
        'tsmenuPrintRight
        '
        Me.tsmenuPrintRight.Name = "tsmenuPrintRight"
        Me.tsmenuPrintRight.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.tsmenuPrintRight.Size = New System.Drawing.Size(243, 22)
        Me.tsmenuPrintRight.Text = "Print Right Grid"
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(243, 22)
        Me.menclose.Text = "Close"
        '
        'mened
        '
        Me.mened.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mensellall, Me.mencopy, Me.mennonmatch, Me.ToolStripSeparator2, Me.menexcel})
        Me.mened.Name = "mened"
        Me.mened.Size = New System.Drawing.Size(39, 20)
        Me.mened.Text = "&Edit"
        '
        'mensellall
        '
        Me.mensellall.Name = "mensellall"
        Me.mensellall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mensellall.Size = New System.Drawing.Size(219, 22)
        Me.mensellall.Text = "Select all"
        '
        'mencopy
        '
        Me.mencopy.Name = "mencopy"
        Me.mencopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mencopy.Size = New System.Drawing.Size(219, 22)
        Me.mencopy.Text = "Copy"
        '
        'mennonmatch
        '
        Me.mennonmatch.Name = "mennonmatch"
        Me.mennonmatch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mennonmatch.Size = New System.Drawing.Size(219, 22)
        Me.mennonmatch.Text = "&Find non-matching row"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(216, 6)
        '
        'menexcel
        '
        Me.menexcel.Name = "menexcel"
        Me.menexcel.Size = New System.Drawing.Size(219, 22)
        Me.menexcel.Text = "Export Results to Excel"
        '
        'menv
        '
        Me.menv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menshowD, Me.menshowA, Me.ToolStripSeparator1, Me.mendet})
        Me.menv.Name = "menv"
        Me.menv.Size = New System.Drawing.Size(44, 20)
        Me.menv.Text = "View"
        '
        'menshowD
        '
        Me.menshowD.Name = "menshowD"
        Me.menshowD.Size = New System.Drawing.Size(260, 22)
        Me.menshowD.Text = "Only show rows which are different"
        '
        'menshowA
        '
        Me.menshowA.Name = "menshowA"
        Me.menshowA.Size = New System.Drawing.Size(260, 22)
        Me.menshowA.Text = "Show all rows"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(257, 6)
        '
        'mendet
        '
        Me.mendet.Name = "mendet"
        Me.mendet.Size = New System.Drawing.Size(260, 22)
        Me.mendet.Text = "Show Detail"
        '
        'menoptions
        '
        Me.menoptions.Name = "menoptions"
        Me.menoptions.Size = New System.Drawing.Size(61, 20)
        Me.menoptions.Text = "&Options"
        '
        'menht
        '
        Me.menht.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhelp})
        Me.menht.Name = "menht"
        Me.menht.Size = New System.Drawing.Size(44, 20)
        Me.menht.Text = "&Help"
        '
        'menhelp
        '
        Me.menhelp.Name = "menhelp"
        Me.menhelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.menhelp.Size = New System.Drawing.Size(118, 22)
        Me.menhelp.Text = "H&elp"
        '
        'mengrid
        '
        Me.mengrid.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menviewdata, Me.xx, Me.menvas})
        Me.mengrid.Name = "mengrid"
        Me.mengrid.Size = New System.Drawing.Size(41, 20)
        Me.mengrid.Text = "Grid"
        Me.mengrid.Visible = False
        '
        'menviewdata
        '
        Me.menviewdata.Name = "menviewdata"
        Me.menviewdata.Size = New System.Drawing.Size(115, 22)
        Me.menviewdata.Text = "View"
        '
        'xx
        '
        Me.xx.Name = "xx"
        Me.xx.Size = New System.Drawing.Size(112, 6)
        Me.xx.Visible = False
        '
        'menvas
        '
        Me.menvas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._s_1, Me._s_2, Me._s_3, Me._s_4, Me._s_5, Me._s_6, Me._s_7, Me._s_8, Me._s_9, Me._s_10, Me.vd, Me.mencust})
        Me.menvas.Name = "menvas"
        Me.menvas.Size = New System.Drawing.Size(115, 22)
        Me.menvas.Text = "View As"
        Me.menvas.Visible = False
        '
        'vd
        '
        Me.vd.Name = "vd"
        Me.vd.Size = New System.Drawing.Size(127, 6)
        '
        'mencust
        '
        Me.mencust.Name = "mencust"
        Me.mencust.Size = New System.Drawing.Size(130, 22)
        Me.mencust.Text = "Customize"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 610)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(835, 22)
        Me.statmsg.TabIndex = 15
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(820, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_comsel_0
        '
        Me._comsel_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._comsel_0.BackColor = System.Drawing.SystemColors.Control
        Me._comsel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comsel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comsel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comsel_0.Location = New System.Drawing.Point(609, 15)
        Me._comsel_0.Name = "_comsel_0"
        Me._comsel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comsel_0.Size = New System.Drawing.Size(25, 19)
        Me._comsel_0.TabIndex = 23
        Me._comsel_0.UseVisualStyleBackColor = True
        '
        'dbadatacomp
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(835, 632)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.ss)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.frame1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(11, 57)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "dbadatacomp"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Data Compare"
        Me.ss.ResumeLayout(False)
        Me._ss_TabPage0.ResumeLayout(False)
        Me.FramePlus3.ResumeLayout(False)
        Me.FramePlus3.PerformLayout()
        Me.gbcomp.ResumeLayout(False)
        Me.gbcomp.PerformLayout()
        Me.pnlcomp.ResumeLayout(False)
        Me.pnlcomp.PerformLayout()
        Me.gbcompto.ResumeLayout(False)
        Me.gbcompto.PerformLayout()
        Me.pnlcompto.ResumeLayout(False)
        Me.pnlcompto.PerformLayout()
        Me.FramePlus2.ResumeLayout(False)
        Me.FramePlus2.PerformLayout()
        Me.tpscript.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.fpsec.ResumeLayout(False)
        Me.fpsec.PerformLayout()
        Me.FramePlus1.ResumeLayout(False)
        Me.FramePlus1.PerformLayout()
        Me._ss_TabPage1.ResumeLayout(False)
        Me.gbexcel.ResumeLayout(False)
        Me.gbexcel.PerformLayout()
        Me.gpbomask.ResumeLayout(False)
        Me.gpbomask.PerformLayout()
        Me.fpdiff.ResumeLayout(False)
        Me.fpdiff.PerformLayout()
        Me.fptwo.ResumeLayout(False)
        Me.fptwo.PerformLayout()
        Me._ss_TabPage2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.frmcol2.ResumeLayout(False)
        CType(Me.xgcols0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.drt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmcol.ResumeLayout(False)
        CType(Me.xgcols1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.drt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.xg0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.drt3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xg1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.drt4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frame1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
