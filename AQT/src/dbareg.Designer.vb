<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbareg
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
	Public WithEvents comlic As System.Windows.Forms.Button
	Public WithEvents comreg As System.Windows.Forms.Button
	Public WithEvents fp2 As System.Windows.Forms.Panel
	Public WithEvents comkey As System.Windows.Forms.Button
	Public WithEvents txtregkey As System.Windows.Forms.TextBox
	Public WithEvents txtregname As System.Windows.Forms.TextBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents fp As System.Windows.Forms.GroupBox
	Public WithEvents comrem As System.Windows.Forms.Button
	Public WithEvents lblreg As System.Windows.Forms.Label
	Public WithEvents fpcurr As System.Windows.Forms.GroupBox
	Public WithEvents comhelp As System.Windows.Forms.Button
	Public WithEvents comvisit As System.Windows.Forms.Button
	Public WithEvents comcontact As System.Windows.Forms.Button
	Public WithEvents compayonline As System.Windows.Forms.Button
	Public WithEvents statmsg As System.Windows.Forms.StatusStrip
	Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.fp2 = New System.Windows.Forms.Panel()
        Me.comlic = New System.Windows.Forms.Button()
        Me.comreg = New System.Windows.Forms.Button()
        Me.btninact = New System.Windows.Forms.Button()
        Me.fp = New System.Windows.Forms.GroupBox()
        Me.comkey = New System.Windows.Forms.Button()
        Me.txtregkey = New System.Windows.Forms.TextBox()
        Me.txtregname = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.fpcurr = New System.Windows.Forms.GroupBox()
        Me.xg = New Xceed.Grid.GridControl()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.btnact = New System.Windows.Forms.Button()
        Me.comrem = New System.Windows.Forms.Button()
        Me.lblreg = New System.Windows.Forms.Label()
        Me.comhelp = New System.Windows.Forms.Button()
        Me.comvisit = New System.Windows.Forms.Button()
        Me.comcontact = New System.Windows.Forms.Button()
        Me.compayonline = New System.Windows.Forms.Button()
        Me.statmsg = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.fp2.SuspendLayout()
        Me.fp.SuspendLayout()
        Me.fpcurr.SuspendLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'fp2
        '
        Me.fp2.BackColor = System.Drawing.SystemColors.Control
        Me.fp2.Controls.Add(Me.comlic)
        Me.fp2.Controls.Add(Me.comreg)
        Me.fp2.Cursor = System.Windows.Forms.Cursors.Default
        Me.fp2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fp2.Location = New System.Drawing.Point(11, 468)
        Me.fp2.Name = "fp2"
        Me.fp2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fp2.Size = New System.Drawing.Size(543, 25)
        Me.fp2.TabIndex = 16
        '
        'comlic
        '
        Me.comlic.BackColor = System.Drawing.SystemColors.Control
        Me.comlic.Cursor = System.Windows.Forms.Cursors.Default
        Me.comlic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.comlic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comlic.Location = New System.Drawing.Point(393, 0)
        Me.comlic.Name = "comlic"
        Me.comlic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comlic.Size = New System.Drawing.Size(150, 25)
        Me.comlic.TabIndex = 18
        Me.comlic.Text = "Read Licensing Agreement"
        Me.comlic.UseVisualStyleBackColor = True
        '
        'comreg
        '
        Me.comreg.BackColor = System.Drawing.SystemColors.Control
        Me.comreg.Cursor = System.Windows.Forms.Cursors.Default
        Me.comreg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.comreg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comreg.Location = New System.Drawing.Point(0, 0)
        Me.comreg.Name = "comreg"
        Me.comreg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comreg.Size = New System.Drawing.Size(89, 25)
        Me.comreg.TabIndex = 17
        Me.comreg.Text = "Close"
        Me.comreg.UseVisualStyleBackColor = True
        '
        'btninact
        '
        Me.btninact.BackColor = System.Drawing.SystemColors.Control
        Me.btninact.Cursor = System.Windows.Forms.Cursors.Default
        Me.btninact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.btninact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btninact.Location = New System.Drawing.Point(429, 156)
        Me.btninact.Name = "btninact"
        Me.btninact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btninact.Size = New System.Drawing.Size(98, 25)
        Me.btninact.TabIndex = 19
        Me.btninact.Text = "Deactivate Key"
        Me.btninact.UseVisualStyleBackColor = True
        Me.btninact.Visible = False
        '
        'fp
        '
        Me.fp.BackColor = System.Drawing.SystemColors.Control
        Me.fp.Controls.Add(Me.comkey)
        Me.fp.Controls.Add(Me.txtregkey)
        Me.fp.Controls.Add(Me.txtregname)
        Me.fp.Controls.Add(Me.Label7)
        Me.fp.Controls.Add(Me.Label6)
        Me.fp.Controls.Add(Me.Label5)
        Me.fp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fp.ForeColor = System.Drawing.Color.Blue
        Me.fp.Location = New System.Drawing.Point(8, 160)
        Me.fp.Name = "fp"
        Me.fp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fp.Size = New System.Drawing.Size(546, 105)
        Me.fp.TabIndex = 9
        Me.fp.TabStop = False
        Me.fp.Text = "Enter New Key"
        '
        'comkey
        '
        Me.comkey.BackColor = System.Drawing.SystemColors.Control
        Me.comkey.Cursor = System.Windows.Forms.Cursors.Default
        Me.comkey.Enabled = False
        Me.comkey.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.comkey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comkey.Location = New System.Drawing.Point(8, 72)
        Me.comkey.Name = "comkey"
        Me.comkey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comkey.Size = New System.Drawing.Size(65, 25)
        Me.comkey.TabIndex = 14
        Me.comkey.Text = "Load Key"
        Me.comkey.UseVisualStyleBackColor = True
        '
        'txtregkey
        '
        Me.txtregkey.AcceptsReturn = True
        Me.txtregkey.BackColor = System.Drawing.SystemColors.Window
        Me.txtregkey.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtregkey.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtregkey.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtregkey.Location = New System.Drawing.Point(96, 48)
        Me.txtregkey.MaxLength = 0
        Me.txtregkey.Name = "txtregkey"
        Me.txtregkey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtregkey.Size = New System.Drawing.Size(282, 22)
        Me.txtregkey.TabIndex = 13
        '
        'txtregname
        '
        Me.txtregname.AcceptsReturn = True
        Me.txtregname.BackColor = System.Drawing.SystemColors.Window
        Me.txtregname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtregname.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtregname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtregname.Location = New System.Drawing.Point(96, 24)
        Me.txtregname.MaxLength = 0
        Me.txtregname.Name = "txtregname"
        Me.txtregname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtregname.Size = New System.Drawing.Size(431, 22)
        Me.txtregname.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(93, 76)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(444, 21)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Enter both the Name and Key exactly as supplied, then click on Load Key"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(73, 25)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Key"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(73, 17)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Name"
        '
        'fpcurr
        '
        Me.fpcurr.BackColor = System.Drawing.SystemColors.Control
        Me.fpcurr.Controls.Add(Me.xg)
        Me.fpcurr.Controls.Add(Me.btnact)
        Me.fpcurr.Controls.Add(Me.btninact)
        Me.fpcurr.Controls.Add(Me.comrem)
        Me.fpcurr.Controls.Add(Me.lblreg)
        Me.fpcurr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fpcurr.ForeColor = System.Drawing.Color.Blue
        Me.fpcurr.Location = New System.Drawing.Point(8, 272)
        Me.fpcurr.Name = "fpcurr"
        Me.fpcurr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpcurr.Size = New System.Drawing.Size(546, 190)
        Me.fpcurr.TabIndex = 7
        Me.fpcurr.TabStop = False
        Me.fpcurr.Text = "Current Registration Keys"
        '
        'xg
        '
        Me.xg.DataRowTemplate = Me.dataRowTemplate1
        Me.xg.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xg.Location = New System.Drawing.Point(7, 23)
        Me.xg.Name = "xg"
        Me.xg.Size = New System.Drawing.Size(520, 97)
        Me.xg.TabIndex = 17
        '
        'btnact
        '
        Me.btnact.BackColor = System.Drawing.SystemColors.Control
        Me.btnact.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.btnact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnact.Location = New System.Drawing.Point(203, 158)
        Me.btnact.Name = "btnact"
        Me.btnact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnact.Size = New System.Drawing.Size(98, 25)
        Me.btnact.TabIndex = 20
        Me.btnact.Text = "Activate Key"
        Me.btnact.UseVisualStyleBackColor = True
        Me.btnact.Visible = False
        '
        'comrem
        '
        Me.comrem.BackColor = System.Drawing.SystemColors.Control
        Me.comrem.Cursor = System.Windows.Forms.Cursors.Default
        Me.comrem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.comrem.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comrem.Location = New System.Drawing.Point(8, 158)
        Me.comrem.Name = "comrem"
        Me.comrem.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comrem.Size = New System.Drawing.Size(87, 25)
        Me.comrem.TabIndex = 8
        Me.comrem.Text = "Remove Key"
        Me.comrem.UseVisualStyleBackColor = True
        '
        'lblreg
        '
        Me.lblreg.BackColor = System.Drawing.SystemColors.Control
        Me.lblreg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblreg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblreg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblreg.Location = New System.Drawing.Point(8, 126)
        Me.lblreg.Name = "lblreg"
        Me.lblreg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblreg.Size = New System.Drawing.Size(519, 33)
        Me.lblreg.TabIndex = 19
        '
        'comhelp
        '
        Me.comhelp.BackColor = System.Drawing.SystemColors.Control
        Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhelp.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comhelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhelp.Location = New System.Drawing.Point(481, 129)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhelp.Size = New System.Drawing.Size(73, 25)
        Me.comhelp.TabIndex = 6
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = True
        '
        'comvisit
        '
        Me.comvisit.BackColor = System.Drawing.SystemColors.Control
        Me.comvisit.Cursor = System.Windows.Forms.Cursors.Default
        Me.comvisit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.comvisit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comvisit.Location = New System.Drawing.Point(321, 129)
        Me.comvisit.Name = "comvisit"
        Me.comvisit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comvisit.Size = New System.Drawing.Size(105, 25)
        Me.comvisit.TabIndex = 4
        Me.comvisit.Text = "Visit AQT Website"
        Me.comvisit.UseVisualStyleBackColor = True
        '
        'comcontact
        '
        Me.comcontact.BackColor = System.Drawing.SystemColors.Control
        Me.comcontact.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcontact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.comcontact.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcontact.Location = New System.Drawing.Point(178, 128)
        Me.comcontact.Name = "comcontact"
        Me.comcontact.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcontact.Size = New System.Drawing.Size(96, 25)
        Me.comcontact.TabIndex = 3
        Me.comcontact.Text = "Contact Zalvitra"
        Me.comcontact.UseVisualStyleBackColor = True
        '
        'compayonline
        '
        Me.compayonline.BackColor = System.Drawing.SystemColors.Control
        Me.compayonline.Cursor = System.Windows.Forms.Cursors.Default
        Me.compayonline.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.compayonline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.compayonline.Location = New System.Drawing.Point(8, 128)
        Me.compayonline.Name = "compayonline"
        Me.compayonline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.compayonline.Size = New System.Drawing.Size(120, 25)
        Me.compayonline.TabIndex = 2
        Me.compayonline.Text = "Purchase a License"
        Me.compayonline.UseVisualStyleBackColor = True
        '
        'statmsg
        '
        Me.statmsg.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 501)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(566, 22)
        Me.statmsg.TabIndex = 1
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(546, 83)
        Me.Label4.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 13.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(113, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(313, 24)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "How to Pay for and Register AQT"
        '
        'dbareg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.comhelp
        Me.ClientSize = New System.Drawing.Size(566, 523)
        Me.Controls.Add(Me.fp2)
        Me.Controls.Add(Me.fp)
        Me.Controls.Add(Me.fpcurr)
        Me.Controls.Add(Me.comhelp)
        Me.Controls.Add(Me.comvisit)
        Me.Controls.Add(Me.comcontact)
        Me.Controls.Add(Me.compayonline)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbareg"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Registration Details"
        Me.fp2.ResumeLayout(False)
        Me.fp.ResumeLayout(False)
        Me.fp.PerformLayout()
        Me.fpcurr.ResumeLayout(False)
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents btninact As System.Windows.Forms.Button
    Public WithEvents btnact As System.Windows.Forms.Button
    Private WithEvents xg As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
#End Region
End Class
