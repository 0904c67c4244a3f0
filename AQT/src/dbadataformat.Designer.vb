<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dbadataformat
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
	Public WithEvents _comcolor_1 As System.Windows.Forms.Button
	Public WithEvents _comcolor_0 As System.Windows.Forms.Button
	Public WithEvents txtfont As System.Windows.Forms.TextBox
	Public WithEvents cmbalign As System.Windows.Forms.ComboBox
	Public WithEvents txtcaption As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents fp As System.Windows.Forms.GroupBox
	Public WithEvents statmsg As System.Windows.Forms.StatusStrip
	Public WithEvents comhelp As System.Windows.Forms.Button
	Public WithEvents comcan As System.Windows.Forms.Button
	Public WithEvents comok As System.Windows.Forms.Button
	Public WithEvents frame1 As System.Windows.Forms.Panel
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents menopen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menfile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.comup = New System.Windows.Forms.Button()
        Me.comdown = New System.Windows.Forms.Button()
        Me.fp = New System.Windows.Forms.GroupBox()
        Me.txtfont = New System.Windows.Forms.TextBox()
        Me._comcolor_0 = New System.Windows.Forms.Button()
        Me._comcolor_1 = New System.Windows.Forms.Button()
        Me.cmbalign = New System.Windows.Forms.ComboBox()
        Me.txtcaption = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.statmsg = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.frame1 = New System.Windows.Forms.Panel()
        Me.commoveto = New System.Windows.Forms.Button()
        Me.comhelp = New System.Windows.Forms.Button()
        Me.comcan = New System.Windows.Forms.Button()
        Me.comok = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.menfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.menopen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensel = New System.Windows.Forms.ToolStripMenuItem()
        Me.menselA = New System.Windows.Forms.ToolStripMenuItem()
        Me.menselN = New System.Windows.Forms.ToolStripMenuItem()
        Me.xg = New Xceed.Grid.GridControl()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.cmbstyle = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtfontN = New System.Windows.Forms.TextBox()
        Me.txtfontS = New System.Windows.Forms.TextBox()
        Me.btnselfont = New System.Windows.Forms.Button()
        Me.btndeffont = New System.Windows.Forms.Button()
        Me.btnfontN = New System.Windows.Forms.Button()
        Me.fd = New System.Windows.Forms.FontDialog()
        Me.txtfontscript = New System.Windows.Forms.TextBox()
        Me.fp.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.frame1.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'comup
        '
        Me.comup.Location = New System.Drawing.Point(112, 0)
        Me.comup.Name = "comup"
        Me.comup.Size = New System.Drawing.Size(81, 25)
        Me.comup.TabIndex = 10
        Me.comup.Text = "Move Up"
        Me.ToolTip1.SetToolTip(Me.comup, "Move row up")
        Me.comup.UseVisualStyleBackColor = True
        '
        'comdown
        '
        Me.comdown.Location = New System.Drawing.Point(213, 0)
        Me.comdown.Name = "comdown"
        Me.comdown.Size = New System.Drawing.Size(81, 25)
        Me.comdown.TabIndex = 11
        Me.comdown.Text = "Move Down"
        Me.ToolTip1.SetToolTip(Me.comdown, "Move row down")
        Me.comdown.UseVisualStyleBackColor = True
        '
        'fp
        '
        Me.fp.BackColor = System.Drawing.SystemColors.Control
        Me.fp.Controls.Add(Me.txtfont)
        Me.fp.Controls.Add(Me._comcolor_0)
        Me.fp.Controls.Add(Me._comcolor_1)
        Me.fp.Controls.Add(Me.cmbalign)
        Me.fp.Controls.Add(Me.txtcaption)
        Me.fp.Controls.Add(Me.Label5)
        Me.fp.Controls.Add(Me.Label4)
        Me.fp.Controls.Add(Me.Label3)
        Me.fp.Controls.Add(Me.Label2)
        Me.fp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fp.Location = New System.Drawing.Point(8, 58)
        Me.fp.Name = "fp"
        Me.fp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fp.Size = New System.Drawing.Size(516, 72)
        Me.fp.TabIndex = 7
        Me.fp.TabStop = False
        Me.fp.Text = "Caption"
        '
        'txtfont
        '
        Me.txtfont.AcceptsReturn = True
        Me.txtfont.BackColor = System.Drawing.SystemColors.Window
        Me.txtfont.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfont.Location = New System.Drawing.Point(245, 40)
        Me.txtfont.MaxLength = 0
        Me.txtfont.Name = "txtfont"
        Me.txtfont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfont.Size = New System.Drawing.Size(49, 20)
        Me.txtfont.TabIndex = 12
        '
        '_comcolor_0
        '
        Me._comcolor_0.BackColor = System.Drawing.SystemColors.Control
        Me._comcolor_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comcolor_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comcolor_0.Location = New System.Drawing.Point(477, 41)
        Me._comcolor_0.Name = "_comcolor_0"
        Me._comcolor_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comcolor_0.Size = New System.Drawing.Size(33, 21)
        Me._comcolor_0.TabIndex = 14
        Me._comcolor_0.Tag = "0"
        Me._comcolor_0.Text = "..."
        Me._comcolor_0.UseVisualStyleBackColor = True
        '
        '_comcolor_1
        '
        Me._comcolor_1.BackColor = System.Drawing.SystemColors.Control
        Me._comcolor_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comcolor_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comcolor_1.Location = New System.Drawing.Point(375, 42)
        Me._comcolor_1.Name = "_comcolor_1"
        Me._comcolor_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comcolor_1.Size = New System.Drawing.Size(33, 20)
        Me._comcolor_1.TabIndex = 16
        Me._comcolor_1.Tag = "1"
        Me._comcolor_1.Text = "..."
        Me._comcolor_1.UseVisualStyleBackColor = True
        '
        'cmbalign
        '
        Me.cmbalign.BackColor = System.Drawing.SystemColors.Window
        Me.cmbalign.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbalign.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbalign.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbalign.Location = New System.Drawing.Point(71, 40)
        Me.cmbalign.Name = "cmbalign"
        Me.cmbalign.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbalign.Size = New System.Drawing.Size(97, 21)
        Me.cmbalign.TabIndex = 10
        '
        'txtcaption
        '
        Me.txtcaption.AcceptsReturn = True
        Me.txtcaption.BackColor = System.Drawing.Color.Yellow
        Me.txtcaption.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcaption.ForeColor = System.Drawing.Color.Black
        Me.txtcaption.Location = New System.Drawing.Point(6, 16)
        Me.txtcaption.MaxLength = 0
        Me.txtcaption.Name = "txtcaption"
        Me.txtcaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcaption.Size = New System.Drawing.Size(504, 20)
        Me.txtcaption.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(317, 45)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(59, 20)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Fore Color"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(417, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(60, 17)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Back Color"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(189, 43)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(61, 17)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Font Size"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(59, 17)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Alignment"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 572)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(716, 22)
        Me.statmsg.TabIndex = 6
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'frame1
        '
        Me.frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.commoveto)
        Me.frame1.Controls.Add(Me.comhelp)
        Me.frame1.Controls.Add(Me.comcan)
        Me.frame1.Controls.Add(Me.comok)
        Me.frame1.Controls.Add(Me.comdown)
        Me.frame1.Controls.Add(Me.comup)
        Me.frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(8, 532)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(631, 26)
        Me.frame1.TabIndex = 1
        Me.frame1.Text = "FramePlus1"
        '
        'commoveto
        '
        Me.commoveto.Location = New System.Drawing.Point(320, 0)
        Me.commoveto.Name = "commoveto"
        Me.commoveto.Size = New System.Drawing.Size(81, 25)
        Me.commoveto.TabIndex = 12
        Me.commoveto.Text = "Move To..."
        Me.commoveto.UseVisualStyleBackColor = True
        '
        'comhelp
        '
        Me.comhelp.BackColor = System.Drawing.SystemColors.Control
        Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhelp.Location = New System.Drawing.Point(429, 0)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhelp.Size = New System.Drawing.Size(81, 25)
        Me.comhelp.TabIndex = 4
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = True
        '
        'comcan
        '
        Me.comcan.BackColor = System.Drawing.SystemColors.Control
        Me.comcan.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcan.Location = New System.Drawing.Point(537, 1)
        Me.comcan.Name = "comcan"
        Me.comcan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcan.Size = New System.Drawing.Size(81, 25)
        Me.comcan.TabIndex = 3
        Me.comcan.Text = "Close"
        Me.comcan.UseVisualStyleBackColor = True
        '
        'comok
        '
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(0, 0)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(81, 25)
        Me.comok.TabIndex = 2
        Me.comok.Text = "OK"
        Me.comok.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(510, 25)
        Me.Label1.TabIndex = 5
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfile, Me.mensel})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(716, 24)
        Me.MainMenu1.TabIndex = 8
        '
        'menfile
        '
        Me.menfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menopen, Me.mensave, Me.menclose})
        Me.menfile.Name = "menfile"
        Me.menfile.Size = New System.Drawing.Size(37, 20)
        Me.menfile.Text = "&File"
        '
        'menopen
        '
        Me.menopen.Name = "menopen"
        Me.menopen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.menopen.Size = New System.Drawing.Size(146, 22)
        Me.menopen.Text = "&Open"
        '
        'mensave
        '
        Me.mensave.Name = "mensave"
        Me.mensave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mensave.Size = New System.Drawing.Size(146, 22)
        Me.mensave.Text = "&Save"
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(146, 22)
        Me.menclose.Text = "&Close"
        '
        'mensel
        '
        Me.mensel.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselA, Me.menselN})
        Me.mensel.Name = "mensel"
        Me.mensel.Size = New System.Drawing.Size(50, 20)
        Me.mensel.Text = "Select"
        '
        'menselA
        '
        Me.menselA.Name = "menselA"
        Me.menselA.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menselA.Size = New System.Drawing.Size(218, 22)
        Me.menselA.Text = "Select All Columns"
        '
        'menselN
        '
        Me.menselN.Name = "menselN"
        Me.menselN.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.menselN.Size = New System.Drawing.Size(218, 22)
        Me.menselN.Text = "Select No Columns"
        '
        'xg
        '
        Me.xg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xg.DataRowTemplate = Me.dataRowTemplate1
        Me.xg.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xg.Location = New System.Drawing.Point(8, 194)
        Me.xg.Name = "xg"
        Me.xg.SelectionBackColor = System.Drawing.Color.White
        Me.xg.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.xg.SingleClickEdit = True
        Me.xg.Size = New System.Drawing.Size(691, 333)
        Me.xg.TabIndex = 9
        '
        'dataRowTemplate1
        '
        Me.dataRowTemplate1.AutoHeightMode = Xceed.Grid.AutoHeightMode.CurrentCell
        '
        'ColumnManagerRow1
        '
        '
        'cmbstyle
        '
        Me.cmbstyle.FormattingEnabled = True
        Me.cmbstyle.Location = New System.Drawing.Point(81, 141)
        Me.cmbstyle.Name = "cmbstyle"
        Me.cmbstyle.Size = New System.Drawing.Size(156, 21)
        Me.cmbstyle.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(14, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(61, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Style Sheet"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 171)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Font"
        '
        'txtfontN
        '
        Me.txtfontN.BackColor = System.Drawing.SystemColors.Window
        Me.txtfontN.Location = New System.Drawing.Point(81, 168)
        Me.txtfontN.Name = "txtfontN"
        Me.txtfontN.ReadOnly = True
        Me.txtfontN.Size = New System.Drawing.Size(156, 20)
        Me.txtfontN.TabIndex = 15
        '
        'txtfontS
        '
        Me.txtfontS.BackColor = System.Drawing.SystemColors.Window
        Me.txtfontS.Location = New System.Drawing.Point(251, 168)
        Me.txtfontS.Name = "txtfontS"
        Me.txtfontS.ReadOnly = True
        Me.txtfontS.Size = New System.Drawing.Size(41, 20)
        Me.txtfontS.TabIndex = 16
        '
        'btnselfont
        '
        Me.btnselfont.BackColor = System.Drawing.SystemColors.Control
        Me.btnselfont.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnselfont.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnselfont.Location = New System.Drawing.Point(298, 168)
        Me.btnselfont.Name = "btnselfont"
        Me.btnselfont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnselfont.Size = New System.Drawing.Size(31, 21)
        Me.btnselfont.TabIndex = 17
        Me.btnselfont.Text = "..."
        Me.btnselfont.UseVisualStyleBackColor = True
        '
        'btndeffont
        '
        Me.btndeffont.BackColor = System.Drawing.SystemColors.Control
        Me.btndeffont.Cursor = System.Windows.Forms.Cursors.Default
        Me.btndeffont.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btndeffont.Location = New System.Drawing.Point(335, 168)
        Me.btndeffont.Name = "btndeffont"
        Me.btndeffont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btndeffont.Size = New System.Drawing.Size(56, 21)
        Me.btndeffont.TabIndex = 18
        Me.btndeffont.Text = "Default"
        Me.btndeffont.UseVisualStyleBackColor = True
        '
        'btnfontN
        '
        Me.btnfontN.BackColor = System.Drawing.SystemColors.Control
        Me.btnfontN.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnfontN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnfontN.Location = New System.Drawing.Point(397, 168)
        Me.btnfontN.Name = "btnfontN"
        Me.btnfontN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnfontN.Size = New System.Drawing.Size(127, 21)
        Me.btnfontN.TabIndex = 19
        Me.btnfontN.Text = "Non-proportional Font"
        Me.btnfontN.UseVisualStyleBackColor = True
        '
        'fd
        '
        Me.fd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        '
        'txtfontscript
        '
        Me.txtfontscript.BackColor = System.Drawing.SystemColors.Window
        Me.txtfontscript.Location = New System.Drawing.Point(557, 169)
        Me.txtfontscript.Name = "txtfontscript"
        Me.txtfontscript.ReadOnly = True
        Me.txtfontscript.Size = New System.Drawing.Size(41, 20)
        Me.txtfontscript.TabIndex = 20
        Me.txtfontscript.Visible = False
        '
        'dbadataformat
        '
        Me.AcceptButton = Me.comok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(716, 594)
        Me.Controls.Add(Me.txtfontscript)
        Me.Controls.Add(Me.btnfontN)
        Me.Controls.Add(Me.btndeffont)
        Me.Controls.Add(Me.btnselfont)
        Me.Controls.Add(Me.txtfontS)
        Me.Controls.Add(Me.txtfontN)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cmbstyle)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.xg)
        Me.Controls.Add(Me.fp)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.frame1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 50)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "dbadataformat"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Data Layout"
        Me.fp.ResumeLayout(False)
        Me.fp.PerformLayout()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.frame1.ResumeLayout(False)
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents comup As System.Windows.Forms.Button
	Friend WithEvents comdown As System.Windows.Forms.Button
	Friend WithEvents cmbstyle As System.Windows.Forms.ComboBox
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents commoveto As System.Windows.Forms.Button
	Friend WithEvents Label7 As System.Windows.Forms.Label
	Friend WithEvents txtfontN As System.Windows.Forms.TextBox
	Friend WithEvents txtfontS As System.Windows.Forms.TextBox
	Public WithEvents btnselfont As System.Windows.Forms.Button
	Public WithEvents btndeffont As System.Windows.Forms.Button
	Public WithEvents btnfontN As System.Windows.Forms.Button
	Friend WithEvents mensel As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menselA As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents menselN As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents fd As System.Windows.Forms.FontDialog
	Friend WithEvents txtfontscript As System.Windows.Forms.TextBox
	Private WithEvents xg As Xceed.Grid.GridControl
	Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
	Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
#End Region
End Class
