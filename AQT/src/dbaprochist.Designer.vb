<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaprochist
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
	Public WithEvents comexit As System.Windows.Forms.Button
	Public dlgOpen As System.Windows.Forms.OpenFileDialog
	Public dlgSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents comret As System.Windows.Forms.Button
	Public WithEvents text1 As System.Windows.Forms.TextBox
	'**IPH**Do not modify or move this code except by using the Visual Basic 6 or Visual Basic .NET Windows Forms designer.
	'**IPH**It is maintained by the Windows Forms designer and could cause unrecoverable errors if modified using a code editor.
	'**IPH**If you need greater flexibility, consider using Visual Basic .NET to create this form.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.comexit = New System.Windows.Forms.Button()
		Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
		Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
		Me.comret = New System.Windows.Forms.Button()
		Me.text1 = New System.Windows.Forms.TextBox()
		Me.xgHist = New Xceed.Grid.GridControl()
		Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
		Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
		Me.menfile = New System.Windows.Forms.ToolStripMenuItem()
		Me.menopen = New System.Windows.Forms.ToolStripMenuItem()
		Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
		Me.menpurge = New System.Windows.Forms.ToolStripMenuItem()
		Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
		Me.menoptions = New System.Windows.Forms.ToolStripMenuItem()
		CType(Me.xgHist, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.Panel1.SuspendLayout()
		Me.MenuStrip1.SuspendLayout()
		Me.SuspendLayout()
		'
		'comexit
		'
		Me.comexit.BackColor = System.Drawing.SystemColors.Control
		Me.comexit.Cursor = System.Windows.Forms.Cursors.Default
		Me.comexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.comexit.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comexit.Location = New System.Drawing.Point(329, 9)
		Me.comexit.Name = "comexit"
		Me.comexit.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comexit.Size = New System.Drawing.Size(89, 25)
		Me.comexit.TabIndex = 3
		Me.comexit.Text = "Close"
		Me.comexit.UseVisualStyleBackColor = True
		'
		'comret
		'
		Me.comret.BackColor = System.Drawing.SystemColors.Control
		Me.comret.Cursor = System.Windows.Forms.Cursors.Default
		Me.comret.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comret.Location = New System.Drawing.Point(18, 9)
		Me.comret.Name = "comret"
		Me.comret.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comret.Size = New System.Drawing.Size(89, 25)
		Me.comret.TabIndex = 0
		Me.comret.Text = "Retrieve"
		Me.comret.UseVisualStyleBackColor = True
		'
		'text1
		'
		Me.text1.AcceptsReturn = True
		Me.text1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.text1.BackColor = System.Drawing.SystemColors.Control
		Me.text1.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.text1.ForeColor = System.Drawing.SystemColors.WindowText
		Me.text1.Location = New System.Drawing.Point(8, 333)
		Me.text1.MaxLength = 0
		Me.text1.Multiline = True
		Me.text1.Name = "text1"
		Me.text1.ReadOnly = True
		Me.text1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.text1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.text1.Size = New System.Drawing.Size(665, 57)
		Me.text1.TabIndex = 2
		'
		'xgHist
		'
		Me.xgHist.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.xgHist.DataRowTemplate = Me.dataRowTemplate1
		Me.xgHist.FixedHeaderRows.Add(Me.ColumnManagerRow1)
		Me.xgHist.Location = New System.Drawing.Point(8, 37)
		Me.xgHist.Name = "xgHist"
		Me.xgHist.SingleClickEdit = True
		Me.xgHist.Size = New System.Drawing.Size(665, 290)
		Me.xgHist.TabIndex = 5
		'
		'Panel1
		'
		Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel1.Controls.Add(Me.comexit)
		Me.Panel1.Controls.Add(Me.comret)
		Me.Panel1.Location = New System.Drawing.Point(122, 396)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(437, 41)
		Me.Panel1.TabIndex = 6
		'
		'MenuStrip1
		'
		Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Control
		Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfile, Me.menoptions})
		Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
		Me.MenuStrip1.Name = "MenuStrip1"
		Me.MenuStrip1.Size = New System.Drawing.Size(680, 24)
		Me.MenuStrip1.TabIndex = 36
		Me.MenuStrip1.Text = "MenuStrip1"
		'
		'menfile
		'
		Me.menfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menopen, Me.mensave, Me.menpurge, Me.menclose})
		Me.menfile.Name = "menfile"
		Me.menfile.Size = New System.Drawing.Size(37, 20)
		Me.menfile.Text = "&File"
		'
		'menopen
		'
		Me.menopen.Name = "menopen"
		Me.menopen.Size = New System.Drawing.Size(167, 22)
		Me.menopen.Text = "&Open"
		'
		'mensave
		'
		Me.mensave.Name = "mensave"
		Me.mensave.Size = New System.Drawing.Size(167, 22)
		Me.mensave.Text = "&Save as..."
		'
		'menpurge
		'
		Me.menpurge.Name = "menpurge"
		Me.menpurge.Size = New System.Drawing.Size(167, 22)
		Me.menpurge.Text = "&Purge History File"
		'
		'menclose
		'
		Me.menclose.Name = "menclose"
		Me.menclose.Size = New System.Drawing.Size(167, 22)
		Me.menclose.Text = "&Close"
		'
		'menoptions
		'
		Me.menoptions.Name = "menoptions"
		Me.menoptions.Size = New System.Drawing.Size(61, 20)
		Me.menoptions.Text = "Options"
		'
		'dbaprochist
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(680, 449)
		Me.Controls.Add(Me.MenuStrip1)
		Me.Controls.Add(Me.Panel1)
		Me.Controls.Add(Me.xgHist)
		Me.Controls.Add(Me.text1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Location = New System.Drawing.Point(3, 41)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dbaprochist"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Run Procedure History"
		CType(Me.xgHist, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.Panel1.ResumeLayout(False)
		Me.MenuStrip1.ResumeLayout(False)
		Me.MenuStrip1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents xgHist As Xceed.Grid.GridControl
	Friend WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
	Friend WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
	Public WithEvents menfile As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menopen As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menpurge As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menoptions As System.Windows.Forms.ToolStripMenuItem
#End Region 
End Class
