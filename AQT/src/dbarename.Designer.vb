<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dbarename
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()>
	Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()>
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
	Public WithEvents comcan As System.Windows.Forms.Button
	Public WithEvents comok As System.Windows.Forms.Button
	Public WithEvents txtnew As System.Windows.Forms.TextBox
	Public WithEvents txtold As System.Windows.Forms.TextBox
	Public WithEvents _Label1_1 As System.Windows.Forms.Label
	Public WithEvents _Label1_0 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.comcan = New System.Windows.Forms.Button
		Me.comok = New System.Windows.Forms.Button
		Me.txtnew = New System.Windows.Forms.TextBox
		Me.txtold = New System.Windows.Forms.TextBox
		Me._Label1_1 = New System.Windows.Forms.Label
		Me._Label1_0 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		Me.comcan.BackColor = System.Drawing.SystemColors.Control
		Me.comcan.Cursor = System.Windows.Forms.Cursors.Default
		Me.comcan.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comcan.Location = New System.Drawing.Point(144, 112)
		Me.comcan.Name = "comcan"
		Me.comcan.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comcan.Size = New System.Drawing.Size(73, 21)
		Me.comcan.TabIndex = 5
		Me.comcan.Text = "Cancel"
		Me.comcan.UseVisualStyleBackColor = True
		Me.comok.BackColor = System.Drawing.SystemColors.Control
		Me.comok.Cursor = System.Windows.Forms.Cursors.Default
		Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comok.Location = New System.Drawing.Point(48, 112)
		Me.comok.Name = "comok"
		Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comok.Size = New System.Drawing.Size(73, 21)
		Me.comok.TabIndex = 4
		Me.comok.Text = "OK"
		Me.comok.UseVisualStyleBackColor = True
		Me.txtnew.AcceptsReturn = True
		Me.txtnew.BackColor = System.Drawing.SystemColors.Window
		Me.txtnew.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtnew.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtnew.Location = New System.Drawing.Point(8, 72)
		Me.txtnew.MaxLength = 0
		Me.txtnew.Name = "txtnew"
		Me.txtnew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtnew.Size = New System.Drawing.Size(265, 20)
		Me.txtnew.TabIndex = 3
		Me.txtold.AcceptsReturn = True
		Me.txtold.BackColor = System.Drawing.SystemColors.Control
		Me.txtold.Cursor = System.Windows.Forms.Cursors.IBeam
		Me.txtold.ForeColor = System.Drawing.SystemColors.WindowText
		Me.txtold.Location = New System.Drawing.Point(8, 24)
		Me.txtold.MaxLength = 0
		Me.txtold.Name = "txtold"
		Me.txtold.ReadOnly = True
		Me.txtold.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.txtold.Size = New System.Drawing.Size(265, 20)
		Me.txtold.TabIndex = 2
		Me.txtold.TabStop = False
		Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_1.Location = New System.Drawing.Point(8, 56)
		Me._Label1_1.Name = "_Label1_1"
		Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_1.Size = New System.Drawing.Size(81, 17)
		Me._Label1_1.TabIndex = 1
		Me._Label1_1.Text = "New Name"
		Me._Label1_0.BackColor = System.Drawing.SystemColors.Control
		Me._Label1_0.Cursor = System.Windows.Forms.Cursors.Default
		Me._Label1_0.ForeColor = System.Drawing.SystemColors.ControlText
		Me._Label1_0.Location = New System.Drawing.Point(8, 8)
		Me._Label1_0.Name = "_Label1_0"
		Me._Label1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me._Label1_0.Size = New System.Drawing.Size(81, 17)
		Me._Label1_0.TabIndex = 0
		Me._Label1_0.Text = "Old Name"
		Me.AcceptButton = Me.comok
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(280, 144)
		Me.Controls.Add(comcan)
		Me.Controls.Add(comok)
		Me.Controls.Add(txtnew)
		Me.Controls.Add(txtold)
		Me.Controls.Add(_Label1_1)
		Me.Controls.Add(_Label1_0)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(3, 22)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dbarename"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Rename File"
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
#End Region
End Class
