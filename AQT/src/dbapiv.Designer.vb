<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dbapiv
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
	Public WithEvents comclear As System.Windows.Forms.Button
	Public WithEvents chklast As System.Windows.Forms.CheckBox
	Public WithEvents chknull As System.Windows.Forms.CheckBox
	Public WithEvents fpslot As System.Windows.Forms.GroupBox
	Public WithEvents comprev As System.Windows.Forms.Button
    Public WithEvents comcan As System.Windows.Forms.Button
    Public WithEvents comhelp As System.Windows.Forms.Button
    Public WithEvents comok As System.Windows.Forms.Button
    Public WithEvents frm As System.Windows.Forms.Panel
	Public WithEvents comslots As System.Windows.Forms.Button
	Public WithEvents chkslots As System.Windows.Forms.CheckBox
	Public WithEvents chksort As System.Windows.Forms.CheckBox
	Public WithEvents chkanal As System.Windows.Forms.CheckBox
	Public WithEvents lstgroup As System.Windows.Forms.ListBox
	Public WithEvents lstpiv As System.Windows.Forms.ListBox
	Public WithEvents lstanal As System.Windows.Forms.ListBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents fp1 As System.Windows.Forms.GroupBox
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Public WithEvents _optp_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optp_1 As System.Windows.Forms.RadioButton
    Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Image1 As System.Windows.Forms.PictureBox
	Public WithEvents fp2 As System.Windows.Forms.GroupBox
	Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menload As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menfile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chktab As System.Windows.Forms.CheckBox
    Public WithEvents Label15 As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnGenSQL As System.Windows.Forms.Button
    Private WithEvents xg As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dbapiv))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fpslot = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.comclear = New System.Windows.Forms.Button
        Me.chklast = New System.Windows.Forms.CheckBox
        Me.chknull = New System.Windows.Forms.CheckBox
        Me.comprev = New System.Windows.Forms.Button
        Me.frm = New System.Windows.Forms.Panel
        Me.comcan = New System.Windows.Forms.Button
        Me.comhelp = New System.Windows.Forms.Button
        Me.comok = New System.Windows.Forms.Button
        Me.fp1 = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.chktab = New System.Windows.Forms.CheckBox
        Me.comslots = New System.Windows.Forms.Button
        Me.chkslots = New System.Windows.Forms.CheckBox
        Me.chksort = New System.Windows.Forms.CheckBox
        Me.chkanal = New System.Windows.Forms.CheckBox
        Me.lstgroup = New System.Windows.Forms.ListBox
        Me.lstpiv = New System.Windows.Forms.ListBox
        Me.lstanal = New System.Windows.Forms.ListBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.fp2 = New System.Windows.Forms.GroupBox
        Me._optp_0 = New System.Windows.Forms.RadioButton
        Me._optp_1 = New System.Windows.Forms.RadioButton
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.xg = New Xceed.Grid.GridControl
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
        Me.Label3 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.menexit = New System.Windows.Forms.ToolStripMenuItem
        Me.menfile = New System.Windows.Forms.ToolStripMenuItem
        Me.mensave = New System.Windows.Forms.ToolStripMenuItem
        Me.menload = New System.Windows.Forms.ToolStripMenuItem
        Me.btnGenSQL = New System.Windows.Forms.Button
        Me.fpslot.SuspendLayout()
        Me.frm.SuspendLayout()
        Me.fp1.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.fp2.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fpslot
        '
        Me.fpslot.BackColor = System.Drawing.SystemColors.Control
        Me.fpslot.Controls.Add(Me.Button1)
        Me.fpslot.Controls.Add(Me.comclear)
        Me.fpslot.Controls.Add(Me.chklast)
        Me.fpslot.Controls.Add(Me.chknull)
        Me.fpslot.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fpslot.Location = New System.Drawing.Point(560, 360)
        Me.fpslot.Name = "fpslot"
        Me.fpslot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpslot.Size = New System.Drawing.Size(153, 166)
        Me.fpslot.TabIndex = 33
        Me.fpslot.TabStop = False
        Me.fpslot.Text = "Slot Options"
        Me.fpslot.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(16, 135)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(105, 25)
        Me.Button1.TabIndex = 37
        Me.Button1.Text = "Add slots"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'comclear
        '
        Me.comclear.BackColor = System.Drawing.SystemColors.Control
        Me.comclear.Cursor = System.Windows.Forms.Cursors.Default
        Me.comclear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comclear.Location = New System.Drawing.Point(16, 104)
        Me.comclear.Name = "comclear"
        Me.comclear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comclear.Size = New System.Drawing.Size(105, 25)
        Me.comclear.TabIndex = 36
        Me.comclear.Text = "Clear slots"
        Me.comclear.UseVisualStyleBackColor = True
        '
        'chklast
        '
        Me.chklast.BackColor = System.Drawing.SystemColors.Control
        Me.chklast.Cursor = System.Windows.Forms.Cursors.Default
        Me.chklast.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chklast.Location = New System.Drawing.Point(16, 48)
        Me.chklast.Name = "chklast"
        Me.chklast.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chklast.Size = New System.Drawing.Size(113, 17)
        Me.chklast.TabIndex = 35
        Me.chklast.Text = "Include end slot"
        Me.chklast.UseVisualStyleBackColor = False
        '
        'chknull
        '
        Me.chknull.BackColor = System.Drawing.SystemColors.Control
        Me.chknull.Cursor = System.Windows.Forms.Cursors.Default
        Me.chknull.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chknull.Location = New System.Drawing.Point(16, 24)
        Me.chknull.Name = "chknull"
        Me.chknull.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chknull.Size = New System.Drawing.Size(113, 17)
        Me.chknull.TabIndex = 34
        Me.chknull.Text = "Include NULL slot"
        Me.chknull.UseVisualStyleBackColor = False
        '
        'comprev
        '
        Me.comprev.BackColor = System.Drawing.SystemColors.Control
        Me.comprev.Cursor = System.Windows.Forms.Cursors.Default
        Me.comprev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comprev.Location = New System.Drawing.Point(8, 329)
        Me.comprev.Name = "comprev"
        Me.comprev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comprev.Size = New System.Drawing.Size(105, 25)
        Me.comprev.TabIndex = 29
        Me.comprev.Text = "Show sample..."
        Me.comprev.UseVisualStyleBackColor = True
        '
        'frm
        '
        Me.frm.BackColor = System.Drawing.SystemColors.Control
        Me.frm.Controls.Add(Me.comcan)
        Me.frm.Controls.Add(Me.comhelp)
        Me.frm.Controls.Add(Me.comok)
        Me.frm.Cursor = System.Windows.Forms.Cursors.Default
        Me.frm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frm.Location = New System.Drawing.Point(8, 612)
        Me.frm.Name = "frm"
        Me.frm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frm.Size = New System.Drawing.Size(705, 34)
        Me.frm.TabIndex = 25
        '
        'comcan
        '
        Me.comcan.BackColor = System.Drawing.SystemColors.Control
        Me.comcan.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcan.Location = New System.Drawing.Point(592, 0)
        Me.comcan.Name = "comcan"
        Me.comcan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcan.Size = New System.Drawing.Size(105, 33)
        Me.comcan.TabIndex = 28
        Me.comcan.Text = "Close"
        Me.comcan.UseVisualStyleBackColor = True
        '
        'comhelp
        '
        Me.comhelp.BackColor = System.Drawing.SystemColors.Control
        Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhelp.Location = New System.Drawing.Point(289, 0)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhelp.Size = New System.Drawing.Size(105, 33)
        Me.comhelp.TabIndex = 27
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = True
        '
        'comok
        '
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(0, 0)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(105, 33)
        Me.comok.TabIndex = 26
        Me.comok.Text = "OK"
        Me.comok.UseVisualStyleBackColor = True
        '
        'fp1
        '
        Me.fp1.BackColor = System.Drawing.SystemColors.Control
        Me.fp1.Controls.Add(Me.Label16)
        Me.fp1.Controls.Add(Me.Label15)
        Me.fp1.Controls.Add(Me.Label14)
        Me.fp1.Controls.Add(Me.Label13)
        Me.fp1.Controls.Add(Me.chktab)
        Me.fp1.Controls.Add(Me.comslots)
        Me.fp1.Controls.Add(Me.chkslots)
        Me.fp1.Controls.Add(Me.chksort)
        Me.fp1.Controls.Add(Me.chkanal)
        Me.fp1.Controls.Add(Me.lstgroup)
        Me.fp1.Controls.Add(Me.lstpiv)
        Me.fp1.Controls.Add(Me.lstanal)
        Me.fp1.Controls.Add(Me.Label10)
        Me.fp1.Controls.Add(Me.Label1)
        Me.fp1.Controls.Add(Me.Label2)
        Me.fp1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fp1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.fp1.Location = New System.Drawing.Point(8, 56)
        Me.fp1.Name = "fp1"
        Me.fp1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fp1.Size = New System.Drawing.Size(705, 267)
        Me.fp1.TabIndex = 13
        Me.fp1.TabStop = False
        Me.fp1.Text = "Specify the following"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(16, 217)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(200, 16)
        Me.Label16.TabIndex = 37
        Me.Label16.Text = "You can select multiple columns"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label15.Location = New System.Drawing.Point(478, 196)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(200, 16)
        Me.Label15.TabIndex = 36
        Me.Label15.Text = "This col appears in the grid"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.SystemColors.Control
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label14.Location = New System.Drawing.Point(245, 197)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(200, 16)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "One col  per unique value of this"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label13.Location = New System.Drawing.Point(16, 197)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(226, 20)
        Me.Label13.TabIndex = 34
        Me.Label13.Text = "One row per unique value of this"
        '
        'chktab
        '
        Me.chktab.AutoSize = True
        Me.chktab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chktab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chktab.Location = New System.Drawing.Point(481, 241)
        Me.chktab.Name = "chktab"
        Me.chktab.Size = New System.Drawing.Size(76, 17)
        Me.chktab.TabIndex = 33
        Me.chktab.Text = "Tabulation"
        Me.chktab.UseVisualStyleBackColor = True
        '
        'comslots
        '
        Me.comslots.BackColor = System.Drawing.SystemColors.Control
        Me.comslots.Cursor = System.Windows.Forms.Cursors.Default
        Me.comslots.Enabled = False
        Me.comslots.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comslots.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comslots.Location = New System.Drawing.Point(353, 233)
        Me.comslots.Name = "comslots"
        Me.comslots.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comslots.Size = New System.Drawing.Size(105, 25)
        Me.comslots.TabIndex = 32
        Me.comslots.Text = "Define slots"
        Me.comslots.UseVisualStyleBackColor = True
        '
        'chkslots
        '
        Me.chkslots.BackColor = System.Drawing.SystemColors.Control
        Me.chkslots.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkslots.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkslots.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkslots.Location = New System.Drawing.Point(248, 238)
        Me.chkslots.Name = "chkslots"
        Me.chkslots.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkslots.Size = New System.Drawing.Size(73, 17)
        Me.chkslots.TabIndex = 31
        Me.chkslots.Text = "Use slots"
        Me.chkslots.UseVisualStyleBackColor = False
        '
        'chksort
        '
        Me.chksort.BackColor = System.Drawing.SystemColors.Control
        Me.chksort.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksort.Location = New System.Drawing.Point(248, 216)
        Me.chksort.Name = "chksort"
        Me.chksort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksort.Size = New System.Drawing.Size(185, 17)
        Me.chksort.TabIndex = 23
        Me.chksort.Text = "Sort Pivot Columns"
        Me.chksort.UseVisualStyleBackColor = False
        '
        'chkanal
        '
        Me.chkanal.BackColor = System.Drawing.SystemColors.Control
        Me.chkanal.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkanal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkanal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkanal.Location = New System.Drawing.Point(481, 217)
        Me.chkanal.Name = "chkanal"
        Me.chkanal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkanal.Size = New System.Drawing.Size(121, 23)
        Me.chkanal.TabIndex = 20
        Me.chkanal.Text = "No Analysis column "
        Me.chkanal.UseVisualStyleBackColor = False
        '
        'lstgroup
        '
        Me.lstgroup.BackColor = System.Drawing.SystemColors.Window
        Me.lstgroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstgroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstgroup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstgroup.Items.AddRange(New Object() {"lstgroup"})
        Me.lstgroup.Location = New System.Drawing.Point(19, 33)
        Me.lstgroup.Name = "lstgroup"
        Me.lstgroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstgroup.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstgroup.Size = New System.Drawing.Size(210, 160)
        Me.lstgroup.TabIndex = 18
        '
        'lstpiv
        '
        Me.lstpiv.BackColor = System.Drawing.SystemColors.Window
        Me.lstpiv.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstpiv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstpiv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstpiv.Location = New System.Drawing.Point(248, 33)
        Me.lstpiv.Name = "lstpiv"
        Me.lstpiv.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstpiv.Size = New System.Drawing.Size(210, 160)
        Me.lstpiv.TabIndex = 15
        '
        'lstanal
        '
        Me.lstanal.BackColor = System.Drawing.SystemColors.Window
        Me.lstanal.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstanal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstanal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstanal.Location = New System.Drawing.Point(481, 33)
        Me.lstanal.Name = "lstanal"
        Me.lstanal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstanal.Size = New System.Drawing.Size(210, 160)
        Me.lstanal.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 16)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(105, 17)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "Group Column(s)"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(248, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(97, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Pivot Column"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(480, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(129, 17)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Analysis Column"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 656)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(731, 22)
        Me.statmsg.TabIndex = 1
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'fp2
        '
        Me.fp2.BackColor = System.Drawing.SystemColors.Control
        Me.fp2.Controls.Add(Me._optp_0)
        Me.fp2.Controls.Add(Me._optp_1)
        Me.fp2.Controls.Add(Me.Label12)
        Me.fp2.Controls.Add(Me.Label11)
        Me.fp2.Controls.Add(Me.Label7)
        Me.fp2.Controls.Add(Me.Label5)
        Me.fp2.Controls.Add(Me.Label6)
        Me.fp2.Controls.Add(Me.Label8)
        Me.fp2.Controls.Add(Me.Label9)
        Me.fp2.Controls.Add(Me.Label4)
        Me.fp2.Controls.Add(Me.Image1)
        Me.fp2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fp2.Location = New System.Drawing.Point(8, 550)
        Me.fp2.Name = "fp2"
        Me.fp2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fp2.Size = New System.Drawing.Size(697, 35)
        Me.fp2.TabIndex = 2
        Me.fp2.TabStop = False
        Me.fp2.Text = "Example"
        Me.fp2.Visible = False
        '
        '_optp_0
        '
        Me._optp_0.BackColor = System.Drawing.SystemColors.Control
        Me._optp_0.Checked = True
        Me._optp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optp_0.Location = New System.Drawing.Point(272, 56)
        Me._optp_0.Name = "_optp_0"
        Me._optp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optp_0.Size = New System.Drawing.Size(73, 17)
        Me._optp_0.TabIndex = 7
        Me._optp_0.TabStop = True
        Me._optp_0.Text = "by Month"
        Me._optp_0.UseVisualStyleBackColor = False
        '
        '_optp_1
        '
        Me._optp_1.BackColor = System.Drawing.SystemColors.Control
        Me._optp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optp_1.Location = New System.Drawing.Point(272, 72)
        Me._optp_1.Name = "_optp_1"
        Me._optp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optp_1.Size = New System.Drawing.Size(81, 17)
        Me._optp_1.TabIndex = 6
        Me._optp_1.TabStop = True
        Me._optp_1.Text = "by Customer"
        Me._optp_1.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(112, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(505, 33)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Specifies the ROWS of the Pivot table. You get one row in the Pivot Table for eac" & _
            "h unique value of these. You can have multiple group columns."
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(8, 136)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(89, 17)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "Group Columns"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(112, 192)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(361, 17)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Your Pivot Column should be one that has a small number of distinct values."
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(112, 176)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(489, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "The VALUES of this become COLUMNS in the Pivot-table."
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(112, 216)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(537, 33)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(8, 176)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(81, 17)
        Me.Label8.TabIndex = 9
        Me.Label8.Text = "Pivot Column"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(8, 216)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(105, 17)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Analysis Column"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(272, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(33, 17)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Pivot"
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(304, 24)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 23
        Me.Image1.TabStop = False
        '
        'xg
        '
        Me.xg.DataRowTemplate = Me.dataRowTemplate1
        Me.xg.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xg.Location = New System.Drawing.Point(8, 360)
        Me.xg.Name = "xg"
        Me.xg.Size = New System.Drawing.Size(705, 239)
        Me.xg.TabIndex = 24
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(697, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Pivot will create a two-dimensional tabulation from your results. Click on Help f" & _
            "or further information."
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menexit, Me.menfile})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(731, 24)
        Me.MainMenu1.TabIndex = 34
        '
        'menexit
        '
        Me.menexit.Name = "menexit"
        Me.menexit.Size = New System.Drawing.Size(48, 20)
        Me.menexit.Text = "&Close"
        '
        'menfile
        '
        Me.menfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mensave, Me.menload})
        Me.menfile.Name = "menfile"
        Me.menfile.Size = New System.Drawing.Size(37, 20)
        Me.menfile.Text = "&File"
        '
        'mensave
        '
        Me.mensave.Name = "mensave"
        Me.mensave.Size = New System.Drawing.Size(173, 22)
        Me.mensave.Text = "&Save Pivot options"
        '
        'menload
        '
        Me.menload.Name = "menload"
        Me.menload.Size = New System.Drawing.Size(173, 22)
        Me.menload.Text = "&Load Pivot options"
        '
        'btnGenSQL
        '
        Me.btnGenSQL.Location = New System.Drawing.Point(606, 331)
        Me.btnGenSQL.Name = "btnGenSQL"
        Me.btnGenSQL.Size = New System.Drawing.Size(93, 23)
        Me.btnGenSQL.TabIndex = 35
        Me.btnGenSQL.Text = "Generate SQL"
        Me.btnGenSQL.UseVisualStyleBackColor = True
        '
        'dbapiv
        '
        Me.AcceptButton = Me.comok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(731, 678)
        Me.Controls.Add(Me.btnGenSQL)
        Me.Controls.Add(Me.fpslot)
        Me.Controls.Add(Me.xg)
        Me.Controls.Add(Me.comprev)
        Me.Controls.Add(Me.frm)
        Me.Controls.Add(Me.fp1)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.fp2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 42)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbapiv"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Specify Pivot Columns"
        Me.fpslot.ResumeLayout(False)
        Me.frm.ResumeLayout(False)
        Me.fp1.ResumeLayout(False)
        Me.fp1.PerformLayout()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.fp2.ResumeLayout(False)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
