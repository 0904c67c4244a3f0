<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbajointype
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
	Public WithEvents _optjtype_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optjtype_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optjtype_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optjtype_3 As System.Windows.Forms.RadioButton
	Public WithEvents FramePlus1 As System.Windows.Forms.GroupBox
	Public WithEvents Picture3 As System.Windows.Forms.PictureBox
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Picture2 As System.Windows.Forms.Panel
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Public WithEvents comok As System.Windows.Forms.Button
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FramePlus1 = New System.Windows.Forms.GroupBox()
        Me._optjtype_0 = New System.Windows.Forms.RadioButton()
        Me._optjtype_1 = New System.Windows.Forms.RadioButton()
        Me._optjtype_2 = New System.Windows.Forms.RadioButton()
        Me._optjtype_3 = New System.Windows.Forms.RadioButton()
        Me.Picture2 = New System.Windows.Forms.Panel()
        Me.Picture3 = New System.Windows.Forms.PictureBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Picture1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.comok = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xga = New Xceed.Grid.GridControl()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.xgb = New Xceed.Grid.GridControl()
        Me.dataRowTemplate2 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow()
        Me.xgc = New Xceed.Grid.GridControl()
        Me.dataRowTemplate3 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow3 = New Xceed.Grid.ColumnManagerRow()
        Me.FramePlus1.SuspendLayout()
        Me.Picture2.SuspendLayout()
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Picture1.SuspendLayout()
        CType(Me.xga, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FramePlus1
        '
        Me.FramePlus1.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus1.Controls.Add(Me._optjtype_0)
        Me.FramePlus1.Controls.Add(Me._optjtype_1)
        Me.FramePlus1.Controls.Add(Me._optjtype_2)
        Me.FramePlus1.Controls.Add(Me._optjtype_3)
        Me.FramePlus1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus1.Location = New System.Drawing.Point(16, 320)
        Me.FramePlus1.Name = "FramePlus1"
        Me.FramePlus1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus1.Size = New System.Drawing.Size(105, 137)
        Me.FramePlus1.TabIndex = 14
        Me.FramePlus1.TabStop = False
        Me.FramePlus1.Text = "Join Type"
        '
        '_optjtype_0
        '
        Me._optjtype_0.BackColor = System.Drawing.SystemColors.Control
        Me._optjtype_0.Checked = True
        Me._optjtype_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optjtype_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optjtype_0.Location = New System.Drawing.Point(8, 24)
        Me._optjtype_0.Name = "_optjtype_0"
        Me._optjtype_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optjtype_0.Size = New System.Drawing.Size(57, 17)
        Me._optjtype_0.TabIndex = 18
        Me._optjtype_0.TabStop = True
        Me._optjtype_0.Tag = "0"
        Me._optjtype_0.Text = "Inner"
        Me._optjtype_0.UseVisualStyleBackColor = False
        '
        '_optjtype_1
        '
        Me._optjtype_1.BackColor = System.Drawing.SystemColors.Control
        Me._optjtype_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optjtype_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optjtype_1.Location = New System.Drawing.Point(8, 48)
        Me._optjtype_1.Name = "_optjtype_1"
        Me._optjtype_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optjtype_1.Size = New System.Drawing.Size(81, 17)
        Me._optjtype_1.TabIndex = 17
        Me._optjtype_1.TabStop = True
        Me._optjtype_1.Tag = "1"
        Me._optjtype_1.Text = "Left Outer"
        Me._optjtype_1.UseVisualStyleBackColor = False
        '
        '_optjtype_2
        '
        Me._optjtype_2.BackColor = System.Drawing.SystemColors.Control
        Me._optjtype_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optjtype_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optjtype_2.Location = New System.Drawing.Point(8, 72)
        Me._optjtype_2.Name = "_optjtype_2"
        Me._optjtype_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optjtype_2.Size = New System.Drawing.Size(81, 17)
        Me._optjtype_2.TabIndex = 16
        Me._optjtype_2.TabStop = True
        Me._optjtype_2.Tag = "2"
        Me._optjtype_2.Text = "Right Outer"
        Me._optjtype_2.UseVisualStyleBackColor = False
        '
        '_optjtype_3
        '
        Me._optjtype_3.BackColor = System.Drawing.SystemColors.Control
        Me._optjtype_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._optjtype_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optjtype_3.Location = New System.Drawing.Point(8, 96)
        Me._optjtype_3.Name = "_optjtype_3"
        Me._optjtype_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optjtype_3.Size = New System.Drawing.Size(73, 17)
        Me._optjtype_3.TabIndex = 15
        Me._optjtype_3.TabStop = True
        Me._optjtype_3.Tag = "3"
        Me._optjtype_3.Text = "Full Outer"
        Me._optjtype_3.UseVisualStyleBackColor = False
        '
        'Picture2
        '
        Me.Picture2.BackColor = System.Drawing.Color.White
        Me.Picture2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture2.Controls.Add(Me.Picture3)
        Me.Picture2.Controls.Add(Me.Label7)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(64, 496)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(97, 49)
        Me.Picture2.TabIndex = 10
        Me.Picture2.TabStop = True
        '
        'Picture3
        '
        Me.Picture3.BackColor = System.Drawing.Color.Cyan
        Me.Picture3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture3.Location = New System.Drawing.Point(-3, -3)
        Me.Picture3.Name = "Picture3"
        Me.Picture3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture3.Size = New System.Drawing.Size(34, 34)
        Me.Picture3.TabIndex = 11
        Me.Picture3.TabStop = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(40, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(49, 25)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Monthly Revenue"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.White
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Picture1.Controls.Add(Me.Label6)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(16, 472)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(81, 57)
        Me.Picture1.TabIndex = 9
        Me.Picture1.TabStop = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(1, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(57, 33)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Customer Details"
        '
        'comok
        '
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(273, 512)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(113, 33)
        Me.comok.TabIndex = 5
        Me.comok.Text = "OK"
        Me.comok.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(136, 320)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(465, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "There is no ""correct"" join-type - it depends on what your query is meant to show." & _
    ""
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(136, 341)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(465, 113)
        Me.Label4.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(16, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(425, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Join of Customer Details and Monthly Revenue"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(325, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(233, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Monthly Revenue"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(16, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(233, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Customer Details"
        '
        'xga
        '
        Me.xga.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xga.DataRowTemplate = Me.dataRowTemplate1
        Me.xga.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xga.Location = New System.Drawing.Point(16, 32)
        Me.xga.Name = "xga"
        Me.xga.Size = New System.Drawing.Size(306, 132)
        Me.xga.TabIndex = 15
        '
        'xgb
        '
        Me.xgb.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgb.DataRowTemplate = Me.dataRowTemplate2
        Me.xgb.FixedHeaderRows.Add(Me.ColumnManagerRow2)
        Me.xgb.Location = New System.Drawing.Point(328, 32)
        Me.xgb.Name = "xgb"
        Me.xgb.Size = New System.Drawing.Size(273, 132)
        Me.xgb.TabIndex = 16
        '
        'xgc
        '
        Me.xgc.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgc.DataRowTemplate = Me.dataRowTemplate3
        Me.xgc.FixedHeaderRows.Add(Me.ColumnManagerRow3)
        Me.xgc.Location = New System.Drawing.Point(12, 174)
        Me.xgc.Name = "xgc"
        Me.xgc.Size = New System.Drawing.Size(589, 131)
        Me.xgc.TabIndex = 17
        '
        'dbajointype
        '
        Me.AcceptButton = Me.comok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.comok
        Me.ClientSize = New System.Drawing.Size(622, 561)
        Me.Controls.Add(Me.xgc)
        Me.Controls.Add(Me.xgb)
        Me.Controls.Add(Me.xga)
        Me.Controls.Add(Me.FramePlus1)
        Me.Controls.Add(Me.Picture2)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Picture1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbajointype"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Example of Join Types"
        Me.FramePlus1.ResumeLayout(False)
        Me.Picture2.ResumeLayout(False)
        CType(Me.Picture3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Picture1.ResumeLayout(False)
        CType(Me.xga, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents xga As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgb As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate2 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgc As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate3 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow3 As Xceed.Grid.ColumnManagerRow
#End Region
End Class
