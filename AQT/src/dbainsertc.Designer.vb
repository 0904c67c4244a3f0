<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbainsertc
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
	Public WithEvents comabort As System.Windows.Forms.Button
	Public WithEvents statmsg As System.Windows.Forms.StatusStrip
	Public WithEvents comcopy As System.Windows.Forms.Button
	Public WithEvents comcan As System.Windows.Forms.Button
	Public WithEvents comok As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.comabort = New System.Windows.Forms.Button
		Me.statmsg = New System.Windows.Forms.StatusStrip
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.comcopy = New System.Windows.Forms.Button
		Me.comcan = New System.Windows.Forms.Button
		Me.comok = New System.Windows.Forms.Button
		Me.xgcols = New Xceed.Grid.GridControl
		Me.dataRowTemplate1 = New Xceed.Grid.DataRow
		Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
		Me.statmsg.SuspendLayout()
		CType(Me.xgcols, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'comabort
		'
		Me.comabort.BackColor = System.Drawing.SystemColors.Control
		Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
		Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comabort.Location = New System.Drawing.Point(296, 8)
		Me.comabort.Name = "comabort"
		Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comabort.Size = New System.Drawing.Size(41, 21)
		Me.comabort.TabIndex = 5
		Me.comabort.Text = "Abort"
		Me.comabort.UseVisualStyleBackColor = True
		Me.comabort.Visible = False
		'
		'statmsg
		'
		Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
		Me.statmsg.Location = New System.Drawing.Point(0, 455)
		Me.statmsg.Name = "statmsg"
		Me.statmsg.Size = New System.Drawing.Size(380, 22)
		Me.statmsg.TabIndex = 4
		'
		'ToolStripStatusLabel1
		'
		Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
		Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
		'
		'comcopy
		'
		Me.comcopy.BackColor = System.Drawing.SystemColors.Control
		Me.comcopy.Cursor = System.Windows.Forms.Cursors.Default
		Me.comcopy.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comcopy.Location = New System.Drawing.Point(120, 24)
		Me.comcopy.Name = "comcopy"
		Me.comcopy.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comcopy.Size = New System.Drawing.Size(153, 25)
		Me.comcopy.TabIndex = 3
		Me.comcopy.Text = "Copy column list from table"
		Me.comcopy.UseVisualStyleBackColor = True
		Me.comcopy.Visible = False
		'
		'comcan
		'
		Me.comcan.BackColor = System.Drawing.SystemColors.Control
		Me.comcan.Cursor = System.Windows.Forms.Cursors.Default
		Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.comcan.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comcan.Location = New System.Drawing.Point(232, 424)
		Me.comcan.Name = "comcan"
		Me.comcan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comcan.Size = New System.Drawing.Size(57, 25)
		Me.comcan.TabIndex = 2
		Me.comcan.Text = "Cancel"
		Me.comcan.UseVisualStyleBackColor = True
		'
		'comok
		'
		Me.comok.BackColor = System.Drawing.SystemColors.Control
		Me.comok.Cursor = System.Windows.Forms.Cursors.Default
		Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comok.Location = New System.Drawing.Point(88, 424)
		Me.comok.Name = "comok"
		Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comok.Size = New System.Drawing.Size(57, 25)
		Me.comok.TabIndex = 1
		Me.comok.Text = "OK"
		Me.comok.UseVisualStyleBackColor = True
		'
		'xgcols
		'
		Me.xgcols.DataRowTemplate = Me.dataRowTemplate1
		Me.xgcols.FixedHeaderRows.Add(Me.ColumnManagerRow1)
		Me.xgcols.Location = New System.Drawing.Point(12, 8)
		Me.xgcols.Name = "xgcols"
		Me.xgcols.Size = New System.Drawing.Size(356, 410)
		Me.xgcols.TabIndex = 6
		'
		'dbainsertc
		'
		Me.AcceptButton = Me.comok
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.CancelButton = Me.comcan
		Me.ClientSize = New System.Drawing.Size(380, 477)
		Me.Controls.Add(Me.xgcols)
		Me.Controls.Add(Me.comabort)
		Me.Controls.Add(Me.statmsg)
		Me.Controls.Add(Me.comcopy)
		Me.Controls.Add(Me.comcan)
		Me.Controls.Add(Me.comok)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dbainsertc"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Customise Column Names"
		Me.statmsg.ResumeLayout(False)
		Me.statmsg.PerformLayout()
		CType(Me.xgcols, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
	Private WithEvents xgcols As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
#End Region 
End Class
