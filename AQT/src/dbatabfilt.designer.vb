Option Strict Off
Option Explicit On
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dbatabfilt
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
	Public WithEvents optmode0 As System.Windows.Forms.RadioButton
	Public WithEvents optmode1 As System.Windows.Forms.RadioButton
	Public WithEvents frame1 As System.Windows.Forms.GroupBox
	Public WithEvents chknot As System.Windows.Forms.CheckBox
    Public WithEvents comcan As System.Windows.Forms.Button
    Public WithEvents comok As System.Windows.Forms.Button
    Public WithEvents txtfilt As System.Windows.Forms.TextBox
	Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frame1 = New System.Windows.Forms.GroupBox()
        Me.optmode3 = New System.Windows.Forms.RadioButton()
        Me.optmode2 = New System.Windows.Forms.RadioButton()
        Me.optmode0 = New System.Windows.Forms.RadioButton()
        Me.optmode1 = New System.Windows.Forms.RadioButton()
        Me.chknot = New System.Windows.Forms.CheckBox()
        Me.comcan = New System.Windows.Forms.Button()
        Me.comok = New System.Windows.Forms.Button()
        Me.txtfilt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkallcells = New System.Windows.Forms.CheckBox()
        Me.frame1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frame1
        '
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.optmode3)
        Me.frame1.Controls.Add(Me.optmode2)
        Me.frame1.Controls.Add(Me.optmode0)
        Me.frame1.Controls.Add(Me.optmode1)
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(8, 112)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(265, 125)
        Me.frame1.TabIndex = 6
        Me.frame1.TabStop = False
        Me.frame1.Text = "Text is"
        '
        'optmode3
        '
        Me.optmode3.BackColor = System.Drawing.SystemColors.Control
        Me.optmode3.Cursor = System.Windows.Forms.Cursors.Default
        Me.optmode3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optmode3.Location = New System.Drawing.Point(8, 91)
        Me.optmode3.Name = "optmode3"
        Me.optmode3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optmode3.Size = New System.Drawing.Size(249, 19)
        Me.optmode3.TabIndex = 10
        Me.optmode3.TabStop = True
        Me.optmode3.Text = "Use Regular Expression (regex)"
        Me.optmode3.UseVisualStyleBackColor = True
        '
        'optmode2
        '
        Me.optmode2.BackColor = System.Drawing.SystemColors.Control
        Me.optmode2.Cursor = System.Windows.Forms.Cursors.Default
        Me.optmode2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optmode2.Location = New System.Drawing.Point(8, 65)
        Me.optmode2.Name = "optmode2"
        Me.optmode2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optmode2.Size = New System.Drawing.Size(89, 17)
        Me.optmode2.TabIndex = 9
        Me.optmode2.TabStop = True
        Me.optmode2.Text = "End of Entry"
        Me.optmode2.UseVisualStyleBackColor = True
        '
        'optmode0
        '
        Me.optmode0.BackColor = System.Drawing.SystemColors.Control
        Me.optmode0.Cursor = System.Windows.Forms.Cursors.Default
        Me.optmode0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optmode0.Location = New System.Drawing.Point(8, 16)
        Me.optmode0.Name = "optmode0"
        Me.optmode0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optmode0.Size = New System.Drawing.Size(129, 17)
        Me.optmode0.TabIndex = 8
        Me.optmode0.TabStop = True
        Me.optmode0.Text = "Anywhere in Entry"
        Me.optmode0.UseVisualStyleBackColor = True
        '
        'optmode1
        '
        Me.optmode1.BackColor = System.Drawing.SystemColors.Control
        Me.optmode1.Cursor = System.Windows.Forms.Cursors.Default
        Me.optmode1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optmode1.Location = New System.Drawing.Point(8, 40)
        Me.optmode1.Name = "optmode1"
        Me.optmode1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optmode1.Size = New System.Drawing.Size(89, 17)
        Me.optmode1.TabIndex = 7
        Me.optmode1.TabStop = True
        Me.optmode1.Text = "Start of Entry"
        Me.optmode1.UseVisualStyleBackColor = True
        '
        'chknot
        '
        Me.chknot.BackColor = System.Drawing.SystemColors.Control
        Me.chknot.Cursor = System.Windows.Forms.Cursors.Default
        Me.chknot.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chknot.Location = New System.Drawing.Point(8, 243)
        Me.chknot.Name = "chknot"
        Me.chknot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chknot.Size = New System.Drawing.Size(265, 17)
        Me.chknot.TabIndex = 5
        Me.chknot.Text = "Show entries that do NOT match this condition"
        Me.chknot.UseVisualStyleBackColor = True
        '
        'comcan
        '
        Me.comcan.BackColor = System.Drawing.SystemColors.Control
        Me.comcan.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcan.Location = New System.Drawing.Point(148, 305)
        Me.comcan.Name = "comcan"
        Me.comcan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcan.Size = New System.Drawing.Size(81, 25)
        Me.comcan.TabIndex = 3
        Me.comcan.Text = "Cancel"
        Me.comcan.UseVisualStyleBackColor = True
        '
        'comok
        '
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(47, 305)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(81, 25)
        Me.comok.TabIndex = 2
        Me.comok.Text = "OK"
        Me.comok.UseVisualStyleBackColor = True
        '
        'txtfilt
        '
        Me.txtfilt.AcceptsReturn = True
        Me.txtfilt.BackColor = System.Drawing.SystemColors.Window
        Me.txtfilt.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfilt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfilt.Location = New System.Drawing.Point(8, 64)
        Me.txtfilt.MaxLength = 0
        Me.txtfilt.Name = "txtfilt"
        Me.txtfilt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfilt.Size = New System.Drawing.Size(265, 20)
        Me.txtfilt.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(257, 17)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Note: the text is not case sensitive"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(257, 49)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Filter"
        '
        'chkallcells
        '
        Me.chkallcells.AutoSize = True
        Me.chkallcells.Location = New System.Drawing.Point(8, 266)
        Me.chkallcells.Name = "chkallcells"
        Me.chkallcells.Size = New System.Drawing.Size(112, 17)
        Me.chkallcells.TabIndex = 7
        Me.chkallcells.Text = "Seach all columns"
        Me.chkallcells.UseVisualStyleBackColor = True
        '
        'dbatabfilt
        '
        Me.AcceptButton = Me.comok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(282, 358)
        Me.Controls.Add(Me.chkallcells)
        Me.Controls.Add(Me.frame1)
        Me.Controls.Add(Me.chknot)
        Me.Controls.Add(Me.comcan)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.txtfilt)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbatabfilt"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Specify Filter"
        Me.frame1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
	Public WithEvents optmode3 As System.Windows.Forms.RadioButton
    Public WithEvents optmode2 As System.Windows.Forms.RadioButton
    Friend WithEvents chkallcells As System.Windows.Forms.CheckBox
#End Region
End Class
