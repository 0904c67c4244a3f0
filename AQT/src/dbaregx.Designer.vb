<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class dbaregx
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
	Public WithEvents comok As System.Windows.Forms.Button
	Public WithEvents compurch As System.Windows.Forms.Button
	Public WithEvents comreg As System.Windows.Forms.Button
	Public WithEvents comhelp As System.Windows.Forms.Button
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents pic As System.Windows.Forms.Panel
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.pic = New System.Windows.Forms.Panel
		Me.comok = New System.Windows.Forms.Button
		Me.compurch = New System.Windows.Forms.Button
		Me.comreg = New System.Windows.Forms.Button
		Me.comhelp = New System.Windows.Forms.Button
		Me.Label4 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.pic.SuspendLayout()
		Me.SuspendLayout()
		Me.pic.BackColor = System.Drawing.SystemColors.Control
		Me.pic.Controls.Add(comok)
		Me.pic.Controls.Add(compurch)
		Me.pic.Controls.Add(comreg)
		Me.pic.Controls.Add(comhelp)
		Me.pic.Controls.Add(Label4)
		Me.pic.Controls.Add(Label3)
		Me.pic.Controls.Add(Label1)
		Me.pic.Controls.Add(Label2)
		Me.pic.Cursor = System.Windows.Forms.Cursors.Default
		Me.pic.ForeColor = System.Drawing.SystemColors.ControlText
		Me.pic.Location = New System.Drawing.Point(0, 0)
		Me.pic.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.pic.Name = "pic"
		Me.pic.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.pic.Size = New System.Drawing.Size(791, 484)
		Me.pic.TabIndex = 0
		Me.pic.TabStop = True
		Me.comok.BackColor = System.Drawing.SystemColors.Control
		Me.comok.Cursor = System.Windows.Forms.Cursors.Default
		Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comok.Location = New System.Drawing.Point(640, 325)
		Me.comok.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.comok.Name = "comok"
		Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comok.Size = New System.Drawing.Size(119, 31)
		Me.comok.TabIndex = 5
		Me.comok.Text = "OK"
		Me.comok.UseVisualStyleBackColor = True
		Me.compurch.BackColor = System.Drawing.SystemColors.Control
		Me.compurch.Cursor = System.Windows.Forms.Cursors.Default
		Me.compurch.ForeColor = System.Drawing.SystemColors.ControlText
		Me.compurch.Location = New System.Drawing.Point(640, 108)
		Me.compurch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.compurch.Name = "compurch"
		Me.compurch.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.compurch.Size = New System.Drawing.Size(119, 31)
		Me.compurch.TabIndex = 4
		Me.compurch.Text = "Purchase"
		Me.compurch.UseVisualStyleBackColor = True
		Me.comreg.BackColor = System.Drawing.SystemColors.Control
		Me.comreg.Cursor = System.Windows.Forms.Cursors.Default
		Me.comreg.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comreg.Location = New System.Drawing.Point(640, 158)
		Me.comreg.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.comreg.Name = "comreg"
		Me.comreg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comreg.Size = New System.Drawing.Size(119, 31)
		Me.comreg.TabIndex = 3
		Me.comreg.Text = "Register"
		Me.comreg.UseVisualStyleBackColor = True
		Me.comhelp.BackColor = System.Drawing.SystemColors.Control
		Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
		Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comhelp.Location = New System.Drawing.Point(640, 59)
		Me.comhelp.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.comhelp.Name = "comhelp"
		Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comhelp.Size = New System.Drawing.Size(119, 31)
		Me.comhelp.TabIndex = 2
		Me.comhelp.Text = "Help"
		Me.comhelp.UseVisualStyleBackColor = True
		Me.Label4.BackColor = System.Drawing.Color.Transparent
		Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label4.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(171, Byte), Integer))
		Me.Label4.Location = New System.Drawing.Point(192, 30)
		Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label4.Size = New System.Drawing.Size(417, 31)
		Me.Label4.TabIndex = 8
		Me.Label4.Text = "Advanced Query Tool"
		Me.Label3.BackColor = System.Drawing.Color.Transparent
		Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label3.Location = New System.Drawing.Point(192, 252)
		Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label3.Name = "Label3"
		Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label3.Size = New System.Drawing.Size(407, 94)
		Me.Label3.TabIndex = 7
		Me.Label1.BackColor = System.Drawing.Color.Transparent
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(192, 108)
		Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(407, 130)
		Me.Label1.TabIndex = 6
		Me.Label1.Text = "Label1"
		Me.Label2.BackColor = System.Drawing.Color.Transparent
		Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(2, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(171, Byte), Integer))
		Me.Label2.Location = New System.Drawing.Point(192, 69)
		Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label2.Size = New System.Drawing.Size(364, 31)
		Me.Label2.TabIndex = 1
		Me.Label2.Text = "Extended Edition of AQT"
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
		Me.ClientSize = New System.Drawing.Size(787, 391)
		Me.Controls.Add(pic)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 22)
		Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dbaregx"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Extended Edition of AQT"
		Me.pic.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region
End Class
