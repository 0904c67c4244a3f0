<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbahist
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents statmsg As System.Windows.Forms.StatusStrip
	Public WithEvents txtsql As System.Windows.Forms.TextBox
	Public WithEvents txtresult As System.Windows.Forms.TextBox
	Public WithEvents menopen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mensav As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menpurge As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menprintscreen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menfile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mendel As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menfind As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menrfind As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mene As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _menrfrom_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _menrfrom_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _menrfrom_2 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _menrfrom_3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _menrfrom_4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _menrfrom_5 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menrunfrom As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menoptoins As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menht As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents comx As System.Windows.Forms.Button
	Public WithEvents comcopy As System.Windows.Forms.Button
	Public WithEvents comnew As System.Windows.Forms.Button
	Public WithEvents comret As System.Windows.Forms.Button
	Public WithEvents frame1 As System.Windows.Forms.Panel
	Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
	Public WithEvents btnshows As System.Windows.Forms.Button
	Friend WithEvents menselall As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mencopy As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Private WithEvents xgHist As Xceed.Grid.GridControl
	Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
	Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents congrid As System.Windows.Forms.ContextMenuStrip
	Friend WithEvents menselall2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mencopy2 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents txtfilter As System.Windows.Forms.TextBox
	Friend WithEvents btnfiltgo As System.Windows.Forms.Button
	Friend WithEvents cmbdbs As System.Windows.Forms.ComboBox

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.statmsg = New System.Windows.Forms.StatusStrip()
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.txtsql = New System.Windows.Forms.TextBox()
		Me.txtresult = New System.Windows.Forms.TextBox()
		Me._menrfrom_0 = New System.Windows.Forms.ToolStripMenuItem()
		Me._menrfrom_1 = New System.Windows.Forms.ToolStripMenuItem()
		Me._menrfrom_2 = New System.Windows.Forms.ToolStripMenuItem()
		Me._menrfrom_3 = New System.Windows.Forms.ToolStripMenuItem()
		Me._menrfrom_4 = New System.Windows.Forms.ToolStripMenuItem()
		Me._menrfrom_5 = New System.Windows.Forms.ToolStripMenuItem()
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.menfile = New System.Windows.Forms.ToolStripMenuItem()
		Me.menopen = New System.Windows.Forms.ToolStripMenuItem()
		Me.mensav = New System.Windows.Forms.ToolStripMenuItem()
		Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
		Me.menpurge = New System.Windows.Forms.ToolStripMenuItem()
		Me.menprintscreen = New System.Windows.Forms.ToolStripMenuItem()
		Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
		Me.mene = New System.Windows.Forms.ToolStripMenuItem()
		Me.menselall = New System.Windows.Forms.ToolStripMenuItem()
		Me.mencopy = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
		Me.mendel = New System.Windows.Forms.ToolStripMenuItem()
		Me.menfind = New System.Windows.Forms.ToolStripMenuItem()
		Me.menrfind = New System.Windows.Forms.ToolStripMenuItem()
		Me.menrunfrom = New System.Windows.Forms.ToolStripMenuItem()
		Me.menoptoins = New System.Windows.Forms.ToolStripMenuItem()
		Me.menht = New System.Windows.Forms.ToolStripMenuItem()
		Me.menhelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.comx = New System.Windows.Forms.Button()
		Me.comcopy = New System.Windows.Forms.Button()
		Me.comnew = New System.Windows.Forms.Button()
		Me.comret = New System.Windows.Forms.Button()
		Me.frame1 = New System.Windows.Forms.Panel()
		Me.btnshows = New System.Windows.Forms.Button()
		Me.xgHist = New Xceed.Grid.GridControl()
		Me.congrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
		Me.menselall2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mencopy2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
		Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
		Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
		Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
		Me.txtfilter = New System.Windows.Forms.TextBox()
		Me.btnfiltgo = New System.Windows.Forms.Button()
		Me.cmbdbs = New System.Windows.Forms.ComboBox()
		Me.statmsg.SuspendLayout()
		Me.MainMenu1.SuspendLayout()
		Me.frame1.SuspendLayout()
		CType(Me.xgHist, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.congrid.SuspendLayout()
		CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SplitContainer1.Panel1.SuspendLayout()
		Me.SplitContainer1.Panel2.SuspendLayout()
		Me.SplitContainer1.SuspendLayout()
		CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SplitContainer2.Panel1.SuspendLayout()
		Me.SplitContainer2.Panel2.SuspendLayout()
		Me.SplitContainer2.SuspendLayout()
		Me.SuspendLayout()
		'
		'statmsg
		'
		Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
		Me.statmsg.Location = New System.Drawing.Point(0, 530)
		Me.statmsg.Name = "statmsg"
		Me.statmsg.Size = New System.Drawing.Size(812, 22)
		Me.statmsg.TabIndex = 0
		'
		'ToolStripStatusLabel1
		'
		Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
		Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(797, 17)
		Me.ToolStripStatusLabel1.Spring = True
		Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'txtsql
		'
		Me.txtsql.BackColor = System.Drawing.SystemColors.Window
		Me.txtsql.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtsql.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtsql.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtsql.Location = New System.Drawing.Point(0, 0)
		Me.txtsql.Margin = New System.Windows.Forms.Padding(0)
		Me.txtsql.MaxLength = 0
		Me.txtsql.Multiline = True
		Me.txtsql.Name = "txtsql"
		Me.txtsql.ReadOnly = True
		Me.txtsql.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtsql.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtsql.Size = New System.Drawing.Size(803, 84)
		Me.txtsql.TabIndex = 2
		'
		'txtresult
		'
		Me.txtresult.AcceptsReturn = True
		Me.txtresult.BackColor = System.Drawing.SystemColors.Window
		Me.txtresult.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtresult.Dock = System.Windows.Forms.DockStyle.Fill
		Me.txtresult.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtresult.Location = New System.Drawing.Point(0, 0)
		Me.txtresult.Margin = New System.Windows.Forms.Padding(0)
		Me.txtresult.MaxLength = 0
		Me.txtresult.Multiline = True
		Me.txtresult.Name = "txtresult"
		Me.txtresult.ReadOnly = True
		Me.txtresult.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtresult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtresult.Size = New System.Drawing.Size(803, 74)
		Me.txtresult.TabIndex = 3
		'
		'_menrfrom_0
		'
		Me._menrfrom_0.Checked = True
		Me._menrfrom_0.CheckState = System.Windows.Forms.CheckState.Checked
		Me._menrfrom_0.Name = "_menrfrom_0"
		Me._menrfrom_0.Size = New System.Drawing.Size(156, 22)
		Me._menrfrom_0.Tag = "0"
		Me._menrfrom_0.Text = "&SQL Window"
		'
		'_menrfrom_1
		'
		Me._menrfrom_1.Checked = True
		Me._menrfrom_1.CheckState = System.Windows.Forms.CheckState.Checked
		Me._menrfrom_1.Name = "_menrfrom_1"
		Me._menrfrom_1.Size = New System.Drawing.Size(156, 22)
		Me._menrfrom_1.Tag = "1"
		Me._menrfrom_1.Text = "&Query Builder"
		'
		'_menrfrom_2
		'
		Me._menrfrom_2.Checked = True
		Me._menrfrom_2.CheckState = System.Windows.Forms.CheckState.Checked
		Me._menrfrom_2.Name = "_menrfrom_2"
		Me._menrfrom_2.Size = New System.Drawing.Size(156, 22)
		Me._menrfrom_2.Tag = "2"
		Me._menrfrom_2.Text = "Table Inline &Edit"
		'
		'_menrfrom_3
		'
		Me._menrfrom_3.Checked = True
		Me._menrfrom_3.CheckState = System.Windows.Forms.CheckState.Checked
		Me._menrfrom_3.Name = "_menrfrom_3"
		Me._menrfrom_3.Size = New System.Drawing.Size(156, 22)
		Me._menrfrom_3.Tag = "3"
		Me._menrfrom_3.Text = "Row &Update"
		'
		'_menrfrom_4
		'
		Me._menrfrom_4.Checked = True
		Me._menrfrom_4.CheckState = System.Windows.Forms.CheckState.Checked
		Me._menrfrom_4.Name = "_menrfrom_4"
		Me._menrfrom_4.Size = New System.Drawing.Size(156, 22)
		Me._menrfrom_4.Tag = "4"
		Me._menrfrom_4.Text = "S&cript"
		'
		'_menrfrom_5
		'
		Me._menrfrom_5.Name = "_menrfrom_5"
		Me._menrfrom_5.Size = New System.Drawing.Size(156, 22)
		Me._menrfrom_5.Tag = "5"
		Me._menrfrom_5.Text = "Search Table"
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfile, Me.mene, Me.menrunfrom, Me.menoptoins, Me.menht})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(812, 24)
		Me.MainMenu1.TabIndex = 7
		'
		'menfile
		'
		Me.menfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menopen, Me.mensav, Me.mensave, Me.menpurge, Me.menprintscreen, Me.menclose})
		Me.menfile.Name = "menfile"
		Me.menfile.Size = New System.Drawing.Size(37, 20)
		Me.menfile.Text = "&File"
		'
		'menopen
		'
		Me.menopen.Name = "menopen"
		Me.menopen.Size = New System.Drawing.Size(170, 22)
		Me.menopen.Text = "&Open"
		'
		'mensav
		'
		Me.mensav.Enabled = False
		Me.mensav.Name = "mensav"
		Me.mensav.Size = New System.Drawing.Size(170, 22)
		Me.mensav.Text = "&Save History"
		'
		'mensave
		'
		Me.mensave.Name = "mensave"
		Me.mensave.Size = New System.Drawing.Size(170, 22)
		Me.mensave.Text = "Save History &As..."
		'
		'menpurge
		'
		Me.menpurge.Name = "menpurge"
		Me.menpurge.Size = New System.Drawing.Size(170, 22)
		Me.menpurge.Text = "Purge SQL History"
		'
		'menprintscreen
		'
		Me.menprintscreen.Name = "menprintscreen"
		Me.menprintscreen.Size = New System.Drawing.Size(170, 22)
		Me.menprintscreen.Text = "&Print Data"
		'
		'menclose
		'
		Me.menclose.Name = "menclose"
		Me.menclose.Size = New System.Drawing.Size(170, 22)
		Me.menclose.Text = "&Close"
		'
		'mene
		'
		Me.mene.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselall, Me.mencopy, Me.ToolStripSeparator1, Me.mendel, Me.menfind, Me.menrfind})
		Me.mene.Name = "mene"
		Me.mene.Size = New System.Drawing.Size(39, 20)
		Me.mene.Text = "&Edit"
		'
		'menselall
		'
		Me.menselall.Name = "menselall"
		Me.menselall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
		Me.menselall.Size = New System.Drawing.Size(179, 22)
		Me.menselall.Text = "Select All"
		'
		'mencopy
		'
		Me.mencopy.Name = "mencopy"
		Me.mencopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
		Me.mencopy.Size = New System.Drawing.Size(179, 22)
		Me.mencopy.Text = "Copy"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(176, 6)
		'
		'mendel
		'
		Me.mendel.Name = "mendel"
		Me.mendel.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
		Me.mendel.Size = New System.Drawing.Size(179, 22)
		Me.mendel.Text = "Delete Entry"
		'
		'menfind
		'
		Me.menfind.Name = "menfind"
		Me.menfind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
		Me.menfind.Size = New System.Drawing.Size(179, 22)
		Me.menfind.Text = "&Find"
		'
		'menrfind
		'
		Me.menrfind.Enabled = False
		Me.menrfind.Name = "menrfind"
		Me.menrfind.ShortcutKeys = System.Windows.Forms.Keys.F3
		Me.menrfind.Size = New System.Drawing.Size(179, 22)
		Me.menrfind.Text = "Find &next"
		'
		'menrunfrom
		'
		Me.menrunfrom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menrfrom_0, Me._menrfrom_1, Me._menrfrom_2, Me._menrfrom_3, Me._menrfrom_4, Me._menrfrom_5})
		Me.menrunfrom.Name = "menrunfrom"
		Me.menrunfrom.Size = New System.Drawing.Size(190, 20)
		Me.menrunfrom.Text = "&Show History for SQL run from..."
		'
		'menoptoins
		'
		Me.menoptoins.Name = "menoptoins"
		Me.menoptoins.Size = New System.Drawing.Size(61, 20)
		Me.menoptoins.Text = "&Options"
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
		'comx
		'
		Me.comx.BackColor = System.Drawing.SystemColors.Control
		Me.comx.Cursor = System.Windows.Forms.Cursors.Default
		Me.comx.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.comx.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comx.Location = New System.Drawing.Point(641, 4)
		Me.comx.Name = "comx"
		Me.comx.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comx.Size = New System.Drawing.Size(89, 25)
		Me.comx.TabIndex = 7
		Me.comx.Text = "Close"
		Me.comx.UseVisualStyleBackColor = True
		'
		'comcopy
		'
		Me.comcopy.BackColor = System.Drawing.SystemColors.Control
		Me.comcopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.comcopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comcopy.Location = New System.Drawing.Point(383, 3)
		Me.comcopy.Name = "comcopy"
		Me.comcopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comcopy.Size = New System.Drawing.Size(89, 25)
		Me.comcopy.TabIndex = 8
		Me.comcopy.Text = "Copy SQL"
		Me.comcopy.UseVisualStyleBackColor = True
		'
		'comnew
		'
		Me.comnew.BackColor = System.Drawing.SystemColors.Control
		Me.comnew.Cursor = System.Windows.Forms.Cursors.Default
		Me.comnew.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comnew.Location = New System.Drawing.Point(222, 3)
		Me.comnew.Name = "comnew"
		Me.comnew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comnew.Size = New System.Drawing.Size(145, 25)
		Me.comnew.TabIndex = 9
		Me.comnew.Text = "Retrieve into new Window"
		Me.comnew.UseVisualStyleBackColor = True
		'
		'comret
		'
		Me.comret.BackColor = System.Drawing.SystemColors.Control
		Me.comret.Cursor = System.Windows.Forms.Cursors.Default
		Me.comret.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comret.Location = New System.Drawing.Point(112, 3)
		Me.comret.Name = "comret"
		Me.comret.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comret.Size = New System.Drawing.Size(89, 25)
		Me.comret.TabIndex = 10
		Me.comret.Text = "Retrieve SQL"
		Me.comret.UseVisualStyleBackColor = True
		'
		'frame1
		'
		Me.frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.frame1.BackColor = System.Drawing.SystemColors.Control
		Me.frame1.Controls.Add(Me.btnshows)
		Me.frame1.Controls.Add(Me.comret)
		Me.frame1.Controls.Add(Me.comnew)
		Me.frame1.Controls.Add(Me.comcopy)
		Me.frame1.Controls.Add(Me.comx)
		Me.frame1.Cursor = System.Windows.Forms.Cursors.Default
		Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.frame1.Location = New System.Drawing.Point(8, 492)
		Me.frame1.Name = "frame1"
		Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.frame1.Size = New System.Drawing.Size(795, 32)
		Me.frame1.TabIndex = 6
		Me.frame1.Text = "FramePlus1"
		'
		'btnshows
		'
		Me.btnshows.BackColor = System.Drawing.SystemColors.Control
		Me.btnshows.Cursor = System.Windows.Forms.Cursors.Default
		Me.btnshows.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btnshows.ForeColor = System.Drawing.SystemColors.ControlText
		Me.btnshows.Location = New System.Drawing.Point(490, 3)
		Me.btnshows.Name = "btnshows"
		Me.btnshows.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.btnshows.Size = New System.Drawing.Size(128, 25)
		Me.btnshows.TabIndex = 11
		Me.btnshows.Text = "Show Saved Results"
		Me.btnshows.UseVisualStyleBackColor = True
		Me.btnshows.Visible = False
		'
		'xgHist
		'
		Me.xgHist.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.xgHist.ContextMenuStrip = Me.congrid
		Me.xgHist.DataRowTemplate = Me.dataRowTemplate1
		Me.xgHist.FixedHeaderRows.Add(Me.ColumnManagerRow1)
		Me.xgHist.Location = New System.Drawing.Point(0, 0)
		Me.xgHist.Margin = New System.Windows.Forms.Padding(0)
		Me.xgHist.Name = "xgHist"
		Me.xgHist.Size = New System.Drawing.Size(795, 281)
		Me.xgHist.TabIndex = 1
		'
		'congrid
		'
		Me.congrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselall2, Me.mencopy2})
		Me.congrid.Name = "ContextMenuStrip1"
		Me.congrid.Size = New System.Drawing.Size(123, 48)
		'
		'menselall2
		'
		Me.menselall2.Name = "menselall2"
		Me.menselall2.Size = New System.Drawing.Size(122, 22)
		Me.menselall2.Text = "Select All"
		'
		'mencopy2
		'
		Me.mencopy2.Name = "mencopy2"
		Me.mencopy2.Size = New System.Drawing.Size(122, 22)
		Me.mencopy2.Text = "Copy"
		'
		'SplitContainer1
		'
		Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
		Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
		Me.SplitContainer1.Name = "SplitContainer1"
		Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'SplitContainer1.Panel1
		'
		Me.SplitContainer1.Panel1.AutoScroll = True
		Me.SplitContainer1.Panel1.Controls.Add(Me.txtsql)
		'
		'SplitContainer1.Panel2
		'
		Me.SplitContainer1.Panel2.AutoScroll = True
		Me.SplitContainer1.Panel2.Controls.Add(Me.txtresult)
		Me.SplitContainer1.Size = New System.Drawing.Size(803, 168)
		Me.SplitContainer1.SplitterDistance = 84
		Me.SplitContainer1.SplitterWidth = 10
		Me.SplitContainer1.TabIndex = 8
		'
		'SplitContainer2
		'
		Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.SplitContainer2.Location = New System.Drawing.Point(8, 27)
		Me.SplitContainer2.Margin = New System.Windows.Forms.Padding(0)
		Me.SplitContainer2.Name = "SplitContainer2"
		Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'SplitContainer2.Panel1
		'
		Me.SplitContainer2.Panel1.AutoScroll = True
		Me.SplitContainer2.Panel1.Controls.Add(Me.xgHist)
		'
		'SplitContainer2.Panel2
		'
		Me.SplitContainer2.Panel2.AutoScroll = True
		Me.SplitContainer2.Panel2.Controls.Add(Me.SplitContainer1)
		Me.SplitContainer2.Size = New System.Drawing.Size(803, 462)
		Me.SplitContainer2.SplitterDistance = 284
		Me.SplitContainer2.SplitterWidth = 10
		Me.SplitContainer2.TabIndex = 9
		'
		'txtfilter
		'
		Me.txtfilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtfilter.Location = New System.Drawing.Point(649, 4)
		Me.txtfilter.Name = "txtfilter"
		Me.txtfilter.Size = New System.Drawing.Size(119, 20)
		Me.txtfilter.TabIndex = 10
		'
		'btnfiltgo
		'
		Me.btnfiltgo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnfiltgo.Location = New System.Drawing.Point(774, 3)
		Me.btnfiltgo.Name = "btnfiltgo"
		Me.btnfiltgo.Size = New System.Drawing.Size(34, 23)
		Me.btnfiltgo.TabIndex = 11
		Me.btnfiltgo.Text = "Go"
		Me.btnfiltgo.UseVisualStyleBackColor = True
		'
		'cmbdbs
		'
		Me.cmbdbs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.cmbdbs.FormattingEnabled = True
		Me.cmbdbs.Location = New System.Drawing.Point(497, 3)
		Me.cmbdbs.Name = "cmbdbs"
		Me.cmbdbs.Size = New System.Drawing.Size(145, 21)
		Me.cmbdbs.TabIndex = 12
		'
		'dbahist
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(812, 552)
		Me.Controls.Add(Me.cmbdbs)
		Me.Controls.Add(Me.btnfiltgo)
		Me.Controls.Add(Me.txtfilter)
		Me.Controls.Add(Me.SplitContainer2)
		Me.Controls.Add(Me.frame1)
		Me.Controls.Add(Me.statmsg)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Location = New System.Drawing.Point(11, 30)
		Me.Name = "dbahist"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "SQL Statement History"
		Me.statmsg.ResumeLayout(False)
		Me.statmsg.PerformLayout()
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.frame1.ResumeLayout(False)
		CType(Me.xgHist, System.ComponentModel.ISupportInitialize).EndInit()
		Me.congrid.ResumeLayout(False)
		CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SplitContainer1.Panel1.ResumeLayout(False)
		Me.SplitContainer1.Panel1.PerformLayout()
		Me.SplitContainer1.Panel2.ResumeLayout(False)
		Me.SplitContainer1.Panel2.PerformLayout()
		CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SplitContainer1.ResumeLayout(False)
		Me.SplitContainer2.Panel1.ResumeLayout(False)
		Me.SplitContainer2.Panel2.ResumeLayout(False)
		CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.SplitContainer2.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
