<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class admddl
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
	Public WithEvents comgen As System.Windows.Forms.Button
	Public WithEvents comabort As System.Windows.Forms.Button
	Public WithEvents comexit As System.Windows.Forms.Button
	Public WithEvents comstop As System.Windows.Forms.Button
	Public WithEvents frame4 As System.Windows.Forms.Panel
	Public WithEvents lblcaption As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents _comselall_0 As System.Windows.Forms.Button
	Public WithEvents _comselall_1 As System.Windows.Forms.Button
	Public WithEvents txtfilter As System.Windows.Forms.TextBox
	Public WithEvents _ss_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents chk72 As System.Windows.Forms.CheckBox
	Public WithEvents chkdrop As System.Windows.Forms.CheckBox
	Public WithEvents cmbdbs As System.Windows.Forms.ComboBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents FramePlus3 As System.Windows.Forms.GroupBox
	Public WithEvents _optsend_2 As System.Windows.Forms.RadioButton
	Public WithEvents txtfileskel As System.Windows.Forms.TextBox
	Public WithEvents comseldir As System.Windows.Forms.Button
	Public WithEvents txtdir As System.Windows.Forms.TextBox
	Public WithEvents comfile As System.Windows.Forms.Button
	Public WithEvents txtfile As System.Windows.Forms.TextBox
	Public WithEvents _optsend_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optsend_0 As System.Windows.Forms.RadioButton
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents FramePlus1 As System.Windows.Forms.GroupBox
	Public WithEvents _ss_TabPage1 As System.Windows.Forms.TabPage
	Public WithEvents ss As System.Windows.Forms.TabControl
	Public dlgSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents statmsg As System.Windows.Forms.StatusStrip
	Public WithEvents menh As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menht As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmbdelim = New System.Windows.Forms.ComboBox()
        Me.frame4 = New System.Windows.Forms.Panel()
        Me.comgen = New System.Windows.Forms.Button()
        Me.comabort = New System.Windows.Forms.Button()
        Me.comexit = New System.Windows.Forms.Button()
        Me.comstop = New System.Windows.Forms.Button()
        Me.ss = New System.Windows.Forms.TabControl()
        Me._ss_TabPage0 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xg = New Xceed.Grid.GridControl()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.cmr = New Xceed.Grid.ColumnManagerRow()
        Me.lblcaption = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me._comselall_0 = New System.Windows.Forms.Button()
        Me._comselall_1 = New System.Windows.Forms.Button()
        Me.txtfilter = New System.Windows.Forms.TextBox()
        Me._ss_TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnselnone = New System.Windows.Forms.Button()
        Me.btnselall = New System.Windows.Forms.Button()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.chkgenend = New System.Windows.Forms.CheckBox()
        Me.FramePlus3 = New System.Windows.Forms.GroupBox()
        Me.chkcomments = New System.Windows.Forms.CheckBox()
        Me.chkcommit = New System.Windows.Forms.CheckBox()
        Me.chkformatview = New System.Windows.Forms.CheckBox()
        Me.txtmapping = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chk72 = New System.Windows.Forms.CheckBox()
        Me.chkdrop = New System.Windows.Forms.CheckBox()
        Me.cmbdbs = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FramePlus1 = New System.Windows.Forms.GroupBox()
        Me.lblevalmsg = New System.Windows.Forms.Label()
        Me.btngoto = New System.Windows.Forms.Button()
        Me.comview = New System.Windows.Forms.Button()
        Me.chkappend = New System.Windows.Forms.CheckBox()
        Me._optsend_2 = New System.Windows.Forms.RadioButton()
        Me.txtfileskel = New System.Windows.Forms.TextBox()
        Me.comseldir = New System.Windows.Forms.Button()
        Me.txtdir = New System.Windows.Forms.TextBox()
        Me.comfile = New System.Windows.Forms.Button()
        Me.txtfile = New System.Windows.Forms.TextBox()
        Me._optsend_1 = New System.Windows.Forms.RadioButton()
        Me._optsend_0 = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.statmsg = New System.Windows.Forms.StatusStrip()
        Me.ts1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.menft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mens = New System.Windows.Forms.ToolStripMenuItem()
        Me.menview = New System.Windows.Forms.ToolStripMenuItem()
        Me.meno = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
        Me.menselt = New System.Windows.Forms.ToolStripMenuItem()
        Me.menselall = New System.Windows.Forms.ToolStripMenuItem()
        Me.menselnone = New System.Windows.Forms.ToolStripMenuItem()
        Me.menht = New System.Windows.Forms.ToolStripMenuItem()
        Me.menh = New System.Windows.Forms.ToolStripMenuItem()
        Me.frame4.SuspendLayout()
        Me.ss.SuspendLayout()
        Me._ss_TabPage0.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me._ss_TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.FramePlus3.SuspendLayout()
        Me.FramePlus1.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbdelim
        '
        Me.cmbdelim.BackColor = System.Drawing.SystemColors.Window
        Me.cmbdelim.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbdelim.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbdelim.Location = New System.Drawing.Point(91, 179)
        Me.cmbdelim.Name = "cmbdelim"
        Me.cmbdelim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbdelim.Size = New System.Drawing.Size(161, 21)
        Me.cmbdelim.TabIndex = 45
        Me.ToolTip1.SetToolTip(Me.cmbdelim, "Enter a delimiter or select from list")
        '
        'frame4
        '
        Me.frame4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.frame4.BackColor = System.Drawing.SystemColors.Control
        Me.frame4.Controls.Add(Me.comgen)
        Me.frame4.Controls.Add(Me.comabort)
        Me.frame4.Controls.Add(Me.comexit)
        Me.frame4.Controls.Add(Me.comstop)
        Me.frame4.Cursor = System.Windows.Forms.Cursors.Default
        Me.frame4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame4.Location = New System.Drawing.Point(12, 570)
        Me.frame4.Name = "frame4"
        Me.frame4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame4.Size = New System.Drawing.Size(572, 25)
        Me.frame4.TabIndex = 8
        Me.frame4.Text = "FramePlus1"
        '
        'comgen
        '
        Me.comgen.BackColor = System.Drawing.SystemColors.Control
        Me.comgen.Cursor = System.Windows.Forms.Cursors.Default
        Me.comgen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comgen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comgen.Location = New System.Drawing.Point(8, 0)
        Me.comgen.Name = "comgen"
        Me.comgen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comgen.Size = New System.Drawing.Size(81, 25)
        Me.comgen.TabIndex = 12
        Me.comgen.Text = "Generate"
        Me.comgen.UseVisualStyleBackColor = True
        '
        'comabort
        '
        Me.comabort.BackColor = System.Drawing.SystemColors.Control
        Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
        Me.comabort.Enabled = False
        Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comabort.Location = New System.Drawing.Point(320, 0)
        Me.comabort.Name = "comabort"
        Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comabort.Size = New System.Drawing.Size(49, 25)
        Me.comabort.TabIndex = 11
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = True
        Me.comabort.Visible = False
        '
        'comexit
        '
        Me.comexit.BackColor = System.Drawing.SystemColors.Control
        Me.comexit.Cursor = System.Windows.Forms.Cursors.Default
        Me.comexit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexit.Location = New System.Drawing.Point(408, 0)
        Me.comexit.Name = "comexit"
        Me.comexit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comexit.Size = New System.Drawing.Size(81, 25)
        Me.comexit.TabIndex = 10
        Me.comexit.Text = "Close"
        Me.comexit.UseVisualStyleBackColor = True
        '
        'comstop
        '
        Me.comstop.BackColor = System.Drawing.SystemColors.Control
        Me.comstop.Cursor = System.Windows.Forms.Cursors.Default
        Me.comstop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comstop.Enabled = False
        Me.comstop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comstop.Location = New System.Drawing.Point(200, 0)
        Me.comstop.Name = "comstop"
        Me.comstop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comstop.Size = New System.Drawing.Size(81, 25)
        Me.comstop.TabIndex = 9
        Me.comstop.Text = "Abort"
        Me.comstop.UseVisualStyleBackColor = True
        '
        'ss
        '
        Me.ss.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ss.Controls.Add(Me._ss_TabPage0)
        Me.ss.Controls.Add(Me._ss_TabPage1)
        Me.ss.ItemSize = New System.Drawing.Size(42, 18)
        Me.ss.Location = New System.Drawing.Point(11, 35)
        Me.ss.Name = "ss"
        Me.ss.SelectedIndex = 0
        Me.ss.Size = New System.Drawing.Size(595, 529)
        Me.ss.TabIndex = 1
        '
        '_ss_TabPage0
        '
        Me._ss_TabPage0.BackColor = System.Drawing.SystemColors.Control
        Me._ss_TabPage0.Controls.Add(Me.Panel1)
        Me._ss_TabPage0.Controls.Add(Me.lblcaption)
        Me._ss_TabPage0.Controls.Add(Me.Label3)
        Me._ss_TabPage0.Controls.Add(Me._comselall_0)
        Me._ss_TabPage0.Controls.Add(Me._comselall_1)
        Me._ss_TabPage0.Controls.Add(Me.txtfilter)
        Me._ss_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._ss_TabPage0.Name = "_ss_TabPage0"
        Me._ss_TabPage0.Size = New System.Drawing.Size(587, 503)
        Me._ss_TabPage0.TabIndex = 0
        Me._ss_TabPage0.Text = "Generate DDL for"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.xg)
        Me.Panel1.Location = New System.Drawing.Point(14, 35)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(555, 420)
        Me.Panel1.TabIndex = 9
        '
        'xg
        '
        Me.xg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xg.DataRowTemplate = Me.dataRowTemplate1
        Me.xg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xg.FixedHeaderRows.Add(Me.cmr)
        Me.xg.Location = New System.Drawing.Point(0, 0)
        Me.xg.Name = "xg"
        Me.xg.ScrollBars = Xceed.Grid.GridScrollBars.None
        Me.xg.Size = New System.Drawing.Size(553, 418)
        Me.xg.TabIndex = 8
        '
        'lblcaption
        '
        Me.lblcaption.BackColor = System.Drawing.SystemColors.Control
        Me.lblcaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblcaption.Location = New System.Drawing.Point(16, 5)
        Me.lblcaption.Name = "lblcaption"
        Me.lblcaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblcaption.Size = New System.Drawing.Size(321, 27)
        Me.lblcaption.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(434, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(33, 17)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Filter"
        '
        '_comselall_0
        '
        Me._comselall_0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me._comselall_0.BackColor = System.Drawing.SystemColors.Control
        Me._comselall_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comselall_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comselall_0.Location = New System.Drawing.Point(14, 475)
        Me._comselall_0.Name = "_comselall_0"
        Me._comselall_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comselall_0.Size = New System.Drawing.Size(90, 25)
        Me._comselall_0.TabIndex = 3
        Me._comselall_0.Tag = "0"
        Me._comselall_0.Text = "Select All"
        Me._comselall_0.UseVisualStyleBackColor = True
        '
        '_comselall_1
        '
        Me._comselall_1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._comselall_1.BackColor = System.Drawing.SystemColors.Control
        Me._comselall_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comselall_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comselall_1.Location = New System.Drawing.Point(464, 475)
        Me._comselall_1.Name = "_comselall_1"
        Me._comselall_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comselall_1.Size = New System.Drawing.Size(90, 25)
        Me._comselall_1.TabIndex = 4
        Me._comselall_1.Tag = "1"
        Me._comselall_1.Text = "Select None"
        Me._comselall_1.UseVisualStyleBackColor = True
        '
        'txtfilter
        '
        Me.txtfilter.AcceptsReturn = True
        Me.txtfilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtfilter.BackColor = System.Drawing.SystemColors.Window
        Me.txtfilter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfilter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfilter.Location = New System.Drawing.Point(473, 9)
        Me.txtfilter.MaxLength = 0
        Me.txtfilter.Name = "txtfilter"
        Me.txtfilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfilter.Size = New System.Drawing.Size(81, 20)
        Me.txtfilter.TabIndex = 6
        '
        '_ss_TabPage1
        '
        Me._ss_TabPage1.BackColor = System.Drawing.SystemColors.Control
        Me._ss_TabPage1.Controls.Add(Me.GroupBox1)
        Me._ss_TabPage1.Controls.Add(Me.FramePlus3)
        Me._ss_TabPage1.Controls.Add(Me.FramePlus1)
        Me._ss_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._ss_TabPage1.Name = "_ss_TabPage1"
        Me._ss_TabPage1.Size = New System.Drawing.Size(587, 503)
        Me._ss_TabPage1.TabIndex = 1
        Me._ss_TabPage1.Text = "Options"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnselnone)
        Me.GroupBox1.Controls.Add(Me.btnselall)
        Me.GroupBox1.Controls.Add(Me.tv)
        Me.GroupBox1.Controls.Add(Me.chkgenend)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(16, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(265, 305)
        Me.GroupBox1.TabIndex = 43
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Include DDL for"
        '
        'btnselnone
        '
        Me.btnselnone.Location = New System.Drawing.Point(184, 261)
        Me.btnselnone.Name = "btnselnone"
        Me.btnselnone.Size = New System.Drawing.Size(75, 20)
        Me.btnselnone.TabIndex = 44
        Me.btnselnone.Text = "Select None"
        Me.btnselnone.UseVisualStyleBackColor = True
        '
        'btnselall
        '
        Me.btnselall.Location = New System.Drawing.Point(6, 261)
        Me.btnselall.Name = "btnselall"
        Me.btnselall.Size = New System.Drawing.Size(75, 20)
        Me.btnselall.TabIndex = 43
        Me.btnselall.Text = "Select All"
        Me.btnselall.UseVisualStyleBackColor = True
        '
        'tv
        '
        Me.tv.CheckBoxes = True
        Me.tv.HideSelection = False
        Me.tv.Location = New System.Drawing.Point(6, 19)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(253, 236)
        Me.tv.TabIndex = 42
        '
        'chkgenend
        '
        Me.chkgenend.AutoSize = True
        Me.chkgenend.Location = New System.Drawing.Point(8, 286)
        Me.chkgenend.Name = "chkgenend"
        Me.chkgenend.Size = New System.Drawing.Size(155, 17)
        Me.chkgenend.TabIndex = 0
        Me.chkgenend.Text = "Write DDL at end of script?"
        Me.chkgenend.UseVisualStyleBackColor = True
        Me.chkgenend.Visible = False
        '
        'FramePlus3
        '
        Me.FramePlus3.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus3.Controls.Add(Me.chkcomments)
        Me.FramePlus3.Controls.Add(Me.chkcommit)
        Me.FramePlus3.Controls.Add(Me.chkformatview)
        Me.FramePlus3.Controls.Add(Me.txtmapping)
        Me.FramePlus3.Controls.Add(Me.Label6)
        Me.FramePlus3.Controls.Add(Me.cmbdelim)
        Me.FramePlus3.Controls.Add(Me.Label5)
        Me.FramePlus3.Controls.Add(Me.chk72)
        Me.FramePlus3.Controls.Add(Me.chkdrop)
        Me.FramePlus3.Controls.Add(Me.cmbdbs)
        Me.FramePlus3.Controls.Add(Me.Label4)
        Me.FramePlus3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus3.Location = New System.Drawing.Point(287, 14)
        Me.FramePlus3.Name = "FramePlus3"
        Me.FramePlus3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus3.Size = New System.Drawing.Size(269, 305)
        Me.FramePlus3.TabIndex = 33
        Me.FramePlus3.TabStop = False
        Me.FramePlus3.Text = "Options"
        '
        'chkcomments
        '
        Me.chkcomments.AutoSize = True
        Me.chkcomments.Checked = True
        Me.chkcomments.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcomments.Location = New System.Drawing.Point(8, 112)
        Me.chkcomments.Name = "chkcomments"
        Me.chkcomments.Size = New System.Drawing.Size(122, 17)
        Me.chkcomments.TabIndex = 49
        Me.chkcomments.Text = "Generate Comments"
        Me.chkcomments.UseVisualStyleBackColor = True
        '
        'chkcommit
        '
        Me.chkcommit.BackColor = System.Drawing.SystemColors.Control
        Me.chkcommit.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcommit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcommit.Location = New System.Drawing.Point(8, 89)
        Me.chkcommit.Name = "chkcommit"
        Me.chkcommit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcommit.Size = New System.Drawing.Size(201, 17)
        Me.chkcommit.TabIndex = 48
        Me.chkcommit.Text = "Include a Commit after each object"
        Me.chkcommit.UseVisualStyleBackColor = False
        '
        'chkformatview
        '
        Me.chkformatview.BackColor = System.Drawing.SystemColors.Control
        Me.chkformatview.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkformatview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkformatview.Location = New System.Drawing.Point(8, 66)
        Me.chkformatview.Name = "chkformatview"
        Me.chkformatview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkformatview.Size = New System.Drawing.Size(201, 17)
        Me.chkformatview.TabIndex = 47
        Me.chkformatview.Text = "Format View definitions"
        Me.chkformatview.UseVisualStyleBackColor = False
        '
        'txtmapping
        '
        Me.txtmapping.AcceptsReturn = True
        Me.txtmapping.BackColor = System.Drawing.SystemColors.Window
        Me.txtmapping.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtmapping.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtmapping.Location = New System.Drawing.Point(91, 214)
        Me.txtmapping.MaxLength = 0
        Me.txtmapping.Name = "txtmapping"
        Me.txtmapping.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtmapping.Size = New System.Drawing.Size(161, 20)
        Me.txtmapping.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(10, 217)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(75, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Type Mapping"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(10, 182)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = "Delimiter"
        '
        'chk72
        '
        Me.chk72.BackColor = System.Drawing.SystemColors.Control
        Me.chk72.Cursor = System.Windows.Forms.Cursors.Default
        Me.chk72.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chk72.Location = New System.Drawing.Point(8, 43)
        Me.chk72.Name = "chk72"
        Me.chk72.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chk72.Size = New System.Drawing.Size(201, 17)
        Me.chk72.TabIndex = 43
        Me.chk72.Text = "Ensure lines are less than 72 bytes"
        Me.chk72.UseVisualStyleBackColor = False
        '
        'chkdrop
        '
        Me.chkdrop.BackColor = System.Drawing.SystemColors.Control
        Me.chkdrop.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdrop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdrop.Location = New System.Drawing.Point(8, 19)
        Me.chkdrop.Name = "chkdrop"
        Me.chkdrop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdrop.Size = New System.Drawing.Size(217, 18)
        Me.chkdrop.TabIndex = 37
        Me.chkdrop.Text = "Include commented-out Drop statement"
        Me.chkdrop.UseVisualStyleBackColor = True
        '
        'cmbdbs
        '
        Me.cmbdbs.BackColor = System.Drawing.SystemColors.Window
        Me.cmbdbs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbdbs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbdbs.Location = New System.Drawing.Point(91, 144)
        Me.cmbdbs.Name = "cmbdbs"
        Me.cmbdbs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbdbs.Size = New System.Drawing.Size(161, 21)
        Me.cmbdbs.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(10, 148)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 17)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "Generate for"
        '
        'FramePlus1
        '
        Me.FramePlus1.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus1.Controls.Add(Me.lblevalmsg)
        Me.FramePlus1.Controls.Add(Me.btngoto)
        Me.FramePlus1.Controls.Add(Me.comview)
        Me.FramePlus1.Controls.Add(Me.chkappend)
        Me.FramePlus1.Controls.Add(Me._optsend_2)
        Me.FramePlus1.Controls.Add(Me.txtfileskel)
        Me.FramePlus1.Controls.Add(Me.comseldir)
        Me.FramePlus1.Controls.Add(Me.txtdir)
        Me.FramePlus1.Controls.Add(Me.comfile)
        Me.FramePlus1.Controls.Add(Me.txtfile)
        Me.FramePlus1.Controls.Add(Me._optsend_1)
        Me.FramePlus1.Controls.Add(Me._optsend_0)
        Me.FramePlus1.Controls.Add(Me.Label1)
        Me.FramePlus1.Controls.Add(Me.Label2)
        Me.FramePlus1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus1.Location = New System.Drawing.Point(16, 328)
        Me.FramePlus1.Name = "FramePlus1"
        Me.FramePlus1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus1.Size = New System.Drawing.Size(542, 161)
        Me.FramePlus1.TabIndex = 13
        Me.FramePlus1.TabStop = False
        Me.FramePlus1.Text = "Write output to"
        '
        'lblevalmsg
        '
        Me.lblevalmsg.AutoSize = True
        Me.lblevalmsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblevalmsg.ForeColor = System.Drawing.Color.Blue
        Me.lblevalmsg.Location = New System.Drawing.Point(6, 137)
        Me.lblevalmsg.Name = "lblevalmsg"
        Me.lblevalmsg.Size = New System.Drawing.Size(451, 15)
        Me.lblevalmsg.TabIndex = 27
        Me.lblevalmsg.Text = "While you are in evaluation mode of these features, you can only output to Window"
        Me.lblevalmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblevalmsg.Visible = False
        '
        'btngoto
        '
        Me.btngoto.BackColor = System.Drawing.SystemColors.Control
        Me.btngoto.Cursor = System.Windows.Forms.Cursors.Default
        Me.btngoto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btngoto.Location = New System.Drawing.Point(476, 87)
        Me.btngoto.Name = "btngoto"
        Me.btngoto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btngoto.Size = New System.Drawing.Size(48, 20)
        Me.btngoto.TabIndex = 26
        Me.btngoto.Text = "Goto"
        Me.btngoto.UseVisualStyleBackColor = True
        '
        'comview
        '
        Me.comview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.comview.Location = New System.Drawing.Point(424, 40)
        Me.comview.Name = "comview"
        Me.comview.Size = New System.Drawing.Size(41, 20)
        Me.comview.TabIndex = 25
        Me.comview.Text = "View"
        Me.comview.UseVisualStyleBackColor = True
        '
        'chkappend
        '
        Me.chkappend.AutoSize = True
        Me.chkappend.Location = New System.Drawing.Point(471, 42)
        Me.chkappend.Name = "chkappend"
        Me.chkappend.Size = New System.Drawing.Size(69, 17)
        Me.chkappend.TabIndex = 24
        Me.chkappend.Text = "Append?"
        Me.chkappend.UseVisualStyleBackColor = True
        '
        '_optsend_2
        '
        Me._optsend_2.BackColor = System.Drawing.SystemColors.Control
        Me._optsend_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optsend_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optsend_2.Location = New System.Drawing.Point(8, 64)
        Me._optsend_2.Name = "_optsend_2"
        Me._optsend_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optsend_2.Size = New System.Drawing.Size(121, 17)
        Me._optsend_2.TabIndex = 21
        Me._optsend_2.TabStop = True
        Me._optsend_2.Tag = "2"
        Me._optsend_2.Text = "One file per object"
        Me._optsend_2.UseVisualStyleBackColor = True
        '
        'txtfileskel
        '
        Me.txtfileskel.AcceptsReturn = True
        Me.txtfileskel.BackColor = System.Drawing.SystemColors.Window
        Me.txtfileskel.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfileskel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfileskel.Location = New System.Drawing.Point(97, 112)
        Me.txtfileskel.MaxLength = 0
        Me.txtfileskel.Name = "txtfileskel"
        Me.txtfileskel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfileskel.Size = New System.Drawing.Size(177, 20)
        Me.txtfileskel.TabIndex = 20
        '
        'comseldir
        '
        Me.comseldir.BackColor = System.Drawing.SystemColors.Control
        Me.comseldir.Cursor = System.Windows.Forms.Cursors.Default
        Me.comseldir.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comseldir.Location = New System.Drawing.Point(445, 87)
        Me.comseldir.Name = "comseldir"
        Me.comseldir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comseldir.Size = New System.Drawing.Size(25, 20)
        Me.comseldir.TabIndex = 19
        Me.comseldir.Text = "..."
        Me.comseldir.UseVisualStyleBackColor = True
        '
        'txtdir
        '
        Me.txtdir.AcceptsReturn = True
        Me.txtdir.BackColor = System.Drawing.SystemColors.Window
        Me.txtdir.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdir.Location = New System.Drawing.Point(97, 88)
        Me.txtdir.MaxLength = 0
        Me.txtdir.Name = "txtdir"
        Me.txtdir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdir.Size = New System.Drawing.Size(321, 20)
        Me.txtdir.TabIndex = 18
        '
        'comfile
        '
        Me.comfile.BackColor = System.Drawing.SystemColors.Control
        Me.comfile.Cursor = System.Windows.Forms.Cursors.Default
        Me.comfile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comfile.Location = New System.Drawing.Point(393, 40)
        Me.comfile.Name = "comfile"
        Me.comfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comfile.Size = New System.Drawing.Size(25, 20)
        Me.comfile.TabIndex = 17
        Me.comfile.Text = "..."
        Me.comfile.UseVisualStyleBackColor = True
        '
        'txtfile
        '
        Me.txtfile.AcceptsReturn = True
        Me.txtfile.BackColor = System.Drawing.SystemColors.Window
        Me.txtfile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfile.Location = New System.Drawing.Point(97, 40)
        Me.txtfile.MaxLength = 0
        Me.txtfile.Name = "txtfile"
        Me.txtfile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfile.Size = New System.Drawing.Size(290, 20)
        Me.txtfile.TabIndex = 16
        '
        '_optsend_1
        '
        Me._optsend_1.BackColor = System.Drawing.SystemColors.Control
        Me._optsend_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optsend_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optsend_1.Location = New System.Drawing.Point(8, 40)
        Me._optsend_1.Name = "_optsend_1"
        Me._optsend_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optsend_1.Size = New System.Drawing.Size(73, 17)
        Me._optsend_1.TabIndex = 15
        Me._optsend_1.TabStop = True
        Me._optsend_1.Tag = "1"
        Me._optsend_1.Text = "Single file"
        Me._optsend_1.UseVisualStyleBackColor = True
        '
        '_optsend_0
        '
        Me._optsend_0.BackColor = System.Drawing.SystemColors.Control
        Me._optsend_0.Checked = True
        Me._optsend_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optsend_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optsend_0.Location = New System.Drawing.Point(8, 16)
        Me._optsend_0.Name = "_optsend_0"
        Me._optsend_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optsend_0.Size = New System.Drawing.Size(73, 17)
        Me._optsend_0.TabIndex = 14
        Me._optsend_0.TabStop = True
        Me._optsend_0.Tag = "0"
        Me._optsend_0.Text = "Window"
        Me._optsend_0.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(24, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(58, 17)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Directory"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(67, 17)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "File mask"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ts1})
        Me.statmsg.Location = New System.Drawing.Point(0, 604)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(618, 22)
        Me.statmsg.TabIndex = 0
        '
        'ts1
        '
        Me.ts1.BackColor = System.Drawing.SystemColors.Control
        Me.ts1.Name = "ts1"
        Me.ts1.Size = New System.Drawing.Size(603, 17)
        Me.ts1.Spring = True
        Me.ts1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menft, Me.menselt, Me.menht})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(618, 24)
        Me.MainMenu1.TabIndex = 9
        '
        'menft
        '
        Me.menft.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mens, Me.menview, Me.meno, Me.ToolStripSeparator1, Me.menclose})
        Me.menft.Name = "menft"
        Me.menft.Size = New System.Drawing.Size(37, 20)
        Me.menft.Text = "&File"
        '
        'mens
        '
        Me.mens.Name = "mens"
        Me.mens.Size = New System.Drawing.Size(187, 22)
        Me.mens.Text = "Save options"
        '
        'menview
        '
        Me.menview.Name = "menview"
        Me.menview.Size = New System.Drawing.Size(187, 22)
        Me.menview.Text = "View script statement"
        '
        'meno
        '
        Me.meno.Name = "meno"
        Me.meno.Size = New System.Drawing.Size(187, 22)
        Me.meno.Text = "Open options"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(184, 6)
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(187, 22)
        Me.menclose.Text = "Close"
        '
        'menselt
        '
        Me.menselt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselall, Me.menselnone})
        Me.menselt.Enabled = False
        Me.menselt.Name = "menselt"
        Me.menselt.Size = New System.Drawing.Size(50, 20)
        Me.menselt.Text = "&Select"
        Me.menselt.Visible = False
        '
        'menselall
        '
        Me.menselall.Name = "menselall"
        Me.menselall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menselall.Size = New System.Drawing.Size(146, 22)
        Me.menselall.Text = "All"
        '
        'menselnone
        '
        Me.menselnone.Name = "menselnone"
        Me.menselnone.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.menselnone.Size = New System.Drawing.Size(146, 22)
        Me.menselnone.Text = "None"
        '
        'menht
        '
        Me.menht.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menh})
        Me.menht.Name = "menht"
        Me.menht.Size = New System.Drawing.Size(44, 20)
        Me.menht.Text = "&Help"
        '
        'menh
        '
        Me.menh.Name = "menh"
        Me.menh.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.menh.Size = New System.Drawing.Size(118, 22)
        Me.menh.Text = "H&elp"
        '
        'admddl
        '
        Me.AcceptButton = Me.comgen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.comstop
        Me.ClientSize = New System.Drawing.Size(618, 626)
        Me.Controls.Add(Me.frame4)
        Me.Controls.Add(Me.ss)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(11, 30)
        Me.Name = "admddl"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Generate DDL"
        Me.frame4.ResumeLayout(False)
        Me.ss.ResumeLayout(False)
        Me._ss_TabPage0.ResumeLayout(False)
        Me._ss_TabPage0.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmr, System.ComponentModel.ISupportInitialize).EndInit()
        Me._ss_TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.FramePlus3.ResumeLayout(False)
        Me.FramePlus3.PerformLayout()
        Me.FramePlus1.ResumeLayout(False)
        Me.FramePlus1.PerformLayout()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents ts1 As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkgenend As System.Windows.Forms.CheckBox
	Friend WithEvents chkappend As System.Windows.Forms.CheckBox
	Friend WithEvents comview As System.Windows.Forms.Button
	Public WithEvents cmbdelim As System.Windows.Forms.ComboBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents menselt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselnone As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents btnselnone As System.Windows.Forms.Button
	Friend WithEvents btnselall As System.Windows.Forms.Button
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Public WithEvents txtmapping As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Private WithEvents xg As Xceed.Grid.GridControl
	Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
	Private WithEvents cmr As Xceed.Grid.ColumnManagerRow
	Public WithEvents chkformatview As System.Windows.Forms.CheckBox
	Public WithEvents chkcommit As System.Windows.Forms.CheckBox
    Friend WithEvents menft As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mens As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meno As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menview As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents btngoto As System.Windows.Forms.Button
	Friend WithEvents chkcomments As System.Windows.Forms.CheckBox
	Friend WithEvents lblevalmsg As System.Windows.Forms.Label
#End Region
End Class
