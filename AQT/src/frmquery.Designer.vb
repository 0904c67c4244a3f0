<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmquery
#Region "Windows Form Designer generated code "
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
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
	Public WithEvents comok As System.Windows.Forms.Button
	Public WithEvents comall As System.Windows.Forms.Button
	Public WithEvents comabort As System.Windows.Forms.Button
	Public WithEvents comexit As System.Windows.Forms.Button
	Public WithEvents comdate As System.Windows.Forms.Button
	Public WithEvents comclear As System.Windows.Forms.Button
    Public WithEvents comhelp As System.Windows.Forms.Button
	Public WithEvents frame1 As System.Windows.Forms.Panel
    Public WithEvents lstval As System.Windows.Forms.ListBox
	Public dlgOpen As System.Windows.Forms.OpenFileDialog
	Public dlgSave As System.Windows.Forms.SaveFileDialog
	Public dlgFont As System.Windows.Forms.FontDialog
	Public dlgColor As System.Windows.Forms.ColorDialog
    Public dlgPrint As System.Windows.Forms.PrintDialog
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Public WithEvents txtsql As System.Windows.Forms.TextBox
	Public WithEvents txtexample As System.Windows.Forms.TextBox
	Public WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _menclear_0 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents _menclear_1 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menct As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelpt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents statbarPanel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents statbarPanel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statbarPanel3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents comGetValues As System.Windows.Forms.Button
    Friend WithEvents ckbCloseWindow As System.Windows.Forms.CheckBox
    Friend WithEvents CurrentCellToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statBar As System.Windows.Forms.StatusStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkshowvals As System.Windows.Forms.CheckBox
    Friend WithEvents xg As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.statBar = New System.Windows.Forms.StatusStrip
        Me.statbarPanel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statbarPanel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statbarPanel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frame1 = New System.Windows.Forms.Panel
        Me.comGetValues = New System.Windows.Forms.Button
        Me.comok = New System.Windows.Forms.Button
        Me.comall = New System.Windows.Forms.Button
        Me.comabort = New System.Windows.Forms.Button
        Me.comexit = New System.Windows.Forms.Button
        Me.comdate = New System.Windows.Forms.Button
        Me.comclear = New System.Windows.Forms.Button
        Me.comhelp = New System.Windows.Forms.Button
        Me.lstval = New System.Windows.Forms.ListBox
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgFont = New System.Windows.Forms.FontDialog
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.txtsql = New System.Windows.Forms.TextBox
        Me.txtexample = New System.Windows.Forms.TextBox
        Me._menclear_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._menclear_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem
        Me.menct = New System.Windows.Forms.ToolStripMenuItem
        Me.CurrentCellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.menhelpt = New System.Windows.Forms.ToolStripMenuItem
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem
        Me.xg = New Xceed.Grid.GridControl
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
        Me.ckbCloseWindow = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkshowvals = New System.Windows.Forms.CheckBox
        Me.statBar.SuspendLayout()
        Me.frame1.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'statBar
        '
        Me.statBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statbarPanel1, Me.statbarPanel2, Me.statbarPanel3})
        Me.statBar.Location = New System.Drawing.Point(0, 507)
        Me.statBar.Name = "statBar"
        Me.statBar.Size = New System.Drawing.Size(695, 22)
        Me.statBar.TabIndex = 3
        '
        'statbarPanel1
        '
        Me.statbarPanel1.AutoSize = False
        Me.statbarPanel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statbarPanel1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.statbarPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.statbarPanel1.Name = "statbarPanel1"
        Me.statbarPanel1.Size = New System.Drawing.Size(128, 22)
        Me.statbarPanel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statbarPanel2
        '
        Me.statbarPanel2.AutoSize = False
        Me.statbarPanel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statbarPanel2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.statbarPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.statbarPanel2.Name = "statbarPanel2"
        Me.statbarPanel2.Size = New System.Drawing.Size(116, 22)
        Me.statbarPanel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statbarPanel3
        '
        Me.statbarPanel3.Name = "statbarPanel3"
        Me.statbarPanel3.Size = New System.Drawing.Size(0, 17)
        '
        'frame1
        '
        Me.frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.comGetValues)
        Me.frame1.Controls.Add(Me.comok)
        Me.frame1.Controls.Add(Me.comall)
        Me.frame1.Controls.Add(Me.comabort)
        Me.frame1.Controls.Add(Me.comexit)
        Me.frame1.Controls.Add(Me.comdate)
        Me.frame1.Controls.Add(Me.comclear)
        Me.frame1.Controls.Add(Me.comhelp)
        Me.frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(8, 436)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(677, 36)
        Me.frame1.TabIndex = 7
        Me.frame1.Text = "FramePlus1"
        '
        'comGetValues
        '
        Me.comGetValues.BackColor = System.Drawing.SystemColors.Control
        Me.comGetValues.Cursor = System.Windows.Forms.Cursors.Default
        Me.comGetValues.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.comGetValues.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comGetValues.Location = New System.Drawing.Point(373, 8)
        Me.comGetValues.Name = "comGetValues"
        Me.comGetValues.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comGetValues.Size = New System.Drawing.Size(72, 25)
        Me.comGetValues.TabIndex = 15
        Me.comGetValues.Text = "Get Values"
        Me.comGetValues.UseVisualStyleBackColor = False
        Me.comGetValues.Visible = False
        '
        'comok
        '
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(0, 8)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(73, 25)
        Me.comok.TabIndex = 14
        Me.comok.Text = "Search"
        Me.comok.UseVisualStyleBackColor = False
        '
        'comall
        '
        Me.comall.BackColor = System.Drawing.SystemColors.Control
        Me.comall.Cursor = System.Windows.Forms.Cursors.Default
        Me.comall.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.comall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comall.Location = New System.Drawing.Point(89, 8)
        Me.comall.Name = "comall"
        Me.comall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comall.Size = New System.Drawing.Size(81, 25)
        Me.comall.TabIndex = 13
        Me.comall.Text = "Show All Rows"
        Me.comall.UseVisualStyleBackColor = False
        '
        'comabort
        '
        Me.comabort.BackColor = System.Drawing.SystemColors.Control
        Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
        Me.comabort.Enabled = False
        Me.comabort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comabort.Location = New System.Drawing.Point(460, 8)
        Me.comabort.Name = "comabort"
        Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comabort.Size = New System.Drawing.Size(57, 25)
        Me.comabort.TabIndex = 12
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = False
        Me.comabort.Visible = False
        '
        'comexit
        '
        Me.comexit.BackColor = System.Drawing.SystemColors.Control
        Me.comexit.Cursor = System.Windows.Forms.Cursors.Default
        Me.comexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comexit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.comexit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexit.Location = New System.Drawing.Point(615, 8)
        Me.comexit.Name = "comexit"
        Me.comexit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comexit.Size = New System.Drawing.Size(57, 25)
        Me.comexit.TabIndex = 11
        Me.comexit.Text = "Close"
        Me.comexit.UseVisualStyleBackColor = False
        '
        'comdate
        '
        Me.comdate.BackColor = System.Drawing.SystemColors.Control
        Me.comdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdate.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.comdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdate.Location = New System.Drawing.Point(279, 8)
        Me.comdate.Name = "comdate"
        Me.comdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdate.Size = New System.Drawing.Size(73, 25)
        Me.comdate.TabIndex = 10
        Me.comdate.Text = "Select Date"
        Me.comdate.UseVisualStyleBackColor = False
        Me.comdate.Visible = False
        '
        'comclear
        '
        Me.comclear.BackColor = System.Drawing.SystemColors.Control
        Me.comclear.Cursor = System.Windows.Forms.Cursors.Default
        Me.comclear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.comclear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comclear.Location = New System.Drawing.Point(189, 8)
        Me.comclear.Name = "comclear"
        Me.comclear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comclear.Size = New System.Drawing.Size(73, 25)
        Me.comclear.TabIndex = 9
        Me.comclear.Text = "Clear Search"
        Me.comclear.UseVisualStyleBackColor = False
        '
        'comhelp
        '
        Me.comhelp.BackColor = System.Drawing.SystemColors.Control
        Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhelp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhelp.Location = New System.Drawing.Point(537, 8)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhelp.Size = New System.Drawing.Size(57, 25)
        Me.comhelp.TabIndex = 8
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = False
        '
        'lstval
        '
        Me.lstval.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstval.BackColor = System.Drawing.SystemColors.Window
        Me.lstval.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstval.Location = New System.Drawing.Point(432, 36)
        Me.lstval.Name = "lstval"
        Me.lstval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstval.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstval.Size = New System.Drawing.Size(253, 329)
        Me.lstval.TabIndex = 6
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 485)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(695, 22)
        Me.statmsg.TabIndex = 4
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'txtsql
        '
        Me.txtsql.AcceptsReturn = True
        Me.txtsql.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsql.BackColor = System.Drawing.SystemColors.Window
        Me.txtsql.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsql.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsql.Location = New System.Drawing.Point(8, 373)
        Me.txtsql.MaxLength = 0
        Me.txtsql.Multiline = True
        Me.txtsql.Name = "txtsql"
        Me.txtsql.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsql.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtsql.Size = New System.Drawing.Size(677, 33)
        Me.txtsql.TabIndex = 2
        '
        'txtexample
        '
        Me.txtexample.AcceptsReturn = True
        Me.txtexample.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtexample.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.txtexample.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtexample.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtexample.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtexample.Location = New System.Drawing.Point(432, 36)
        Me.txtexample.MaxLength = 0
        Me.txtexample.Multiline = True
        Me.txtexample.Name = "txtexample"
        Me.txtexample.ReadOnly = True
        Me.txtexample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtexample.Size = New System.Drawing.Size(254, 327)
        Me.txtexample.TabIndex = 5
        '
        '_menclear_0
        '
        Me._menclear_0.Name = "_menclear_0"
        Me._menclear_0.Size = New System.Drawing.Size(197, 22)
        Me._menclear_0.Tag = "0"
        Me._menclear_0.Text = "All searches"
        '
        '_menclear_1
        '
        Me._menclear_1.Name = "_menclear_1"
        Me._menclear_1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me._menclear_1.Size = New System.Drawing.Size(197, 22)
        Me._menclear_1.Tag = "1"
        Me._menclear_1.Text = "Selected search"
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menclose, Me.menct, Me.menhelpt})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(695, 24)
        Me.MainMenu1.TabIndex = 8
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(48, 20)
        Me.menclose.Text = "&Close"
        '
        'menct
        '
        Me.menct.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menclear_0, Me.CurrentCellToolStripMenuItem, Me._menclear_1})
        Me.menct.Name = "menct"
        Me.menct.Size = New System.Drawing.Size(46, 20)
        Me.menct.Text = "Clear"
        '
        'CurrentCellToolStripMenuItem
        '
        Me.CurrentCellToolStripMenuItem.Name = "CurrentCellToolStripMenuItem"
        Me.CurrentCellToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.CurrentCellToolStripMenuItem.Size = New System.Drawing.Size(197, 22)
        Me.CurrentCellToolStripMenuItem.Text = "Current Cell"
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
        'xg
        '
        Me.xg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xg.DataRowTemplate = Me.dataRowTemplate1
        Me.xg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xg.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xg.Location = New System.Drawing.Point(0, 0)
        Me.xg.Name = "xg"
        Me.xg.Size = New System.Drawing.Size(404, 329)
        Me.xg.TabIndex = 1
        '
        'dataRowTemplate1
        '
        Me.dataRowTemplate1.CanBeSelected = False
        '
        'ColumnManagerRow1
        '
        Me.ColumnManagerRow1.AllowColumnReorder = False
        '
        'ckbCloseWindow
        '
        Me.ckbCloseWindow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ckbCloseWindow.AutoSize = True
        Me.ckbCloseWindow.Checked = True
        Me.ckbCloseWindow.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbCloseWindow.Location = New System.Drawing.Point(8, 412)
        Me.ckbCloseWindow.Name = "ckbCloseWindow"
        Me.ckbCloseWindow.Size = New System.Drawing.Size(245, 17)
        Me.ckbCloseWindow.TabIndex = 10
        Me.ckbCloseWindow.Text = "Close Search Window after search completed."
        Me.ckbCloseWindow.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.xg)
        Me.Panel1.Location = New System.Drawing.Point(17, 33)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(406, 331)
        Me.Panel1.TabIndex = 11
        '
        'chkshowvals
        '
        Me.chkshowvals.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkshowvals.AutoSize = True
        Me.chkshowvals.Location = New System.Drawing.Point(381, 412)
        Me.chkshowvals.Name = "chkshowvals"
        Me.chkshowvals.Size = New System.Drawing.Size(156, 17)
        Me.chkshowvals.TabIndex = 12
        Me.chkshowvals.Text = "Show ""Get Values"" buttons"
        Me.chkshowvals.UseVisualStyleBackColor = True
        '
        'frmquery
        '
        Me.AcceptButton = Me.comok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.comexit
        Me.ClientSize = New System.Drawing.Size(695, 529)
        Me.Controls.Add(Me.chkshowvals)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ckbCloseWindow)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.frame1)
        Me.Controls.Add(Me.txtsql)
        Me.Controls.Add(Me.statBar)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.lstval)
        Me.Controls.Add(Me.txtexample)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(11, 57)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "frmquery"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Search Table"
        Me.statBar.ResumeLayout(False)
        Me.statBar.PerformLayout()
        Me.frame1.ResumeLayout(False)
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
#End Region
End Class
