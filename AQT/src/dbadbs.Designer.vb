<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dbadbs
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
	Public WithEvents txtconn As System.Windows.Forms.TextBox
	Public WithEvents lbladmcfg As System.Windows.Forms.Label
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents lblconfig As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents lbldelim As System.Windows.Forms.Label
	Public WithEvents lblowner As System.Windows.Forms.Label
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents lblaqttype As System.Windows.Forms.Label
	Public WithEvents lblasync As System.Windows.Forms.Label
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents lbluser As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents lblodbcver As System.Windows.Forms.Label
	Public WithEvents lbldriverver As System.Windows.Forms.Label
	Public WithEvents lbldriver As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents lbldsn As System.Windows.Forms.Label
	Public WithEvents lbldbs As System.Windows.Forms.Label
	Public WithEvents lblinstance As System.Windows.Forms.Label
	Public WithEvents lblver As System.Windows.Forms.Label
	Public WithEvents lbltype As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtconn = New System.Windows.Forms.TextBox
        Me.lbladmcfg = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.lblconfig = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.lbldelim = New System.Windows.Forms.Label
        Me.lblowner = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.lblaqttype = New System.Windows.Forms.Label
        Me.lblasync = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lbluser = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.lblodbcver = New System.Windows.Forms.Label
        Me.lbldriverver = New System.Windows.Forms.Label
        Me.lbldriver = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lbldsn = New System.Windows.Forms.Label
        Me.lbldbs = New System.Windows.Forms.Label
        Me.lblinstance = New System.Windows.Forms.Label
        Me.lblver = New System.Windows.Forms.Label
        Me.lbltype = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.menexit = New System.Windows.Forms.ToolStripMenuItem
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblprof = New System.Windows.Forms.Label
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtconn
        '
        Me.txtconn.AcceptsReturn = True
        Me.txtconn.BackColor = System.Drawing.SystemColors.Window
        Me.txtconn.CausesValidation = False
        Me.txtconn.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtconn.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtconn.Location = New System.Drawing.Point(144, 422)
        Me.txtconn.MaxLength = 0
        Me.txtconn.Multiline = True
        Me.txtconn.Name = "txtconn"
        Me.txtconn.ReadOnly = True
        Me.txtconn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtconn.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtconn.Size = New System.Drawing.Size(289, 93)
        Me.txtconn.TabIndex = 29
        Me.txtconn.TabStop = False
        '
        'lbladmcfg
        '
        Me.lbladmcfg.BackColor = System.Drawing.SystemColors.Window
        Me.lbladmcfg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbladmcfg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbladmcfg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbladmcfg.Location = New System.Drawing.Point(144, 104)
        Me.lbladmcfg.Name = "lbladmcfg"
        Me.lbladmcfg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbladmcfg.Size = New System.Drawing.Size(185, 17)
        Me.lbladmcfg.TabIndex = 31
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(8, 104)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(121, 17)
        Me.Label16.TabIndex = 30
        Me.Label16.Text = "Admin Config File"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 422)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(109, 17)
        Me.Label15.TabIndex = 28
        Me.Label15.Text = "Connection Info"
        '
        'lblconfig
        '
        Me.lblconfig.BackColor = System.Drawing.SystemColors.Window
        Me.lblconfig.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblconfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblconfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblconfig.Location = New System.Drawing.Point(144, 80)
        Me.lblconfig.Name = "lblconfig"
        Me.lblconfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblconfig.Size = New System.Drawing.Size(153, 17)
        Me.lblconfig.TabIndex = 27
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(8, 80)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label14.Size = New System.Drawing.Size(121, 17)
        Me.Label14.TabIndex = 26
        Me.Label14.Text = "Config File"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(8, 396)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(121, 17)
        Me.Label13.TabIndex = 25
        Me.Label13.Text = "Delimiter Character"
        '
        'lbldelim
        '
        Me.lbldelim.BackColor = System.Drawing.SystemColors.Window
        Me.lbldelim.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldelim.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldelim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldelim.Location = New System.Drawing.Point(144, 396)
        Me.lbldelim.Name = "lbldelim"
        Me.lbldelim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldelim.Size = New System.Drawing.Size(57, 17)
        Me.lbldelim.TabIndex = 24
        '
        'lblowner
        '
        Me.lblowner.BackColor = System.Drawing.SystemColors.Window
        Me.lblowner.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblowner.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblowner.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblowner.Location = New System.Drawing.Point(144, 372)
        Me.lblowner.Name = "lblowner"
        Me.lblowner.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblowner.Size = New System.Drawing.Size(161, 17)
        Me.lblowner.TabIndex = 23
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 372)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(130, 17)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "Owner Term"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(121, 17)
        Me.Label12.TabIndex = 21
        Me.Label12.Text = "Internal AQT Type"
        '
        'lblaqttype
        '
        Me.lblaqttype.BackColor = System.Drawing.SystemColors.Window
        Me.lblaqttype.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblaqttype.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblaqttype.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblaqttype.Location = New System.Drawing.Point(144, 56)
        Me.lblaqttype.Name = "lblaqttype"
        Me.lblaqttype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblaqttype.Size = New System.Drawing.Size(41, 17)
        Me.lblaqttype.TabIndex = 20
        '
        'lblasync
        '
        Me.lblasync.BackColor = System.Drawing.SystemColors.Window
        Me.lblasync.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblasync.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblasync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblasync.Location = New System.Drawing.Point(144, 348)
        Me.lblasync.Name = "lblasync"
        Me.lblasync.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblasync.Size = New System.Drawing.Size(57, 17)
        Me.lblasync.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(8, 348)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(130, 17)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "Async Allowed?"
        '
        'lbluser
        '
        Me.lbluser.BackColor = System.Drawing.SystemColors.Window
        Me.lbluser.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbluser.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbluser.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbluser.Location = New System.Drawing.Point(144, 324)
        Me.lbluser.Name = "lbluser"
        Me.lbluser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbluser.Size = New System.Drawing.Size(97, 17)
        Me.lbluser.TabIndex = 17
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 324)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(129, 17)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "User Name"
        '
        'lblodbcver
        '
        Me.lblodbcver.BackColor = System.Drawing.SystemColors.Window
        Me.lblodbcver.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblodbcver.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblodbcver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblodbcver.Location = New System.Drawing.Point(144, 300)
        Me.lblodbcver.Name = "lblodbcver"
        Me.lblodbcver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblodbcver.Size = New System.Drawing.Size(97, 17)
        Me.lblodbcver.TabIndex = 15
        '
        'lbldriverver
        '
        Me.lbldriverver.BackColor = System.Drawing.SystemColors.Window
        Me.lbldriverver.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldriverver.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldriverver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldriverver.Location = New System.Drawing.Point(144, 276)
        Me.lbldriverver.Name = "lbldriverver"
        Me.lbldriverver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldriverver.Size = New System.Drawing.Size(113, 17)
        Me.lbldriverver.TabIndex = 14
        '
        'lbldriver
        '
        Me.lbldriver.BackColor = System.Drawing.SystemColors.Window
        Me.lbldriver.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldriver.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldriver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldriver.Location = New System.Drawing.Point(144, 252)
        Me.lbldriver.Name = "lbldriver"
        Me.lbldriver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldriver.Size = New System.Drawing.Size(153, 17)
        Me.lbldriver.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(8, 300)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(129, 17)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "ODBC Level Supported"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(8, 276)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(121, 17)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "ODBC Driver Version"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(8, 252)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(121, 17)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "ODBC Driver"
        '
        'lbldsn
        '
        Me.lbldsn.BackColor = System.Drawing.SystemColors.Window
        Me.lbldsn.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldsn.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldsn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldsn.Location = New System.Drawing.Point(144, 228)
        Me.lbldsn.Name = "lbldsn"
        Me.lbldsn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldsn.Size = New System.Drawing.Size(153, 17)
        Me.lbldsn.TabIndex = 9
        '
        'lbldbs
        '
        Me.lbldbs.BackColor = System.Drawing.SystemColors.Window
        Me.lbldbs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldbs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldbs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldbs.Location = New System.Drawing.Point(144, 204)
        Me.lbldbs.Name = "lbldbs"
        Me.lbldbs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldbs.Size = New System.Drawing.Size(209, 17)
        Me.lbldbs.TabIndex = 8
        '
        'lblinstance
        '
        Me.lblinstance.BackColor = System.Drawing.SystemColors.Window
        Me.lblinstance.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblinstance.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblinstance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblinstance.Location = New System.Drawing.Point(144, 180)
        Me.lblinstance.Name = "lblinstance"
        Me.lblinstance.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblinstance.Size = New System.Drawing.Size(209, 17)
        Me.lblinstance.TabIndex = 7
        '
        'lblver
        '
        Me.lblver.BackColor = System.Drawing.SystemColors.Window
        Me.lblver.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblver.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblver.Location = New System.Drawing.Point(144, 156)
        Me.lblver.Name = "lblver"
        Me.lblver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblver.Size = New System.Drawing.Size(153, 17)
        Me.lblver.TabIndex = 6
        '
        'lbltype
        '
        Me.lbltype.BackColor = System.Drawing.SystemColors.Window
        Me.lbltype.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltype.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbltype.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbltype.Location = New System.Drawing.Point(144, 32)
        Me.lbltype.Name = "lbltype"
        Me.lbltype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltype.Size = New System.Drawing.Size(209, 17)
        Me.lbltype.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 228)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(121, 17)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Data Source Name"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(8, 204)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(121, 17)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Database Name"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(121, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Instance"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 156)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(121, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Database Version"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(121, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Database Type"
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menexit})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(445, 24)
        Me.MainMenu1.TabIndex = 32
        '
        'menexit
        '
        Me.menexit.BackColor = System.Drawing.SystemColors.Control
        Me.menexit.Name = "menexit"
        Me.menexit.Size = New System.Drawing.Size(48, 20)
        Me.menexit.Text = "&Close"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(8, 130)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(121, 17)
        Me.Label17.TabIndex = 33
        Me.Label17.Text = "Option Profile"
        '
        'lblprof
        '
        Me.lblprof.BackColor = System.Drawing.SystemColors.Window
        Me.lblprof.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblprof.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblprof.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblprof.Location = New System.Drawing.Point(144, 129)
        Me.lblprof.Name = "lblprof"
        Me.lblprof.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblprof.Size = New System.Drawing.Size(153, 17)
        Me.lblprof.TabIndex = 34
        '
        'dbadbs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(445, 527)
        Me.Controls.Add(Me.lblprof)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtconn)
        Me.Controls.Add(Me.lbladmcfg)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblconfig)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.lbldelim)
        Me.Controls.Add(Me.lblowner)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.lblaqttype)
        Me.Controls.Add(Me.lblasync)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lbluser)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblodbcver)
        Me.Controls.Add(Me.lbldriverver)
        Me.Controls.Add(Me.lbldriver)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lbldsn)
        Me.Controls.Add(Me.lbldbs)
        Me.Controls.Add(Me.lblinstance)
        Me.Controls.Add(Me.lblver)
        Me.Controls.Add(Me.lbltype)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(10, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbadbs"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Database Properties"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents lblprof As System.Windows.Forms.Label
#End Region
End Class
