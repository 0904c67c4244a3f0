<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbabase64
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
	Public WithEvents _comencode_5 As System.Windows.Forms.Button
	Public WithEvents _comencode_4 As System.Windows.Forms.Button
	Public WithEvents _comencode_3 As System.Windows.Forms.Button
	Public WithEvents _comencode_2 As System.Windows.Forms.Button
	Public WithEvents _comfileenc_3 As System.Windows.Forms.Button
	Public WithEvents _comfileenc_2 As System.Windows.Forms.Button
	Public WithEvents _txtfile_0 As System.Windows.Forms.TextBox
	Public WithEvents _txtfile_1 As System.Windows.Forms.TextBox
	Public WithEvents _comsel_0 As System.Windows.Forms.Button
	Public WithEvents _comsel_1 As System.Windows.Forms.Button
	Public WithEvents _comfileenc_0 As System.Windows.Forms.Button
	Public WithEvents _comfileenc_1 As System.Windows.Forms.Button
	Public WithEvents _comview_0 As System.Windows.Forms.Button
	Public WithEvents _comview_1 As System.Windows.Forms.Button
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents FramePlus1 As System.Windows.Forms.GroupBox
	Public WithEvents statmsg As System.Windows.Forms.StatusStrip
	Public WithEvents comclose As System.Windows.Forms.Button
	Public WithEvents _txtenc_1 As System.Windows.Forms.TextBox
	Public WithEvents _comencode_1 As System.Windows.Forms.Button
	Public WithEvents _comencode_0 As System.Windows.Forms.Button
	Public WithEvents _txtenc_0 As System.Windows.Forms.TextBox
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents btnhexviewer As System.Windows.Forms.Button
    Public WithEvents Button1 As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    'DO NOT REMOVE THIS CODE!
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me._comencode_5 = New System.Windows.Forms.Button
        Me._comencode_4 = New System.Windows.Forms.Button
        Me._comencode_3 = New System.Windows.Forms.Button
        Me._comencode_2 = New System.Windows.Forms.Button
        Me.FramePlus1 = New System.Windows.Forms.GroupBox
        Me.Button1 = New System.Windows.Forms.Button
        Me._comfileenc_3 = New System.Windows.Forms.Button
        Me._comfileenc_2 = New System.Windows.Forms.Button
        Me._txtfile_0 = New System.Windows.Forms.TextBox
        Me._txtfile_1 = New System.Windows.Forms.TextBox
        Me._comsel_0 = New System.Windows.Forms.Button
        Me._comsel_1 = New System.Windows.Forms.Button
        Me._comfileenc_0 = New System.Windows.Forms.Button
        Me._comfileenc_1 = New System.Windows.Forms.Button
        Me._comview_0 = New System.Windows.Forms.Button
        Me._comview_1 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.comclose = New System.Windows.Forms.Button
        Me._txtenc_1 = New System.Windows.Forms.TextBox
        Me._comencode_1 = New System.Windows.Forms.Button
        Me._comencode_0 = New System.Windows.Forms.Button
        Me._txtenc_0 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnhexviewer = New System.Windows.Forms.Button
        Me.FramePlus1.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        '_comencode_5
        '
        Me._comencode_5.BackColor = System.Drawing.SystemColors.Control
        Me._comencode_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._comencode_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comencode_5.Location = New System.Drawing.Point(216, 430)
        Me._comencode_5.Name = "_comencode_5"
        Me._comencode_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comencode_5.Size = New System.Drawing.Size(89, 25)
        Me._comencode_5.TabIndex = 25
        Me._comencode_5.Text = "Hex-Ascii"
        Me._comencode_5.UseVisualStyleBackColor = True
        '
        '_comencode_4
        '
        Me._comencode_4.BackColor = System.Drawing.SystemColors.Control
        Me._comencode_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._comencode_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comencode_4.Location = New System.Drawing.Point(216, 272)
        Me._comencode_4.Name = "_comencode_4"
        Me._comencode_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comencode_4.Size = New System.Drawing.Size(89, 25)
        Me._comencode_4.TabIndex = 24
        Me._comencode_4.Text = "Ascii-Hex"
        Me._comencode_4.UseVisualStyleBackColor = True
        '
        '_comencode_3
        '
        Me._comencode_3.BackColor = System.Drawing.SystemColors.Control
        Me._comencode_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._comencode_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comencode_3.Location = New System.Drawing.Point(112, 272)
        Me._comencode_3.Name = "_comencode_3"
        Me._comencode_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comencode_3.Size = New System.Drawing.Size(89, 25)
        Me._comencode_3.TabIndex = 21
        Me._comencode_3.Text = "Ascii-Ebcdic"
        Me._comencode_3.UseVisualStyleBackColor = True
        '
        '_comencode_2
        '
        Me._comencode_2.BackColor = System.Drawing.SystemColors.Control
        Me._comencode_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._comencode_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comencode_2.Location = New System.Drawing.Point(112, 430)
        Me._comencode_2.Name = "_comencode_2"
        Me._comencode_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comencode_2.Size = New System.Drawing.Size(89, 25)
        Me._comencode_2.TabIndex = 20
        Me._comencode_2.Text = "Ebcdic-Ascii"
        Me._comencode_2.UseVisualStyleBackColor = True
        '
        'FramePlus1
        '
        Me.FramePlus1.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus1.Controls.Add(Me.Button1)
        Me.FramePlus1.Controls.Add(Me._comfileenc_3)
        Me.FramePlus1.Controls.Add(Me._comfileenc_2)
        Me.FramePlus1.Controls.Add(Me._txtfile_0)
        Me.FramePlus1.Controls.Add(Me._txtfile_1)
        Me.FramePlus1.Controls.Add(Me._comsel_0)
        Me.FramePlus1.Controls.Add(Me._comsel_1)
        Me.FramePlus1.Controls.Add(Me._comfileenc_0)
        Me.FramePlus1.Controls.Add(Me._comfileenc_1)
        Me.FramePlus1.Controls.Add(Me._comview_0)
        Me.FramePlus1.Controls.Add(Me._comview_1)
        Me.FramePlus1.Controls.Add(Me.Label3)
        Me.FramePlus1.Controls.Add(Me.Label4)
        Me.FramePlus1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus1.Location = New System.Drawing.Point(8, 48)
        Me.FramePlus1.Name = "FramePlus1"
        Me.FramePlus1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus1.Size = New System.Drawing.Size(561, 89)
        Me.FramePlus1.TabIndex = 9
        Me.FramePlus1.TabStop = False
        Me.FramePlus1.Text = "Encode / Decode File"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.SystemColors.Control
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(453, 66)
        Me.Button1.Name = "Button1"
        Me.Button1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Button1.Size = New System.Drawing.Size(82, 19)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "Hex Viewer"
        Me.Button1.UseVisualStyleBackColor = True
        '
        '_comfileenc_3
        '
        Me._comfileenc_3.BackColor = System.Drawing.SystemColors.Control
        Me._comfileenc_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._comfileenc_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comfileenc_3.Location = New System.Drawing.Point(343, 66)
        Me._comfileenc_3.Name = "_comfileenc_3"
        Me._comfileenc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comfileenc_3.Size = New System.Drawing.Size(97, 19)
        Me._comfileenc_3.TabIndex = 23
        Me._comfileenc_3.Text = "Ebcdic-Ascii"
        Me._comfileenc_3.UseVisualStyleBackColor = True
        '
        '_comfileenc_2
        '
        Me._comfileenc_2.BackColor = System.Drawing.SystemColors.Control
        Me._comfileenc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._comfileenc_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comfileenc_2.Location = New System.Drawing.Point(234, 66)
        Me._comfileenc_2.Name = "_comfileenc_2"
        Me._comfileenc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comfileenc_2.Size = New System.Drawing.Size(97, 20)
        Me._comfileenc_2.TabIndex = 22
        Me._comfileenc_2.Text = "Ascii to Ebcdic"
        Me._comfileenc_2.UseVisualStyleBackColor = True
        '
        '_txtfile_0
        '
        Me._txtfile_0.AcceptsReturn = True
        Me._txtfile_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtfile_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtfile_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtfile_0.Location = New System.Drawing.Point(121, 16)
        Me._txtfile_0.MaxLength = 0
        Me._txtfile_0.Name = "_txtfile_0"
        Me._txtfile_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtfile_0.Size = New System.Drawing.Size(344, 20)
        Me._txtfile_0.TabIndex = 17
        '
        '_txtfile_1
        '
        Me._txtfile_1.AcceptsReturn = True
        Me._txtfile_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtfile_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtfile_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtfile_1.Location = New System.Drawing.Point(121, 40)
        Me._txtfile_1.MaxLength = 0
        Me._txtfile_1.Name = "_txtfile_1"
        Me._txtfile_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtfile_1.Size = New System.Drawing.Size(344, 20)
        Me._txtfile_1.TabIndex = 16
        '
        '_comsel_0
        '
        Me._comsel_0.BackColor = System.Drawing.SystemColors.Control
        Me._comsel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comsel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comsel_0.Location = New System.Drawing.Point(472, 16)
        Me._comsel_0.Name = "_comsel_0"
        Me._comsel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comsel_0.Size = New System.Drawing.Size(33, 17)
        Me._comsel_0.TabIndex = 15
        Me._comsel_0.Text = "..."
        Me._comsel_0.UseVisualStyleBackColor = True
        '
        '_comsel_1
        '
        Me._comsel_1.BackColor = System.Drawing.SystemColors.Control
        Me._comsel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comsel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comsel_1.Location = New System.Drawing.Point(472, 40)
        Me._comsel_1.Name = "_comsel_1"
        Me._comsel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comsel_1.Size = New System.Drawing.Size(33, 17)
        Me._comsel_1.TabIndex = 14
        Me._comsel_1.Text = "..."
        Me._comsel_1.UseVisualStyleBackColor = True
        '
        '_comfileenc_0
        '
        Me._comfileenc_0.BackColor = System.Drawing.SystemColors.Control
        Me._comfileenc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comfileenc_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comfileenc_0.Location = New System.Drawing.Point(11, 66)
        Me._comfileenc_0.Name = "_comfileenc_0"
        Me._comfileenc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comfileenc_0.Size = New System.Drawing.Size(97, 19)
        Me._comfileenc_0.TabIndex = 13
        Me._comfileenc_0.Text = "Ascii to Base64"
        Me._comfileenc_0.UseVisualStyleBackColor = True
        '
        '_comfileenc_1
        '
        Me._comfileenc_1.BackColor = System.Drawing.SystemColors.Control
        Me._comfileenc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comfileenc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comfileenc_1.Location = New System.Drawing.Point(121, 66)
        Me._comfileenc_1.Name = "_comfileenc_1"
        Me._comfileenc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comfileenc_1.Size = New System.Drawing.Size(97, 19)
        Me._comfileenc_1.TabIndex = 12
        Me._comfileenc_1.Text = "Base64 to ascii"
        Me._comfileenc_1.UseVisualStyleBackColor = True
        '
        '_comview_0
        '
        Me._comview_0.BackColor = System.Drawing.SystemColors.Control
        Me._comview_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comview_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comview_0.Location = New System.Drawing.Point(512, 13)
        Me._comview_0.Name = "_comview_0"
        Me._comview_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comview_0.Size = New System.Drawing.Size(41, 21)
        Me._comview_0.TabIndex = 11
        Me._comview_0.Text = "View"
        Me._comview_0.UseVisualStyleBackColor = True
        '
        '_comview_1
        '
        Me._comview_1.BackColor = System.Drawing.SystemColors.Control
        Me._comview_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comview_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comview_1.Location = New System.Drawing.Point(512, 40)
        Me._comview_1.Name = "_comview_1"
        Me._comview_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comview_1.Size = New System.Drawing.Size(41, 20)
        Me._comview_1.TabIndex = 10
        Me._comview_1.Text = "View"
        Me._comview_1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(81, 17)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Ascii file"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(119, 25)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Base64 / EBCDIC file"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 458)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(575, 22)
        Me.statmsg.TabIndex = 8
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'comclose
        '
        Me.comclose.BackColor = System.Drawing.SystemColors.Control
        Me.comclose.Cursor = System.Windows.Forms.Cursors.Default
        Me.comclose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comclose.Location = New System.Drawing.Point(480, 430)
        Me.comclose.Name = "comclose"
        Me.comclose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comclose.Size = New System.Drawing.Size(89, 25)
        Me.comclose.TabIndex = 7
        Me.comclose.Text = "Close"
        Me.comclose.UseVisualStyleBackColor = True
        '
        '_txtenc_1
        '
        Me._txtenc_1.AcceptsReturn = True
        Me._txtenc_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtenc_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtenc_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtenc_1.Location = New System.Drawing.Point(8, 328)
        Me._txtenc_1.MaxLength = 0
        Me._txtenc_1.Multiline = True
        Me._txtenc_1.Name = "_txtenc_1"
        Me._txtenc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtenc_1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtenc_1.Size = New System.Drawing.Size(561, 97)
        Me._txtenc_1.TabIndex = 6
        '
        '_comencode_1
        '
        Me._comencode_1.BackColor = System.Drawing.SystemColors.Control
        Me._comencode_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comencode_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comencode_1.Location = New System.Drawing.Point(8, 430)
        Me._comencode_1.Name = "_comencode_1"
        Me._comencode_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comencode_1.Size = New System.Drawing.Size(89, 25)
        Me._comencode_1.TabIndex = 5
        Me._comencode_1.Text = "Base64-Ascii"
        Me._comencode_1.UseVisualStyleBackColor = True
        '
        '_comencode_0
        '
        Me._comencode_0.BackColor = System.Drawing.SystemColors.Control
        Me._comencode_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comencode_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comencode_0.Location = New System.Drawing.Point(8, 272)
        Me._comencode_0.Name = "_comencode_0"
        Me._comencode_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comencode_0.Size = New System.Drawing.Size(89, 25)
        Me._comencode_0.TabIndex = 3
        Me._comencode_0.Text = "Ascii-Base64"
        Me._comencode_0.UseVisualStyleBackColor = True
        '
        '_txtenc_0
        '
        Me._txtenc_0.AcceptsReturn = True
        Me._txtenc_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtenc_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtenc_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtenc_0.Location = New System.Drawing.Point(8, 160)
        Me._txtenc_0.MaxLength = 0
        Me._txtenc_0.Multiline = True
        Me._txtenc_0.Name = "_txtenc_0"
        Me._txtenc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtenc_0.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me._txtenc_0.Size = New System.Drawing.Size(561, 105)
        Me._txtenc_0.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(561, 33)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "This window is an internal tool used by AQT developers for testing Base64 and EBC" & _
            "DIC encoding. It has been made available for those AQT users who may find this us" & _
            "eful."
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 312)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(153, 17)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Base64, EBCDIC or Hex Text"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(137, 17)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Ascii Text"
        '
        'btnhexviewer
        '
        Me.btnhexviewer.BackColor = System.Drawing.SystemColors.Control
        Me.btnhexviewer.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnhexviewer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnhexviewer.Location = New System.Drawing.Point(319, 272)
        Me.btnhexviewer.Name = "btnhexviewer"
        Me.btnhexviewer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnhexviewer.Size = New System.Drawing.Size(89, 25)
        Me.btnhexviewer.TabIndex = 26
        Me.btnhexviewer.Text = "Hex Viewer"
        Me.btnhexviewer.UseVisualStyleBackColor = True
        '
        'dbabase64
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(575, 480)
        Me.Controls.Add(Me.btnhexviewer)
        Me.Controls.Add(Me._comencode_5)
        Me.Controls.Add(Me._comencode_4)
        Me.Controls.Add(Me._comencode_3)
        Me.Controls.Add(Me._comencode_2)
        Me.Controls.Add(Me.FramePlus1)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.comclose)
        Me.Controls.Add(Me._txtenc_1)
        Me.Controls.Add(Me._comencode_1)
        Me.Controls.Add(Me._comencode_0)
        Me.Controls.Add(Me._txtenc_0)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbabase64"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Encode / Decode Base64 and EBCDIC Text"
        Me.FramePlus1.ResumeLayout(False)
        Me.FramePlus1.PerformLayout()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
