<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbasqlcol
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
		Form_Initialize_Renamed()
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
	Public WithEvents txtexpr As System.Windows.Forms.TextBox
    Public WithEvents _optordasc_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optordasc_0 As System.Windows.Forms.RadioButton
    Public WithEvents frame1 As System.Windows.Forms.GroupBox
    Public WithEvents txtcolas As System.Windows.Forms.TextBox
    Public WithEvents VScroll2 As System.Windows.Forms.VScrollBar
    Public WithEvents VScroll1 As System.Windows.Forms.VScrollBar
    Public WithEvents chkorddisp As System.Windows.Forms.CheckBox
    Public WithEvents txtoby As System.Windows.Forms.TextBox
    Public WithEvents txtgby As System.Windows.Forms.TextBox
    Public WithEvents cominc As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents FramePlus1 As System.Windows.Forms.GroupBox
    Public WithEvents cmbcols As System.Windows.Forms.ListBox
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public dlgFont As System.Windows.Forms.FontDialog
    Public dlgColor As System.Windows.Forms.ColorDialog
    Public dlgPrint As System.Windows.Forms.PrintDialog
    Public WithEvents comref As System.Windows.Forms.Button
	Public WithEvents comdetail As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Public WithEvents cmbtabs As System.Windows.Forms.ComboBox
    Public WithEvents comcancel As System.Windows.Forms.Button
	Public WithEvents comok As System.Windows.Forms.Button
    Public WithEvents _stattab_Panel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _stattab_Panel2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents _stattab_Panel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents stattab As System.Windows.Forms.StatusStrip
    Public WithEvents cmbfuncs As System.Windows.Forms.ComboBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menprev As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mennext As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtexpr = New System.Windows.Forms.TextBox()
        Me.FramePlus1 = New System.Windows.Forms.GroupBox()
        Me.frame1 = New System.Windows.Forms.GroupBox()
        Me._optordasc_1 = New System.Windows.Forms.RadioButton()
        Me._optordasc_0 = New System.Windows.Forms.RadioButton()
        Me.txtcolas = New System.Windows.Forms.TextBox()
        Me.VScroll2 = New System.Windows.Forms.VScrollBar()
        Me.VScroll1 = New System.Windows.Forms.VScrollBar()
        Me.chkorddisp = New System.Windows.Forms.CheckBox()
        Me.txtoby = New System.Windows.Forms.TextBox()
        Me.txtgby = New System.Windows.Forms.TextBox()
        Me.cominc = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cmbcols = New System.Windows.Forms.ListBox()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.comref = New System.Windows.Forms.Button()
        Me.comdetail = New System.Windows.Forms.Button()
        Me.statmsg = New System.Windows.Forms.StatusStrip()
        Me.sstatmsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmbtabs = New System.Windows.Forms.ComboBox()
        Me.comcancel = New System.Windows.Forms.Button()
        Me.comok = New System.Windows.Forms.Button()
        Me.stattab = New System.Windows.Forms.StatusStrip()
        Me._stattab_Panel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._stattab_Panel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me._stattab_Panel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.cmbfuncs = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
        Me.menprev = New System.Windows.Forms.ToolStripMenuItem()
        Me.mennext = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkliteral = New System.Windows.Forms.CheckBox()
        Me.btnsuns = New System.Windows.Forms.Button()
        Me.btncase = New System.Windows.Forms.Button()
        Me.FramePlus1.SuspendLayout()
        Me.frame1.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.stattab.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtexpr
        '
        Me.txtexpr.AcceptsReturn = True
        Me.txtexpr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtexpr.BackColor = System.Drawing.SystemColors.Window
        Me.txtexpr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtexpr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtexpr.Location = New System.Drawing.Point(8, 364)
        Me.txtexpr.MaxLength = 0
        Me.txtexpr.Multiline = True
        Me.txtexpr.Name = "txtexpr"
        Me.txtexpr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtexpr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtexpr.Size = New System.Drawing.Size(641, 71)
        Me.txtexpr.TabIndex = 30
        '
        'FramePlus1
        '
        Me.FramePlus1.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus1.Controls.Add(Me.frame1)
        Me.FramePlus1.Controls.Add(Me.txtcolas)
        Me.FramePlus1.Controls.Add(Me.VScroll2)
        Me.FramePlus1.Controls.Add(Me.VScroll1)
        Me.FramePlus1.Controls.Add(Me.chkorddisp)
        Me.FramePlus1.Controls.Add(Me.txtoby)
        Me.FramePlus1.Controls.Add(Me.txtgby)
        Me.FramePlus1.Controls.Add(Me.cominc)
        Me.FramePlus1.Controls.Add(Me.Label4)
        Me.FramePlus1.Controls.Add(Me.Label8)
        Me.FramePlus1.Controls.Add(Me.Label7)
        Me.FramePlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus1.ForeColor = System.Drawing.Color.Blue
        Me.FramePlus1.Location = New System.Drawing.Point(383, 47)
        Me.FramePlus1.Name = "FramePlus1"
        Me.FramePlus1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus1.Size = New System.Drawing.Size(265, 169)
        Me.FramePlus1.TabIndex = 16
        Me.FramePlus1.TabStop = False
        Me.FramePlus1.Text = "Other Options"
        '
        'frame1
        '
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me._optordasc_1)
        Me.frame1.Controls.Add(Me._optordasc_0)
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(152, 80)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(105, 34)
        Me.frame1.TabIndex = 27
        Me.frame1.TabStop = False
        '
        '_optordasc_1
        '
        Me._optordasc_1.BackColor = System.Drawing.SystemColors.Control
        Me._optordasc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optordasc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optordasc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optordasc_1.Location = New System.Drawing.Point(48, 8)
        Me._optordasc_1.Name = "_optordasc_1"
        Me._optordasc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optordasc_1.Size = New System.Drawing.Size(51, 20)
        Me._optordasc_1.TabIndex = 29
        Me._optordasc_1.TabStop = True
        Me._optordasc_1.Tag = "1"
        Me._optordasc_1.Text = "Desc"
        Me._optordasc_1.UseVisualStyleBackColor = True
        '
        '_optordasc_0
        '
        Me._optordasc_0.BackColor = System.Drawing.SystemColors.Control
        Me._optordasc_0.Checked = True
        Me._optordasc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optordasc_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optordasc_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optordasc_0.Location = New System.Drawing.Point(8, 8)
        Me._optordasc_0.Name = "_optordasc_0"
        Me._optordasc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optordasc_0.Size = New System.Drawing.Size(45, 20)
        Me._optordasc_0.TabIndex = 28
        Me._optordasc_0.TabStop = True
        Me._optordasc_0.Tag = "0"
        Me._optordasc_0.Text = "Asc"
        Me._optordasc_0.UseVisualStyleBackColor = True
        '
        'txtcolas
        '
        Me.txtcolas.AcceptsReturn = True
        Me.txtcolas.BackColor = System.Drawing.SystemColors.Window
        Me.txtcolas.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcolas.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcolas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcolas.Location = New System.Drawing.Point(88, 24)
        Me.txtcolas.MaxLength = 0
        Me.txtcolas.Name = "txtcolas"
        Me.txtcolas.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcolas.Size = New System.Drawing.Size(169, 20)
        Me.txtcolas.TabIndex = 23
        '
        'VScroll2
        '
        Me.VScroll2.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll2.LargeChange = 1
        Me.VScroll2.Location = New System.Drawing.Point(122, 87)
        Me.VScroll2.Maximum = 0
        Me.VScroll2.Minimum = -10
        Me.VScroll2.Name = "VScroll2"
        Me.VScroll2.Size = New System.Drawing.Size(17, 25)
        Me.VScroll2.TabIndex = 22
        Me.VScroll2.TabStop = True
        '
        'VScroll1
        '
        Me.VScroll1.Cursor = System.Windows.Forms.Cursors.Default
        Me.VScroll1.LargeChange = 1
        Me.VScroll1.Location = New System.Drawing.Point(122, 55)
        Me.VScroll1.Maximum = 0
        Me.VScroll1.Minimum = -10
        Me.VScroll1.Name = "VScroll1"
        Me.VScroll1.Size = New System.Drawing.Size(17, 25)
        Me.VScroll1.TabIndex = 21
        Me.VScroll1.TabStop = True
        '
        'chkorddisp
        '
        Me.chkorddisp.BackColor = System.Drawing.SystemColors.Control
        Me.chkorddisp.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkorddisp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkorddisp.Enabled = False
        Me.chkorddisp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkorddisp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkorddisp.Location = New System.Drawing.Point(7, 120)
        Me.chkorddisp.Name = "chkorddisp"
        Me.chkorddisp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkorddisp.Size = New System.Drawing.Size(94, 25)
        Me.chkorddisp.TabIndex = 20
        Me.chkorddisp.Text = "Show Col?"
        Me.chkorddisp.UseVisualStyleBackColor = True
        '
        'txtoby
        '
        Me.txtoby.AcceptsReturn = True
        Me.txtoby.BackColor = System.Drawing.SystemColors.Window
        Me.txtoby.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtoby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtoby.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtoby.Location = New System.Drawing.Point(88, 88)
        Me.txtoby.MaxLength = 0
        Me.txtoby.Name = "txtoby"
        Me.txtoby.ReadOnly = True
        Me.txtoby.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtoby.Size = New System.Drawing.Size(33, 20)
        Me.txtoby.TabIndex = 19
        '
        'txtgby
        '
        Me.txtgby.AcceptsReturn = True
        Me.txtgby.BackColor = System.Drawing.SystemColors.Window
        Me.txtgby.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtgby.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtgby.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtgby.Location = New System.Drawing.Point(88, 56)
        Me.txtgby.MaxLength = 0
        Me.txtgby.Name = "txtgby"
        Me.txtgby.ReadOnly = True
        Me.txtgby.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtgby.Size = New System.Drawing.Size(33, 20)
        Me.txtgby.TabIndex = 18
        '
        'cominc
        '
        Me.cominc.BackColor = System.Drawing.SystemColors.Control
        Me.cominc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cominc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cominc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cominc.Location = New System.Drawing.Point(112, 120)
        Me.cominc.Name = "cominc"
        Me.cominc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cominc.Size = New System.Drawing.Size(73, 25)
        Me.cominc.TabIndex = 17
        Me.cominc.Text = "Explain this"
        Me.cominc.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(9, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(89, 17)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Display Name"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(9, 88)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(81, 17)
        Me.Label8.TabIndex = 25
        Me.Label8.Text = "Order-by Seq"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(9, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(81, 17)
        Me.Label7.TabIndex = 24
        Me.Label7.Text = "Group-by Seq"
        '
        'cmbcols
        '
        Me.cmbcols.BackColor = System.Drawing.SystemColors.Window
        Me.cmbcols.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbcols.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbcols.Location = New System.Drawing.Point(9, 75)
        Me.cmbcols.Name = "cmbcols"
        Me.cmbcols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbcols.Size = New System.Drawing.Size(169, 238)
        Me.cmbcols.TabIndex = 12
        '
        'comref
        '
        Me.comref.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comref.BackColor = System.Drawing.SystemColors.Control
        Me.comref.Cursor = System.Windows.Forms.Cursors.Default
        Me.comref.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comref.Location = New System.Drawing.Point(276, 452)
        Me.comref.Name = "comref"
        Me.comref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comref.Size = New System.Drawing.Size(113, 33)
        Me.comref.TabIndex = 10
        Me.comref.Text = "Reload"
        Me.comref.UseVisualStyleBackColor = True
        '
        'comdetail
        '
        Me.comdetail.BackColor = System.Drawing.SystemColors.Control
        Me.comdetail.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdetail.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdetail.Location = New System.Drawing.Point(339, 30)
        Me.comdetail.Name = "comdetail"
        Me.comdetail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdetail.Size = New System.Drawing.Size(33, 21)
        Me.comdetail.TabIndex = 9
        Me.comdetail.Text = ">>>"
        Me.comdetail.UseVisualStyleBackColor = True
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.sstatmsg})
        Me.statmsg.Location = New System.Drawing.Point(0, 497)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(661, 22)
        Me.statmsg.TabIndex = 7
        '
        'sstatmsg
        '
        Me.sstatmsg.Name = "sstatmsg"
        Me.sstatmsg.Size = New System.Drawing.Size(646, 17)
        Me.sstatmsg.Spring = True
        Me.sstatmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbtabs
        '
        Me.cmbtabs.BackColor = System.Drawing.SystemColors.Window
        Me.cmbtabs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbtabs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbtabs.Location = New System.Drawing.Point(9, 54)
        Me.cmbtabs.Name = "cmbtabs"
        Me.cmbtabs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbtabs.Size = New System.Drawing.Size(169, 21)
        Me.cmbtabs.TabIndex = 4
        '
        'comcancel
        '
        Me.comcancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comcancel.BackColor = System.Drawing.SystemColors.Control
        Me.comcancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcancel.Location = New System.Drawing.Point(536, 452)
        Me.comcancel.Name = "comcancel"
        Me.comcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcancel.Size = New System.Drawing.Size(113, 33)
        Me.comcancel.TabIndex = 2
        Me.comcancel.Text = "Close"
        Me.comcancel.UseVisualStyleBackColor = True
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(8, 452)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(113, 33)
        Me.comok.TabIndex = 1
        Me.comok.Text = "OK"
        Me.comok.UseVisualStyleBackColor = True
        '
        'stattab
        '
        Me.stattab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._stattab_Panel1, Me._stattab_Panel2, Me._stattab_Panel3})
        Me.stattab.Location = New System.Drawing.Point(0, 519)
        Me.stattab.Name = "stattab"
        Me.stattab.Size = New System.Drawing.Size(661, 22)
        Me.stattab.TabIndex = 0
        '
        '_stattab_Panel1
        '
        Me._stattab_Panel1.AutoSize = False
        Me._stattab_Panel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._stattab_Panel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._stattab_Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me._stattab_Panel1.Name = "_stattab_Panel1"
        Me._stattab_Panel1.Size = New System.Drawing.Size(134, 22)
        Me._stattab_Panel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_stattab_Panel2
        '
        Me._stattab_Panel2.AutoSize = False
        Me._stattab_Panel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._stattab_Panel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._stattab_Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me._stattab_Panel2.Name = "_stattab_Panel2"
        Me._stattab_Panel2.Size = New System.Drawing.Size(134, 22)
        Me._stattab_Panel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_stattab_Panel3
        '
        Me._stattab_Panel3.AutoSize = False
        Me._stattab_Panel3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me._stattab_Panel3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me._stattab_Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me._stattab_Panel3.Name = "_stattab_Panel3"
        Me._stattab_Panel3.Size = New System.Drawing.Size(392, 17)
        Me._stattab_Panel3.Spring = True
        Me._stattab_Panel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmbfuncs
        '
        Me.cmbfuncs.BackColor = System.Drawing.SystemColors.Window
        Me.cmbfuncs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbfuncs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbfuncs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbfuncs.Location = New System.Drawing.Point(195, 54)
        Me.cmbfuncs.Name = "cmbfuncs"
        Me.cmbfuncs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbfuncs.Size = New System.Drawing.Size(177, 259)
        Me.cmbfuncs.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(192, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(113, 17)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Column Function"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(8, 34)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Table/Column"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(192, 323)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(180, 38)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Note: the column name will be substituted wherever there is a colon"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menclose, Me.menprev, Me.mennext, Me.menhelp})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(661, 24)
        Me.MainMenu1.TabIndex = 31
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(48, 20)
        Me.menclose.Text = "&Close"
        '
        'menprev
        '
        Me.menprev.Name = "menprev"
        Me.menprev.Size = New System.Drawing.Size(88, 20)
        Me.menprev.Text = "&Prev Column"
        '
        'mennext
        '
        Me.mennext.Name = "mennext"
        Me.mennext.Size = New System.Drawing.Size(89, 20)
        Me.mennext.Text = "&Next Column"
        '
        'menhelp
        '
        Me.menhelp.Name = "menhelp"
        Me.menhelp.Size = New System.Drawing.Size(44, 20)
        Me.menhelp.Text = "&Help"
        '
        'chkliteral
        '
        Me.chkliteral.AutoSize = True
        Me.chkliteral.Location = New System.Drawing.Point(14, 325)
        Me.chkliteral.Name = "chkliteral"
        Me.chkliteral.Size = New System.Drawing.Size(138, 17)
        Me.chkliteral.TabIndex = 32
        Me.chkliteral.Text = "Query Column is a literal"
        Me.chkliteral.UseVisualStyleBackColor = True
        '
        'btnsuns
        '
        Me.btnsuns.BackColor = System.Drawing.SystemColors.Control
        Me.btnsuns.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnsuns.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnsuns.Location = New System.Drawing.Point(383, 280)
        Me.btnsuns.Name = "btnsuns"
        Me.btnsuns.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnsuns.Size = New System.Drawing.Size(113, 33)
        Me.btnsuns.TabIndex = 33
        Me.btnsuns.Text = "Build SubSelect"
        Me.btnsuns.UseVisualStyleBackColor = True
        '
        'btncase
        '
        Me.btncase.BackColor = System.Drawing.SystemColors.Control
        Me.btncase.Cursor = System.Windows.Forms.Cursors.Default
        Me.btncase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btncase.Location = New System.Drawing.Point(535, 280)
        Me.btncase.Name = "btncase"
        Me.btncase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btncase.Size = New System.Drawing.Size(113, 33)
        Me.btncase.TabIndex = 34
        Me.btncase.Text = "Build Case clause"
        Me.btncase.UseVisualStyleBackColor = True
        '
        'dbasqlcol
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(661, 541)
        Me.Controls.Add(Me.btncase)
        Me.Controls.Add(Me.btnsuns)
        Me.Controls.Add(Me.chkliteral)
        Me.Controls.Add(Me.txtexpr)
        Me.Controls.Add(Me.FramePlus1)
        Me.Controls.Add(Me.cmbcols)
        Me.Controls.Add(Me.comref)
        Me.Controls.Add(Me.comdetail)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.cmbtabs)
        Me.Controls.Add(Me.comcancel)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.stattab)
        Me.Controls.Add(Me.cmbfuncs)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbasqlcol"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Query Column"
        Me.FramePlus1.ResumeLayout(False)
        Me.FramePlus1.PerformLayout()
        Me.frame1.ResumeLayout(False)
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.stattab.ResumeLayout(False)
        Me.stattab.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Friend WithEvents sstatmsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkliteral As System.Windows.Forms.CheckBox
    Public WithEvents btnsuns As System.Windows.Forms.Button
    Public WithEvents btncase As System.Windows.Forms.Button
#End Region 
End Class
