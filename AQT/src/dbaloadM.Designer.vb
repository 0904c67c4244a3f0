<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaloadM
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.xg = New Xceed.Grid.GridControl()
        Me.cm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mencmsel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencmcopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.cmr = New Xceed.Grid.ColumnManagerRow()
        Me.stat = New System.Windows.Forms.StatusStrip()
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.txtfilter = New System.Windows.Forms.TextBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.menfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menopenopt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensaveopt = New System.Windows.Forms.ToolStripMenuItem()
        Me.menviewopt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menscript = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensel = New System.Windows.Forms.ToolStripMenuItem()
        Me.menselall = New System.Windows.Forms.ToolStripMenuItem()
        Me.menselnone = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menlast = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tc = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.chkshowsel = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtmask = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PanelT = New System.Windows.Forms.Panel()
        Me.btnshowT = New System.Windows.Forms.Button()
        Me.btnsel2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtdbs2 = New System.Windows.Forms.TextBox()
        Me.txtschema2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PanelX = New System.Windows.Forms.Panel()
        Me.btnshowX = New System.Windows.Forms.Button()
        Me.chknames2 = New System.Windows.Forms.CheckBox()
        Me.btnselxl = New System.Windows.Forms.Button()
        Me.txtxlfile = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.PanelF = New System.Windows.Forms.Panel()
        Me.btnviewfile = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btngoto1 = New System.Windows.Forms.Button()
        Me.btnshow = New System.Windows.Forms.Button()
        Me.chknames1 = New System.Windows.Forms.CheckBox()
        Me.txtdelim = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtftype = New System.Windows.Forms.TextBox()
        Me.btnseldir = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.cmbshowrpt = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btngoto2 = New System.Windows.Forms.Button()
        Me.btnselfile = New System.Windows.Forms.Button()
        Me.txtreportfile = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.xgopts = New Xceed.Grid.GridControl()
        Me.DataRow1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.chkcreate = New System.Windows.Forms.CheckBox()
        Me.btnschema = New System.Windows.Forms.Button()
        Me.btnsel1 = New System.Windows.Forms.Button()
        Me.txtdbs1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtschema1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnload = New System.Windows.Forms.Button()
        Me.btnrpt = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btnabort = New System.Windows.Forms.Button()
        Me.btnpause = New System.Windows.Forms.Button()
        Me.sc = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btndup = New System.Windows.Forms.Button()
        Me.btnerr = New System.Windows.Forms.Button()
        Me.btnreport = New System.Windows.Forms.Button()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.btnreset = New System.Windows.Forms.Button()
        Me.stat2 = New System.Windows.Forms.StatusStrip()
        Me.statload = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cm.SuspendLayout()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stat.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.PanelT.SuspendLayout()
        Me.PanelX.SuspendLayout()
        Me.PanelF.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.xgopts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.Panel2.SuspendLayout()
        Me.sc.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.stat2.SuspendLayout()
        Me.SuspendLayout()
        '
        'xg
        '
        Me.xg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xg.ContextMenuStrip = Me.cm
        Me.xg.DataRowTemplate = Me.dataRowTemplate1
        Me.xg.FixedHeaderRows.Add(Me.cmr)
        Me.xg.Location = New System.Drawing.Point(6, 156)
        Me.xg.Name = "xg"
        Me.xg.ScrollBars = Xceed.Grid.GridScrollBars.None
        Me.xg.Size = New System.Drawing.Size(790, 228)
        Me.xg.TabIndex = 9
        '
        'cm
        '
        Me.cm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mencmsel, Me.mencmcopy})
        Me.cm.Name = "cm"
        Me.cm.Size = New System.Drawing.Size(123, 48)
        '
        'mencmsel
        '
        Me.mencmsel.Name = "mencmsel"
        Me.mencmsel.Size = New System.Drawing.Size(122, 22)
        Me.mencmsel.Text = "Select All"
        '
        'mencmcopy
        '
        Me.mencmcopy.Name = "mencmcopy"
        Me.mencmcopy.Size = New System.Drawing.Size(122, 22)
        Me.mencmcopy.Text = "Copy"
        '
        'stat
        '
        Me.stat.BackColor = System.Drawing.SystemColors.Control
        Me.stat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg})
        Me.stat.Location = New System.Drawing.Point(0, 608)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(869, 22)
        Me.stat.TabIndex = 10
        '
        'statmsg
        '
        Me.statmsg.BackColor = System.Drawing.SystemColors.Control
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(854, 17)
        Me.statmsg.Spring = True
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtfilter
        '
        Me.txtfilter.Location = New System.Drawing.Point(685, 126)
        Me.txtfilter.Name = "txtfilter"
        Me.txtfilter.Size = New System.Drawing.Size(111, 20)
        Me.txtfilter.TabIndex = 11
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfile, Me.mensel, Me.menhelpt})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(869, 24)
        Me.MenuStrip1.TabIndex = 12
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'menfile
        '
        Me.menfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menopenopt, Me.mensaveopt, Me.menviewopt, Me.ToolStripSeparator2, Me.menscript, Me.ToolStripSeparator1, Me.menclose})
        Me.menfile.Name = "menfile"
        Me.menfile.Size = New System.Drawing.Size(37, 20)
        Me.menfile.Text = "&File"
        '
        'menopenopt
        '
        Me.menopenopt.Name = "menopenopt"
        Me.menopenopt.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.menopenopt.Size = New System.Drawing.Size(220, 22)
        Me.menopenopt.Text = "&Open Load Script"
        '
        'mensaveopt
        '
        Me.mensaveopt.Name = "mensaveopt"
        Me.mensaveopt.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mensaveopt.Size = New System.Drawing.Size(220, 22)
        Me.mensaveopt.Text = "&Save Load Script"
        '
        'menviewopt
        '
        Me.menviewopt.Name = "menviewopt"
        Me.menviewopt.Size = New System.Drawing.Size(220, 22)
        Me.menviewopt.Text = "&View Load Script"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(217, 6)
        '
        'menscript
        '
        Me.menscript.Name = "menscript"
        Me.menscript.Size = New System.Drawing.Size(220, 22)
        Me.menscript.Text = "View &individual Load scripts"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(217, 6)
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(220, 22)
        Me.menclose.Text = "&Close"
        '
        'mensel
        '
        Me.mensel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselall, Me.menselnone, Me.ToolStripSeparator3, Me.menlast})
        Me.mensel.Name = "mensel"
        Me.mensel.Size = New System.Drawing.Size(50, 20)
        Me.mensel.Text = "&Select"
        '
        'menselall
        '
        Me.menselall.Name = "menselall"
        Me.menselall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menselall.Size = New System.Drawing.Size(267, 22)
        Me.menselall.Text = "Select &All"
        '
        'menselnone
        '
        Me.menselnone.Name = "menselnone"
        Me.menselnone.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.menselnone.Size = New System.Drawing.Size(267, 22)
        Me.menselnone.Text = "Select &None"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(264, 6)
        '
        'menlast
        '
        Me.menlast.Enabled = False
        Me.menlast.Name = "menlast"
        Me.menlast.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.menlast.Size = New System.Drawing.Size(267, 22)
        Me.menlast.Text = "Select tables used in last load"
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
        Me.menhelp.Text = "Help"
        '
        'tc
        '
        Me.tc.Controls.Add(Me.TabPage1)
        Me.tc.Controls.Add(Me.TabPage2)
        Me.tc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tc.Location = New System.Drawing.Point(0, 0)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(817, 416)
        Me.tc.TabIndex = 13
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage1.Controls.Add(Me.tv)
        Me.TabPage1.Controls.Add(Me.chkshowsel)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.txtmask)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.txtfilter)
        Me.TabPage1.Controls.Add(Me.xg)
        Me.TabPage1.Controls.Add(Me.PanelT)
        Me.TabPage1.Controls.Add(Me.PanelX)
        Me.TabPage1.Controls.Add(Me.PanelF)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(809, 390)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tables"
        '
        'tv
        '
        Me.tv.HideSelection = False
        Me.tv.Location = New System.Drawing.Point(9, 15)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(121, 97)
        Me.tv.TabIndex = 37
        '
        'chkshowsel
        '
        Me.chkshowsel.AutoSize = True
        Me.chkshowsel.Location = New System.Drawing.Point(394, 128)
        Me.chkshowsel.Name = "chkshowsel"
        Me.chkshowsel.Size = New System.Drawing.Size(149, 17)
        Me.chkshowsel.TabIndex = 36
        Me.chkshowsel.Text = "Only show selected tables"
        Me.chkshowsel.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 130)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Match tables"
        '
        'txtmask
        '
        Me.txtmask.Location = New System.Drawing.Point(80, 126)
        Me.txtmask.Name = "txtmask"
        Me.txtmask.Size = New System.Drawing.Size(207, 20)
        Me.txtmask.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(639, 130)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Filter"
        '
        'PanelT
        '
        Me.PanelT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelT.Controls.Add(Me.btnshowT)
        Me.PanelT.Controls.Add(Me.btnsel2)
        Me.PanelT.Controls.Add(Me.Label4)
        Me.PanelT.Controls.Add(Me.txtdbs2)
        Me.PanelT.Controls.Add(Me.txtschema2)
        Me.PanelT.Controls.Add(Me.Label3)
        Me.PanelT.Location = New System.Drawing.Point(136, 15)
        Me.PanelT.Name = "PanelT"
        Me.PanelT.Size = New System.Drawing.Size(660, 97)
        Me.PanelT.TabIndex = 26
        '
        'btnshowT
        '
        Me.btnshowT.Location = New System.Drawing.Point(556, 44)
        Me.btnshowT.Name = "btnshowT"
        Me.btnshowT.Size = New System.Drawing.Size(82, 21)
        Me.btnshowT.TabIndex = 31
        Me.btnshowT.Text = "Show tables"
        Me.btnshowT.UseVisualStyleBackColor = True
        '
        'btnsel2
        '
        Me.btnsel2.Location = New System.Drawing.Point(593, 9)
        Me.btnsel2.Name = "btnsel2"
        Me.btnsel2.Size = New System.Drawing.Size(45, 20)
        Me.btnsel2.TabIndex = 22
        Me.btnsel2.Text = "..."
        Me.btnsel2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(360, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "in database"
        '
        'txtdbs2
        '
        Me.txtdbs2.Location = New System.Drawing.Point(429, 11)
        Me.txtdbs2.Name = "txtdbs2"
        Me.txtdbs2.ReadOnly = True
        Me.txtdbs2.Size = New System.Drawing.Size(148, 20)
        Me.txtdbs2.TabIndex = 19
        '
        'txtschema2
        '
        Me.txtschema2.Location = New System.Drawing.Point(158, 11)
        Me.txtschema2.Name = "txtschema2"
        Me.txtschema2.ReadOnly = True
        Me.txtschema2.Size = New System.Drawing.Size(196, 20)
        Me.txtschema2.TabIndex = 18
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 15)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(136, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Load from tables in schema"
        '
        'PanelX
        '
        Me.PanelX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelX.Controls.Add(Me.btnshowX)
        Me.PanelX.Controls.Add(Me.chknames2)
        Me.PanelX.Controls.Add(Me.btnselxl)
        Me.PanelX.Controls.Add(Me.txtxlfile)
        Me.PanelX.Controls.Add(Me.Label10)
        Me.PanelX.Location = New System.Drawing.Point(136, 15)
        Me.PanelX.Name = "PanelX"
        Me.PanelX.Size = New System.Drawing.Size(660, 97)
        Me.PanelX.TabIndex = 28
        '
        'btnshowX
        '
        Me.btnshowX.Location = New System.Drawing.Point(530, 44)
        Me.btnshowX.Name = "btnshowX"
        Me.btnshowX.Size = New System.Drawing.Size(108, 21)
        Me.btnshowX.TabIndex = 33
        Me.btnshowX.Text = "Show Worksheets"
        Me.btnshowX.UseVisualStyleBackColor = True
        '
        'chknames2
        '
        Me.chknames2.AutoSize = True
        Me.chknames2.Location = New System.Drawing.Point(156, 41)
        Me.chknames2.Name = "chknames2"
        Me.chknames2.Size = New System.Drawing.Size(156, 17)
        Me.chknames2.TabIndex = 32
        Me.chknames2.Text = "First row has column names"
        Me.chknames2.UseVisualStyleBackColor = True
        '
        'btnselxl
        '
        Me.btnselxl.Location = New System.Drawing.Point(593, 8)
        Me.btnselxl.Name = "btnselxl"
        Me.btnselxl.Size = New System.Drawing.Size(45, 20)
        Me.btnselxl.TabIndex = 25
        Me.btnselxl.Text = "..."
        Me.btnselxl.UseVisualStyleBackColor = True
        '
        'txtxlfile
        '
        Me.txtxlfile.Location = New System.Drawing.Point(156, 10)
        Me.txtxlfile.Name = "txtxlfile"
        Me.txtxlfile.ReadOnly = True
        Me.txtxlfile.Size = New System.Drawing.Size(421, 20)
        Me.txtxlfile.TabIndex = 24
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 14)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(141, 13)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Load from Worksheets in file"
        '
        'PanelF
        '
        Me.PanelF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelF.Controls.Add(Me.btnviewfile)
        Me.PanelF.Controls.Add(Me.Label7)
        Me.PanelF.Controls.Add(Me.btngoto1)
        Me.PanelF.Controls.Add(Me.btnshow)
        Me.PanelF.Controls.Add(Me.chknames1)
        Me.PanelF.Controls.Add(Me.txtdelim)
        Me.PanelF.Controls.Add(Me.Label9)
        Me.PanelF.Controls.Add(Me.txtftype)
        Me.PanelF.Controls.Add(Me.btnseldir)
        Me.PanelF.Controls.Add(Me.Label8)
        Me.PanelF.Controls.Add(Me.txtdir)
        Me.PanelF.Location = New System.Drawing.Point(136, 15)
        Me.PanelF.Name = "PanelF"
        Me.PanelF.Size = New System.Drawing.Size(660, 97)
        Me.PanelF.TabIndex = 27
        '
        'btnviewfile
        '
        Me.btnviewfile.Location = New System.Drawing.Point(156, 67)
        Me.btnviewfile.Name = "btnviewfile"
        Me.btnviewfile.Size = New System.Drawing.Size(102, 21)
        Me.btnviewfile.TabIndex = 33
        Me.btnviewfile.Text = "Show selected file"
        Me.btnviewfile.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 13)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(131, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Load from files in Directory"
        '
        'btngoto1
        '
        Me.btngoto1.Location = New System.Drawing.Point(599, 9)
        Me.btngoto1.Name = "btngoto1"
        Me.btngoto1.Size = New System.Drawing.Size(45, 20)
        Me.btngoto1.TabIndex = 32
        Me.btngoto1.Text = "Goto"
        Me.btngoto1.UseVisualStyleBackColor = True
        '
        'btnshow
        '
        Me.btnshow.Location = New System.Drawing.Point(540, 43)
        Me.btnshow.Name = "btnshow"
        Me.btnshow.Size = New System.Drawing.Size(82, 21)
        Me.btnshow.TabIndex = 30
        Me.btnshow.Text = "Show files"
        Me.btnshow.UseVisualStyleBackColor = True
        '
        'chknames1
        '
        Me.chknames1.AutoSize = True
        Me.chknames1.Location = New System.Drawing.Point(291, 43)
        Me.chknames1.Name = "chknames1"
        Me.chknames1.Size = New System.Drawing.Size(156, 17)
        Me.chknames1.TabIndex = 31
        Me.chknames1.Text = "First row has column names"
        Me.chknames1.UseVisualStyleBackColor = True
        '
        'txtdelim
        '
        Me.txtdelim.Location = New System.Drawing.Point(208, 41)
        Me.txtdelim.Name = "txtdelim"
        Me.txtdelim.Size = New System.Drawing.Size(44, 20)
        Me.txtdelim.TabIndex = 30
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(155, 44)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 13)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Delimiter"
        '
        'txtftype
        '
        Me.txtftype.Location = New System.Drawing.Point(60, 41)
        Me.txtftype.Name = "txtftype"
        Me.txtftype.Size = New System.Drawing.Size(44, 20)
        Me.txtftype.TabIndex = 26
        '
        'btnseldir
        '
        Me.btnseldir.Location = New System.Drawing.Point(540, 9)
        Me.btnseldir.Name = "btnseldir"
        Me.btnseldir.Size = New System.Drawing.Size(45, 20)
        Me.btnseldir.TabIndex = 24
        Me.btnseldir.Text = "..."
        Me.btnseldir.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(8, 44)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(46, 13)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "File type"
        '
        'txtdir
        '
        Me.txtdir.Location = New System.Drawing.Point(156, 9)
        Me.txtdir.Name = "txtdir"
        Me.txtdir.ReadOnly = True
        Me.txtdir.Size = New System.Drawing.Size(375, 20)
        Me.txtdir.TabIndex = 23
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage2.Controls.Add(Me.cmbshowrpt)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.btngoto2)
        Me.TabPage2.Controls.Add(Me.btnselfile)
        Me.TabPage2.Controls.Add(Me.txtreportfile)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.xgopts)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(809, 390)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Options"
        '
        'cmbshowrpt
        '
        Me.cmbshowrpt.FormattingEnabled = True
        Me.cmbshowrpt.Items.AddRange(New Object() {"No", "Prompt", "Yes"})
        Me.cmbshowrpt.Location = New System.Drawing.Point(722, 13)
        Me.cmbshowrpt.Name = "cmbshowrpt"
        Me.cmbshowrpt.Size = New System.Drawing.Size(70, 21)
        Me.cmbshowrpt.TabIndex = 35
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(676, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 13)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "Show?"
        '
        'btngoto2
        '
        Me.btngoto2.Location = New System.Drawing.Point(586, 13)
        Me.btngoto2.Name = "btngoto2"
        Me.btngoto2.Size = New System.Drawing.Size(59, 20)
        Me.btngoto2.TabIndex = 33
        Me.btngoto2.Text = "Goto dir"
        Me.btngoto2.UseVisualStyleBackColor = True
        '
        'btnselfile
        '
        Me.btnselfile.Location = New System.Drawing.Point(535, 13)
        Me.btnselfile.Name = "btnselfile"
        Me.btnselfile.Size = New System.Drawing.Size(45, 20)
        Me.btnselfile.TabIndex = 28
        Me.btnselfile.Text = "..."
        Me.btnselfile.UseVisualStyleBackColor = True
        '
        'txtreportfile
        '
        Me.txtreportfile.Location = New System.Drawing.Point(80, 12)
        Me.txtreportfile.Name = "txtreportfile"
        Me.txtreportfile.ReadOnly = True
        Me.txtreportfile.Size = New System.Drawing.Size(449, 20)
        Me.txtreportfile.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(16, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Report File"
        '
        'xgopts
        '
        Me.xgopts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xgopts.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xgopts.DataRowTemplate = Me.DataRow1
        Me.xgopts.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgopts.Location = New System.Drawing.Point(19, 40)
        Me.xgopts.Name = "xgopts"
        Me.xgopts.ScrollBars = Xceed.Grid.GridScrollBars.None
        Me.xgopts.Size = New System.Drawing.Size(772, 342)
        Me.xgopts.TabIndex = 10
        '
        'chkcreate
        '
        Me.chkcreate.AutoSize = True
        Me.chkcreate.Location = New System.Drawing.Point(713, 39)
        Me.chkcreate.Name = "chkcreate"
        Me.chkcreate.Size = New System.Drawing.Size(116, 17)
        Me.chkcreate.TabIndex = 34
        Me.chkcreate.Text = "Create Table mode"
        Me.chkcreate.UseVisualStyleBackColor = True
        '
        'btnschema
        '
        Me.btnschema.Location = New System.Drawing.Point(633, 37)
        Me.btnschema.Name = "btnschema"
        Me.btnschema.Size = New System.Drawing.Size(63, 20)
        Me.btnschema.TabIndex = 35
        Me.btnschema.Text = "Specify"
        Me.btnschema.UseVisualStyleBackColor = True
        Me.btnschema.Visible = False
        '
        'btnsel1
        '
        Me.btnsel1.Location = New System.Drawing.Point(582, 37)
        Me.btnsel1.Name = "btnsel1"
        Me.btnsel1.Size = New System.Drawing.Size(45, 20)
        Me.btnsel1.TabIndex = 21
        Me.btnsel1.Text = "..."
        Me.btnsel1.UseVisualStyleBackColor = True
        '
        'txtdbs1
        '
        Me.txtdbs1.Location = New System.Drawing.Point(410, 37)
        Me.txtdbs1.Name = "txtdbs1"
        Me.txtdbs1.ReadOnly = True
        Me.txtdbs1.Size = New System.Drawing.Size(165, 20)
        Me.txtdbs1.TabIndex = 15
        Me.txtdbs1.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(332, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 13)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "in database"
        '
        'txtschema1
        '
        Me.txtschema1.Location = New System.Drawing.Point(159, 36)
        Me.txtschema1.Name = "txtschema1"
        Me.txtschema1.ReadOnly = True
        Me.txtschema1.Size = New System.Drawing.Size(162, 20)
        Me.txtschema1.TabIndex = 13
        Me.txtschema1.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(134, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Load tables in schema"
        '
        'btnload
        '
        Me.btnload.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnload.BackColor = System.Drawing.SystemColors.Control
        Me.btnload.Location = New System.Drawing.Point(12, 568)
        Me.btnload.Name = "btnload"
        Me.btnload.Size = New System.Drawing.Size(70, 29)
        Me.btnload.TabIndex = 14
        Me.btnload.Text = "Load"
        Me.btnload.UseVisualStyleBackColor = False
        '
        'btnrpt
        '
        Me.btnrpt.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnrpt.BackColor = System.Drawing.SystemColors.Control
        Me.btnrpt.Enabled = False
        Me.btnrpt.Location = New System.Drawing.Point(106, 568)
        Me.btnrpt.Name = "btnrpt"
        Me.btnrpt.Size = New System.Drawing.Size(99, 29)
        Me.btnrpt.TabIndex = 15
        Me.btnrpt.Text = "Show Report File"
        Me.btnrpt.UseVisualStyleBackColor = False
        '
        'btnclose
        '
        Me.btnclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnclose.BackColor = System.Drawing.SystemColors.Control
        Me.btnclose.Location = New System.Drawing.Point(573, 568)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(88, 29)
        Me.btnclose.TabIndex = 16
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = False
        '
        'btnabort
        '
        Me.btnabort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnabort.BackColor = System.Drawing.SystemColors.Control
        Me.btnabort.Location = New System.Drawing.Point(352, 568)
        Me.btnabort.Name = "btnabort"
        Me.btnabort.Size = New System.Drawing.Size(88, 29)
        Me.btnabort.TabIndex = 17
        Me.btnabort.Text = "Abort"
        Me.btnabort.UseVisualStyleBackColor = False
        Me.btnabort.Visible = False
        '
        'btnpause
        '
        Me.btnpause.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnpause.BackColor = System.Drawing.SystemColors.Control
        Me.btnpause.Location = New System.Drawing.Point(465, 568)
        Me.btnpause.Name = "btnpause"
        Me.btnpause.Size = New System.Drawing.Size(88, 29)
        Me.btnpause.TabIndex = 18
        Me.btnpause.Text = "Pause"
        Me.btnpause.UseVisualStyleBackColor = False
        Me.btnpause.Visible = False
        '
        'sc
        '
        Me.sc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sc.BackColor = System.Drawing.SystemColors.Control
        Me.sc.Location = New System.Drawing.Point(12, 63)
        Me.sc.Name = "sc"
        Me.sc.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc.Panel1
        '
        Me.sc.Panel1.Controls.Add(Me.tc)
        '
        'sc.Panel2
        '
        Me.sc.Panel2.Controls.Add(Me.Panel1)
        Me.sc.Size = New System.Drawing.Size(817, 494)
        Me.sc.SplitterDistance = 416
        Me.sc.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btndup)
        Me.Panel1.Controls.Add(Me.btnerr)
        Me.Panel1.Controls.Add(Me.btnreport)
        Me.Panel1.Controls.Add(Me.lblmsg)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(817, 74)
        Me.Panel1.TabIndex = 0
        '
        'btndup
        '
        Me.btndup.Location = New System.Drawing.Point(336, 44)
        Me.btndup.Name = "btndup"
        Me.btndup.Size = New System.Drawing.Size(103, 21)
        Me.btndup.TabIndex = 3
        Me.btndup.Text = "Show Dup Rows"
        Me.btndup.UseVisualStyleBackColor = True
        '
        'btnerr
        '
        Me.btnerr.Location = New System.Drawing.Point(199, 44)
        Me.btnerr.Name = "btnerr"
        Me.btnerr.Size = New System.Drawing.Size(103, 21)
        Me.btnerr.TabIndex = 2
        Me.btnerr.Text = "Show Error Rows"
        Me.btnerr.UseVisualStyleBackColor = True
        '
        'btnreport
        '
        Me.btnreport.Location = New System.Drawing.Point(9, 44)
        Me.btnreport.Name = "btnreport"
        Me.btnreport.Size = New System.Drawing.Size(161, 21)
        Me.btnreport.TabIndex = 1
        Me.btnreport.Text = "Show Report File for Load"
        Me.btnreport.UseVisualStyleBackColor = True
        '
        'lblmsg
        '
        Me.lblmsg.AutoSize = True
        Me.lblmsg.Location = New System.Drawing.Point(6, 7)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(39, 13)
        Me.lblmsg.TabIndex = 0
        Me.lblmsg.Text = "Label7"
        '
        'btnreset
        '
        Me.btnreset.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnreset.BackColor = System.Drawing.SystemColors.Control
        Me.btnreset.Location = New System.Drawing.Point(237, 568)
        Me.btnreset.Name = "btnreset"
        Me.btnreset.Size = New System.Drawing.Size(88, 29)
        Me.btnreset.TabIndex = 20
        Me.btnreset.Text = "Reset"
        Me.btnreset.UseVisualStyleBackColor = False
        '
        'stat2
        '
        Me.stat2.BackColor = System.Drawing.SystemColors.Control
        Me.stat2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statload})
        Me.stat2.Location = New System.Drawing.Point(0, 630)
        Me.stat2.Name = "stat2"
        Me.stat2.Size = New System.Drawing.Size(869, 22)
        Me.stat2.TabIndex = 22
        '
        'statload
        '
        Me.statload.BackColor = System.Drawing.SystemColors.Control
        Me.statload.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.Top
        Me.statload.Name = "statload"
        Me.statload.Size = New System.Drawing.Size(854, 17)
        Me.statload.Spring = True
        Me.statload.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbaloadM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(869, 652)
        Me.Controls.Add(Me.btnschema)
        Me.Controls.Add(Me.chkcreate)
        Me.Controls.Add(Me.btnreset)
        Me.Controls.Add(Me.sc)
        Me.Controls.Add(Me.btnpause)
        Me.Controls.Add(Me.btnabort)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btnrpt)
        Me.Controls.Add(Me.btnload)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.stat2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btnsel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtdbs1)
        Me.Controls.Add(Me.txtschema1)
        Me.Controls.Add(Me.Label2)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "dbaloadM"
        Me.Text = "Load Tables"
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cm.ResumeLayout(False)
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stat.ResumeLayout(False)
        Me.stat.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.tc.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.PanelT.ResumeLayout(False)
        Me.PanelT.PerformLayout()
        Me.PanelX.ResumeLayout(False)
        Me.PanelX.PerformLayout()
        Me.PanelF.ResumeLayout(False)
        Me.PanelF.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.xgopts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataRow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.Panel2.ResumeLayout(False)
        CType(Me.sc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.stat2.ResumeLayout(False)
        Me.stat2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents stat As System.Windows.Forms.StatusStrip
    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtfilter As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents menfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mensel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselnone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tc As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtdbs1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtschema1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtdbs2 As System.Windows.Forms.TextBox
    Friend WithEvents txtschema2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnsel2 As System.Windows.Forms.Button
    Friend WithEvents btnsel1 As System.Windows.Forms.Button
    Friend WithEvents btnload As System.Windows.Forms.Button
    Friend WithEvents btnrpt As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtmask As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnabort As System.Windows.Forms.Button
    Friend WithEvents btnpause As System.Windows.Forms.Button
    Friend WithEvents sc As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btndup As System.Windows.Forms.Button
    Friend WithEvents btnerr As System.Windows.Forms.Button
    Friend WithEvents btnreport As System.Windows.Forms.Button
    Friend WithEvents lblmsg As System.Windows.Forms.Label
    Friend WithEvents btnreset As System.Windows.Forms.Button
    Friend WithEvents menviewopt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mensaveopt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menopenopt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnselfile As System.Windows.Forms.Button
    Friend WithEvents menscript As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PanelF As System.Windows.Forms.Panel
    Friend WithEvents chknames1 As System.Windows.Forms.CheckBox
    Friend WithEvents txtdelim As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents PanelX As System.Windows.Forms.Panel
    Friend WithEvents txtftype As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents btnseldir As System.Windows.Forms.Button
    Friend WithEvents txtdir As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PanelT As System.Windows.Forms.Panel
    Friend WithEvents chknames2 As System.Windows.Forms.CheckBox
    Friend WithEvents btnselxl As System.Windows.Forms.Button
    Friend WithEvents txtxlfile As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtreportfile As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnshow As System.Windows.Forms.Button
    Friend WithEvents btngoto1 As System.Windows.Forms.Button
    Friend WithEvents btngoto2 As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkcreate As System.Windows.Forms.CheckBox
    Friend WithEvents btnschema As System.Windows.Forms.Button
    Friend WithEvents chkshowsel As System.Windows.Forms.CheckBox
    Friend WithEvents stat2 As System.Windows.Forms.StatusStrip
    Friend WithEvents statload As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents btnshowT As System.Windows.Forms.Button
    Friend WithEvents btnshowX As System.Windows.Forms.Button
    Friend WithEvents btnviewfile As System.Windows.Forms.Button
    Private WithEvents xg As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents cmr As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgopts As Xceed.Grid.GridControl
    Private WithEvents DataRow1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents menhelpt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menlast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmbshowrpt As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cm As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mencmsel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencmcopy As System.Windows.Forms.ToolStripMenuItem
End Class
