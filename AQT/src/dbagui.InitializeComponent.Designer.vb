Partial Class dbagui
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.comwnew = New System.Windows.Forms.Button
        Me.comwdel = New System.Windows.Forms.Button
        Me.comwmod = New System.Windows.Forms.Button
        Me.comwup = New System.Windows.Forms.Button
        Me.comwdown = New System.Windows.Forms.Button
        Me.comabort = New System.Windows.Forms.Button
        Me.statmsgp = New System.Windows.Forms.StatusStrip
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.statunion = New System.Windows.Forms.ToolStripStatusLabel
        Me.statdb = New System.Windows.Forms.ToolStripStatusLabel
        Me.sstab = New System.Windows.Forms.TabControl
        Me._sstab_TabPage0 = New System.Windows.Forms.TabPage
        Me.pictgui = New System.Windows.Forms.Panel
        Me.mentab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mennewtab = New System.Windows.Forms.ToolStripMenuItem
        Me.menaddr = New System.Windows.Forms.ToolStripMenuItem
        Me.mentabe = New System.Windows.Forms.ToolStripMenuItem
        Me.lblmsg = New System.Windows.Forms.Label
        Me.bscroll = New System.Windows.Forms.Button
        Me._sstab_TabPage1 = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnresetwith = New System.Windows.Forms.Button
        Me.btneditwith = New System.Windows.Forms.Button
        Me.comexpedqb = New System.Windows.Forms.Button
        Me.comexpqb = New System.Windows.Forms.Button
        Me.comnewtab = New System.Windows.Forms.Button
        Me.comexpr = New System.Windows.Forms.Button
        Me.comexpnew = New System.Windows.Forms.Button
        Me.comdeltab = New System.Windows.Forms.Button
        Me.xgjoins = New Xceed.Grid.GridControl
        Me.xgjoin_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow
        Me.xgtabs = New Xceed.Grid.GridControl
        Me.xgtabs_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
        Me.frmjoin = New System.Windows.Forms.Panel
        Me.comjdel = New System.Windows.Forms.Button
        Me.commodjoin = New System.Windows.Forms.Button
        Me.comnewjoin = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me._sstab_TabPage2 = New System.Windows.Forms.TabPage
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.cmbtabs = New System.Windows.Forms.ComboBox
        Me.lstcols = New System.Windows.Forms.CheckedListBox
        Me.frmsel = New System.Windows.Forms.Panel
        Me.txtcolfilter = New System.Windows.Forms.TextBox
        Me.chksortcols = New System.Windows.Forms.CheckBox
        Me.comselnone = New System.Windows.Forms.Button
        Me.comselall = New System.Windows.Forms.Button
        Me.chkallclause = New System.Windows.Forms.CheckBox
        Me.chkdesc = New System.Windows.Forms.CheckBox
        Me.chktypes = New System.Windows.Forms.CheckBox
        Me.chksumm = New System.Windows.Forms.CheckBox
        Me.chkdistinct = New System.Windows.Forms.CheckBox
        Me.xgcols = New Xceed.Grid.GridControl
        Me.xgcols_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow3 = New Xceed.Grid.ColumnManagerRow
        Me.frmcols = New System.Windows.Forms.Panel
        Me.comcoldown = New System.Windows.Forms.Button
        Me.comcolup = New System.Windows.Forms.Button
        Me.commodcol = New System.Windows.Forms.Button
        Me.comdelcol = New System.Windows.Forms.Button
        Me.comnewcol = New System.Windows.Forms.Button
        Me._sstab_TabPage3 = New System.Windows.Forms.TabPage
        Me.frmw = New System.Windows.Forms.Panel
        Me.frmhaving = New System.Windows.Forms.GroupBox
        Me._comgroupexp_1 = New System.Windows.Forms.Button
        Me._opthaving_1 = New System.Windows.Forms.RadioButton
        Me._opthaving_0 = New System.Windows.Forms.RadioButton
        Me.chkwnum = New System.Windows.Forms.CheckBox
        Me.xgwhere = New Xceed.Grid.GridControl
        Me.xgwhere_drt = New Xceed.Grid.DataRow
        Me.xgw_cmr = New Xceed.Grid.ColumnManagerRow
        Me.txtwhere = New System.Windows.Forms.TextBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.scunion = New System.Windows.Forms.SplitContainer
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnundown = New System.Windows.Forms.Button
        Me.btnunup = New System.Windows.Forms.Button
        Me.btnungoto = New System.Windows.Forms.Button
        Me.btnUnRBrakD = New System.Windows.Forms.Button
        Me.btnUnRBrak = New System.Windows.Forms.Button
        Me.btnUnLBrakD = New System.Windows.Forms.Button
        Me.btnUnLBrakI = New System.Windows.Forms.Button
        Me.btnUnDel = New System.Windows.Forms.Button
        Me.btnUnAddFile = New System.Windows.Forms.Button
        Me.btnUnAdd = New System.Windows.Forms.Button
        Me.Label12 = New System.Windows.Forms.Label
        Me.xgunion = New Xceed.Grid.GridControl
        Me.xgunion_drt = New Xceed.Grid.DataRow
        Me.cmrunion = New Xceed.Grid.ColumnManagerRow
        Me.lblunioncols = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.xgunioncols = New Xceed.Grid.GridControl
        Me.cmrunioncols = New Xceed.Grid.ColumnManagerRow
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.gpcomm = New System.Windows.Forms.GroupBox
        Me.chkcomm = New System.Windows.Forms.CheckBox
        Me.lblcomm = New System.Windows.Forms.Label
        Me.txtcomm = New System.Windows.Forms.TextBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtinitial = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtfetch = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txttop = New System.Windows.Forms.TextBox
        Me.chktop = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkviewcol = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkwith_collist = New System.Windows.Forms.CheckBox
        Me.chk_use_with = New System.Windows.Forms.CheckBox
        Me.chk_type_sel = New System.Windows.Forms.CheckBox
        Me.txtviewname = New System.Windows.Forms.TextBox
        Me.txtselinto = New System.Windows.Forms.TextBox
        Me.txtwrapper = New System.Windows.Forms.TextBox
        Me.chk_type_selinto = New System.Windows.Forms.CheckBox
        Me.chk_type_view = New System.Windows.Forms.CheckBox
        Me.chk_type_other = New System.Windows.Forms.CheckBox
        Me._sstab_TabPage4 = New System.Windows.Forms.TabPage
        Me.fpopt0 = New System.Windows.Forms.GroupBox
        Me.chkformcase = New System.Windows.Forms.CheckBox
        Me.chkcommacols = New System.Windows.Forms.CheckBox
        Me._comlinb_0 = New System.Windows.Forms.Button
        Me._comlinb_1 = New System.Windows.Forms.Button
        Me.FramePlus3 = New System.Windows.Forms.GroupBox
        Me._optbcol_0 = New System.Windows.Forms.RadioButton
        Me._optbcol_1 = New System.Windows.Forms.RadioButton
        Me._optbcol_2 = New System.Windows.Forms.RadioButton
        Me.FramePlus2 = New System.Windows.Forms.GroupBox
        Me.chkbon = New System.Windows.Forms.CheckBox
        Me.chkbkey = New System.Windows.Forms.CheckBox
        Me.chkbwhere = New System.Windows.Forms.CheckBox
        Me.chkbtab = New System.Windows.Forms.CheckBox
        Me.fpopt4 = New System.Windows.Forms.GroupBox
        Me.vsoff1 = New System.Windows.Forms.VScrollBar
        Me.vsoff0 = New System.Windows.Forms.VScrollBar
        Me.txtoff1 = New System.Windows.Forms.TextBox
        Me.txtoff0 = New System.Windows.Forms.TextBox
        Me.vstabid1 = New System.Windows.Forms.VScrollBar
        Me.txttabid1 = New System.Windows.Forms.TextBox
        Me._opttabid_4 = New System.Windows.Forms.RadioButton
        Me.vstabid0 = New System.Windows.Forms.VScrollBar
        Me._opttabid_3 = New System.Windows.Forms.RadioButton
        Me._opttabid_0 = New System.Windows.Forms.RadioButton
        Me.txttabid0 = New System.Windows.Forms.TextBox
        Me._opttabid_1 = New System.Windows.Forms.RadioButton
        Me._opttabid_2 = New System.Windows.Forms.RadioButton
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.fpopt2 = New System.Windows.Forms.GroupBox
        Me.FramePlus4 = New System.Windows.Forms.GroupBox
        Me._optinnerjoin_0 = New System.Windows.Forms.RadioButton
        Me._optinnerjoin_1 = New System.Windows.Forms.RadioButton
        Me.FramePlus1 = New System.Windows.Forms.GroupBox
        Me._optouterjoin_0 = New System.Windows.Forms.RadioButton
        Me._optouterjoin_1 = New System.Windows.Forms.RadioButton
        Me.fpopt5 = New System.Windows.Forms.GroupBox
        Me.FramePlus9 = New System.Windows.Forms.GroupBox
        Me._optgroupname_0 = New System.Windows.Forms.RadioButton
        Me._optgroupname_1 = New System.Windows.Forms.RadioButton
        Me._optgroupname_2 = New System.Windows.Forms.RadioButton
        Me.FramePlus8 = New System.Windows.Forms.GroupBox
        Me._optordname_0 = New System.Windows.Forms.RadioButton
        Me._optordname_1 = New System.Windows.Forms.RadioButton
        Me._optordname_2 = New System.Windows.Forms.RadioButton
        Me.tvopt = New System.Windows.Forms.TreeView
        Me.comsave = New System.Windows.Forms.Button
        Me.comdef = New System.Windows.Forms.Button
        Me.fpopt3 = New System.Windows.Forms.GroupBox
        Me.FramePlus5 = New System.Windows.Forms.GroupBox
        Me._optcolcase_0 = New System.Windows.Forms.RadioButton
        Me._optcolcase_3 = New System.Windows.Forms.RadioButton
        Me._optcolcase_2 = New System.Windows.Forms.RadioButton
        Me._optcolcase_1 = New System.Windows.Forms.RadioButton
        Me.FramePlus7 = New System.Windows.Forms.GroupBox
        Me._optkeycase_0 = New System.Windows.Forms.RadioButton
        Me._optkeycase_1 = New System.Windows.Forms.RadioButton
        Me._optkeycase_2 = New System.Windows.Forms.RadioButton
        Me.FramePlus6 = New System.Windows.Forms.GroupBox
        Me._opttabcase_0 = New System.Windows.Forms.RadioButton
        Me._opttabcase_3 = New System.Windows.Forms.RadioButton
        Me._opttabcase_2 = New System.Windows.Forms.RadioButton
        Me._opttabcase_1 = New System.Windows.Forms.RadioButton
        Me.fpopt1 = New System.Windows.Forms.GroupBox
        Me.chkshowcorrelfirst = New System.Windows.Forms.CheckBox
        Me.chkQualCol = New System.Windows.Forms.CheckBox
        Me.chkAS = New System.Windows.Forms.CheckBox
        Me.chkselast = New System.Windows.Forms.CheckBox
        Me.chkqual = New System.Windows.Forms.CheckBox
        Me.chkqualcase = New System.Windows.Forms.CheckBox
        Me.chksavepos = New System.Windows.Forms.CheckBox
        Me.chknewcols = New System.Windows.Forms.CheckBox
        Me.chksortcol = New System.Windows.Forms.CheckBox
        Me.txtsqlheight = New System.Windows.Forms.TextBox
        Me.txtsqlwidth = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Picture1 = New System.Windows.Forms.PictureBox
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.txtsql = New System.Windows.Forms.TextBox
        Me._menjt_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._menjt_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._menjt_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._menjt_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.menrun = New System.Windows.Forms.ToolStripMenuItem
        Me.mensynt = New System.Windows.Forms.ToolStripMenuItem
        Me.menexport = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.menfile = New System.Windows.Forms.ToolStripMenuItem
        Me.menconn = New System.Windows.Forms.ToolStripMenuItem
        Me.menopen = New System.Windows.Forms.ToolStripMenuItem
        Me.menreopen = New System.Windows.Forms.ToolStripMenuItem
        Me.mensave = New System.Windows.Forms.ToolStripMenuItem
        Me.mensaveas = New System.Windows.Forms.ToolStripMenuItem
        Me.x2 = New System.Windows.Forms.ToolStripSeparator
        Me.mensend = New System.Windows.Forms.ToolStripMenuItem
        Me.mensql = New System.Windows.Forms.ToolStripMenuItem
        Me.mensqlp = New System.Windows.Forms.ToolStripMenuItem
        Me.mencopyc = New System.Windows.Forms.ToolStripMenuItem
        Me.x6 = New System.Windows.Forms.ToolStripSeparator
        Me.mennew = New System.Windows.Forms.ToolStripMenuItem
        Me.x7 = New System.Windows.Forms.ToolStripSeparator
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem
        Me.menv = New System.Windows.Forms.ToolStripMenuItem
        Me.mendispres = New System.Windows.Forms.ToolStripMenuItem
        Me.mencleargrids = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menshortcut = New System.Windows.Forms.ToolStripMenuItem
        Me.menquery = New System.Windows.Forms.ToolStripMenuItem
        Me.menruna = New System.Windows.Forms.ToolStripMenuItem
        Me.menrefG = New System.Windows.Forms.ToolStripMenuItem
        Me.mentabt = New System.Windows.Forms.ToolStripMenuItem
        Me.mentabadd = New System.Windows.Forms.ToolStripMenuItem
        Me.mentabrel = New System.Windows.Forms.ToolStripMenuItem
        Me.mentabtype = New System.Windows.Forms.ToolStripMenuItem
        Me.mencache = New System.Windows.Forms.ToolStripMenuItem
        Me.menunion = New System.Windows.Forms.ToolStripMenuItem
        Me.menunprev = New System.Windows.Forms.ToolStripMenuItem
        Me.menunnext = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.menunadd = New System.Windows.Forms.ToolStripMenuItem
        Me.menunrem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.menunsql = New System.Windows.Forms.ToolStripMenuItem
        Me.menopt = New System.Windows.Forms.ToolStripMenuItem
        Me.xx = New System.Windows.Forms.ToolStripMenuItem
        Me.menresults = New System.Windows.Forms.ToolStripMenuItem
        Me.menhelpt = New System.Windows.Forms.ToolStripMenuItem
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem
        Me.xy = New System.Windows.Forms.ToolStripSeparator
        Me.menassist = New System.Windows.Forms.ToolStripMenuItem
        Me.mentbcust = New System.Windows.Forms.ToolStripMenuItem
        Me.menjoindet = New System.Windows.Forms.ToolStripMenuItem
        Me.menjoindel = New System.Windows.Forms.ToolStripMenuItem
        Me.menjdelim = New System.Windows.Forms.ToolStripSeparator
        Me.menremem = New System.Windows.Forms.ToolStripMenuItem
        Me.y = New System.Windows.Forms.ToolStripSeparator
        Me.sc = New System.Windows.Forms.SplitContainer
        Me.tc = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.menj = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ts = New System.Windows.Forms.ToolStrip
        Me.mentcust = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ConGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.conXglAll = New System.Windows.Forms.ToolStripMenuItem
        Me.conXgCol = New System.Windows.Forms.ToolStripMenuItem
        Me.conXgRow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menrownum = New System.Windows.Forms.ToolStripMenuItem
        Me.mengby = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.conXgCell = New System.Windows.Forms.ToolStripMenuItem
        Me.SumCellsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.CopyToDataDisplayWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mentotals = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.menref = New System.Windows.Forms.ToolStripMenuItem
        Me.menrevert = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.menrename = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.statmsgp.SuspendLayout()
        Me.sstab.SuspendLayout()
        Me._sstab_TabPage0.SuspendLayout()
        Me.pictgui.SuspendLayout()
        Me.mentab.SuspendLayout()
        Me._sstab_TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.xgjoins, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgjoin_drt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgtabs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgtabs_drt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmjoin.SuspendLayout()
        Me._sstab_TabPage2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.frmsel.SuspendLayout()
        CType(Me.xgcols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgcols_drt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmcols.SuspendLayout()
        Me._sstab_TabPage3.SuspendLayout()
        Me.frmw.SuspendLayout()
        Me.frmhaving.SuspendLayout()
        CType(Me.xgwhere, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgwhere_drt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgw_cmr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.scunion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scunion.Panel1.SuspendLayout()
        Me.scunion.Panel2.SuspendLayout()
        Me.scunion.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.xgunion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgunion_drt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmrunion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgunioncols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmrunioncols, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.gpcomm.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me._sstab_TabPage4.SuspendLayout()
        Me.fpopt0.SuspendLayout()
        Me.FramePlus3.SuspendLayout()
        Me.FramePlus2.SuspendLayout()
        Me.fpopt4.SuspendLayout()
        Me.fpopt2.SuspendLayout()
        Me.FramePlus4.SuspendLayout()
        Me.FramePlus1.SuspendLayout()
        Me.fpopt5.SuspendLayout()
        Me.FramePlus9.SuspendLayout()
        Me.FramePlus8.SuspendLayout()
        Me.fpopt3.SuspendLayout()
        Me.FramePlus5.SuspendLayout()
        Me.FramePlus7.SuspendLayout()
        Me.FramePlus6.SuspendLayout()
        Me.fpopt1.SuspendLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        CType(Me.sc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.Panel2.SuspendLayout()
        Me.sc.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.menj.SuspendLayout()
        Me.mentcust.SuspendLayout()
        Me.ConGrid.SuspendLayout()
        Me.SuspendLayout()
        '
        'comwnew
        '
        Me.comwnew.BackColor = System.Drawing.SystemColors.Control
        Me.comwnew.Cursor = System.Windows.Forms.Cursors.Default
        Me.comwnew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comwnew.Location = New System.Drawing.Point(3, 11)
        Me.comwnew.Name = "comwnew"
        Me.comwnew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comwnew.Size = New System.Drawing.Size(60, 25)
        Me.comwnew.TabIndex = 134
        Me.comwnew.Text = "New"
        Me.ToolTip1.SetToolTip(Me.comwnew, "Add new Where clause")
        Me.comwnew.UseVisualStyleBackColor = True
        '
        'comwdel
        '
        Me.comwdel.BackColor = System.Drawing.SystemColors.Control
        Me.comwdel.Cursor = System.Windows.Forms.Cursors.Default
        Me.comwdel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comwdel.Location = New System.Drawing.Point(130, 11)
        Me.comwdel.Name = "comwdel"
        Me.comwdel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comwdel.Size = New System.Drawing.Size(60, 25)
        Me.comwdel.TabIndex = 133
        Me.comwdel.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.comwdel, "Delete Where clause")
        Me.comwdel.UseVisualStyleBackColor = True
        '
        'comwmod
        '
        Me.comwmod.BackColor = System.Drawing.SystemColors.Control
        Me.comwmod.Cursor = System.Windows.Forms.Cursors.Default
        Me.comwmod.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comwmod.Location = New System.Drawing.Point(66, 11)
        Me.comwmod.Name = "comwmod"
        Me.comwmod.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comwmod.Size = New System.Drawing.Size(60, 25)
        Me.comwmod.TabIndex = 132
        Me.comwmod.Text = "Modify"
        Me.ToolTip1.SetToolTip(Me.comwmod, "Modify Where clause")
        Me.comwmod.UseVisualStyleBackColor = True
        '
        'comwup
        '
        Me.comwup.BackColor = System.Drawing.SystemColors.Control
        Me.comwup.Cursor = System.Windows.Forms.Cursors.Default
        Me.comwup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comwup.Location = New System.Drawing.Point(196, 11)
        Me.comwup.Name = "comwup"
        Me.comwup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comwup.Size = New System.Drawing.Size(62, 25)
        Me.comwup.TabIndex = 137
        Me.comwup.Text = "Move Up"
        Me.ToolTip1.SetToolTip(Me.comwup, "Delete Where clause")
        Me.comwup.UseVisualStyleBackColor = True
        '
        'comwdown
        '
        Me.comwdown.BackColor = System.Drawing.SystemColors.Control
        Me.comwdown.Cursor = System.Windows.Forms.Cursors.Default
        Me.comwdown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comwdown.Location = New System.Drawing.Point(264, 11)
        Me.comwdown.Name = "comwdown"
        Me.comwdown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comwdown.Size = New System.Drawing.Size(73, 25)
        Me.comwdown.TabIndex = 138
        Me.comwdown.Text = "Move Down"
        Me.ToolTip1.SetToolTip(Me.comwdown, "Delete Where clause")
        Me.comwdown.UseVisualStyleBackColor = True
        '
        'comabort
        '
        Me.comabort.BackColor = System.Drawing.SystemColors.Control
        Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
        Me.comabort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comabort.Enabled = False
        Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comabort.Location = New System.Drawing.Point(631, 0)
        Me.comabort.Name = "comabort"
        Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comabort.Size = New System.Drawing.Size(54, 17)
        Me.comabort.TabIndex = 140
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = False
        '
        'statmsgp
        '
        Me.statmsgp.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg, Me.statunion, Me.statdb})
        Me.statmsgp.Location = New System.Drawing.Point(0, 673)
        Me.statmsgp.Name = "statmsgp"
        Me.statmsgp.Size = New System.Drawing.Size(989, 22)
        Me.statmsgp.TabIndex = 16
        '
        'statmsg
        '
        Me.statmsg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(966, 17)
        Me.statmsg.Spring = True
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statunion
        '
        Me.statunion.BackColor = System.Drawing.Color.White
        Me.statunion.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.statunion.Name = "statunion"
        Me.statunion.Size = New System.Drawing.Size(4, 17)
        '
        'statdb
        '
        Me.statdb.BackColor = System.Drawing.Color.White
        Me.statdb.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Left
        Me.statdb.Name = "statdb"
        Me.statdb.Size = New System.Drawing.Size(4, 17)
        '
        'sstab
        '
        Me.sstab.Controls.Add(Me._sstab_TabPage0)
        Me.sstab.Controls.Add(Me._sstab_TabPage1)
        Me.sstab.Controls.Add(Me._sstab_TabPage2)
        Me.sstab.Controls.Add(Me._sstab_TabPage3)
        Me.sstab.Controls.Add(Me.TabPage2)
        Me.sstab.Controls.Add(Me.TabPage3)
        Me.sstab.Controls.Add(Me._sstab_TabPage4)
        Me.sstab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sstab.ItemSize = New System.Drawing.Size(42, 15)
        Me.sstab.Location = New System.Drawing.Point(0, 0)
        Me.sstab.Name = "sstab"
        Me.sstab.SelectedIndex = 4
        Me.sstab.Size = New System.Drawing.Size(972, 425)
        Me.sstab.TabIndex = 0
        '
        '_sstab_TabPage0
        '
        Me._sstab_TabPage0.Controls.Add(Me.pictgui)
        Me._sstab_TabPage0.Location = New System.Drawing.Point(4, 19)
        Me._sstab_TabPage0.Name = "_sstab_TabPage0"
        Me._sstab_TabPage0.Size = New System.Drawing.Size(964, 402)
        Me._sstab_TabPage0.TabIndex = 0
        Me._sstab_TabPage0.Text = "Gui"
        '
        'pictgui
        '
        Me.pictgui.AutoScroll = True
        Me.pictgui.BackColor = System.Drawing.SystemColors.Window
        Me.pictgui.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pictgui.ContextMenuStrip = Me.mentab
        Me.pictgui.Controls.Add(Me.lblmsg)
        Me.pictgui.Controls.Add(Me.bscroll)
        Me.pictgui.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pictgui.ForeColor = System.Drawing.Color.Black
        Me.pictgui.Location = New System.Drawing.Point(0, 0)
        Me.pictgui.Name = "pictgui"
        Me.pictgui.Size = New System.Drawing.Size(964, 402)
        Me.pictgui.TabIndex = 4
        '
        'mentab
        '
        Me.mentab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mennewtab, Me.menaddr, Me.mentabe})
        Me.mentab.Name = "ContextMenuStrip1"
        Me.mentab.Size = New System.Drawing.Size(185, 70)
        '
        'mennewtab
        '
        Me.mennewtab.Name = "mennewtab"
        Me.mennewtab.Size = New System.Drawing.Size(184, 22)
        Me.mennewtab.Text = "Add Table"
        '
        'menaddr
        '
        Me.menaddr.Name = "menaddr"
        Me.menaddr.Size = New System.Drawing.Size(184, 22)
        Me.menaddr.Text = "Add all related tables"
        '
        'mentabe
        '
        Me.mentabe.Name = "mentabe"
        Me.mentabe.Size = New System.Drawing.Size(184, 22)
        Me.mentabe.Text = "Enter table name"
        '
        'lblmsg
        '
        Me.lblmsg.AutoSize = True
        Me.lblmsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblmsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblmsg.Location = New System.Drawing.Point(72, 207)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(47, 15)
        Me.lblmsg.TabIndex = 1
        Me.lblmsg.Text = "Label17"
        Me.lblmsg.Visible = False
        '
        'bscroll
        '
        Me.bscroll.Location = New System.Drawing.Point(342, 190)
        Me.bscroll.Name = "bscroll"
        Me.bscroll.Size = New System.Drawing.Size(21, 14)
        Me.bscroll.TabIndex = 0
        Me.bscroll.UseVisualStyleBackColor = True
        Me.bscroll.Visible = False
        '
        '_sstab_TabPage1
        '
        Me._sstab_TabPage1.Controls.Add(Me.Panel1)
        Me._sstab_TabPage1.Controls.Add(Me.xgjoins)
        Me._sstab_TabPage1.Controls.Add(Me.xgtabs)
        Me._sstab_TabPage1.Controls.Add(Me.frmjoin)
        Me._sstab_TabPage1.Controls.Add(Me.Label2)
        Me._sstab_TabPage1.Controls.Add(Me.Label1)
        Me._sstab_TabPage1.Location = New System.Drawing.Point(4, 19)
        Me._sstab_TabPage1.Name = "_sstab_TabPage1"
        Me._sstab_TabPage1.Size = New System.Drawing.Size(964, 402)
        Me._sstab_TabPage1.TabIndex = 1
        Me._sstab_TabPage1.Text = "Tables / Joins"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnresetwith)
        Me.Panel1.Controls.Add(Me.btneditwith)
        Me.Panel1.Controls.Add(Me.comexpedqb)
        Me.Panel1.Controls.Add(Me.comexpqb)
        Me.Panel1.Controls.Add(Me.comnewtab)
        Me.Panel1.Controls.Add(Me.comexpr)
        Me.Panel1.Controls.Add(Me.comexpnew)
        Me.Panel1.Controls.Add(Me.comdeltab)
        Me.Panel1.Location = New System.Drawing.Point(63, 138)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(805, 30)
        Me.Panel1.TabIndex = 117
        '
        'btnresetwith
        '
        Me.btnresetwith.BackColor = System.Drawing.SystemColors.Control
        Me.btnresetwith.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnresetwith.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnresetwith.Location = New System.Drawing.Point(680, 3)
        Me.btnresetwith.Name = "btnresetwith"
        Me.btnresetwith.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnresetwith.Size = New System.Drawing.Size(104, 25)
        Me.btnresetwith.TabIndex = 24
        Me.btnresetwith.Text = "Reset WITH cols"
        Me.btnresetwith.UseVisualStyleBackColor = True
        '
        'btneditwith
        '
        Me.btneditwith.BackColor = System.Drawing.SystemColors.Control
        Me.btneditwith.Cursor = System.Windows.Forms.Cursors.Default
        Me.btneditwith.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btneditwith.Location = New System.Drawing.Point(567, 3)
        Me.btneditwith.Name = "btneditwith"
        Me.btneditwith.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btneditwith.Size = New System.Drawing.Size(104, 25)
        Me.btneditwith.TabIndex = 23
        Me.btneditwith.Text = "Edit WITH cols"
        Me.btneditwith.UseVisualStyleBackColor = True
        '
        'comexpedqb
        '
        Me.comexpedqb.BackColor = System.Drawing.SystemColors.Control
        Me.comexpedqb.Cursor = System.Windows.Forms.Cursors.Default
        Me.comexpedqb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexpedqb.Location = New System.Drawing.Point(464, 3)
        Me.comexpedqb.Name = "comexpedqb"
        Me.comexpedqb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comexpedqb.Size = New System.Drawing.Size(93, 25)
        Me.comexpedqb.TabIndex = 22
        Me.comexpedqb.Text = "Edit Expr in QB"
        Me.comexpedqb.UseVisualStyleBackColor = True
        '
        'comexpqb
        '
        Me.comexpqb.BackColor = System.Drawing.SystemColors.Control
        Me.comexpqb.Cursor = System.Windows.Forms.Cursors.Default
        Me.comexpqb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexpqb.Location = New System.Drawing.Point(270, 3)
        Me.comexpqb.Name = "comexpqb"
        Me.comexpqb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comexpqb.Size = New System.Drawing.Size(103, 25)
        Me.comexpqb.TabIndex = 21
        Me.comexpqb.Text = "New Expr (in QB)"
        Me.comexpqb.UseVisualStyleBackColor = True
        '
        'comnewtab
        '
        Me.comnewtab.BackColor = System.Drawing.SystemColors.Control
        Me.comnewtab.Cursor = System.Windows.Forms.Cursors.Default
        Me.comnewtab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comnewtab.Location = New System.Drawing.Point(3, 3)
        Me.comnewtab.Name = "comnewtab"
        Me.comnewtab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comnewtab.Size = New System.Drawing.Size(73, 25)
        Me.comnewtab.TabIndex = 10
        Me.comnewtab.Text = "New Table"
        Me.comnewtab.UseVisualStyleBackColor = True
        '
        'comexpr
        '
        Me.comexpr.BackColor = System.Drawing.SystemColors.Control
        Me.comexpr.Cursor = System.Windows.Forms.Cursors.Default
        Me.comexpr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexpr.Location = New System.Drawing.Point(380, 3)
        Me.comexpr.Name = "comexpr"
        Me.comexpr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comexpr.Size = New System.Drawing.Size(75, 25)
        Me.comexpr.TabIndex = 19
        Me.comexpr.Text = "Edit Expr"
        Me.comexpr.UseVisualStyleBackColor = True
        '
        'comexpnew
        '
        Me.comexpnew.BackColor = System.Drawing.SystemColors.Control
        Me.comexpnew.Cursor = System.Windows.Forms.Cursors.Default
        Me.comexpnew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexpnew.Location = New System.Drawing.Point(179, 3)
        Me.comexpnew.Name = "comexpnew"
        Me.comexpnew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comexpnew.Size = New System.Drawing.Size(84, 25)
        Me.comexpnew.TabIndex = 20
        Me.comexpnew.Text = "New Expr"
        Me.comexpnew.UseVisualStyleBackColor = True
        '
        'comdeltab
        '
        Me.comdeltab.BackColor = System.Drawing.SystemColors.Control
        Me.comdeltab.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdeltab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdeltab.Location = New System.Drawing.Point(94, 3)
        Me.comdeltab.Name = "comdeltab"
        Me.comdeltab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdeltab.Size = New System.Drawing.Size(64, 25)
        Me.comdeltab.TabIndex = 11
        Me.comdeltab.Text = "Delete"
        Me.comdeltab.UseVisualStyleBackColor = True
        '
        'xgjoins
        '
        Me.xgjoins.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgjoins.DataRowTemplate = Me.xgjoin_drt
        Me.xgjoins.FixedHeaderRows.Add(Me.ColumnManagerRow2)
        Me.xgjoins.Location = New System.Drawing.Point(63, 187)
        Me.xgjoins.Name = "xgjoins"
        Me.xgjoins.Size = New System.Drawing.Size(880, 167)
        Me.xgjoins.TabIndex = 116
        '
        'xgtabs
        '
        Me.xgtabs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgtabs.DataRowTemplate = Me.xgtabs_drt
        Me.xgtabs.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgtabs.Location = New System.Drawing.Point(63, 9)
        Me.xgtabs.Name = "xgtabs"
        Me.xgtabs.Size = New System.Drawing.Size(880, 123)
        Me.xgtabs.TabIndex = 115
        '
        'frmjoin
        '
        Me.frmjoin.BackColor = System.Drawing.SystemColors.Control
        Me.frmjoin.Controls.Add(Me.comjdel)
        Me.frmjoin.Controls.Add(Me.commodjoin)
        Me.frmjoin.Controls.Add(Me.comnewjoin)
        Me.frmjoin.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmjoin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmjoin.Location = New System.Drawing.Point(63, 360)
        Me.frmjoin.Name = "frmjoin"
        Me.frmjoin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmjoin.Size = New System.Drawing.Size(472, 26)
        Me.frmjoin.TabIndex = 114
        Me.frmjoin.Text = "FramePlus10"
        '
        'comjdel
        '
        Me.comjdel.BackColor = System.Drawing.SystemColors.Control
        Me.comjdel.Cursor = System.Windows.Forms.Cursors.Default
        Me.comjdel.Enabled = False
        Me.comjdel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comjdel.Location = New System.Drawing.Point(158, 0)
        Me.comjdel.Name = "comjdel"
        Me.comjdel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comjdel.Size = New System.Drawing.Size(73, 25)
        Me.comjdel.TabIndex = 117
        Me.comjdel.Text = "Delete"
        Me.comjdel.UseVisualStyleBackColor = True
        '
        'commodjoin
        '
        Me.commodjoin.BackColor = System.Drawing.SystemColors.Control
        Me.commodjoin.Cursor = System.Windows.Forms.Cursors.Default
        Me.commodjoin.Enabled = False
        Me.commodjoin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.commodjoin.Location = New System.Drawing.Point(79, 0)
        Me.commodjoin.Name = "commodjoin"
        Me.commodjoin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.commodjoin.Size = New System.Drawing.Size(73, 25)
        Me.commodjoin.TabIndex = 116
        Me.commodjoin.Text = "Modify"
        Me.commodjoin.UseVisualStyleBackColor = True
        '
        'comnewjoin
        '
        Me.comnewjoin.BackColor = System.Drawing.SystemColors.Control
        Me.comnewjoin.Cursor = System.Windows.Forms.Cursors.Default
        Me.comnewjoin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comnewjoin.Location = New System.Drawing.Point(0, 0)
        Me.comnewjoin.Name = "comnewjoin"
        Me.comnewjoin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comnewjoin.Size = New System.Drawing.Size(73, 25)
        Me.comnewjoin.TabIndex = 115
        Me.comnewjoin.Text = "New Join"
        Me.comnewjoin.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(3, 187)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Joins"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(54, 15)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Tables"
        '
        '_sstab_TabPage2
        '
        Me._sstab_TabPage2.Controls.Add(Me.SplitContainer1)
        Me._sstab_TabPage2.Location = New System.Drawing.Point(4, 19)
        Me._sstab_TabPage2.Name = "_sstab_TabPage2"
        Me._sstab_TabPage2.Size = New System.Drawing.Size(964, 402)
        Me._sstab_TabPage2.TabIndex = 2
        Me._sstab_TabPage2.Text = "Columns"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BackColor = System.Drawing.SystemColors.Control
        Me.SplitContainer1.Location = New System.Drawing.Point(8, 10)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbtabs)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstcols)
        Me.SplitContainer1.Panel1.Controls.Add(Me.frmsel)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkallclause)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkdesc)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chktypes)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chksumm)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkdistinct)
        Me.SplitContainer1.Panel2.Controls.Add(Me.xgcols)
        Me.SplitContainer1.Panel2.Controls.Add(Me.frmcols)
        Me.SplitContainer1.Size = New System.Drawing.Size(953, 379)
        Me.SplitContainer1.SplitterDistance = 297
        Me.SplitContainer1.TabIndex = 128
        '
        'cmbtabs
        '
        Me.cmbtabs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbtabs.BackColor = System.Drawing.SystemColors.Window
        Me.cmbtabs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbtabs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbtabs.Location = New System.Drawing.Point(6, 3)
        Me.cmbtabs.Name = "cmbtabs"
        Me.cmbtabs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbtabs.Size = New System.Drawing.Size(282, 21)
        Me.cmbtabs.TabIndex = 12
        '
        'lstcols
        '
        Me.lstcols.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstcols.BackColor = System.Drawing.SystemColors.Window
        Me.lstcols.CheckOnClick = True
        Me.lstcols.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstcols.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstcols.Location = New System.Drawing.Point(6, 30)
        Me.lstcols.Name = "lstcols"
        Me.lstcols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstcols.Size = New System.Drawing.Size(282, 304)
        Me.lstcols.TabIndex = 30
        Me.lstcols.ThreeDCheckBoxes = True
        '
        'frmsel
        '
        Me.frmsel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.frmsel.BackColor = System.Drawing.SystemColors.Control
        Me.frmsel.Controls.Add(Me.txtcolfilter)
        Me.frmsel.Controls.Add(Me.chksortcols)
        Me.frmsel.Controls.Add(Me.comselnone)
        Me.frmsel.Controls.Add(Me.comselall)
        Me.frmsel.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmsel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmsel.Location = New System.Drawing.Point(6, 351)
        Me.frmsel.Name = "frmsel"
        Me.frmsel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmsel.Size = New System.Drawing.Size(253, 25)
        Me.frmsel.TabIndex = 118
        Me.frmsel.Text = "FramePlus10"
        '
        'txtcolfilter
        '
        Me.txtcolfilter.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcolfilter.ForeColor = System.Drawing.Color.DimGray
        Me.txtcolfilter.Location = New System.Drawing.Point(179, 2)
        Me.txtcolfilter.Name = "txtcolfilter"
        Me.txtcolfilter.Size = New System.Drawing.Size(47, 21)
        Me.txtcolfilter.TabIndex = 123
        Me.txtcolfilter.TabStop = False
        Me.txtcolfilter.Text = "Filter"
        '
        'chksortcols
        '
        Me.chksortcols.AutoSize = True
        Me.chksortcols.Location = New System.Drawing.Point(128, 5)
        Me.chksortcols.Name = "chksortcols"
        Me.chksortcols.Size = New System.Drawing.Size(45, 17)
        Me.chksortcols.TabIndex = 122
        Me.chksortcols.Text = "Sort"
        Me.chksortcols.UseVisualStyleBackColor = True
        '
        'comselnone
        '
        Me.comselnone.BackColor = System.Drawing.SystemColors.Control
        Me.comselnone.Cursor = System.Windows.Forms.Cursors.Default
        Me.comselnone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comselnone.Location = New System.Drawing.Point(55, 0)
        Me.comselnone.Name = "comselnone"
        Me.comselnone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comselnone.Size = New System.Drawing.Size(49, 25)
        Me.comselnone.TabIndex = 121
        Me.comselnone.Text = "None"
        Me.comselnone.UseVisualStyleBackColor = True
        '
        'comselall
        '
        Me.comselall.BackColor = System.Drawing.SystemColors.Control
        Me.comselall.Cursor = System.Windows.Forms.Cursors.Default
        Me.comselall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comselall.Location = New System.Drawing.Point(0, 0)
        Me.comselall.Name = "comselall"
        Me.comselall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comselall.Size = New System.Drawing.Size(49, 25)
        Me.comselall.TabIndex = 120
        Me.comselall.Text = "All"
        Me.comselall.UseVisualStyleBackColor = True
        '
        'chkallclause
        '
        Me.chkallclause.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkallclause.AutoSize = True
        Me.chkallclause.BackColor = System.Drawing.SystemColors.Control
        Me.chkallclause.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkallclause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkallclause.Location = New System.Drawing.Point(468, 354)
        Me.chkallclause.Name = "chkallclause"
        Me.chkallclause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkallclause.Size = New System.Drawing.Size(37, 17)
        Me.chkallclause.TabIndex = 130
        Me.chkallclause.Text = "All"
        Me.chkallclause.UseVisualStyleBackColor = True
        '
        'chkdesc
        '
        Me.chkdesc.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkdesc.AutoSize = True
        Me.chkdesc.Location = New System.Drawing.Point(587, 354)
        Me.chkdesc.Name = "chkdesc"
        Me.chkdesc.Size = New System.Drawing.Size(51, 17)
        Me.chkdesc.TabIndex = 129
        Me.chkdesc.Text = "Desc"
        Me.chkdesc.UseVisualStyleBackColor = True
        '
        'chktypes
        '
        Me.chktypes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chktypes.AutoSize = True
        Me.chktypes.Location = New System.Drawing.Point(516, 354)
        Me.chktypes.Name = "chktypes"
        Me.chktypes.Size = New System.Drawing.Size(55, 17)
        Me.chktypes.TabIndex = 128
        Me.chktypes.Text = "Types"
        Me.chktypes.UseVisualStyleBackColor = True
        '
        'chksumm
        '
        Me.chksumm.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chksumm.AutoSize = True
        Me.chksumm.Location = New System.Drawing.Point(300, 354)
        Me.chksumm.Name = "chksumm"
        Me.chksumm.Size = New System.Drawing.Size(100, 17)
        Me.chksumm.TabIndex = 127
        Me.chksumm.Text = "Summary Query"
        Me.chksumm.UseVisualStyleBackColor = True
        '
        'chkdistinct
        '
        Me.chkdistinct.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkdistinct.AutoSize = True
        Me.chkdistinct.BackColor = System.Drawing.SystemColors.Control
        Me.chkdistinct.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdistinct.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdistinct.Location = New System.Drawing.Point(406, 354)
        Me.chkdistinct.Name = "chkdistinct"
        Me.chkdistinct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdistinct.Size = New System.Drawing.Size(61, 17)
        Me.chkdistinct.TabIndex = 126
        Me.chkdistinct.Text = "Distinct"
        Me.chkdistinct.UseVisualStyleBackColor = True
        '
        'xgcols
        '
        Me.xgcols.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgcols.DataRowTemplate = Me.xgcols_drt
        Me.xgcols.FixedHeaderRows.Add(Me.ColumnManagerRow3)
        Me.xgcols.Location = New System.Drawing.Point(5, 3)
        Me.xgcols.Name = "xgcols"
        Me.xgcols.Size = New System.Drawing.Size(634, 341)
        Me.xgcols.TabIndex = 28
        '
        'frmcols
        '
        Me.frmcols.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.frmcols.BackColor = System.Drawing.SystemColors.Control
        Me.frmcols.Controls.Add(Me.comcoldown)
        Me.frmcols.Controls.Add(Me.comcolup)
        Me.frmcols.Controls.Add(Me.commodcol)
        Me.frmcols.Controls.Add(Me.comdelcol)
        Me.frmcols.Controls.Add(Me.comnewcol)
        Me.frmcols.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmcols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmcols.Location = New System.Drawing.Point(5, 351)
        Me.frmcols.Name = "frmcols"
        Me.frmcols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmcols.Size = New System.Drawing.Size(282, 25)
        Me.frmcols.TabIndex = 119
        Me.frmcols.Text = "FramePlus11"
        '
        'comcoldown
        '
        Me.comcoldown.BackColor = System.Drawing.SystemColors.Control
        Me.comcoldown.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcoldown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcoldown.Location = New System.Drawing.Point(206, -1)
        Me.comcoldown.Name = "comcoldown"
        Me.comcoldown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcoldown.Size = New System.Drawing.Size(73, 26)
        Me.comcoldown.TabIndex = 126
        Me.comcoldown.Text = "Move Down"
        Me.comcoldown.UseVisualStyleBackColor = True
        '
        'comcolup
        '
        Me.comcolup.BackColor = System.Drawing.SystemColors.Control
        Me.comcolup.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcolup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcolup.Location = New System.Drawing.Point(138, 0)
        Me.comcolup.Name = "comcolup"
        Me.comcolup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcolup.Size = New System.Drawing.Size(62, 25)
        Me.comcolup.TabIndex = 125
        Me.comcolup.Text = "Move Up"
        Me.comcolup.UseVisualStyleBackColor = True
        '
        'commodcol
        '
        Me.commodcol.BackColor = System.Drawing.SystemColors.Control
        Me.commodcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.commodcol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.commodcol.Location = New System.Drawing.Point(46, -1)
        Me.commodcol.Name = "commodcol"
        Me.commodcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.commodcol.Size = New System.Drawing.Size(40, 25)
        Me.commodcol.TabIndex = 124
        Me.commodcol.Text = "Mod"
        Me.commodcol.UseVisualStyleBackColor = True
        '
        'comdelcol
        '
        Me.comdelcol.BackColor = System.Drawing.SystemColors.Control
        Me.comdelcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdelcol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdelcol.Location = New System.Drawing.Point(92, -1)
        Me.comdelcol.Name = "comdelcol"
        Me.comdelcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdelcol.Size = New System.Drawing.Size(40, 25)
        Me.comdelcol.TabIndex = 123
        Me.comdelcol.Text = "Del"
        Me.comdelcol.UseVisualStyleBackColor = True
        '
        'comnewcol
        '
        Me.comnewcol.BackColor = System.Drawing.SystemColors.Control
        Me.comnewcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.comnewcol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comnewcol.Location = New System.Drawing.Point(0, -1)
        Me.comnewcol.Name = "comnewcol"
        Me.comnewcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comnewcol.Size = New System.Drawing.Size(40, 25)
        Me.comnewcol.TabIndex = 122
        Me.comnewcol.Text = "New"
        Me.comnewcol.UseVisualStyleBackColor = True
        '
        '_sstab_TabPage3
        '
        Me._sstab_TabPage3.Controls.Add(Me.frmw)
        Me._sstab_TabPage3.Controls.Add(Me.xgwhere)
        Me._sstab_TabPage3.Controls.Add(Me.txtwhere)
        Me._sstab_TabPage3.Location = New System.Drawing.Point(4, 19)
        Me._sstab_TabPage3.Name = "_sstab_TabPage3"
        Me._sstab_TabPage3.Size = New System.Drawing.Size(964, 402)
        Me._sstab_TabPage3.TabIndex = 3
        Me._sstab_TabPage3.Text = "Where"
        '
        'frmw
        '
        Me.frmw.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.frmw.Controls.Add(Me.comwnew)
        Me.frmw.Controls.Add(Me.comwup)
        Me.frmw.Controls.Add(Me.comwmod)
        Me.frmw.Controls.Add(Me.comwdel)
        Me.frmw.Controls.Add(Me.comwdown)
        Me.frmw.Controls.Add(Me.frmhaving)
        Me.frmw.Controls.Add(Me.chkwnum)
        Me.frmw.Location = New System.Drawing.Point(8, 351)
        Me.frmw.Name = "frmw"
        Me.frmw.Size = New System.Drawing.Size(788, 48)
        Me.frmw.TabIndex = 133
        '
        'frmhaving
        '
        Me.frmhaving.BackColor = System.Drawing.SystemColors.Control
        Me.frmhaving.Controls.Add(Me._comgroupexp_1)
        Me.frmhaving.Controls.Add(Me._opthaving_1)
        Me.frmhaving.Controls.Add(Me._opthaving_0)
        Me.frmhaving.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmhaving.Location = New System.Drawing.Point(583, 3)
        Me.frmhaving.Name = "frmhaving"
        Me.frmhaving.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmhaving.Size = New System.Drawing.Size(205, 41)
        Me.frmhaving.TabIndex = 136
        Me.frmhaving.TabStop = False
        Me.frmhaving.Text = "Show what"
        '
        '_comgroupexp_1
        '
        Me._comgroupexp_1.BackColor = System.Drawing.SystemColors.Control
        Me._comgroupexp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comgroupexp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comgroupexp_1.Location = New System.Drawing.Point(143, 12)
        Me._comgroupexp_1.Name = "_comgroupexp_1"
        Me._comgroupexp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comgroupexp_1.Size = New System.Drawing.Size(56, 23)
        Me._comgroupexp_1.TabIndex = 139
        Me._comgroupexp_1.Text = "Explain"
        Me._comgroupexp_1.UseVisualStyleBackColor = True
        '
        '_opthaving_1
        '
        Me._opthaving_1.AutoSize = True
        Me._opthaving_1.BackColor = System.Drawing.SystemColors.Control
        Me._opthaving_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._opthaving_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opthaving_1.Location = New System.Drawing.Point(71, 16)
        Me._opthaving_1.Name = "_opthaving_1"
        Me._opthaving_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opthaving_1.Size = New System.Drawing.Size(59, 17)
        Me._opthaving_1.TabIndex = 138
        Me._opthaving_1.TabStop = True
        Me._opthaving_1.Text = "Having"
        Me._opthaving_1.UseVisualStyleBackColor = True
        '
        '_opthaving_0
        '
        Me._opthaving_0.AutoSize = True
        Me._opthaving_0.BackColor = System.Drawing.SystemColors.Control
        Me._opthaving_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._opthaving_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opthaving_0.Location = New System.Drawing.Point(8, 16)
        Me._opthaving_0.Name = "_opthaving_0"
        Me._opthaving_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opthaving_0.Size = New System.Drawing.Size(57, 17)
        Me._opthaving_0.TabIndex = 137
        Me._opthaving_0.TabStop = True
        Me._opthaving_0.Text = "Where"
        Me._opthaving_0.UseVisualStyleBackColor = True
        '
        'chkwnum
        '
        Me.chkwnum.AutoSize = True
        Me.chkwnum.BackColor = System.Drawing.SystemColors.Control
        Me.chkwnum.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkwnum.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkwnum.Location = New System.Drawing.Point(395, 16)
        Me.chkwnum.Name = "chkwnum"
        Me.chkwnum.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkwnum.Size = New System.Drawing.Size(150, 17)
        Me.chkwnum.TabIndex = 135
        Me.chkwnum.Text = "Show Clauses as numbers"
        Me.chkwnum.UseVisualStyleBackColor = True
        '
        'xgwhere
        '
        Me.xgwhere.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgwhere.DataRowTemplate = Me.xgwhere_drt
        Me.xgwhere.FixedColumnSplitter.Visible = False
        Me.xgwhere.FixedHeaderRows.Add(Me.xgw_cmr)
        Me.xgwhere.Location = New System.Drawing.Point(8, 12)
        Me.xgwhere.Name = "xgwhere"
        Me.xgwhere.Size = New System.Drawing.Size(933, 264)
        Me.xgwhere.TabIndex = 132
        '
        'txtwhere
        '
        Me.txtwhere.AcceptsReturn = True
        Me.txtwhere.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtwhere.BackColor = System.Drawing.SystemColors.Window
        Me.txtwhere.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtwhere.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtwhere.Location = New System.Drawing.Point(8, 282)
        Me.txtwhere.MaxLength = 0
        Me.txtwhere.Multiline = True
        Me.txtwhere.Name = "txtwhere"
        Me.txtwhere.ReadOnly = True
        Me.txtwhere.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtwhere.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtwhere.Size = New System.Drawing.Size(933, 63)
        Me.txtwhere.TabIndex = 29
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.scunion)
        Me.TabPage2.Location = New System.Drawing.Point(4, 19)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(964, 402)
        Me.TabPage2.TabIndex = 5
        Me.TabPage2.Text = "Union"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'scunion
        '
        Me.scunion.BackColor = System.Drawing.Color.WhiteSmoke
        Me.scunion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.scunion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scunion.Location = New System.Drawing.Point(3, 3)
        Me.scunion.Name = "scunion"
        Me.scunion.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scunion.Panel1
        '
        Me.scunion.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.scunion.Panel1.Controls.Add(Me.Panel2)
        Me.scunion.Panel1.Controls.Add(Me.Label12)
        Me.scunion.Panel1.Controls.Add(Me.xgunion)
        '
        'scunion.Panel2
        '
        Me.scunion.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.scunion.Panel2.Controls.Add(Me.lblunioncols)
        Me.scunion.Panel2.Controls.Add(Me.Label13)
        Me.scunion.Panel2.Controls.Add(Me.xgunioncols)
        Me.scunion.Size = New System.Drawing.Size(958, 396)
        Me.scunion.SplitterDistance = 200
        Me.scunion.SplitterIncrement = 2
        Me.scunion.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.btnundown)
        Me.Panel2.Controls.Add(Me.btnunup)
        Me.Panel2.Controls.Add(Me.btnungoto)
        Me.Panel2.Controls.Add(Me.btnUnRBrakD)
        Me.Panel2.Controls.Add(Me.btnUnRBrak)
        Me.Panel2.Controls.Add(Me.btnUnLBrakD)
        Me.Panel2.Controls.Add(Me.btnUnLBrakI)
        Me.Panel2.Controls.Add(Me.btnUnDel)
        Me.Panel2.Controls.Add(Me.btnUnAddFile)
        Me.Panel2.Controls.Add(Me.btnUnAdd)
        Me.Panel2.Location = New System.Drawing.Point(5, 161)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(798, 32)
        Me.Panel2.TabIndex = 1
        '
        'btnundown
        '
        Me.btnundown.Location = New System.Drawing.Point(485, 3)
        Me.btnundown.Name = "btnundown"
        Me.btnundown.Size = New System.Drawing.Size(84, 26)
        Me.btnundown.TabIndex = 9
        Me.btnundown.Text = "Move Down"
        Me.btnundown.UseVisualStyleBackColor = True
        '
        'btnunup
        '
        Me.btnunup.Location = New System.Drawing.Point(417, 2)
        Me.btnunup.Name = "btnunup"
        Me.btnunup.Size = New System.Drawing.Size(62, 26)
        Me.btnunup.TabIndex = 8
        Me.btnunup.Text = "Move Up"
        Me.btnunup.UseVisualStyleBackColor = True
        '
        'btnungoto
        '
        Me.btnungoto.Location = New System.Drawing.Point(348, 2)
        Me.btnungoto.Name = "btnungoto"
        Me.btnungoto.Size = New System.Drawing.Size(54, 26)
        Me.btnungoto.TabIndex = 7
        Me.btnungoto.Text = "Goto"
        Me.btnungoto.UseVisualStyleBackColor = True
        '
        'btnUnRBrakD
        '
        Me.btnUnRBrakD.Location = New System.Drawing.Point(682, 3)
        Me.btnUnRBrakD.Name = "btnUnRBrakD"
        Me.btnUnRBrakD.Size = New System.Drawing.Size(28, 25)
        Me.btnUnRBrakD.TabIndex = 6
        Me.btnUnRBrakD.Text = ") -"
        Me.btnUnRBrakD.UseVisualStyleBackColor = True
        '
        'btnUnRBrak
        '
        Me.btnUnRBrak.Location = New System.Drawing.Point(650, 3)
        Me.btnUnRBrak.Name = "btnUnRBrak"
        Me.btnUnRBrak.Size = New System.Drawing.Size(28, 25)
        Me.btnUnRBrak.TabIndex = 5
        Me.btnUnRBrak.Text = ") +"
        Me.btnUnRBrak.UseVisualStyleBackColor = True
        '
        'btnUnLBrakD
        '
        Me.btnUnLBrakD.Location = New System.Drawing.Point(616, 3)
        Me.btnUnLBrakD.Name = "btnUnLBrakD"
        Me.btnUnLBrakD.Size = New System.Drawing.Size(28, 25)
        Me.btnUnLBrakD.TabIndex = 4
        Me.btnUnLBrakD.Text = "( -"
        Me.btnUnLBrakD.UseVisualStyleBackColor = True
        '
        'btnUnLBrakI
        '
        Me.btnUnLBrakI.Location = New System.Drawing.Point(584, 3)
        Me.btnUnLBrakI.Name = "btnUnLBrakI"
        Me.btnUnLBrakI.Size = New System.Drawing.Size(28, 25)
        Me.btnUnLBrakI.TabIndex = 3
        Me.btnUnLBrakI.Text = "( +"
        Me.btnUnLBrakI.UseVisualStyleBackColor = True
        '
        'btnUnDel
        '
        Me.btnUnDel.Location = New System.Drawing.Point(241, 3)
        Me.btnUnDel.Name = "btnUnDel"
        Me.btnUnDel.Size = New System.Drawing.Size(101, 26)
        Me.btnUnDel.TabIndex = 2
        Me.btnUnDel.Text = "Delete Statement"
        Me.btnUnDel.UseVisualStyleBackColor = True
        '
        'btnUnAddFile
        '
        Me.btnUnAddFile.Location = New System.Drawing.Point(134, 3)
        Me.btnUnAddFile.Name = "btnUnAddFile"
        Me.btnUnAddFile.Size = New System.Drawing.Size(99, 26)
        Me.btnUnAddFile.TabIndex = 1
        Me.btnUnAddFile.Text = "Add From File"
        Me.btnUnAddFile.UseVisualStyleBackColor = True
        '
        'btnUnAdd
        '
        Me.btnUnAdd.Location = New System.Drawing.Point(3, 3)
        Me.btnUnAdd.Name = "btnUnAdd"
        Me.btnUnAdd.Size = New System.Drawing.Size(125, 26)
        Me.btnUnAdd.TabIndex = 0
        Me.btnUnAdd.Text = "Add New Statement"
        Me.btnUnAdd.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Navy
        Me.Label12.Location = New System.Drawing.Point(12, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(469, 14)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Your query may contain multiple statements combined with Union clauses"
        '
        'xgunion
        '
        Me.xgunion.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgunion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xgunion.DataRowTemplate = Me.xgunion_drt
        Me.xgunion.FixedHeaderRows.Add(Me.cmrunion)
        Me.xgunion.Location = New System.Drawing.Point(10, 30)
        Me.xgunion.Name = "xgunion"
        Me.xgunion.Size = New System.Drawing.Size(931, 121)
        Me.xgunion.TabIndex = 0
        '
        'lblunioncols
        '
        Me.lblunioncols.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblunioncols.AutoSize = True
        Me.lblunioncols.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblunioncols.Location = New System.Drawing.Point(12, 166)
        Me.lblunioncols.Name = "lblunioncols"
        Me.lblunioncols.Size = New System.Drawing.Size(0, 14)
        Me.lblunioncols.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Navy
        Me.Label13.Location = New System.Drawing.Point(12, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(496, 14)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "Use this grid to check whether the columns in your statements are consistent"
        '
        'xgunioncols
        '
        Me.xgunioncols.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgunioncols.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xgunioncols.FixedHeaderRows.Add(Me.cmrunioncols)
        Me.xgunioncols.Location = New System.Drawing.Point(10, 30)
        Me.xgunioncols.Name = "xgunioncols"
        Me.xgunioncols.Size = New System.Drawing.Size(932, 126)
        Me.xgunioncols.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.gpcomm)
        Me.TabPage3.Controls.Add(Me.GroupBox2)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 19)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(964, 402)
        Me.TabPage3.TabIndex = 6
        Me.TabPage3.Text = "Statement Options"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'gpcomm
        '
        Me.gpcomm.Controls.Add(Me.chkcomm)
        Me.gpcomm.Controls.Add(Me.lblcomm)
        Me.gpcomm.Controls.Add(Me.txtcomm)
        Me.gpcomm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpcomm.ForeColor = System.Drawing.Color.Blue
        Me.gpcomm.Location = New System.Drawing.Point(15, 312)
        Me.gpcomm.Name = "gpcomm"
        Me.gpcomm.Size = New System.Drawing.Size(759, 107)
        Me.gpcomm.TabIndex = 101
        Me.gpcomm.TabStop = False
        Me.gpcomm.Tag = "comm"
        Me.gpcomm.Text = "Comments and Commands"
        '
        'chkcomm
        '
        Me.chkcomm.AutoSize = True
        Me.chkcomm.ForeColor = System.Drawing.Color.Black
        Me.chkcomm.Location = New System.Drawing.Point(6, 80)
        Me.chkcomm.Name = "chkcomm"
        Me.chkcomm.Size = New System.Drawing.Size(61, 17)
        Me.chkcomm.TabIndex = 2
        Me.chkcomm.Text = "Disable"
        Me.chkcomm.UseVisualStyleBackColor = True
        '
        'lblcomm
        '
        Me.lblcomm.AutoSize = True
        Me.lblcomm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcomm.ForeColor = System.Drawing.Color.Black
        Me.lblcomm.Location = New System.Drawing.Point(363, 81)
        Me.lblcomm.Name = "lblcomm"
        Me.lblcomm.Size = New System.Drawing.Size(359, 13)
        Me.lblcomm.TabIndex = 1
        Me.lblcomm.Text = "Note: all comments and commands must be preceded with two minus signs"
        '
        'txtcomm
        '
        Me.txtcomm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtcomm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcomm.Location = New System.Drawing.Point(6, 19)
        Me.txtcomm.Multiline = True
        Me.txtcomm.Name = "txtcomm"
        Me.txtcomm.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtcomm.Size = New System.Drawing.Size(733, 55)
        Me.txtcomm.TabIndex = 0
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label15)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.txtinitial)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.txtfetch)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label16)
        Me.GroupBox2.Controls.Add(Me.txttop)
        Me.GroupBox2.Controls.Add(Me.chktop)
        Me.GroupBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox2.Location = New System.Drawing.Point(15, 192)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(759, 112)
        Me.GroupBox2.TabIndex = 92
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Other Statement options"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.ForeColor = System.Drawing.Color.Blue
        Me.Label15.Location = New System.Drawing.Point(347, 87)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(236, 13)
        Me.Label15.TabIndex = 90
        Me.Label15.Text = "This text goes at the end of the Select statement"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(347, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(272, 13)
        Me.Label14.TabIndex = 89
        Me.Label14.Text = "This text goes after the Select and before the column list"
        '
        'txtinitial
        '
        Me.txtinitial.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtinitial.Location = New System.Drawing.Point(96, 52)
        Me.txtinitial.Name = "txtinitial"
        Me.txtinitial.Size = New System.Drawing.Size(228, 20)
        Me.txtinitial.TabIndex = 86
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(6, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 13)
        Me.Label11.TabIndex = 85
        Me.Label11.Text = "Initial clause"
        '
        'txtfetch
        '
        Me.txtfetch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfetch.Location = New System.Drawing.Point(96, 84)
        Me.txtfetch.Name = "txtfetch"
        Me.txtfetch.Size = New System.Drawing.Size(228, 20)
        Me.txtfetch.TabIndex = 84
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(5, 87)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 83
        Me.Label10.Text = "End clause"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Blue
        Me.Label16.Location = New System.Drawing.Point(347, 23)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(127, 13)
        Me.Label16.TabIndex = 82
        Me.Label16.Text = "Examples: 50, 50 percent"
        '
        'txttop
        '
        Me.txttop.Location = New System.Drawing.Point(96, 23)
        Me.txttop.Name = "txttop"
        Me.txttop.Size = New System.Drawing.Size(131, 20)
        Me.txttop.TabIndex = 79
        '
        'chktop
        '
        Me.chktop.AutoSize = True
        Me.chktop.ForeColor = System.Drawing.Color.Black
        Me.chktop.Location = New System.Drawing.Point(8, 25)
        Me.chktop.Name = "chktop"
        Me.chktop.Size = New System.Drawing.Size(82, 17)
        Me.chktop.TabIndex = 78
        Me.chktop.Text = "TOP clause"
        Me.chktop.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkviewcol)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.chkwith_collist)
        Me.GroupBox1.Controls.Add(Me.chk_use_with)
        Me.GroupBox1.Controls.Add(Me.chk_type_sel)
        Me.GroupBox1.Controls.Add(Me.txtviewname)
        Me.GroupBox1.Controls.Add(Me.txtselinto)
        Me.GroupBox1.Controls.Add(Me.txtwrapper)
        Me.GroupBox1.Controls.Add(Me.chk_type_selinto)
        Me.GroupBox1.Controls.Add(Me.chk_type_view)
        Me.GroupBox1.Controls.Add(Me.chk_type_other)
        Me.GroupBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GroupBox1.Location = New System.Drawing.Point(15, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(760, 178)
        Me.GroupBox1.TabIndex = 91
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Statement Type"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(423, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(63, 13)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "Table name"
        '
        'chkviewcol
        '
        Me.chkviewcol.AutoSize = True
        Me.chkviewcol.BackColor = System.Drawing.SystemColors.Control
        Me.chkviewcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkviewcol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkviewcol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkviewcol.Location = New System.Drawing.Point(512, 105)
        Me.chkviewcol.Name = "chkviewcol"
        Me.chkviewcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkviewcol.Size = New System.Drawing.Size(98, 17)
        Me.chkviewcol.TabIndex = 70
        Me.chkviewcol.Text = "Include Col List"
        Me.chkviewcol.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(423, 106)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 72
        Me.Label4.Text = "View Name"
        '
        'chkwith_collist
        '
        Me.chkwith_collist.AutoSize = True
        Me.chkwith_collist.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkwith_collist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkwith_collist.Location = New System.Drawing.Point(140, 47)
        Me.chkwith_collist.Name = "chkwith_collist"
        Me.chkwith_collist.Size = New System.Drawing.Size(149, 17)
        Me.chkwith_collist.TabIndex = 87
        Me.chkwith_collist.Text = "Always include Column list"
        Me.chkwith_collist.UseVisualStyleBackColor = True
        '
        'chk_use_with
        '
        Me.chk_use_with.AutoSize = True
        Me.chk_use_with.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_use_with.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_use_with.Location = New System.Drawing.Point(18, 47)
        Me.chk_use_with.Name = "chk_use_with"
        Me.chk_use_with.Size = New System.Drawing.Size(97, 17)
        Me.chk_use_with.TabIndex = 88
        Me.chk_use_with.Tag = "W"
        Me.chk_use_with.Text = "With statement"
        Me.chk_use_with.UseVisualStyleBackColor = True
        '
        'chk_type_sel
        '
        Me.chk_type_sel.AutoSize = True
        Me.chk_type_sel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_type_sel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_type_sel.Location = New System.Drawing.Point(18, 22)
        Me.chk_type_sel.Name = "chk_type_sel"
        Me.chk_type_sel.Size = New System.Drawing.Size(107, 17)
        Me.chk_type_sel.TabIndex = 74
        Me.chk_type_sel.Tag = "S"
        Me.chk_type_sel.Text = "Select Statement"
        Me.chk_type_sel.UseVisualStyleBackColor = True
        '
        'txtviewname
        '
        Me.txtviewname.AcceptsReturn = True
        Me.txtviewname.BackColor = System.Drawing.SystemColors.Window
        Me.txtviewname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtviewname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtviewname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtviewname.Location = New System.Drawing.Point(108, 100)
        Me.txtviewname.MaxLength = 0
        Me.txtviewname.Name = "txtviewname"
        Me.txtviewname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtviewname.Size = New System.Drawing.Size(309, 20)
        Me.txtviewname.TabIndex = 68
        '
        'txtselinto
        '
        Me.txtselinto.AcceptsReturn = True
        Me.txtselinto.BackColor = System.Drawing.SystemColors.Window
        Me.txtselinto.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtselinto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtselinto.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtselinto.Location = New System.Drawing.Point(108, 73)
        Me.txtselinto.MaxLength = 0
        Me.txtselinto.Name = "txtselinto"
        Me.txtselinto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtselinto.Size = New System.Drawing.Size(309, 20)
        Me.txtselinto.TabIndex = 67
        '
        'txtwrapper
        '
        Me.txtwrapper.AcceptsReturn = True
        Me.txtwrapper.BackColor = System.Drawing.SystemColors.Window
        Me.txtwrapper.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtwrapper.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtwrapper.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtwrapper.Location = New System.Drawing.Point(109, 131)
        Me.txtwrapper.MaxLength = 0
        Me.txtwrapper.Multiline = True
        Me.txtwrapper.Name = "txtwrapper"
        Me.txtwrapper.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtwrapper.Size = New System.Drawing.Size(405, 35)
        Me.txtwrapper.TabIndex = 69
        '
        'chk_type_selinto
        '
        Me.chk_type_selinto.AutoSize = True
        Me.chk_type_selinto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_type_selinto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_type_selinto.Location = New System.Drawing.Point(18, 73)
        Me.chk_type_selinto.Name = "chk_type_selinto"
        Me.chk_type_selinto.Size = New System.Drawing.Size(77, 17)
        Me.chk_type_selinto.TabIndex = 75
        Me.chk_type_selinto.Tag = "I"
        Me.chk_type_selinto.Text = "Select Into"
        Me.chk_type_selinto.UseVisualStyleBackColor = True
        '
        'chk_type_view
        '
        Me.chk_type_view.AutoSize = True
        Me.chk_type_view.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_type_view.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_type_view.Location = New System.Drawing.Point(18, 102)
        Me.chk_type_view.Name = "chk_type_view"
        Me.chk_type_view.Size = New System.Drawing.Size(83, 17)
        Me.chk_type_view.TabIndex = 76
        Me.chk_type_view.Tag = "V"
        Me.chk_type_view.Text = "Create View"
        Me.chk_type_view.UseVisualStyleBackColor = True
        '
        'chk_type_other
        '
        Me.chk_type_other.AutoSize = True
        Me.chk_type_other.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_type_other.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk_type_other.Location = New System.Drawing.Point(18, 136)
        Me.chk_type_other.Name = "chk_type_other"
        Me.chk_type_other.Size = New System.Drawing.Size(52, 17)
        Me.chk_type_other.TabIndex = 77
        Me.chk_type_other.Tag = "O"
        Me.chk_type_other.Text = "Other"
        Me.chk_type_other.UseVisualStyleBackColor = True
        '
        '_sstab_TabPage4
        '
        Me._sstab_TabPage4.Controls.Add(Me.fpopt0)
        Me._sstab_TabPage4.Controls.Add(Me.fpopt4)
        Me._sstab_TabPage4.Controls.Add(Me.fpopt2)
        Me._sstab_TabPage4.Controls.Add(Me.fpopt5)
        Me._sstab_TabPage4.Controls.Add(Me.tvopt)
        Me._sstab_TabPage4.Controls.Add(Me.comsave)
        Me._sstab_TabPage4.Controls.Add(Me.comdef)
        Me._sstab_TabPage4.Controls.Add(Me.fpopt3)
        Me._sstab_TabPage4.Controls.Add(Me.fpopt1)
        Me._sstab_TabPage4.Location = New System.Drawing.Point(4, 19)
        Me._sstab_TabPage4.Name = "_sstab_TabPage4"
        Me._sstab_TabPage4.Size = New System.Drawing.Size(964, 402)
        Me._sstab_TabPage4.TabIndex = 4
        Me._sstab_TabPage4.Text = "Options"
        '
        'fpopt0
        '
        Me.fpopt0.BackColor = System.Drawing.SystemColors.Control
        Me.fpopt0.Controls.Add(Me.chkformcase)
        Me.fpopt0.Controls.Add(Me.chkcommacols)
        Me.fpopt0.Controls.Add(Me._comlinb_0)
        Me.fpopt0.Controls.Add(Me._comlinb_1)
        Me.fpopt0.Controls.Add(Me.FramePlus3)
        Me.fpopt0.Controls.Add(Me.FramePlus2)
        Me.fpopt0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpopt0.ForeColor = System.Drawing.Color.Blue
        Me.fpopt0.Location = New System.Drawing.Point(222, 114)
        Me.fpopt0.Name = "fpopt0"
        Me.fpopt0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpopt0.Size = New System.Drawing.Size(447, 247)
        Me.fpopt0.TabIndex = 31
        Me.fpopt0.TabStop = False
        Me.fpopt0.Tag = "brk"
        Me.fpopt0.Text = "Line Breaks"
        '
        'chkformcase
        '
        Me.chkformcase.AutoSize = True
        Me.chkformcase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkformcase.ForeColor = System.Drawing.Color.Black
        Me.chkformcase.Location = New System.Drawing.Point(199, 142)
        Me.chkformcase.Name = "chkformcase"
        Me.chkformcase.Size = New System.Drawing.Size(128, 17)
        Me.chkformcase.TabIndex = 41
        Me.chkformcase.Text = "Format CASE clauses"
        Me.chkformcase.UseVisualStyleBackColor = True
        '
        'chkcommacols
        '
        Me.chkcommacols.AutoSize = True
        Me.chkcommacols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcommacols.ForeColor = System.Drawing.Color.Black
        Me.chkcommacols.Location = New System.Drawing.Point(199, 171)
        Me.chkcommacols.Name = "chkcommacols"
        Me.chkcommacols.Size = New System.Drawing.Size(198, 17)
        Me.chkcommacols.TabIndex = 42
        Me.chkcommacols.Text = "Have commas before column names"
        Me.chkcommacols.UseVisualStyleBackColor = True
        '
        '_comlinb_0
        '
        Me._comlinb_0.BackColor = System.Drawing.SystemColors.Control
        Me._comlinb_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comlinb_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comlinb_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comlinb_0.Location = New System.Drawing.Point(103, 204)
        Me._comlinb_0.Name = "_comlinb_0"
        Me._comlinb_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comlinb_0.Size = New System.Drawing.Size(57, 23)
        Me._comlinb_0.TabIndex = 42
        Me._comlinb_0.Tag = "0"
        Me._comlinb_0.Text = "None"
        Me._comlinb_0.UseVisualStyleBackColor = True
        '
        '_comlinb_1
        '
        Me._comlinb_1.BackColor = System.Drawing.SystemColors.Control
        Me._comlinb_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comlinb_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comlinb_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comlinb_1.Location = New System.Drawing.Point(199, 204)
        Me._comlinb_1.Name = "_comlinb_1"
        Me._comlinb_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comlinb_1.Size = New System.Drawing.Size(65, 23)
        Me._comlinb_1.TabIndex = 41
        Me._comlinb_1.Tag = "1"
        Me._comlinb_1.Text = "Default"
        Me._comlinb_1.UseVisualStyleBackColor = True
        '
        'FramePlus3
        '
        Me.FramePlus3.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus3.Controls.Add(Me._optbcol_0)
        Me.FramePlus3.Controls.Add(Me._optbcol_1)
        Me.FramePlus3.Controls.Add(Me._optbcol_2)
        Me.FramePlus3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus3.Location = New System.Drawing.Point(199, 24)
        Me.FramePlus3.Name = "FramePlus3"
        Me.FramePlus3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus3.Size = New System.Drawing.Size(207, 111)
        Me.FramePlus3.TabIndex = 37
        Me.FramePlus3.TabStop = False
        Me.FramePlus3.Text = "Line Breaks in Column List"
        '
        '_optbcol_0
        '
        Me._optbcol_0.AutoSize = True
        Me._optbcol_0.BackColor = System.Drawing.SystemColors.Control
        Me._optbcol_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optbcol_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optbcol_0.Location = New System.Drawing.Point(8, 24)
        Me._optbcol_0.Name = "_optbcol_0"
        Me._optbcol_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optbcol_0.Size = New System.Drawing.Size(51, 17)
        Me._optbcol_0.TabIndex = 40
        Me._optbcol_0.TabStop = True
        Me._optbcol_0.Tag = "0"
        Me._optbcol_0.Text = "None"
        Me._optbcol_0.UseVisualStyleBackColor = True
        '
        '_optbcol_1
        '
        Me._optbcol_1.AutoSize = True
        Me._optbcol_1.BackColor = System.Drawing.SystemColors.Control
        Me._optbcol_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optbcol_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optbcol_1.Location = New System.Drawing.Point(8, 48)
        Me._optbcol_1.Name = "_optbcol_1"
        Me._optbcol_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optbcol_1.Size = New System.Drawing.Size(142, 17)
        Me._optbcol_1.TabIndex = 39
        Me._optbcol_1.TabStop = True
        Me._optbcol_1.Tag = "1"
        Me._optbcol_1.Text = "Line length max 60 bytes"
        Me._optbcol_1.UseVisualStyleBackColor = True
        '
        '_optbcol_2
        '
        Me._optbcol_2.AutoSize = True
        Me._optbcol_2.BackColor = System.Drawing.SystemColors.Control
        Me._optbcol_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optbcol_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optbcol_2.Location = New System.Drawing.Point(8, 72)
        Me._optbcol_2.Name = "_optbcol_2"
        Me._optbcol_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optbcol_2.Size = New System.Drawing.Size(92, 17)
        Me._optbcol_2.TabIndex = 38
        Me._optbcol_2.TabStop = True
        Me._optbcol_2.Tag = "2"
        Me._optbcol_2.Text = "Every column "
        Me._optbcol_2.UseVisualStyleBackColor = True
        '
        'FramePlus2
        '
        Me.FramePlus2.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus2.Controls.Add(Me.chkbon)
        Me.FramePlus2.Controls.Add(Me.chkbkey)
        Me.FramePlus2.Controls.Add(Me.chkbwhere)
        Me.FramePlus2.Controls.Add(Me.chkbtab)
        Me.FramePlus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus2.Location = New System.Drawing.Point(16, 24)
        Me.FramePlus2.Name = "FramePlus2"
        Me.FramePlus2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus2.Size = New System.Drawing.Size(162, 111)
        Me.FramePlus2.TabIndex = 32
        Me.FramePlus2.TabStop = False
        Me.FramePlus2.Text = "Line Breaks"
        '
        'chkbon
        '
        Me.chkbon.AutoSize = True
        Me.chkbon.BackColor = System.Drawing.SystemColors.Control
        Me.chkbon.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbon.Location = New System.Drawing.Point(8, 88)
        Me.chkbon.Name = "chkbon"
        Me.chkbon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkbon.Size = New System.Drawing.Size(99, 17)
        Me.chkbon.TabIndex = 36
        Me.chkbon.Text = "On ON Clauses"
        Me.chkbon.UseVisualStyleBackColor = True
        '
        'chkbkey
        '
        Me.chkbkey.AutoSize = True
        Me.chkbkey.BackColor = System.Drawing.SystemColors.Control
        Me.chkbkey.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbkey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbkey.Location = New System.Drawing.Point(8, 16)
        Me.chkbkey.Name = "chkbkey"
        Me.chkbkey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkbkey.Size = New System.Drawing.Size(89, 17)
        Me.chkbkey.TabIndex = 35
        Me.chkbkey.Text = "On Keywords"
        Me.chkbkey.UseVisualStyleBackColor = True
        '
        'chkbwhere
        '
        Me.chkbwhere.AutoSize = True
        Me.chkbwhere.BackColor = System.Drawing.SystemColors.Control
        Me.chkbwhere.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbwhere.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbwhere.Location = New System.Drawing.Point(8, 40)
        Me.chkbwhere.Name = "chkbwhere"
        Me.chkbwhere.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkbwhere.Size = New System.Drawing.Size(136, 17)
        Me.chkbwhere.TabIndex = 34
        Me.chkbwhere.Text = "On Where stmt clauses"
        Me.chkbwhere.UseVisualStyleBackColor = True
        '
        'chkbtab
        '
        Me.chkbtab.AutoSize = True
        Me.chkbtab.BackColor = System.Drawing.SystemColors.Control
        Me.chkbtab.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbtab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbtab.Location = New System.Drawing.Point(8, 64)
        Me.chkbtab.Name = "chkbtab"
        Me.chkbtab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkbtab.Size = New System.Drawing.Size(104, 17)
        Me.chkbtab.TabIndex = 33
        Me.chkbtab.Text = "On Table names"
        Me.chkbtab.UseVisualStyleBackColor = False
        '
        'fpopt4
        '
        Me.fpopt4.BackColor = System.Drawing.SystemColors.Control
        Me.fpopt4.Controls.Add(Me.vsoff1)
        Me.fpopt4.Controls.Add(Me.vsoff0)
        Me.fpopt4.Controls.Add(Me.txtoff1)
        Me.fpopt4.Controls.Add(Me.txtoff0)
        Me.fpopt4.Controls.Add(Me.vstabid1)
        Me.fpopt4.Controls.Add(Me.txttabid1)
        Me.fpopt4.Controls.Add(Me._opttabid_4)
        Me.fpopt4.Controls.Add(Me.vstabid0)
        Me.fpopt4.Controls.Add(Me._opttabid_3)
        Me.fpopt4.Controls.Add(Me._opttabid_0)
        Me.fpopt4.Controls.Add(Me.txttabid0)
        Me.fpopt4.Controls.Add(Me._opttabid_1)
        Me.fpopt4.Controls.Add(Me._opttabid_2)
        Me.fpopt4.Controls.Add(Me.Label6)
        Me.fpopt4.Controls.Add(Me.Label5)
        Me.fpopt4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpopt4.ForeColor = System.Drawing.Color.Blue
        Me.fpopt4.Location = New System.Drawing.Point(576, 13)
        Me.fpopt4.Name = "fpopt4"
        Me.fpopt4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpopt4.Size = New System.Drawing.Size(345, 173)
        Me.fpopt4.TabIndex = 83
        Me.fpopt4.TabStop = False
        Me.fpopt4.Tag = "tabid"
        Me.fpopt4.Text = "Construct Table-Id from"
        Me.fpopt4.Visible = False
        '
        'vsoff1
        '
        Me.vsoff1.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsoff1.LargeChange = 1
        Me.vsoff1.Location = New System.Drawing.Point(289, 74)
        Me.vsoff1.Maximum = 20
        Me.vsoff1.Name = "vsoff1"
        Me.vsoff1.Size = New System.Drawing.Size(17, 25)
        Me.vsoff1.TabIndex = 96
        Me.vsoff1.TabStop = True
        Me.vsoff1.Tag = "1"
        Me.vsoff1.Value = 1
        '
        'vsoff0
        '
        Me.vsoff0.Cursor = System.Windows.Forms.Cursors.Default
        Me.vsoff0.LargeChange = 1
        Me.vsoff0.Location = New System.Drawing.Point(291, 42)
        Me.vsoff0.Maximum = 20
        Me.vsoff0.Name = "vsoff0"
        Me.vsoff0.Size = New System.Drawing.Size(17, 25)
        Me.vsoff0.TabIndex = 95
        Me.vsoff0.TabStop = True
        Me.vsoff0.Tag = "0"
        Me.vsoff0.Value = 1
        '
        'txtoff1
        '
        Me.txtoff1.AcceptsReturn = True
        Me.txtoff1.BackColor = System.Drawing.SystemColors.Window
        Me.txtoff1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtoff1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtoff1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtoff1.Location = New System.Drawing.Point(267, 77)
        Me.txtoff1.MaxLength = 0
        Me.txtoff1.Name = "txtoff1"
        Me.txtoff1.ReadOnly = True
        Me.txtoff1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtoff1.Size = New System.Drawing.Size(25, 20)
        Me.txtoff1.TabIndex = 94
        '
        'txtoff0
        '
        Me.txtoff0.AcceptsReturn = True
        Me.txtoff0.BackColor = System.Drawing.SystemColors.Window
        Me.txtoff0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtoff0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtoff0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtoff0.Location = New System.Drawing.Point(266, 46)
        Me.txtoff0.MaxLength = 0
        Me.txtoff0.Name = "txtoff0"
        Me.txtoff0.ReadOnly = True
        Me.txtoff0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtoff0.Size = New System.Drawing.Size(25, 20)
        Me.txtoff0.TabIndex = 93
        '
        'vstabid1
        '
        Me.vstabid1.Cursor = System.Windows.Forms.Cursors.Default
        Me.vstabid1.LargeChange = 1
        Me.vstabid1.Location = New System.Drawing.Point(94, 77)
        Me.vstabid1.Maximum = 20
        Me.vstabid1.Minimum = 1
        Me.vstabid1.Name = "vstabid1"
        Me.vstabid1.Size = New System.Drawing.Size(17, 25)
        Me.vstabid1.TabIndex = 92
        Me.vstabid1.TabStop = True
        Me.vstabid1.Tag = "1"
        Me.vstabid1.Value = 1
        '
        'txttabid1
        '
        Me.txttabid1.AcceptsReturn = True
        Me.txttabid1.BackColor = System.Drawing.SystemColors.Window
        Me.txttabid1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttabid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttabid1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttabid1.Location = New System.Drawing.Point(69, 80)
        Me.txttabid1.MaxLength = 0
        Me.txttabid1.Name = "txttabid1"
        Me.txttabid1.ReadOnly = True
        Me.txttabid1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttabid1.Size = New System.Drawing.Size(25, 20)
        Me.txttabid1.TabIndex = 91
        '
        '_opttabid_4
        '
        Me._opttabid_4.AutoSize = True
        Me._opttabid_4.BackColor = System.Drawing.SystemColors.Control
        Me._opttabid_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._opttabid_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._opttabid_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opttabid_4.Location = New System.Drawing.Point(16, 80)
        Me._opttabid_4.Name = "_opttabid_4"
        Me._opttabid_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opttabid_4.Size = New System.Drawing.Size(45, 17)
        Me._opttabid_4.TabIndex = 90
        Me._opttabid_4.TabStop = True
        Me._opttabid_4.Tag = "4"
        Me._opttabid_4.Text = "Last"
        Me._opttabid_4.UseVisualStyleBackColor = True
        '
        'vstabid0
        '
        Me.vstabid0.Cursor = System.Windows.Forms.Cursors.Default
        Me.vstabid0.LargeChange = 1
        Me.vstabid0.Location = New System.Drawing.Point(94, 46)
        Me.vstabid0.Maximum = 20
        Me.vstabid0.Minimum = 1
        Me.vstabid0.Name = "vstabid0"
        Me.vstabid0.Size = New System.Drawing.Size(17, 25)
        Me.vstabid0.TabIndex = 89
        Me.vstabid0.TabStop = True
        Me.vstabid0.Tag = "0"
        Me.vstabid0.Value = 1
        '
        '_opttabid_3
        '
        Me._opttabid_3.AutoSize = True
        Me._opttabid_3.BackColor = System.Drawing.SystemColors.Control
        Me._opttabid_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._opttabid_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._opttabid_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opttabid_3.Location = New System.Drawing.Point(16, 144)
        Me._opttabid_3.Name = "_opttabid_3"
        Me._opttabid_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opttabid_3.Size = New System.Drawing.Size(152, 17)
        Me._opttabid_3.TabIndex = 88
        Me._opttabid_3.TabStop = True
        Me._opttabid_3.Tag = "3"
        Me._opttabid_3.Text = "Sequential letter (a,b,c etc)"
        Me._opttabid_3.UseVisualStyleBackColor = True
        '
        '_opttabid_0
        '
        Me._opttabid_0.AutoSize = True
        Me._opttabid_0.BackColor = System.Drawing.SystemColors.Control
        Me._opttabid_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._opttabid_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._opttabid_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opttabid_0.Location = New System.Drawing.Point(16, 48)
        Me._opttabid_0.Name = "_opttabid_0"
        Me._opttabid_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opttabid_0.Size = New System.Drawing.Size(44, 17)
        Me._opttabid_0.TabIndex = 87
        Me._opttabid_0.TabStop = True
        Me._opttabid_0.Tag = "0"
        Me._opttabid_0.Text = "First"
        Me._opttabid_0.UseVisualStyleBackColor = True
        '
        'txttabid0
        '
        Me.txttabid0.AcceptsReturn = True
        Me.txttabid0.BackColor = System.Drawing.SystemColors.Window
        Me.txttabid0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttabid0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttabid0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttabid0.Location = New System.Drawing.Point(68, 47)
        Me.txttabid0.MaxLength = 0
        Me.txttabid0.Name = "txttabid0"
        Me.txttabid0.ReadOnly = True
        Me.txttabid0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttabid0.Size = New System.Drawing.Size(25, 20)
        Me.txttabid0.TabIndex = 86
        '
        '_opttabid_1
        '
        Me._opttabid_1.AutoSize = True
        Me._opttabid_1.BackColor = System.Drawing.SystemColors.Control
        Me._opttabid_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._opttabid_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._opttabid_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opttabid_1.Location = New System.Drawing.Point(16, 120)
        Me._opttabid_1.Name = "_opttabid_1"
        Me._opttabid_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opttabid_1.Size = New System.Drawing.Size(133, 17)
        Me._opttabid_1.TabIndex = 85
        Me._opttabid_1.TabStop = True
        Me._opttabid_1.Tag = "1"
        Me._opttabid_1.Text = "Unqualified table name"
        Me._opttabid_1.UseVisualStyleBackColor = True
        '
        '_opttabid_2
        '
        Me._opttabid_2.AutoSize = True
        Me._opttabid_2.BackColor = System.Drawing.SystemColors.Control
        Me._opttabid_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._opttabid_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._opttabid_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opttabid_2.Location = New System.Drawing.Point(16, 24)
        Me._opttabid_2.Name = "_opttabid_2"
        Me._opttabid_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opttabid_2.Size = New System.Drawing.Size(76, 17)
        Me._opttabid_2.TabIndex = 84
        Me._opttabid_2.TabStop = True
        Me._opttabid_2.Tag = "2"
        Me._opttabid_2.Text = "No table id"
        Me._opttabid_2.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(114, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(142, 13)
        Me.Label6.TabIndex = 98
        Me.Label6.Text = "bytes of table name.  Offset  "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(113, 49)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(136, 13)
        Me.Label5.TabIndex = 97
        Me.Label5.Text = "bytes of table name.  Offset"
        '
        'fpopt2
        '
        Me.fpopt2.BackColor = System.Drawing.SystemColors.Control
        Me.fpopt2.Controls.Add(Me.FramePlus4)
        Me.fpopt2.Controls.Add(Me.FramePlus1)
        Me.fpopt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpopt2.ForeColor = System.Drawing.Color.Blue
        Me.fpopt2.Location = New System.Drawing.Point(13, 340)
        Me.fpopt2.Name = "fpopt2"
        Me.fpopt2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpopt2.Size = New System.Drawing.Size(385, 185)
        Me.fpopt2.TabIndex = 55
        Me.fpopt2.TabStop = False
        Me.fpopt2.Tag = "join"
        Me.fpopt2.Text = "Join Syntax"
        Me.fpopt2.Visible = False
        '
        'FramePlus4
        '
        Me.FramePlus4.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus4.Controls.Add(Me._optinnerjoin_0)
        Me.FramePlus4.Controls.Add(Me._optinnerjoin_1)
        Me.FramePlus4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus4.Location = New System.Drawing.Point(209, 25)
        Me.FramePlus4.Name = "FramePlus4"
        Me.FramePlus4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus4.Size = New System.Drawing.Size(161, 89)
        Me.FramePlus4.TabIndex = 59
        Me.FramePlus4.TabStop = False
        Me.FramePlus4.Text = "Inner Join Syntax"
        '
        '_optinnerjoin_0
        '
        Me._optinnerjoin_0.BackColor = System.Drawing.SystemColors.Control
        Me._optinnerjoin_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optinnerjoin_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optinnerjoin_0.Location = New System.Drawing.Point(16, 24)
        Me._optinnerjoin_0.Name = "_optinnerjoin_0"
        Me._optinnerjoin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optinnerjoin_0.Size = New System.Drawing.Size(97, 17)
        Me._optinnerjoin_0.TabIndex = 61
        Me._optinnerjoin_0.TabStop = True
        Me._optinnerjoin_0.Text = "Tab1, Tab2"
        Me._optinnerjoin_0.UseVisualStyleBackColor = True
        '
        '_optinnerjoin_1
        '
        Me._optinnerjoin_1.BackColor = System.Drawing.SystemColors.Control
        Me._optinnerjoin_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optinnerjoin_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optinnerjoin_1.Location = New System.Drawing.Point(16, 48)
        Me._optinnerjoin_1.Name = "_optinnerjoin_1"
        Me._optinnerjoin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optinnerjoin_1.Size = New System.Drawing.Size(129, 17)
        Me._optinnerjoin_1.TabIndex = 60
        Me._optinnerjoin_1.TabStop = True
        Me._optinnerjoin_1.Text = "Tab1 Inner Join Tab2"
        Me._optinnerjoin_1.UseVisualStyleBackColor = True
        '
        'FramePlus1
        '
        Me.FramePlus1.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus1.Controls.Add(Me._optouterjoin_0)
        Me.FramePlus1.Controls.Add(Me._optouterjoin_1)
        Me.FramePlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus1.Location = New System.Drawing.Point(16, 25)
        Me.FramePlus1.Name = "FramePlus1"
        Me.FramePlus1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus1.Size = New System.Drawing.Size(177, 89)
        Me.FramePlus1.TabIndex = 56
        Me.FramePlus1.TabStop = False
        Me.FramePlus1.Text = "Outer Join Syntax"
        '
        '_optouterjoin_0
        '
        Me._optouterjoin_0.BackColor = System.Drawing.SystemColors.Control
        Me._optouterjoin_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optouterjoin_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optouterjoin_0.Location = New System.Drawing.Point(8, 24)
        Me._optouterjoin_0.Name = "_optouterjoin_0"
        Me._optouterjoin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optouterjoin_0.Size = New System.Drawing.Size(161, 17)
        Me._optouterjoin_0.TabIndex = 58
        Me._optouterjoin_0.TabStop = True
        Me._optouterjoin_0.Text = "Tab1 Left Outer Join Tab2"
        Me._optouterjoin_0.UseVisualStyleBackColor = True
        '
        '_optouterjoin_1
        '
        Me._optouterjoin_1.BackColor = System.Drawing.SystemColors.Control
        Me._optouterjoin_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optouterjoin_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optouterjoin_1.Location = New System.Drawing.Point(8, 48)
        Me._optouterjoin_1.Name = "_optouterjoin_1"
        Me._optouterjoin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optouterjoin_1.Size = New System.Drawing.Size(161, 17)
        Me._optouterjoin_1.TabIndex = 57
        Me._optouterjoin_1.TabStop = True
        Me._optouterjoin_1.Text = "Tab1 *= Tab2"
        Me._optouterjoin_1.UseVisualStyleBackColor = True
        '
        'fpopt5
        '
        Me.fpopt5.BackColor = System.Drawing.SystemColors.Control
        Me.fpopt5.Controls.Add(Me.FramePlus9)
        Me.fpopt5.Controls.Add(Me.FramePlus8)
        Me.fpopt5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpopt5.ForeColor = System.Drawing.Color.Blue
        Me.fpopt5.Location = New System.Drawing.Point(529, 48)
        Me.fpopt5.Name = "fpopt5"
        Me.fpopt5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpopt5.Size = New System.Drawing.Size(433, 176)
        Me.fpopt5.TabIndex = 74
        Me.fpopt5.TabStop = False
        Me.fpopt5.Tag = "group"
        Me.fpopt5.Text = "How Columns are Referenced in ORDER BY and GROUP BY clauses"
        Me.fpopt5.Visible = False
        '
        'FramePlus9
        '
        Me.FramePlus9.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus9.Controls.Add(Me._optgroupname_0)
        Me.FramePlus9.Controls.Add(Me._optgroupname_1)
        Me.FramePlus9.Controls.Add(Me._optgroupname_2)
        Me.FramePlus9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus9.Location = New System.Drawing.Point(192, 32)
        Me.FramePlus9.Name = "FramePlus9"
        Me.FramePlus9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus9.Size = New System.Drawing.Size(145, 97)
        Me.FramePlus9.TabIndex = 75
        Me.FramePlus9.TabStop = False
        Me.FramePlus9.Text = "Group By"
        '
        '_optgroupname_0
        '
        Me._optgroupname_0.BackColor = System.Drawing.SystemColors.Control
        Me._optgroupname_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optgroupname_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optgroupname_0.Location = New System.Drawing.Point(8, 16)
        Me._optgroupname_0.Name = "_optgroupname_0"
        Me._optgroupname_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optgroupname_0.Size = New System.Drawing.Size(97, 17)
        Me._optgroupname_0.TabIndex = 78
        Me._optgroupname_0.TabStop = True
        Me._optgroupname_0.Tag = "0"
        Me._optgroupname_0.Text = "Column Names"
        Me._optgroupname_0.UseVisualStyleBackColor = True
        '
        '_optgroupname_1
        '
        Me._optgroupname_1.BackColor = System.Drawing.SystemColors.Control
        Me._optgroupname_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optgroupname_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optgroupname_1.Location = New System.Drawing.Point(8, 40)
        Me._optgroupname_1.Name = "_optgroupname_1"
        Me._optgroupname_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optgroupname_1.Size = New System.Drawing.Size(121, 17)
        Me._optgroupname_1.TabIndex = 77
        Me._optgroupname_1.TabStop = True
        Me._optgroupname_1.Tag = "1"
        Me._optgroupname_1.Text = "Column Numbers"
        Me._optgroupname_1.UseVisualStyleBackColor = False
        '
        '_optgroupname_2
        '
        Me._optgroupname_2.BackColor = System.Drawing.SystemColors.Control
        Me._optgroupname_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optgroupname_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optgroupname_2.Location = New System.Drawing.Point(8, 64)
        Me._optgroupname_2.Name = "_optgroupname_2"
        Me._optgroupname_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optgroupname_2.Size = New System.Drawing.Size(97, 17)
        Me._optgroupname_2.TabIndex = 76
        Me._optgroupname_2.TabStop = True
        Me._optgroupname_2.Tag = "2"
        Me._optgroupname_2.Text = "Column Aliases"
        Me._optgroupname_2.UseVisualStyleBackColor = True
        '
        'FramePlus8
        '
        Me.FramePlus8.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus8.Controls.Add(Me._optordname_0)
        Me.FramePlus8.Controls.Add(Me._optordname_1)
        Me.FramePlus8.Controls.Add(Me._optordname_2)
        Me.FramePlus8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus8.Location = New System.Drawing.Point(24, 32)
        Me.FramePlus8.Name = "FramePlus8"
        Me.FramePlus8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus8.Size = New System.Drawing.Size(145, 97)
        Me.FramePlus8.TabIndex = 79
        Me.FramePlus8.TabStop = False
        Me.FramePlus8.Text = "Order By"
        '
        '_optordname_0
        '
        Me._optordname_0.BackColor = System.Drawing.SystemColors.Control
        Me._optordname_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optordname_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optordname_0.Location = New System.Drawing.Point(8, 16)
        Me._optordname_0.Name = "_optordname_0"
        Me._optordname_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optordname_0.Size = New System.Drawing.Size(113, 17)
        Me._optordname_0.TabIndex = 82
        Me._optordname_0.TabStop = True
        Me._optordname_0.Text = "Column Names"
        Me._optordname_0.UseVisualStyleBackColor = True
        '
        '_optordname_1
        '
        Me._optordname_1.BackColor = System.Drawing.SystemColors.Control
        Me._optordname_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optordname_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optordname_1.Location = New System.Drawing.Point(8, 40)
        Me._optordname_1.Name = "_optordname_1"
        Me._optordname_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optordname_1.Size = New System.Drawing.Size(113, 17)
        Me._optordname_1.TabIndex = 81
        Me._optordname_1.TabStop = True
        Me._optordname_1.Text = "Column Numbers"
        Me._optordname_1.UseVisualStyleBackColor = False
        '
        '_optordname_2
        '
        Me._optordname_2.BackColor = System.Drawing.SystemColors.Control
        Me._optordname_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optordname_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optordname_2.Location = New System.Drawing.Point(8, 64)
        Me._optordname_2.Name = "_optordname_2"
        Me._optordname_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optordname_2.Size = New System.Drawing.Size(113, 17)
        Me._optordname_2.TabIndex = 80
        Me._optordname_2.TabStop = True
        Me._optordname_2.Text = "Column Aliases"
        Me._optordname_2.UseVisualStyleBackColor = True
        '
        'tvopt
        '
        Me.tvopt.HideSelection = False
        Me.tvopt.Indent = 15
        Me.tvopt.Location = New System.Drawing.Point(13, 9)
        Me.tvopt.Name = "tvopt"
        Me.tvopt.Size = New System.Drawing.Size(177, 232)
        Me.tvopt.TabIndex = 15
        '
        'comsave
        '
        Me.comsave.BackColor = System.Drawing.SystemColors.Control
        Me.comsave.Cursor = System.Windows.Forms.Cursors.Default
        Me.comsave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comsave.Location = New System.Drawing.Point(30, 248)
        Me.comsave.Name = "comsave"
        Me.comsave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comsave.Size = New System.Drawing.Size(141, 25)
        Me.comsave.TabIndex = 21
        Me.comsave.Text = "Save as Default Options"
        Me.comsave.UseVisualStyleBackColor = True
        '
        'comdef
        '
        Me.comdef.BackColor = System.Drawing.SystemColors.Control
        Me.comdef.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdef.Location = New System.Drawing.Point(30, 280)
        Me.comdef.Name = "comdef"
        Me.comdef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdef.Size = New System.Drawing.Size(141, 25)
        Me.comdef.TabIndex = 22
        Me.comdef.Text = "Load Default Options"
        Me.comdef.UseVisualStyleBackColor = True
        '
        'fpopt3
        '
        Me.fpopt3.BackColor = System.Drawing.SystemColors.Control
        Me.fpopt3.Controls.Add(Me.FramePlus5)
        Me.fpopt3.Controls.Add(Me.FramePlus7)
        Me.fpopt3.Controls.Add(Me.FramePlus6)
        Me.fpopt3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpopt3.ForeColor = System.Drawing.Color.Blue
        Me.fpopt3.Location = New System.Drawing.Point(645, 206)
        Me.fpopt3.Name = "fpopt3"
        Me.fpopt3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpopt3.Size = New System.Drawing.Size(449, 161)
        Me.fpopt3.TabIndex = 99
        Me.fpopt3.TabStop = False
        Me.fpopt3.Tag = "case"
        Me.fpopt3.Text = "Case"
        Me.fpopt3.Visible = False
        '
        'FramePlus5
        '
        Me.FramePlus5.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus5.Controls.Add(Me._optcolcase_0)
        Me.FramePlus5.Controls.Add(Me._optcolcase_3)
        Me.FramePlus5.Controls.Add(Me._optcolcase_2)
        Me.FramePlus5.Controls.Add(Me._optcolcase_1)
        Me.FramePlus5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus5.Location = New System.Drawing.Point(16, 24)
        Me.FramePlus5.Name = "FramePlus5"
        Me.FramePlus5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus5.Size = New System.Drawing.Size(121, 121)
        Me.FramePlus5.TabIndex = 109
        Me.FramePlus5.TabStop = False
        Me.FramePlus5.Text = "Column Names"
        '
        '_optcolcase_0
        '
        Me._optcolcase_0.AutoSize = True
        Me._optcolcase_0.BackColor = System.Drawing.SystemColors.Control
        Me._optcolcase_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcolcase_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcolcase_0.Location = New System.Drawing.Point(8, 16)
        Me._optcolcase_0.Name = "_optcolcase_0"
        Me._optcolcase_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcolcase_0.Size = New System.Drawing.Size(46, 17)
        Me._optcolcase_0.TabIndex = 113
        Me._optcolcase_0.TabStop = True
        Me._optcolcase_0.Tag = "0"
        Me._optcolcase_0.Text = "as is"
        Me._optcolcase_0.UseVisualStyleBackColor = True
        '
        '_optcolcase_3
        '
        Me._optcolcase_3.AutoSize = True
        Me._optcolcase_3.BackColor = System.Drawing.SystemColors.Control
        Me._optcolcase_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcolcase_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcolcase_3.Location = New System.Drawing.Point(8, 88)
        Me._optcolcase_3.Name = "_optcolcase_3"
        Me._optcolcase_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcolcase_3.Size = New System.Drawing.Size(95, 17)
        Me._optcolcase_3.TabIndex = 112
        Me._optcolcase_3.TabStop = True
        Me._optcolcase_3.Tag = "3"
        Me._optcolcase_3.Text = "sentence case"
        Me._optcolcase_3.UseVisualStyleBackColor = True
        '
        '_optcolcase_2
        '
        Me._optcolcase_2.AutoSize = True
        Me._optcolcase_2.BackColor = System.Drawing.SystemColors.Control
        Me._optcolcase_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcolcase_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcolcase_2.Location = New System.Drawing.Point(8, 64)
        Me._optcolcase_2.Name = "_optcolcase_2"
        Me._optcolcase_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcolcase_2.Size = New System.Drawing.Size(78, 17)
        Me._optcolcase_2.TabIndex = 111
        Me._optcolcase_2.TabStop = True
        Me._optcolcase_2.Tag = "2"
        Me._optcolcase_2.Text = "upper case"
        Me._optcolcase_2.UseVisualStyleBackColor = True
        '
        '_optcolcase_1
        '
        Me._optcolcase_1.AutoSize = True
        Me._optcolcase_1.BackColor = System.Drawing.SystemColors.Control
        Me._optcolcase_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcolcase_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcolcase_1.Location = New System.Drawing.Point(8, 40)
        Me._optcolcase_1.Name = "_optcolcase_1"
        Me._optcolcase_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcolcase_1.Size = New System.Drawing.Size(76, 17)
        Me._optcolcase_1.TabIndex = 110
        Me._optcolcase_1.TabStop = True
        Me._optcolcase_1.Tag = "1"
        Me._optcolcase_1.Text = "lower case"
        Me._optcolcase_1.UseVisualStyleBackColor = True
        '
        'FramePlus7
        '
        Me.FramePlus7.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus7.Controls.Add(Me._optkeycase_0)
        Me.FramePlus7.Controls.Add(Me._optkeycase_1)
        Me.FramePlus7.Controls.Add(Me._optkeycase_2)
        Me.FramePlus7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus7.Location = New System.Drawing.Point(280, 24)
        Me.FramePlus7.Name = "FramePlus7"
        Me.FramePlus7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus7.Size = New System.Drawing.Size(113, 121)
        Me.FramePlus7.TabIndex = 100
        Me.FramePlus7.TabStop = False
        Me.FramePlus7.Text = "Keywords"
        '
        '_optkeycase_0
        '
        Me._optkeycase_0.AutoSize = True
        Me._optkeycase_0.BackColor = System.Drawing.SystemColors.Control
        Me._optkeycase_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optkeycase_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optkeycase_0.Location = New System.Drawing.Point(8, 16)
        Me._optkeycase_0.Name = "_optkeycase_0"
        Me._optkeycase_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optkeycase_0.Size = New System.Drawing.Size(76, 17)
        Me._optkeycase_0.TabIndex = 103
        Me._optkeycase_0.TabStop = True
        Me._optkeycase_0.Text = "lower case"
        Me._optkeycase_0.UseVisualStyleBackColor = True
        '
        '_optkeycase_1
        '
        Me._optkeycase_1.AutoSize = True
        Me._optkeycase_1.BackColor = System.Drawing.SystemColors.Control
        Me._optkeycase_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optkeycase_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optkeycase_1.Location = New System.Drawing.Point(8, 40)
        Me._optkeycase_1.Name = "_optkeycase_1"
        Me._optkeycase_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optkeycase_1.Size = New System.Drawing.Size(78, 17)
        Me._optkeycase_1.TabIndex = 102
        Me._optkeycase_1.TabStop = True
        Me._optkeycase_1.Text = "upper case"
        Me._optkeycase_1.UseVisualStyleBackColor = True
        '
        '_optkeycase_2
        '
        Me._optkeycase_2.AutoSize = True
        Me._optkeycase_2.BackColor = System.Drawing.SystemColors.Control
        Me._optkeycase_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optkeycase_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optkeycase_2.Location = New System.Drawing.Point(8, 64)
        Me._optkeycase_2.Name = "_optkeycase_2"
        Me._optkeycase_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optkeycase_2.Size = New System.Drawing.Size(95, 17)
        Me._optkeycase_2.TabIndex = 101
        Me._optkeycase_2.TabStop = True
        Me._optkeycase_2.Text = "sentence case"
        Me._optkeycase_2.UseVisualStyleBackColor = True
        '
        'FramePlus6
        '
        Me.FramePlus6.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus6.Controls.Add(Me._opttabcase_0)
        Me.FramePlus6.Controls.Add(Me._opttabcase_3)
        Me.FramePlus6.Controls.Add(Me._opttabcase_2)
        Me.FramePlus6.Controls.Add(Me._opttabcase_1)
        Me.FramePlus6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus6.Location = New System.Drawing.Point(152, 24)
        Me.FramePlus6.Name = "FramePlus6"
        Me.FramePlus6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus6.Size = New System.Drawing.Size(113, 121)
        Me.FramePlus6.TabIndex = 104
        Me.FramePlus6.TabStop = False
        Me.FramePlus6.Text = "Table Names"
        '
        '_opttabcase_0
        '
        Me._opttabcase_0.AutoSize = True
        Me._opttabcase_0.BackColor = System.Drawing.SystemColors.Control
        Me._opttabcase_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._opttabcase_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opttabcase_0.Location = New System.Drawing.Point(8, 16)
        Me._opttabcase_0.Name = "_opttabcase_0"
        Me._opttabcase_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opttabcase_0.Size = New System.Drawing.Size(46, 17)
        Me._opttabcase_0.TabIndex = 108
        Me._opttabcase_0.TabStop = True
        Me._opttabcase_0.Tag = "0"
        Me._opttabcase_0.Text = "as is"
        Me._opttabcase_0.UseVisualStyleBackColor = True
        '
        '_opttabcase_3
        '
        Me._opttabcase_3.AutoSize = True
        Me._opttabcase_3.BackColor = System.Drawing.SystemColors.Control
        Me._opttabcase_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._opttabcase_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opttabcase_3.Location = New System.Drawing.Point(8, 88)
        Me._opttabcase_3.Name = "_opttabcase_3"
        Me._opttabcase_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opttabcase_3.Size = New System.Drawing.Size(95, 17)
        Me._opttabcase_3.TabIndex = 107
        Me._opttabcase_3.TabStop = True
        Me._opttabcase_3.Tag = "3"
        Me._opttabcase_3.Text = "sentence case"
        Me._opttabcase_3.UseVisualStyleBackColor = True
        '
        '_opttabcase_2
        '
        Me._opttabcase_2.AutoSize = True
        Me._opttabcase_2.BackColor = System.Drawing.SystemColors.Control
        Me._opttabcase_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._opttabcase_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opttabcase_2.Location = New System.Drawing.Point(8, 64)
        Me._opttabcase_2.Name = "_opttabcase_2"
        Me._opttabcase_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opttabcase_2.Size = New System.Drawing.Size(78, 17)
        Me._opttabcase_2.TabIndex = 106
        Me._opttabcase_2.TabStop = True
        Me._opttabcase_2.Tag = "2"
        Me._opttabcase_2.Text = "upper case"
        Me._opttabcase_2.UseVisualStyleBackColor = True
        '
        '_opttabcase_1
        '
        Me._opttabcase_1.AutoSize = True
        Me._opttabcase_1.BackColor = System.Drawing.SystemColors.Control
        Me._opttabcase_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._opttabcase_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opttabcase_1.Location = New System.Drawing.Point(8, 40)
        Me._opttabcase_1.Name = "_opttabcase_1"
        Me._opttabcase_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opttabcase_1.Size = New System.Drawing.Size(76, 17)
        Me._opttabcase_1.TabIndex = 105
        Me._opttabcase_1.TabStop = True
        Me._opttabcase_1.Tag = "1"
        Me._opttabcase_1.Text = "lower case"
        Me._opttabcase_1.UseVisualStyleBackColor = True
        '
        'fpopt1
        '
        Me.fpopt1.BackColor = System.Drawing.SystemColors.Control
        Me.fpopt1.Controls.Add(Me.chkshowcorrelfirst)
        Me.fpopt1.Controls.Add(Me.chkQualCol)
        Me.fpopt1.Controls.Add(Me.chkAS)
        Me.fpopt1.Controls.Add(Me.chkselast)
        Me.fpopt1.Controls.Add(Me.chkqual)
        Me.fpopt1.Controls.Add(Me.chkqualcase)
        Me.fpopt1.Controls.Add(Me.chksavepos)
        Me.fpopt1.Controls.Add(Me.chknewcols)
        Me.fpopt1.Controls.Add(Me.chksortcol)
        Me.fpopt1.Controls.Add(Me.txtsqlheight)
        Me.fpopt1.Controls.Add(Me.txtsqlwidth)
        Me.fpopt1.Controls.Add(Me.Label9)
        Me.fpopt1.Controls.Add(Me.Label7)
        Me.fpopt1.Controls.Add(Me.Label8)
        Me.fpopt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpopt1.ForeColor = System.Drawing.Color.Blue
        Me.fpopt1.Location = New System.Drawing.Point(262, 3)
        Me.fpopt1.Name = "fpopt1"
        Me.fpopt1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpopt1.Size = New System.Drawing.Size(393, 285)
        Me.fpopt1.TabIndex = 43
        Me.fpopt1.TabStop = False
        Me.fpopt1.Tag = "other"
        Me.fpopt1.Text = "Miscellaneous other options"
        Me.fpopt1.Visible = False
        '
        'chkshowcorrelfirst
        '
        Me.chkshowcorrelfirst.AutoSize = True
        Me.chkshowcorrelfirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkshowcorrelfirst.ForeColor = System.Drawing.Color.Black
        Me.chkshowcorrelfirst.Location = New System.Drawing.Point(14, 252)
        Me.chkshowcorrelfirst.Name = "chkshowcorrelfirst"
        Me.chkshowcorrelfirst.Size = New System.Drawing.Size(234, 17)
        Me.chkshowcorrelfirst.TabIndex = 57
        Me.chkshowcorrelfirst.Text = "Show correlation names priot to table names"
        Me.chkshowcorrelfirst.UseVisualStyleBackColor = True
        '
        'chkQualCol
        '
        Me.chkQualCol.AutoSize = True
        Me.chkQualCol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkQualCol.ForeColor = System.Drawing.Color.Black
        Me.chkQualCol.Location = New System.Drawing.Point(14, 225)
        Me.chkQualCol.Name = "chkQualCol"
        Me.chkQualCol.Size = New System.Drawing.Size(210, 17)
        Me.chkQualCol.TabIndex = 56
        Me.chkQualCol.Text = "Qualify columns when Table-Id is blank"
        Me.chkQualCol.UseVisualStyleBackColor = True
        '
        'chkAS
        '
        Me.chkAS.AutoSize = True
        Me.chkAS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAS.ForeColor = System.Drawing.Color.Black
        Me.chkAS.Location = New System.Drawing.Point(14, 202)
        Me.chkAS.Name = "chkAS"
        Me.chkAS.Size = New System.Drawing.Size(170, 17)
        Me.chkAS.TabIndex = 55
        Me.chkAS.Text = "Use AS with correlation names"
        Me.chkAS.UseVisualStyleBackColor = True
        '
        'chkselast
        '
        Me.chkselast.AutoSize = True
        Me.chkselast.BackColor = System.Drawing.SystemColors.Control
        Me.chkselast.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkselast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkselast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkselast.Location = New System.Drawing.Point(8, 16)
        Me.chkselast.Name = "chkselast"
        Me.chkselast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkselast.Size = New System.Drawing.Size(181, 17)
        Me.chkselast.TabIndex = 51
        Me.chkselast.Text = "Use ""select *"" when appropriate "
        Me.chkselast.UseVisualStyleBackColor = True
        '
        'chkqual
        '
        Me.chkqual.AutoSize = True
        Me.chkqual.BackColor = System.Drawing.SystemColors.Control
        Me.chkqual.Checked = True
        Me.chkqual.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkqual.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkqual.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkqual.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkqual.Location = New System.Drawing.Point(8, 40)
        Me.chkqual.Name = "chkqual"
        Me.chkqual.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkqual.Size = New System.Drawing.Size(152, 17)
        Me.chkqual.TabIndex = 50
        Me.chkqual.Text = "Always qualify table names"
        Me.chkqual.UseVisualStyleBackColor = True
        '
        'chkqualcase
        '
        Me.chkqualcase.AutoSize = True
        Me.chkqualcase.BackColor = System.Drawing.SystemColors.Control
        Me.chkqualcase.Checked = True
        Me.chkqualcase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkqualcase.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkqualcase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkqualcase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkqualcase.Location = New System.Drawing.Point(8, 64)
        Me.chkqualcase.Name = "chkqualcase"
        Me.chkqualcase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkqualcase.Size = New System.Drawing.Size(179, 17)
        Me.chkqualcase.TabIndex = 49
        Me.chkqualcase.Text = "Ignore case in correlation names"
        Me.chkqualcase.UseVisualStyleBackColor = True
        '
        'chksavepos
        '
        Me.chksavepos.AutoSize = True
        Me.chksavepos.BackColor = System.Drawing.SystemColors.Control
        Me.chksavepos.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksavepos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksavepos.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksavepos.Location = New System.Drawing.Point(8, 96)
        Me.chksavepos.Name = "chksavepos"
        Me.chksavepos.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksavepos.Size = New System.Drawing.Size(179, 17)
        Me.chksavepos.TabIndex = 48
        Me.chksavepos.Text = "Save Table Positions with Query"
        Me.chksavepos.UseVisualStyleBackColor = True
        '
        'chknewcols
        '
        Me.chknewcols.AutoSize = True
        Me.chknewcols.BackColor = System.Drawing.SystemColors.Control
        Me.chknewcols.Cursor = System.Windows.Forms.Cursors.Default
        Me.chknewcols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chknewcols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chknewcols.Location = New System.Drawing.Point(8, 120)
        Me.chknewcols.Name = "chknewcols"
        Me.chknewcols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chknewcols.Size = New System.Drawing.Size(174, 17)
        Me.chknewcols.TabIndex = 47
        Me.chknewcols.Text = "Include columns in New Tables"
        Me.chknewcols.UseVisualStyleBackColor = True
        '
        'chksortcol
        '
        Me.chksortcol.AutoSize = True
        Me.chksortcol.BackColor = System.Drawing.SystemColors.Control
        Me.chksortcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksortcol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksortcol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksortcol.Location = New System.Drawing.Point(8, 144)
        Me.chksortcol.Name = "chksortcol"
        Me.chksortcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksortcol.Size = New System.Drawing.Size(185, 17)
        Me.chksortcol.TabIndex = 46
        Me.chksortcol.Text = "Show columns in alphabetic order"
        Me.chksortcol.UseVisualStyleBackColor = True
        '
        'txtsqlheight
        '
        Me.txtsqlheight.AcceptsReturn = True
        Me.txtsqlheight.BackColor = System.Drawing.SystemColors.Window
        Me.txtsqlheight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsqlheight.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsqlheight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsqlheight.Location = New System.Drawing.Point(96, 167)
        Me.txtsqlheight.MaxLength = 0
        Me.txtsqlheight.Name = "txtsqlheight"
        Me.txtsqlheight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsqlheight.Size = New System.Drawing.Size(54, 20)
        Me.txtsqlheight.TabIndex = 45
        '
        'txtsqlwidth
        '
        Me.txtsqlwidth.AcceptsReturn = True
        Me.txtsqlwidth.BackColor = System.Drawing.SystemColors.Window
        Me.txtsqlwidth.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsqlwidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsqlwidth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsqlwidth.Location = New System.Drawing.Point(218, 165)
        Me.txtsqlwidth.MaxLength = 0
        Me.txtsqlwidth.Name = "txtsqlwidth"
        Me.txtsqlwidth.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsqlwidth.Size = New System.Drawing.Size(54, 20)
        Me.txtsqlwidth.TabIndex = 44
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(284, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 54
        Me.Label9.Text = "(width)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(74, 13)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "Size of Tables"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(156, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(42, 13)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "(height)"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.Color.Red
        Me.Picture1.Location = New System.Drawing.Point(-8, -16)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(737, 10)
        Me.Picture1.TabIndex = 17
        Me.Picture1.TabStop = False
        '
        'txtsql
        '
        Me.txtsql.AcceptsReturn = True
        Me.txtsql.BackColor = System.Drawing.SystemColors.Window
        Me.txtsql.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsql.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsql.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsql.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsql.Location = New System.Drawing.Point(3, 3)
        Me.txtsql.MaxLength = 0
        Me.txtsql.Multiline = True
        Me.txtsql.Name = "txtsql"
        Me.txtsql.ReadOnly = True
        Me.txtsql.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsql.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtsql.Size = New System.Drawing.Size(958, 151)
        Me.txtsql.TabIndex = 28
        Me.txtsql.TabStop = False
        '
        '_menjt_0
        '
        Me._menjt_0.Name = "_menjt_0"
        Me._menjt_0.Size = New System.Drawing.Size(159, 22)
        Me._menjt_0.Tag = "0"
        Me._menjt_0.Text = "Inner Join"
        '
        '_menjt_1
        '
        Me._menjt_1.Name = "_menjt_1"
        Me._menjt_1.Size = New System.Drawing.Size(159, 22)
        Me._menjt_1.Tag = "1"
        Me._menjt_1.Text = "Left Outer Join"
        '
        '_menjt_2
        '
        Me._menjt_2.Name = "_menjt_2"
        Me._menjt_2.Size = New System.Drawing.Size(159, 22)
        Me._menjt_2.Tag = "2"
        Me._menjt_2.Text = "Right Outer Join"
        '
        '_menjt_3
        '
        Me._menjt_3.Name = "_menjt_3"
        Me._menjt_3.Size = New System.Drawing.Size(159, 22)
        Me._menjt_3.Tag = "3"
        Me._menjt_3.Text = "Full Outer Join"
        '
        'menrun
        '
        Me.menrun.Name = "menrun"
        Me.menrun.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.menrun.Size = New System.Drawing.Size(216, 22)
        Me.menrun.Text = "&Run"
        '
        'mensynt
        '
        Me.mensynt.Name = "mensynt"
        Me.mensynt.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mensynt.Size = New System.Drawing.Size(216, 22)
        Me.mensynt.Text = "Check Syntax"
        '
        'menexport
        '
        Me.menexport.Name = "menexport"
        Me.menexport.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.menexport.Size = New System.Drawing.Size(216, 22)
        Me.menexport.Text = "Export Data"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfile, Me.menv, Me.menquery, Me.mentabt, Me.menunion, Me.menopt, Me.xx, Me.menhelpt})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(989, 24)
        Me.MainMenu1.TabIndex = 142
        Me.MainMenu1.Visible = False
        '
        'menfile
        '
        Me.menfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menconn, Me.menopen, Me.menreopen, Me.mensave, Me.mensaveas, Me.x2, Me.mensend, Me.mencopyc, Me.x6, Me.mennew, Me.x7, Me.menclose})
        Me.menfile.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.menfile.Name = "menfile"
        Me.menfile.Size = New System.Drawing.Size(37, 20)
        Me.menfile.Text = "&File"
        '
        'menconn
        '
        Me.menconn.Name = "menconn"
        Me.menconn.Size = New System.Drawing.Size(287, 22)
        Me.menconn.Text = "New Database Connection"
        '
        'menopen
        '
        Me.menopen.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menopen.MergeIndex = 2
        Me.menopen.Name = "menopen"
        Me.menopen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.menopen.Size = New System.Drawing.Size(287, 22)
        Me.menopen.Text = "&Open Query"
        '
        'menreopen
        '
        Me.menreopen.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menreopen.MergeIndex = 3
        Me.menreopen.Name = "menreopen"
        Me.menreopen.Size = New System.Drawing.Size(287, 22)
        Me.menreopen.Text = "&ReOpen Query"
        '
        'mensave
        '
        Me.mensave.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mensave.MergeIndex = 4
        Me.mensave.Name = "mensave"
        Me.mensave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mensave.Size = New System.Drawing.Size(287, 22)
        Me.mensave.Text = "&Save Query"
        '
        'mensaveas
        '
        Me.mensaveas.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mensaveas.MergeIndex = 5
        Me.mensaveas.Name = "mensaveas"
        Me.mensaveas.Size = New System.Drawing.Size(287, 22)
        Me.mensaveas.Text = "Save Query &As ..."
        '
        'x2
        '
        Me.x2.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.x2.MergeIndex = 6
        Me.x2.Name = "x2"
        Me.x2.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.x2.Size = New System.Drawing.Size(284, 6)
        '
        'mensend
        '
        Me.mensend.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mensql, Me.mensqlp})
        Me.mensend.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mensend.MergeIndex = 7
        Me.mensend.Name = "mensend"
        Me.mensend.Size = New System.Drawing.Size(287, 22)
        Me.mensend.Text = "Send SQL to"
        '
        'mensql
        '
        Me.mensql.Name = "mensql"
        Me.mensql.Size = New System.Drawing.Size(219, 22)
        Me.mensql.Text = "SQL Window"
        '
        'mensqlp
        '
        Me.mensqlp.Name = "mensqlp"
        Me.mensqlp.Size = New System.Drawing.Size(219, 22)
        Me.mensqlp.Text = "SQL Window (selected text)"
        Me.mensqlp.Visible = False
        '
        'mencopyc
        '
        Me.mencopyc.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mencopyc.MergeIndex = 8
        Me.mencopyc.Name = "mencopyc"
        Me.mencopyc.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mencopyc.Size = New System.Drawing.Size(287, 22)
        Me.mencopyc.Text = "Copy SQL to Windows clipboard"
        '
        'x6
        '
        Me.x6.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.x6.MergeIndex = 9
        Me.x6.Name = "x6"
        Me.x6.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.x6.Size = New System.Drawing.Size(284, 6)
        '
        'mennew
        '
        Me.mennew.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mennew.MergeIndex = 10
        Me.mennew.Name = "mennew"
        Me.mennew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mennew.Size = New System.Drawing.Size(287, 22)
        Me.mennew.Text = "&New Query Window"
        '
        'x7
        '
        Me.x7.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.x7.MergeIndex = 11
        Me.x7.Name = "x7"
        Me.x7.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.x7.Size = New System.Drawing.Size(284, 6)
        '
        'menclose
        '
        Me.menclose.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menclose.MergeIndex = 12
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(287, 22)
        Me.menclose.Text = "&Close"
        '
        'menv
        '
        Me.menv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mendispres, Me.mencleargrids, Me.ToolStripSeparator1, Me.menshortcut})
        Me.menv.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menv.MergeIndex = 1
        Me.menv.Name = "menv"
        Me.menv.Size = New System.Drawing.Size(44, 20)
        Me.menv.Text = "&View"
        '
        'mendispres
        '
        Me.mendispres.Name = "mendispres"
        Me.mendispres.Size = New System.Drawing.Size(266, 22)
        Me.mendispres.Text = "Display query results on this window"
        '
        'mencleargrids
        '
        Me.mencleargrids.Name = "mencleargrids"
        Me.mencleargrids.Size = New System.Drawing.Size(266, 22)
        Me.mencleargrids.Text = "Clear all grids"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(263, 6)
        '
        'menshortcut
        '
        Me.menshortcut.Name = "menshortcut"
        Me.menshortcut.Size = New System.Drawing.Size(266, 22)
        Me.menshortcut.Text = "Customize Shortcut keys"
        '
        'menquery
        '
        Me.menquery.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menrun, Me.menruna, Me.mensynt, Me.menexport, Me.menrefG})
        Me.menquery.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menquery.MergeIndex = 2
        Me.menquery.Name = "menquery"
        Me.menquery.Size = New System.Drawing.Size(51, 20)
        Me.menquery.Text = "&Query"
        '
        'menruna
        '
        Me.menruna.Name = "menruna"
        Me.menruna.Size = New System.Drawing.Size(216, 22)
        Me.menruna.Text = "Run against"
        '
        'menrefG
        '
        Me.menrefG.Name = "menrefG"
        Me.menrefG.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.menrefG.Size = New System.Drawing.Size(216, 22)
        Me.menrefG.Text = "Refresh Grid"
        '
        'mentabt
        '
        Me.mentabt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mentabadd, Me.mentabrel, Me.mentabtype, Me.mencache})
        Me.mentabt.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mentabt.MergeIndex = 3
        Me.mentabt.Name = "mentabt"
        Me.mentabt.Size = New System.Drawing.Size(46, 20)
        Me.mentabt.Text = "&Table"
        '
        'mentabadd
        '
        Me.mentabadd.Name = "mentabadd"
        Me.mentabadd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mentabadd.Size = New System.Drawing.Size(212, 22)
        Me.mentabadd.Text = "&Add Another Table"
        '
        'mentabrel
        '
        Me.mentabrel.Name = "mentabrel"
        Me.mentabrel.Size = New System.Drawing.Size(212, 22)
        Me.mentabrel.Text = "Add all &Related Tables"
        '
        'mentabtype
        '
        Me.mentabtype.Name = "mentabtype"
        Me.mentabtype.Size = New System.Drawing.Size(212, 22)
        Me.mentabtype.Text = "Enter Table &Name"
        '
        'mencache
        '
        Me.mencache.Name = "mencache"
        Me.mencache.Size = New System.Drawing.Size(212, 22)
        Me.mencache.Text = "Refresh table information"
        '
        'menunion
        '
        Me.menunion.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menunprev, Me.menunnext, Me.ToolStripSeparator9, Me.menunadd, Me.menunrem, Me.ToolStripSeparator10, Me.menunsql})
        Me.menunion.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menunion.MergeIndex = 4
        Me.menunion.Name = "menunion"
        Me.menunion.Size = New System.Drawing.Size(51, 20)
        Me.menunion.Text = "&Union"
        '
        'menunprev
        '
        Me.menunprev.Name = "menunprev"
        Me.menunprev.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Left), System.Windows.Forms.Keys)
        Me.menunprev.Size = New System.Drawing.Size(180, 22)
        Me.menunprev.Text = "Previous"
        '
        'menunnext
        '
        Me.menunnext.Name = "menunnext"
        Me.menunnext.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Right), System.Windows.Forms.Keys)
        Me.menunnext.Size = New System.Drawing.Size(180, 22)
        Me.menunnext.Text = "Next"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(177, 6)
        '
        'menunadd
        '
        Me.menunadd.Name = "menunadd"
        Me.menunadd.Size = New System.Drawing.Size(180, 22)
        Me.menunadd.Text = "Add statement"
        '
        'menunrem
        '
        Me.menunrem.Name = "menunrem"
        Me.menunrem.Size = New System.Drawing.Size(180, 22)
        Me.menunrem.Text = "Remove statement"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(177, 6)
        '
        'menunsql
        '
        Me.menunsql.CheckOnClick = True
        Me.menunsql.Name = "menunsql"
        Me.menunsql.Size = New System.Drawing.Size(180, 22)
        Me.menunsql.Text = "Show Full SQL"
        '
        'menopt
        '
        Me.menopt.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menopt.MergeIndex = 5
        Me.menopt.Name = "menopt"
        Me.menopt.Size = New System.Drawing.Size(61, 20)
        Me.menopt.Text = "&Options"
        '
        'xx
        '
        Me.xx.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menresults})
        Me.xx.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.xx.MergeIndex = 6
        Me.xx.Name = "xx"
        Me.xx.Size = New System.Drawing.Size(63, 20)
        Me.xx.Text = "&Window"
        '
        'menresults
        '
        Me.menresults.Name = "menresults"
        Me.menresults.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.menresults.Size = New System.Drawing.Size(204, 22)
        Me.menresults.Text = "Results Window"
        '
        'menhelpt
        '
        Me.menhelpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhelp, Me.xy, Me.menassist})
        Me.menhelpt.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.menhelpt.Name = "menhelpt"
        Me.menhelpt.Size = New System.Drawing.Size(44, 20)
        Me.menhelpt.Text = "&Help"
        '
        'menhelp
        '
        Me.menhelp.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menhelp.Name = "menhelp"
        Me.menhelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.menhelp.Size = New System.Drawing.Size(188, 22)
        Me.menhelp.Text = "H&elp"
        '
        'xy
        '
        Me.xy.Name = "xy"
        Me.xy.Size = New System.Drawing.Size(185, 6)
        Me.xy.Visible = False
        '
        'menassist
        '
        Me.menassist.Name = "menassist"
        Me.menassist.Size = New System.Drawing.Size(188, 22)
        Me.menassist.Text = "Show Query Assistant"
        Me.menassist.Visible = False
        '
        'mentbcust
        '
        Me.mentbcust.Name = "mentbcust"
        Me.mentbcust.Size = New System.Drawing.Size(130, 22)
        Me.mentbcust.Text = "Customize"
        '
        'menjoindet
        '
        Me.menjoindet.Name = "menjoindet"
        Me.menjoindet.Size = New System.Drawing.Size(159, 22)
        Me.menjoindet.Text = "Join Details"
        '
        'menjoindel
        '
        Me.menjoindel.Name = "menjoindel"
        Me.menjoindel.Size = New System.Drawing.Size(159, 22)
        Me.menjoindel.Text = "Delete Join"
        '
        'menjdelim
        '
        Me.menjdelim.Name = "menjdelim"
        Me.menjdelim.Size = New System.Drawing.Size(156, 6)
        Me.menjdelim.Visible = False
        '
        'menremem
        '
        Me.menremem.Name = "menremem"
        Me.menremem.Size = New System.Drawing.Size(159, 22)
        Me.menremem.Text = "Remember Join"
        Me.menremem.Visible = False
        '
        'y
        '
        Me.y.Name = "y"
        Me.y.Size = New System.Drawing.Size(156, 6)
        '
        'sc
        '
        Me.sc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sc.Location = New System.Drawing.Point(12, 56)
        Me.sc.Name = "sc"
        Me.sc.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc.Panel1
        '
        Me.sc.Panel1.Controls.Add(Me.sstab)
        '
        'sc.Panel2
        '
        Me.sc.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.sc.Panel2.Controls.Add(Me.tc)
        Me.sc.Size = New System.Drawing.Size(972, 612)
        Me.sc.SplitterDistance = 425
        Me.sc.TabIndex = 144
        '
        'tc
        '
        Me.tc.Controls.Add(Me.TabPage1)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tc.Location = New System.Drawing.Point(0, 0)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(972, 183)
        Me.tc.TabIndex = 29
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.txtsql)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(964, 157)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "SQL"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'menj
        '
        Me.menj.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menjoindet, Me.menjoindel, Me.menjdelim, Me.menremem, Me.y, Me._menjt_0, Me._menjt_1, Me._menjt_2, Me._menjt_3})
        Me.menj.Name = "menj"
        Me.menj.Size = New System.Drawing.Size(160, 170)
        '
        'ts
        '
        Me.ts.ContextMenuStrip = Me.mentcust
        Me.ts.Location = New System.Drawing.Point(0, 24)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(989, 25)
        Me.ts.TabIndex = 145
        Me.ts.Text = "ToolStrip1"
        '
        'mentcust
        '
        Me.mentcust.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mentbcust})
        Me.mentcust.Name = "ContextMenuStrip1"
        Me.mentcust.Size = New System.Drawing.Size(131, 26)
        '
        'ConGrid
        '
        Me.ConGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripSeparator3, Me.conXglAll, Me.conXgCol, Me.conXgRow, Me.ToolStripMenuItem10, Me.ToolStripSeparator4, Me.menrownum, Me.mengby, Me.ToolStripSeparator8, Me.conXgCell, Me.SumCellsToolStripMenuItem, Me.ToolStripSeparator2, Me.CopyToDataDisplayWindowToolStripMenuItem, Me.mentotals, Me.ToolStripSeparator5, Me.menref, Me.menrevert, Me.ToolStripSeparator6, Me.menrename, Me.ToolStripSeparator7, Me.PrintToolStripMenuItem})
        Me.ConGrid.Name = "ConRel"
        Me.ConGrid.Size = New System.Drawing.Size(259, 464)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(258, 22)
        Me.ToolStripMenuItem3.Text = "&Show Row Detail"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(258, 22)
        Me.ToolStripMenuItem4.Text = "&Update Row"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(258, 22)
        Me.ToolStripMenuItem5.Text = "&Delete Row"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(258, 22)
        Me.ToolStripMenuItem6.Text = "Insert &another row just like this one"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(258, 22)
        Me.ToolStripMenuItem7.Text = "Insert &new row"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(255, 6)
        '
        'conXglAll
        '
        Me.conXglAll.Name = "conXglAll"
        Me.conXglAll.Size = New System.Drawing.Size(258, 22)
        Me.conXglAll.Text = "Select All"
        '
        'conXgCol
        '
        Me.conXgCol.Name = "conXgCol"
        Me.conXgCol.Size = New System.Drawing.Size(258, 22)
        Me.conXgCol.Text = "Select Column"
        '
        'conXgRow
        '
        Me.conXgRow.Name = "conXgRow"
        Me.conXgRow.Size = New System.Drawing.Size(258, 22)
        Me.conXgRow.Text = "Select Row"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(258, 22)
        Me.ToolStripMenuItem10.Text = "&View"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(255, 6)
        '
        'menrownum
        '
        Me.menrownum.Name = "menrownum"
        Me.menrownum.Size = New System.Drawing.Size(258, 22)
        Me.menrownum.Text = "Show Row Numbers"
        '
        'mengby
        '
        Me.mengby.Name = "mengby"
        Me.mengby.Size = New System.Drawing.Size(258, 22)
        Me.mengby.Text = "Show Group-by Box"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(255, 6)
        '
        'conXgCell
        '
        Me.conXgCell.Name = "conXgCell"
        Me.conXgCell.Size = New System.Drawing.Size(258, 22)
        Me.conXgCell.Text = "Copy cells"
        '
        'SumCellsToolStripMenuItem
        '
        Me.SumCellsToolStripMenuItem.Name = "SumCellsToolStripMenuItem"
        Me.SumCellsToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.SumCellsToolStripMenuItem.Text = "Sum Cells"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(255, 6)
        '
        'CopyToDataDisplayWindowToolStripMenuItem
        '
        Me.CopyToDataDisplayWindowToolStripMenuItem.Name = "CopyToDataDisplayWindowToolStripMenuItem"
        Me.CopyToDataDisplayWindowToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.CopyToDataDisplayWindowToolStripMenuItem.Text = "Copy to Data Display window"
        '
        'mentotals
        '
        Me.mentotals.Name = "mentotals"
        Me.mentotals.Size = New System.Drawing.Size(258, 22)
        Me.mentotals.Text = "Show Totals"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(255, 6)
        '
        'menref
        '
        Me.menref.Name = "menref"
        Me.menref.Size = New System.Drawing.Size(258, 22)
        Me.menref.Text = "Refresh Grid"
        '
        'menrevert
        '
        Me.menrevert.Name = "menrevert"
        Me.menrevert.Size = New System.Drawing.Size(258, 22)
        Me.menrevert.Text = "Revert to this query"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(255, 6)
        '
        'menrename
        '
        Me.menrename.Name = "menrename"
        Me.menrename.Size = New System.Drawing.Size(258, 22)
        Me.menrename.Text = "Rename Tab"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(255, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'dbagui
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(989, 695)
        Me.Controls.Add(Me.ts)
        Me.Controls.Add(Me.sc)
        Me.Controls.Add(Me.statmsgp)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.comabort)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 50)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "dbagui"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "g"
        Me.Text = "Build Query"
        Me.statmsgp.ResumeLayout(False)
        Me.statmsgp.PerformLayout()
        Me.sstab.ResumeLayout(False)
        Me._sstab_TabPage0.ResumeLayout(False)
        Me.pictgui.ResumeLayout(False)
        Me.pictgui.PerformLayout()
        Me.mentab.ResumeLayout(False)
        Me._sstab_TabPage1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.xgjoins, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgjoin_drt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgtabs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgtabs_drt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmjoin.ResumeLayout(False)
        Me._sstab_TabPage2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.frmsel.ResumeLayout(False)
        Me.frmsel.PerformLayout()
        CType(Me.xgcols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgcols_drt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmcols.ResumeLayout(False)
        Me._sstab_TabPage3.ResumeLayout(False)
        Me._sstab_TabPage3.PerformLayout()
        Me.frmw.ResumeLayout(False)
        Me.frmw.PerformLayout()
        Me.frmhaving.ResumeLayout(False)
        Me.frmhaving.PerformLayout()
        CType(Me.xgwhere, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgwhere_drt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgw_cmr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.scunion.Panel1.ResumeLayout(False)
        Me.scunion.Panel1.PerformLayout()
        Me.scunion.Panel2.ResumeLayout(False)
        Me.scunion.Panel2.PerformLayout()
        CType(Me.scunion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scunion.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.xgunion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgunion_drt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmrunion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgunioncols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmrunioncols, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.gpcomm.ResumeLayout(False)
        Me.gpcomm.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me._sstab_TabPage4.ResumeLayout(False)
        Me.fpopt0.ResumeLayout(False)
        Me.fpopt0.PerformLayout()
        Me.FramePlus3.ResumeLayout(False)
        Me.FramePlus3.PerformLayout()
        Me.FramePlus2.ResumeLayout(False)
        Me.FramePlus2.PerformLayout()
        Me.fpopt4.ResumeLayout(False)
        Me.fpopt4.PerformLayout()
        Me.fpopt2.ResumeLayout(False)
        Me.FramePlus4.ResumeLayout(False)
        Me.FramePlus1.ResumeLayout(False)
        Me.fpopt5.ResumeLayout(False)
        Me.FramePlus9.ResumeLayout(False)
        Me.FramePlus8.ResumeLayout(False)
        Me.fpopt3.ResumeLayout(False)
        Me.FramePlus5.ResumeLayout(False)
        Me.FramePlus5.PerformLayout()
        Me.FramePlus7.ResumeLayout(False)
        Me.FramePlus7.PerformLayout()
        Me.FramePlus6.ResumeLayout(False)
        Me.FramePlus6.PerformLayout()
        Me.fpopt1.ResumeLayout(False)
        Me.fpopt1.PerformLayout()
        CType(Me.Picture1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.Panel2.ResumeLayout(False)
        CType(Me.sc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc.ResumeLayout(False)
        Me.tc.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.menj.ResumeLayout(False)
        Me.mentcust.ResumeLayout(False)
        Me.ConGrid.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
