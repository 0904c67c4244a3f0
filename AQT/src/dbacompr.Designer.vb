<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbacompr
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
	Public WithEvents _txtsql_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtdbs_1 As System.Windows.Forms.TextBox
	Public WithEvents _txttime_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtrows_1 As System.Windows.Forms.TextBox
	Public WithEvents _txtcols_1 As System.Windows.Forms.TextBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents _Label5_1 As System.Windows.Forms.Label
	Public WithEvents FramePlus2 As System.Windows.Forms.GroupBox
	Public WithEvents _txtsql_0 As System.Windows.Forms.TextBox
	Public WithEvents _txttime_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtdbs_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtrows_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtcols_0 As System.Windows.Forms.TextBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents _Label5_0 As System.Windows.Forms.Label
	Public WithEvents FramePlus1 As System.Windows.Forms.GroupBox
	Public WithEvents lstcols As System.Windows.Forms.CheckedListBox
	Public dlgOpen As System.Windows.Forms.OpenFileDialog
	Public dlgSave As System.Windows.Forms.SaveFileDialog
	Public dlgFont As System.Windows.Forms.FontDialog
	Public dlgColor As System.Windows.Forms.ColorDialog
	Public dlgPrint As System.Windows.Forms.PrintDialog
	Public WithEvents comstop As System.Windows.Forms.Button
	Public WithEvents comcols As System.Windows.Forms.Button
	Public WithEvents comcomp As System.Windows.Forms.Button
	Public WithEvents statmsg As System.Windows.Forms.StatusStrip
	Public WithEvents comok As System.Windows.Forms.Button
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents lblcomp As System.Windows.Forms.Label
    Public WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menpd As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menpt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mh As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mht As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Private WithEvents xgComp As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FramePlus2 = New System.Windows.Forms.GroupBox
        Me._txtsql_1 = New System.Windows.Forms.TextBox
        Me._txtdbs_1 = New System.Windows.Forms.TextBox
        Me._txttime_1 = New System.Windows.Forms.TextBox
        Me._txtrows_1 = New System.Windows.Forms.TextBox
        Me._txtcols_1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me._Label5_1 = New System.Windows.Forms.Label
        Me.FramePlus1 = New System.Windows.Forms.GroupBox
        Me._txtsql_0 = New System.Windows.Forms.TextBox
        Me._txttime_0 = New System.Windows.Forms.TextBox
        Me._txtdbs_0 = New System.Windows.Forms.TextBox
        Me._txtrows_0 = New System.Windows.Forms.TextBox
        Me._txtcols_0 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me._Label5_0 = New System.Windows.Forms.Label
        Me.lstcols = New System.Windows.Forms.CheckedListBox
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgFont = New System.Windows.Forms.FontDialog
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.comstop = New System.Windows.Forms.Button
        Me.comcols = New System.Windows.Forms.Button
        Me.comcomp = New System.Windows.Forms.Button
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.comok = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblcomp = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.menexit = New System.Windows.Forms.ToolStripMenuItem
        Me.menpt = New System.Windows.Forms.ToolStripMenuItem
        Me.menpd = New System.Windows.Forms.ToolStripMenuItem
        Me.mht = New System.Windows.Forms.ToolStripMenuItem
        Me.mh = New System.Windows.Forms.ToolStripMenuItem
        Me.xgComp = New Xceed.Grid.GridControl
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.FramePlus2.SuspendLayout()
        Me.FramePlus1.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.xgComp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FramePlus2
        '
        Me.FramePlus2.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus2.Controls.Add(Me._txtsql_1)
        Me.FramePlus2.Controls.Add(Me._txtdbs_1)
        Me.FramePlus2.Controls.Add(Me._txttime_1)
        Me.FramePlus2.Controls.Add(Me._txtrows_1)
        Me.FramePlus2.Controls.Add(Me._txtcols_1)
        Me.FramePlus2.Controls.Add(Me.Label6)
        Me.FramePlus2.Controls.Add(Me.Label7)
        Me.FramePlus2.Controls.Add(Me.Label8)
        Me.FramePlus2.Controls.Add(Me.Label9)
        Me.FramePlus2.Controls.Add(Me._Label5_1)
        Me.FramePlus2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus2.Location = New System.Drawing.Point(361, 29)
        Me.FramePlus2.Name = "FramePlus2"
        Me.FramePlus2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus2.Size = New System.Drawing.Size(310, 97)
        Me.FramePlus2.TabIndex = 20
        Me.FramePlus2.TabStop = False
        Me.FramePlus2.Text = "To"
        '
        '_txtsql_1
        '
        Me._txtsql_1.AcceptsReturn = True
        Me._txtsql_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtsql_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtsql_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtsql_1.Location = New System.Drawing.Point(48, 16)
        Me._txtsql_1.MaxLength = 0
        Me._txtsql_1.Name = "_txtsql_1"
        Me._txtsql_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtsql_1.Size = New System.Drawing.Size(256, 20)
        Me._txtsql_1.TabIndex = 25
        Me._txtsql_1.Tag = "1"
        '
        '_txtdbs_1
        '
        Me._txtdbs_1.AcceptsReturn = True
        Me._txtdbs_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtdbs_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtdbs_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtdbs_1.Location = New System.Drawing.Point(197, 40)
        Me._txtdbs_1.MaxLength = 0
        Me._txtdbs_1.Name = "_txtdbs_1"
        Me._txtdbs_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtdbs_1.Size = New System.Drawing.Size(107, 20)
        Me._txtdbs_1.TabIndex = 24
        Me._txtdbs_1.Tag = "1"
        '
        '_txttime_1
        '
        Me._txttime_1.AcceptsReturn = True
        Me._txttime_1.BackColor = System.Drawing.SystemColors.Window
        Me._txttime_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txttime_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txttime_1.Location = New System.Drawing.Point(48, 40)
        Me._txttime_1.MaxLength = 0
        Me._txttime_1.Name = "_txttime_1"
        Me._txttime_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txttime_1.Size = New System.Drawing.Size(89, 20)
        Me._txttime_1.TabIndex = 23
        Me._txttime_1.Tag = "1"
        '
        '_txtrows_1
        '
        Me._txtrows_1.AcceptsReturn = True
        Me._txtrows_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtrows_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtrows_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtrows_1.Location = New System.Drawing.Point(48, 64)
        Me._txtrows_1.MaxLength = 0
        Me._txtrows_1.Name = "_txtrows_1"
        Me._txtrows_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtrows_1.Size = New System.Drawing.Size(65, 20)
        Me._txtrows_1.TabIndex = 22
        Me._txtrows_1.Tag = "1"
        '
        '_txtcols_1
        '
        Me._txtcols_1.AcceptsReturn = True
        Me._txtcols_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtcols_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcols_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcols_1.Location = New System.Drawing.Point(184, 64)
        Me._txtcols_1.MaxLength = 0
        Me._txtcols_1.Name = "_txtcols_1"
        Me._txtcols_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcols_1.Size = New System.Drawing.Size(49, 20)
        Me._txtcols_1.TabIndex = 21
        Me._txtcols_1.Tag = "1"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(49, 17)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "SQL"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(49, 17)
        Me.Label7.TabIndex = 29
        Me.Label7.Text = "Run at"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(144, 40)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(47, 17)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Against"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(49, 17)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Rows"
        '
        '_Label5_1
        '
        Me._Label5_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_1.Location = New System.Drawing.Point(147, 64)
        Me._Label5_1.Name = "_Label5_1"
        Me._Label5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_1.Size = New System.Drawing.Size(31, 17)
        Me._Label5_1.TabIndex = 26
        Me._Label5_1.Text = "Cols"
        '
        'FramePlus1
        '
        Me.FramePlus1.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus1.Controls.Add(Me._txtsql_0)
        Me.FramePlus1.Controls.Add(Me._txttime_0)
        Me.FramePlus1.Controls.Add(Me._txtdbs_0)
        Me.FramePlus1.Controls.Add(Me._txtrows_0)
        Me.FramePlus1.Controls.Add(Me._txtcols_0)
        Me.FramePlus1.Controls.Add(Me.Label1)
        Me.FramePlus1.Controls.Add(Me.Label2)
        Me.FramePlus1.Controls.Add(Me.Label3)
        Me.FramePlus1.Controls.Add(Me.Label4)
        Me.FramePlus1.Controls.Add(Me._Label5_0)
        Me.FramePlus1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus1.Location = New System.Drawing.Point(8, 29)
        Me.FramePlus1.Name = "FramePlus1"
        Me.FramePlus1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus1.Size = New System.Drawing.Size(322, 97)
        Me.FramePlus1.TabIndex = 9
        Me.FramePlus1.TabStop = False
        Me.FramePlus1.Text = "Compare"
        '
        '_txtsql_0
        '
        Me._txtsql_0.AcceptsReturn = True
        Me._txtsql_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtsql_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtsql_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtsql_0.Location = New System.Drawing.Point(48, 16)
        Me._txtsql_0.MaxLength = 0
        Me._txtsql_0.Name = "_txtsql_0"
        Me._txtsql_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtsql_0.Size = New System.Drawing.Size(233, 20)
        Me._txtsql_0.TabIndex = 14
        Me._txtsql_0.Tag = "0"
        '
        '_txttime_0
        '
        Me._txttime_0.AcceptsReturn = True
        Me._txttime_0.BackColor = System.Drawing.SystemColors.Window
        Me._txttime_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txttime_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txttime_0.Location = New System.Drawing.Point(48, 40)
        Me._txttime_0.MaxLength = 0
        Me._txttime_0.Name = "_txttime_0"
        Me._txttime_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txttime_0.Size = New System.Drawing.Size(89, 20)
        Me._txttime_0.TabIndex = 13
        Me._txttime_0.Tag = "0"
        '
        '_txtdbs_0
        '
        Me._txtdbs_0.AcceptsReturn = True
        Me._txtdbs_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtdbs_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtdbs_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtdbs_0.Location = New System.Drawing.Point(191, 40)
        Me._txtdbs_0.MaxLength = 0
        Me._txtdbs_0.Name = "_txtdbs_0"
        Me._txtdbs_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtdbs_0.Size = New System.Drawing.Size(90, 20)
        Me._txtdbs_0.TabIndex = 12
        Me._txtdbs_0.Tag = "0"
        '
        '_txtrows_0
        '
        Me._txtrows_0.AcceptsReturn = True
        Me._txtrows_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtrows_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtrows_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtrows_0.Location = New System.Drawing.Point(48, 64)
        Me._txtrows_0.MaxLength = 0
        Me._txtrows_0.Name = "_txtrows_0"
        Me._txtrows_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtrows_0.Size = New System.Drawing.Size(65, 20)
        Me._txtrows_0.TabIndex = 11
        Me._txtrows_0.Tag = "0"
        '
        '_txtcols_0
        '
        Me._txtcols_0.AcceptsReturn = True
        Me._txtcols_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtcols_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcols_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcols_0.Location = New System.Drawing.Point(191, 64)
        Me._txtcols_0.MaxLength = 0
        Me._txtcols_0.Name = "_txtcols_0"
        Me._txtcols_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcols_0.Size = New System.Drawing.Size(49, 20)
        Me._txtcols_0.TabIndex = 10
        Me._txtcols_0.Tag = "0"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "SQL"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(49, 17)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Run at"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(144, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(45, 17)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Against"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(49, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Rows"
        '
        '_Label5_0
        '
        Me._Label5_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_0.Location = New System.Drawing.Point(144, 64)
        Me._Label5_0.Name = "_Label5_0"
        Me._Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_0.Size = New System.Drawing.Size(45, 17)
        Me._Label5_0.TabIndex = 15
        Me._Label5_0.Text = "Cols"
        '
        'lstcols
        '
        Me.lstcols.BackColor = System.Drawing.SystemColors.Window
        Me.lstcols.CheckOnClick = True
        Me.lstcols.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstcols.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstcols.Location = New System.Drawing.Point(467, 134)
        Me.lstcols.Name = "lstcols"
        Me.lstcols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstcols.Size = New System.Drawing.Size(161, 19)
        Me.lstcols.TabIndex = 3
        '
        'comstop
        '
        Me.comstop.BackColor = System.Drawing.SystemColors.Control
        Me.comstop.Cursor = System.Windows.Forms.Cursors.Default
        Me.comstop.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comstop.Enabled = False
        Me.comstop.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comstop.Location = New System.Drawing.Point(125, 12)
        Me.comstop.Name = "comstop"
        Me.comstop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comstop.Size = New System.Drawing.Size(96, 25)
        Me.comstop.TabIndex = 6
        Me.comstop.Text = "Stop Compare"
        Me.comstop.UseVisualStyleBackColor = True
        '
        'comcols
        '
        Me.comcols.BackColor = System.Drawing.SystemColors.Control
        Me.comcols.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcols.Location = New System.Drawing.Point(635, 134)
        Me.comcols.Name = "comcols"
        Me.comcols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcols.Size = New System.Drawing.Size(33, 20)
        Me.comcols.TabIndex = 5
        Me.comcols.Text = ">>>"
        Me.comcols.UseVisualStyleBackColor = True
        '
        'comcomp
        '
        Me.comcomp.BackColor = System.Drawing.SystemColors.Control
        Me.comcomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcomp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcomp.Location = New System.Drawing.Point(7, 12)
        Me.comcomp.Name = "comcomp"
        Me.comcomp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcomp.Size = New System.Drawing.Size(81, 25)
        Me.comcomp.TabIndex = 2
        Me.comcomp.Text = "Do Compare"
        Me.comcomp.UseVisualStyleBackColor = True
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 479)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(732, 22)
        Me.statmsg.TabIndex = 1
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'comok
        '
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(256, 12)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(81, 25)
        Me.comok.TabIndex = 0
        Me.comok.Text = "Close"
        Me.comok.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(395, 134)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(65, 17)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Compare Cols"
        '
        'lblcomp
        '
        Me.lblcomp.BackColor = System.Drawing.SystemColors.Control
        Me.lblcomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcomp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblcomp.Location = New System.Drawing.Point(5, 134)
        Me.lblcomp.Name = "lblcomp"
        Me.lblcomp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblcomp.Size = New System.Drawing.Size(313, 17)
        Me.lblcomp.TabIndex = 4
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menexit, Me.menpt, Me.mht})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(732, 24)
        Me.MainMenu1.TabIndex = 21
        '
        'menexit
        '
        Me.menexit.Name = "menexit"
        Me.menexit.Size = New System.Drawing.Size(48, 20)
        Me.menexit.Text = "&Close"
        '
        'menpt
        '
        Me.menpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menpd})
        Me.menpt.Name = "menpt"
        Me.menpt.Size = New System.Drawing.Size(44, 20)
        Me.menpt.Text = "&Print"
        '
        'menpd
        '
        Me.menpd.Name = "menpd"
        Me.menpd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menpd.Size = New System.Drawing.Size(167, 22)
        Me.menpd.Text = "Print Data"
        '
        'mht
        '
        Me.mht.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mh})
        Me.mht.Name = "mht"
        Me.mht.Size = New System.Drawing.Size(44, 20)
        Me.mht.Text = "Help"
        '
        'mh
        '
        Me.mh.Name = "mh"
        Me.mh.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.mh.Size = New System.Drawing.Size(118, 22)
        Me.mh.Text = "H&elp"
        '
        'xgComp
        '
        Me.xgComp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xgComp.DataRowTemplate = Me.dataRowTemplate1
        Me.xgComp.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgComp.Location = New System.Drawing.Point(8, 160)
        Me.xgComp.Name = "xgComp"
        Me.xgComp.Size = New System.Drawing.Size(712, 257)
        Me.xgComp.TabIndex = 22
        '
        'ColumnManagerRow1
        '
        Me.ColumnManagerRow1.AllowColumnReorder = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.comcomp)
        Me.Panel1.Controls.Add(Me.comstop)
        Me.Panel1.Controls.Add(Me.comok)
        Me.Panel1.Location = New System.Drawing.Point(182, 431)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(357, 45)
        Me.Panel1.TabIndex = 23
        '
        'dbacompr
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(732, 501)
        Me.Controls.Add(Me.lblcomp)
        Me.Controls.Add(Me.lstcols)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.xgComp)
        Me.Controls.Add(Me.FramePlus2)
        Me.Controls.Add(Me.FramePlus1)
        Me.Controls.Add(Me.comcols)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(11, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbacompr"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compare Results"
        Me.FramePlus2.ResumeLayout(False)
        Me.FramePlus2.PerformLayout()
        Me.FramePlus1.ResumeLayout(False)
        Me.FramePlus1.PerformLayout()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.xgComp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region 
End Class
