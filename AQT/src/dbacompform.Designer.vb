<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbacompform
	Inherits System.Windows.Forms.Form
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
	Public WithEvents lstform As System.Windows.Forms.ListBox
	Public WithEvents comcan As System.Windows.Forms.Button
	Public WithEvents comok As System.Windows.Forms.Button
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstform = New System.Windows.Forms.ListBox()
        Me.comcan = New System.Windows.Forms.Button()
        Me.comok = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstform
        '
        Me.lstform.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstform.BackColor = System.Drawing.SystemColors.Window
        Me.lstform.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstform.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstform.Location = New System.Drawing.Point(8, 8)
        Me.lstform.Name = "lstform"
        Me.lstform.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstform.Size = New System.Drawing.Size(357, 212)
        Me.lstform.TabIndex = 2
        '
        'comcan
        '
        Me.comcan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comcan.BackColor = System.Drawing.SystemColors.Control
        Me.comcan.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcan.Location = New System.Drawing.Point(208, 240)
        Me.comcan.Name = "comcan"
        Me.comcan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcan.Size = New System.Drawing.Size(97, 33)
        Me.comcan.TabIndex = 1
        Me.comcan.Text = "Cancel"
        Me.comcan.UseVisualStyleBackColor = True
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.Enabled = False
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(56, 240)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(97, 33)
        Me.comok.TabIndex = 0
        Me.comok.Text = "OK"
        Me.comok.UseVisualStyleBackColor = True
        '
        'dbacompform
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(371, 283)
        Me.Controls.Add(Me.lstform)
        Me.Controls.Add(Me.comcan)
        Me.Controls.Add(Me.comok)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "dbacompform"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Result "
        Me.ResumeLayout(False)

	End Sub
#End Region 
End Class
