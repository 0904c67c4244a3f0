<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaprev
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
	Public dlgOpen As System.Windows.Forms.OpenFileDialog
	Public dlgSave As System.Windows.Forms.SaveFileDialog
	Public WithEvents comcan As System.Windows.Forms.Button
	Public WithEvents menrun As System.Windows.Forms.Button
	Public WithEvents txtprev As System.Windows.Forms.TextBox
	Public WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mereset As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menget As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
		Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
		Me.comcan = New System.Windows.Forms.Button()
		Me.menrun = New System.Windows.Forms.Button()
		Me.txtprev = New System.Windows.Forms.TextBox()
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.menexit = New System.Windows.Forms.ToolStripMenuItem()
		Me.mereset = New System.Windows.Forms.ToolStripMenuItem()
		Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
		Me.menget = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
		Me.comabort = New System.Windows.Forms.Button()
		Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
		Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.mencopysql = New System.Windows.Forms.ToolStripMenuItem()
		Me.MainMenu1.SuspendLayout()
		Me.StatusStrip1.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		'
		'comcan
		'
		Me.comcan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.comcan.BackColor = System.Drawing.SystemColors.Control
		Me.comcan.Cursor = System.Windows.Forms.Cursors.Default
		Me.comcan.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comcan.Location = New System.Drawing.Point(314, 9)
		Me.comcan.Name = "comcan"
		Me.comcan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comcan.Size = New System.Drawing.Size(81, 33)
		Me.comcan.TabIndex = 1
		Me.comcan.Text = "Close"
		Me.comcan.UseVisualStyleBackColor = True
		'
		'menrun
		'
		Me.menrun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.menrun.BackColor = System.Drawing.SystemColors.Control
		Me.menrun.Cursor = System.Windows.Forms.Cursors.Default
		Me.menrun.ForeColor = System.Drawing.SystemColors.ControlText
		Me.menrun.Location = New System.Drawing.Point(8, 287)
		Me.menrun.Name = "menrun"
		Me.menrun.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.menrun.Size = New System.Drawing.Size(81, 33)
		Me.menrun.TabIndex = 0
		Me.menrun.Text = "Run"
		Me.menrun.UseVisualStyleBackColor = True
		'
		'txtprev
		'
		Me.txtprev.AcceptsReturn = True
		Me.txtprev.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtprev.BackColor = System.Drawing.SystemColors.Window
		Me.txtprev.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtprev.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtprev.Location = New System.Drawing.Point(8, 27)
		Me.txtprev.MaxLength = 0
		Me.txtprev.Multiline = True
		Me.txtprev.Name = "txtprev"
		Me.txtprev.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtprev.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
		Me.txtprev.Size = New System.Drawing.Size(416, 245)
		Me.txtprev.TabIndex = 4
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menexit, Me.mencopysql, Me.mereset, Me.mensave, Me.menget})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(434, 24)
		Me.MainMenu1.TabIndex = 5
		'
		'menexit
		'
		Me.menexit.Name = "menexit"
		Me.menexit.Size = New System.Drawing.Size(48, 20)
		Me.menexit.Text = "&Close"
		'
		'mereset
		'
		Me.mereset.Name = "mereset"
		Me.mereset.Size = New System.Drawing.Size(82, 20)
		Me.mereset.Text = "&Refresh SQL"
		'
		'mensave
		'
		Me.mensave.Name = "mensave"
		Me.mensave.Size = New System.Drawing.Size(78, 20)
		Me.mensave.Text = "&Save Query"
		'
		'menget
		'
		Me.menget.Name = "menget"
		Me.menget.Size = New System.Drawing.Size(72, 20)
		Me.menget.Text = "&Get Query"
		'
		'ToolStripStatusLabel1
		'
		Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
		Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(111, 17)
		Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'comabort
		'
		Me.comabort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.comabort.BackColor = System.Drawing.SystemColors.Control
		Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
		Me.comabort.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.comabort.Enabled = False
		Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comabort.Location = New System.Drawing.Point(152, 9)
		Me.comabort.Name = "comabort"
		Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comabort.Size = New System.Drawing.Size(81, 33)
		Me.comabort.TabIndex = 2
		Me.comabort.Text = "Abort"
		Me.comabort.UseVisualStyleBackColor = True
		'
		'StatusStrip1
		'
		Me.StatusStrip1.AutoSize = False
		Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg})
		Me.StatusStrip1.Location = New System.Drawing.Point(0, 329)
		Me.StatusStrip1.Name = "StatusStrip1"
		Me.StatusStrip1.Size = New System.Drawing.Size(434, 22)
		Me.StatusStrip1.TabIndex = 6
		Me.StatusStrip1.Text = "StatusStrip1"
		'
		'statmsg
		'
		Me.statmsg.Name = "statmsg"
		Me.statmsg.Size = New System.Drawing.Size(419, 17)
		Me.statmsg.Spring = True
		Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Panel1
		'
		Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.Panel1.Controls.Add(Me.comcan)
		Me.Panel1.Controls.Add(Me.comabort)
		Me.Panel1.Location = New System.Drawing.Point(8, 278)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(416, 48)
		Me.Panel1.TabIndex = 7
		'
		'mencopysql
		'
		Me.mencopysql.Name = "mencopysql"
		Me.mencopysql.Size = New System.Drawing.Size(132, 20)
		Me.mencopysql.Text = "Copy to SQL Window"
		'
		'dbaprev
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(434, 351)
		Me.Controls.Add(Me.StatusStrip1)
		Me.Controls.Add(Me.menrun)
		Me.Controls.Add(Me.txtprev)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.Panel1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Location = New System.Drawing.Point(10, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dbaprev"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Preview SQL"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.StatusStrip1.ResumeLayout(False)
		Me.StatusStrip1.PerformLayout()
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents comabort As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents mencopysql As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
