<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaconfig
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents _txtcoltitle_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_1 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_2 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_3 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_4 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_5 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_6 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_7 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtcoltitle_11 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_8 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_9 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_10 As System.Windows.Forms.TextBox
    Public WithEvents _txtcollen_11 As System.Windows.Forms.TextBox
    Public WithEvents comcopy As System.Windows.Forms.Button
    Public WithEvents compaste As System.Windows.Forms.Button
    Public WithEvents txtsql As System.Windows.Forms.TextBox
    Public WithEvents txtqueryno As System.Windows.Forms.TextBox
    Public WithEvents txttitle As System.Windows.Forms.TextBox
    Public WithEvents comunused As System.Windows.Forms.Button
    Public WithEvents txtqtype As System.Windows.Forms.TextBox
    Public WithEvents comcopyfrom As System.Windows.Forms.Button
    Public WithEvents txtptype As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents FramePlus4 As System.Windows.Forms.GroupBox
    Public WithEvents txt3type As System.Windows.Forms.TextBox
    Public WithEvents txt3flag As System.Windows.Forms.TextBox
    Public WithEvents cmbmenu3 As System.Windows.Forms.ComboBox
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents frmmenu3 As System.Windows.Forms.GroupBox
    Public WithEvents txt2title As System.Windows.Forms.TextBox
    Public WithEvents txt2type As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents frmmenu2 As System.Windows.Forms.GroupBox
    Public WithEvents frmmenu1 As System.Windows.Forms.GroupBox
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelpt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FramePlus4 = New System.Windows.Forms.GroupBox()
        Me._txtcoltitle_0 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_1 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_2 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_3 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_4 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_5 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_6 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_7 = New System.Windows.Forms.TextBox()
        Me._txtcollen_0 = New System.Windows.Forms.TextBox()
        Me._txtcollen_1 = New System.Windows.Forms.TextBox()
        Me._txtcollen_2 = New System.Windows.Forms.TextBox()
        Me._txtcollen_3 = New System.Windows.Forms.TextBox()
        Me._txtcollen_4 = New System.Windows.Forms.TextBox()
        Me._txtcollen_5 = New System.Windows.Forms.TextBox()
        Me._txtcollen_6 = New System.Windows.Forms.TextBox()
        Me._txtcollen_7 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_8 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_9 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_10 = New System.Windows.Forms.TextBox()
        Me._txtcoltitle_11 = New System.Windows.Forms.TextBox()
        Me._txtcollen_8 = New System.Windows.Forms.TextBox()
        Me._txtcollen_9 = New System.Windows.Forms.TextBox()
        Me._txtcollen_10 = New System.Windows.Forms.TextBox()
        Me._txtcollen_11 = New System.Windows.Forms.TextBox()
        Me.comcopy = New System.Windows.Forms.Button()
        Me.compaste = New System.Windows.Forms.Button()
        Me.txtsql = New System.Windows.Forms.TextBox()
        Me.txtqueryno = New System.Windows.Forms.TextBox()
        Me.txttitle = New System.Windows.Forms.TextBox()
        Me.comunused = New System.Windows.Forms.Button()
        Me.txtqtype = New System.Windows.Forms.TextBox()
        Me.comcopyfrom = New System.Windows.Forms.Button()
        Me.txtptype = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.frmmenu3 = New System.Windows.Forms.GroupBox()
        Me.xgMenu3 = New Xceed.Grid.GridControl()
        Me.dataRowTemplate3 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow3 = New Xceed.Grid.ColumnManagerRow()
        Me.txt3type = New System.Windows.Forms.TextBox()
        Me.txt3flag = New System.Windows.Forms.TextBox()
        Me.cmbmenu3 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.frmmenu2 = New System.Windows.Forms.GroupBox()
        Me.xgMenu2 = New Xceed.Grid.GridControl()
        Me.dataRowTemplate2 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow()
        Me.txt2title = New System.Windows.Forms.TextBox()
        Me.txt2type = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.frmmenu1 = New System.Windows.Forms.GroupBox()
        Me.xgMenu1 = New Xceed.Grid.GridControl()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menedit = New System.Windows.Forms.ToolStripMenuItem()
        Me.menreload = New System.Windows.Forms.ToolStripMenuItem()
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.FramePlus4.SuspendLayout()
        Me.frmmenu3.SuspendLayout()
        CType(Me.xgMenu3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmmenu2.SuspendLayout()
        CType(Me.xgMenu2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmmenu1.SuspendLayout()
        CType(Me.xgMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FramePlus4
        '
        Me.FramePlus4.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_0)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_1)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_2)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_3)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_4)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_5)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_6)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_7)
        Me.FramePlus4.Controls.Add(Me._txtcollen_0)
        Me.FramePlus4.Controls.Add(Me._txtcollen_1)
        Me.FramePlus4.Controls.Add(Me._txtcollen_2)
        Me.FramePlus4.Controls.Add(Me._txtcollen_3)
        Me.FramePlus4.Controls.Add(Me._txtcollen_4)
        Me.FramePlus4.Controls.Add(Me._txtcollen_5)
        Me.FramePlus4.Controls.Add(Me._txtcollen_6)
        Me.FramePlus4.Controls.Add(Me._txtcollen_7)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_8)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_9)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_10)
        Me.FramePlus4.Controls.Add(Me._txtcoltitle_11)
        Me.FramePlus4.Controls.Add(Me._txtcollen_8)
        Me.FramePlus4.Controls.Add(Me._txtcollen_9)
        Me.FramePlus4.Controls.Add(Me._txtcollen_10)
        Me.FramePlus4.Controls.Add(Me._txtcollen_11)
        Me.FramePlus4.Controls.Add(Me.comcopy)
        Me.FramePlus4.Controls.Add(Me.compaste)
        Me.FramePlus4.Controls.Add(Me.txtsql)
        Me.FramePlus4.Controls.Add(Me.txtqueryno)
        Me.FramePlus4.Controls.Add(Me.txttitle)
        Me.FramePlus4.Controls.Add(Me.comunused)
        Me.FramePlus4.Controls.Add(Me.txtqtype)
        Me.FramePlus4.Controls.Add(Me.comcopyfrom)
        Me.FramePlus4.Controls.Add(Me.txtptype)
        Me.FramePlus4.Controls.Add(Me.Label1)
        Me.FramePlus4.Controls.Add(Me.Label2)
        Me.FramePlus4.Controls.Add(Me.Label3)
        Me.FramePlus4.Controls.Add(Me.Label4)
        Me.FramePlus4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus4.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.FramePlus4.Location = New System.Drawing.Point(8, 325)
        Me.FramePlus4.Name = "FramePlus4"
        Me.FramePlus4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus4.Size = New System.Drawing.Size(687, 177)
        Me.FramePlus4.TabIndex = 14
        Me.FramePlus4.TabStop = False
        Me.FramePlus4.Text = "Query Details"
        '
        '_txtcoltitle_0
        '
        Me._txtcoltitle_0.AcceptsReturn = True
        Me._txtcoltitle_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_0.Location = New System.Drawing.Point(16, 105)
        Me._txtcoltitle_0.MaxLength = 0
        Me._txtcoltitle_0.Name = "_txtcoltitle_0"
        Me._txtcoltitle_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_0.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_0.TabIndex = 51
        '
        '_txtcoltitle_1
        '
        Me._txtcoltitle_1.AcceptsReturn = True
        Me._txtcoltitle_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_1.Location = New System.Drawing.Point(16, 129)
        Me._txtcoltitle_1.MaxLength = 0
        Me._txtcoltitle_1.Name = "_txtcoltitle_1"
        Me._txtcoltitle_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_1.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_1.TabIndex = 50
        '
        '_txtcoltitle_2
        '
        Me._txtcoltitle_2.AcceptsReturn = True
        Me._txtcoltitle_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_2.Location = New System.Drawing.Point(16, 153)
        Me._txtcoltitle_2.MaxLength = 0
        Me._txtcoltitle_2.Name = "_txtcoltitle_2"
        Me._txtcoltitle_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_2.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_2.TabIndex = 49
        '
        '_txtcoltitle_3
        '
        Me._txtcoltitle_3.AcceptsReturn = True
        Me._txtcoltitle_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_3.Location = New System.Drawing.Point(184, 105)
        Me._txtcoltitle_3.MaxLength = 0
        Me._txtcoltitle_3.Name = "_txtcoltitle_3"
        Me._txtcoltitle_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_3.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_3.TabIndex = 48
        '
        '_txtcoltitle_4
        '
        Me._txtcoltitle_4.AcceptsReturn = True
        Me._txtcoltitle_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_4.Location = New System.Drawing.Point(184, 129)
        Me._txtcoltitle_4.MaxLength = 0
        Me._txtcoltitle_4.Name = "_txtcoltitle_4"
        Me._txtcoltitle_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_4.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_4.TabIndex = 47
        '
        '_txtcoltitle_5
        '
        Me._txtcoltitle_5.AcceptsReturn = True
        Me._txtcoltitle_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_5.Location = New System.Drawing.Point(184, 153)
        Me._txtcoltitle_5.MaxLength = 0
        Me._txtcoltitle_5.Name = "_txtcoltitle_5"
        Me._txtcoltitle_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_5.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_5.TabIndex = 46
        '
        '_txtcoltitle_6
        '
        Me._txtcoltitle_6.AcceptsReturn = True
        Me._txtcoltitle_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_6.Location = New System.Drawing.Point(336, 105)
        Me._txtcoltitle_6.MaxLength = 0
        Me._txtcoltitle_6.Name = "_txtcoltitle_6"
        Me._txtcoltitle_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_6.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_6.TabIndex = 45
        '
        '_txtcoltitle_7
        '
        Me._txtcoltitle_7.AcceptsReturn = True
        Me._txtcoltitle_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_7.Location = New System.Drawing.Point(336, 129)
        Me._txtcoltitle_7.MaxLength = 0
        Me._txtcoltitle_7.Name = "_txtcoltitle_7"
        Me._txtcoltitle_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_7.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_7.TabIndex = 44
        '
        '_txtcollen_0
        '
        Me._txtcollen_0.AcceptsReturn = True
        Me._txtcollen_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_0.Location = New System.Drawing.Point(120, 105)
        Me._txtcollen_0.MaxLength = 0
        Me._txtcollen_0.Name = "_txtcollen_0"
        Me._txtcollen_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_0.Size = New System.Drawing.Size(41, 20)
        Me._txtcollen_0.TabIndex = 43
        '
        '_txtcollen_1
        '
        Me._txtcollen_1.AcceptsReturn = True
        Me._txtcollen_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_1.Location = New System.Drawing.Point(120, 129)
        Me._txtcollen_1.MaxLength = 0
        Me._txtcollen_1.Name = "_txtcollen_1"
        Me._txtcollen_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_1.Size = New System.Drawing.Size(41, 20)
        Me._txtcollen_1.TabIndex = 42
        '
        '_txtcollen_2
        '
        Me._txtcollen_2.AcceptsReturn = True
        Me._txtcollen_2.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_2.Location = New System.Drawing.Point(120, 153)
        Me._txtcollen_2.MaxLength = 0
        Me._txtcollen_2.Name = "_txtcollen_2"
        Me._txtcollen_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_2.Size = New System.Drawing.Size(41, 20)
        Me._txtcollen_2.TabIndex = 41
        '
        '_txtcollen_3
        '
        Me._txtcollen_3.AcceptsReturn = True
        Me._txtcollen_3.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_3.Location = New System.Drawing.Point(288, 105)
        Me._txtcollen_3.MaxLength = 0
        Me._txtcollen_3.Name = "_txtcollen_3"
        Me._txtcollen_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_3.Size = New System.Drawing.Size(33, 20)
        Me._txtcollen_3.TabIndex = 40
        '
        '_txtcollen_4
        '
        Me._txtcollen_4.AcceptsReturn = True
        Me._txtcollen_4.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_4.Location = New System.Drawing.Point(288, 129)
        Me._txtcollen_4.MaxLength = 0
        Me._txtcollen_4.Name = "_txtcollen_4"
        Me._txtcollen_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_4.Size = New System.Drawing.Size(33, 20)
        Me._txtcollen_4.TabIndex = 39
        '
        '_txtcollen_5
        '
        Me._txtcollen_5.AcceptsReturn = True
        Me._txtcollen_5.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_5.Location = New System.Drawing.Point(288, 153)
        Me._txtcollen_5.MaxLength = 0
        Me._txtcollen_5.Name = "_txtcollen_5"
        Me._txtcollen_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_5.Size = New System.Drawing.Size(33, 20)
        Me._txtcollen_5.TabIndex = 38
        '
        '_txtcollen_6
        '
        Me._txtcollen_6.AcceptsReturn = True
        Me._txtcollen_6.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_6.Location = New System.Drawing.Point(448, 105)
        Me._txtcollen_6.MaxLength = 0
        Me._txtcollen_6.Name = "_txtcollen_6"
        Me._txtcollen_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_6.Size = New System.Drawing.Size(33, 20)
        Me._txtcollen_6.TabIndex = 37
        '
        '_txtcollen_7
        '
        Me._txtcollen_7.AcceptsReturn = True
        Me._txtcollen_7.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_7.Location = New System.Drawing.Point(448, 129)
        Me._txtcollen_7.MaxLength = 0
        Me._txtcollen_7.Name = "_txtcollen_7"
        Me._txtcollen_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_7.Size = New System.Drawing.Size(33, 20)
        Me._txtcollen_7.TabIndex = 36
        '
        '_txtcoltitle_8
        '
        Me._txtcoltitle_8.AcceptsReturn = True
        Me._txtcoltitle_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_8.Location = New System.Drawing.Point(336, 153)
        Me._txtcoltitle_8.MaxLength = 0
        Me._txtcoltitle_8.Name = "_txtcoltitle_8"
        Me._txtcoltitle_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_8.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_8.TabIndex = 35
        '
        '_txtcoltitle_9
        '
        Me._txtcoltitle_9.AcceptsReturn = True
        Me._txtcoltitle_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_9.Location = New System.Drawing.Point(496, 105)
        Me._txtcoltitle_9.MaxLength = 0
        Me._txtcoltitle_9.Name = "_txtcoltitle_9"
        Me._txtcoltitle_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_9.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_9.TabIndex = 34
        '
        '_txtcoltitle_10
        '
        Me._txtcoltitle_10.AcceptsReturn = True
        Me._txtcoltitle_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_10.Location = New System.Drawing.Point(496, 129)
        Me._txtcoltitle_10.MaxLength = 0
        Me._txtcoltitle_10.Name = "_txtcoltitle_10"
        Me._txtcoltitle_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_10.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_10.TabIndex = 33
        '
        '_txtcoltitle_11
        '
        Me._txtcoltitle_11.AcceptsReturn = True
        Me._txtcoltitle_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtcoltitle_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcoltitle_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcoltitle_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcoltitle_11.Location = New System.Drawing.Point(496, 153)
        Me._txtcoltitle_11.MaxLength = 0
        Me._txtcoltitle_11.Name = "_txtcoltitle_11"
        Me._txtcoltitle_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcoltitle_11.Size = New System.Drawing.Size(97, 20)
        Me._txtcoltitle_11.TabIndex = 32
        '
        '_txtcollen_8
        '
        Me._txtcollen_8.AcceptsReturn = True
        Me._txtcollen_8.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_8.Location = New System.Drawing.Point(448, 153)
        Me._txtcollen_8.MaxLength = 0
        Me._txtcollen_8.Name = "_txtcollen_8"
        Me._txtcollen_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_8.Size = New System.Drawing.Size(33, 20)
        Me._txtcollen_8.TabIndex = 31
        '
        '_txtcollen_9
        '
        Me._txtcollen_9.AcceptsReturn = True
        Me._txtcollen_9.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_9.Location = New System.Drawing.Point(600, 105)
        Me._txtcollen_9.MaxLength = 0
        Me._txtcollen_9.Name = "_txtcollen_9"
        Me._txtcollen_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_9.Size = New System.Drawing.Size(33, 20)
        Me._txtcollen_9.TabIndex = 30
        '
        '_txtcollen_10
        '
        Me._txtcollen_10.AcceptsReturn = True
        Me._txtcollen_10.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_10.Location = New System.Drawing.Point(600, 129)
        Me._txtcollen_10.MaxLength = 0
        Me._txtcollen_10.Name = "_txtcollen_10"
        Me._txtcollen_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_10.Size = New System.Drawing.Size(33, 20)
        Me._txtcollen_10.TabIndex = 29
        '
        '_txtcollen_11
        '
        Me._txtcollen_11.AcceptsReturn = True
        Me._txtcollen_11.BackColor = System.Drawing.SystemColors.Window
        Me._txtcollen_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtcollen_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtcollen_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtcollen_11.Location = New System.Drawing.Point(600, 153)
        Me._txtcollen_11.MaxLength = 0
        Me._txtcollen_11.Name = "_txtcollen_11"
        Me._txtcollen_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtcollen_11.Size = New System.Drawing.Size(33, 20)
        Me._txtcollen_11.TabIndex = 28
        '
        'comcopy
        '
        Me.comcopy.BackColor = System.Drawing.SystemColors.Control
        Me.comcopy.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comcopy.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcopy.Location = New System.Drawing.Point(588, 40)
        Me.comcopy.Name = "comcopy"
        Me.comcopy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcopy.Size = New System.Drawing.Size(81, 34)
        Me.comcopy.TabIndex = 27
        Me.comcopy.Text = "Copy to SQL window"
        Me.comcopy.UseVisualStyleBackColor = True
        '
        'compaste
        '
        Me.compaste.BackColor = System.Drawing.SystemColors.Control
        Me.compaste.Cursor = System.Windows.Forms.Cursors.Default
        Me.compaste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.compaste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.compaste.Location = New System.Drawing.Point(588, 76)
        Me.compaste.Name = "compaste"
        Me.compaste.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.compaste.Size = New System.Drawing.Size(81, 27)
        Me.compaste.TabIndex = 26
        Me.compaste.Text = "Paste from """
        Me.compaste.UseVisualStyleBackColor = True
        Me.compaste.Visible = False
        '
        'txtsql
        '
        Me.txtsql.AcceptsReturn = True
        Me.txtsql.BackColor = System.Drawing.SystemColors.Window
        Me.txtsql.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsql.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsql.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsql.Location = New System.Drawing.Point(16, 49)
        Me.txtsql.MaxLength = 0
        Me.txtsql.Multiline = True
        Me.txtsql.Name = "txtsql"
        Me.txtsql.ReadOnly = True
        Me.txtsql.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsql.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtsql.Size = New System.Drawing.Size(545, 49)
        Me.txtsql.TabIndex = 25
        '
        'txtqueryno
        '
        Me.txtqueryno.AcceptsReturn = True
        Me.txtqueryno.BackColor = System.Drawing.SystemColors.Window
        Me.txtqueryno.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtqueryno.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqueryno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtqueryno.Location = New System.Drawing.Point(52, 17)
        Me.txtqueryno.MaxLength = 0
        Me.txtqueryno.Name = "txtqueryno"
        Me.txtqueryno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtqueryno.Size = New System.Drawing.Size(33, 20)
        Me.txtqueryno.TabIndex = 20
        '
        'txttitle
        '
        Me.txttitle.AcceptsReturn = True
        Me.txttitle.BackColor = System.Drawing.SystemColors.Window
        Me.txttitle.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txttitle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttitle.Location = New System.Drawing.Point(356, 17)
        Me.txttitle.MaxLength = 0
        Me.txttitle.Name = "txttitle"
        Me.txttitle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttitle.Size = New System.Drawing.Size(169, 20)
        Me.txttitle.TabIndex = 19
        '
        'comunused
        '
        Me.comunused.BackColor = System.Drawing.SystemColors.Control
        Me.comunused.Cursor = System.Windows.Forms.Cursors.Default
        Me.comunused.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comunused.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comunused.Location = New System.Drawing.Point(92, 15)
        Me.comunused.Name = "comunused"
        Me.comunused.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comunused.Size = New System.Drawing.Size(81, 25)
        Me.comunused.TabIndex = 18
        Me.comunused.Text = "Next unused"
        Me.comunused.UseVisualStyleBackColor = True
        '
        'txtqtype
        '
        Me.txtqtype.AcceptsReturn = True
        Me.txtqtype.BackColor = System.Drawing.SystemColors.Window
        Me.txtqtype.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtqtype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtqtype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtqtype.Location = New System.Drawing.Point(276, 17)
        Me.txtqtype.MaxLength = 0
        Me.txtqtype.Name = "txtqtype"
        Me.txtqtype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtqtype.Size = New System.Drawing.Size(33, 20)
        Me.txtqtype.TabIndex = 17
        '
        'comcopyfrom
        '
        Me.comcopyfrom.BackColor = System.Drawing.SystemColors.Control
        Me.comcopyfrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcopyfrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comcopyfrom.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcopyfrom.Location = New System.Drawing.Point(175, 15)
        Me.comcopyfrom.Name = "comcopyfrom"
        Me.comcopyfrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcopyfrom.Size = New System.Drawing.Size(66, 25)
        Me.comcopyfrom.TabIndex = 16
        Me.comcopyfrom.Text = "Copy from"
        Me.comcopyfrom.UseVisualStyleBackColor = True
        '
        'txtptype
        '
        Me.txtptype.AcceptsReturn = True
        Me.txtptype.BackColor = System.Drawing.SystemColors.Window
        Me.txtptype.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtptype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtptype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtptype.Location = New System.Drawing.Point(600, 17)
        Me.txtptype.MaxLength = 0
        Me.txtptype.Name = "txtptype"
        Me.txtptype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtptype.Size = New System.Drawing.Size(33, 20)
        Me.txtptype.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 17)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(41, 17)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Query"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(244, 17)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(33, 17)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "Type"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(316, 17)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(33, 17)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Title"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(532, 17)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(73, 17)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Parm Type"
        '
        'frmmenu3
        '
        Me.frmmenu3.BackColor = System.Drawing.SystemColors.Control
        Me.frmmenu3.Controls.Add(Me.xgMenu3)
        Me.frmmenu3.Controls.Add(Me.txt3type)
        Me.frmmenu3.Controls.Add(Me.txt3flag)
        Me.frmmenu3.Controls.Add(Me.cmbmenu3)
        Me.frmmenu3.Controls.Add(Me.Label12)
        Me.frmmenu3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmmenu3.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.frmmenu3.Location = New System.Drawing.Point(368, 30)
        Me.frmmenu3.Name = "frmmenu3"
        Me.frmmenu3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmmenu3.Size = New System.Drawing.Size(327, 289)
        Me.frmmenu3.TabIndex = 8
        Me.frmmenu3.TabStop = False
        Me.frmmenu3.Text = "Object Detail"
        '
        'xgMenu3
        '
        Me.xgMenu3.DataRowTemplate = Me.dataRowTemplate3
        Me.xgMenu3.FixedHeaderRows.Add(Me.ColumnManagerRow3)
        Me.xgMenu3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xgMenu3.Location = New System.Drawing.Point(10, 44)
        Me.xgMenu3.Name = "xgMenu3"
        Me.xgMenu3.Size = New System.Drawing.Size(306, 239)
        Me.xgMenu3.TabIndex = 17
        '
        'txt3type
        '
        Me.txt3type.AcceptsReturn = True
        Me.txt3type.BackColor = System.Drawing.SystemColors.Window
        Me.txt3type.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt3type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt3type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt3type.Location = New System.Drawing.Point(219, 17)
        Me.txt3type.MaxLength = 0
        Me.txt3type.Name = "txt3type"
        Me.txt3type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3type.Size = New System.Drawing.Size(65, 20)
        Me.txt3type.TabIndex = 11
        '
        'txt3flag
        '
        Me.txt3flag.AcceptsReturn = True
        Me.txt3flag.BackColor = System.Drawing.SystemColors.Window
        Me.txt3flag.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt3flag.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt3flag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt3flag.Location = New System.Drawing.Point(291, 17)
        Me.txt3flag.MaxLength = 0
        Me.txt3flag.Name = "txt3flag"
        Me.txt3flag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt3flag.Size = New System.Drawing.Size(25, 20)
        Me.txt3flag.TabIndex = 10
        '
        'cmbmenu3
        '
        Me.cmbmenu3.BackColor = System.Drawing.SystemColors.Window
        Me.cmbmenu3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbmenu3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbmenu3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbmenu3.Location = New System.Drawing.Point(43, 17)
        Me.cmbmenu3.Name = "cmbmenu3"
        Me.cmbmenu3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbmenu3.Size = New System.Drawing.Size(169, 21)
        Me.cmbmenu3.TabIndex = 9
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(29, 17)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "Title"
        '
        'frmmenu2
        '
        Me.frmmenu2.BackColor = System.Drawing.SystemColors.Control
        Me.frmmenu2.Controls.Add(Me.xgMenu2)
        Me.frmmenu2.Controls.Add(Me.txt2title)
        Me.frmmenu2.Controls.Add(Me.txt2type)
        Me.frmmenu2.Controls.Add(Me.Label11)
        Me.frmmenu2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmmenu2.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.frmmenu2.Location = New System.Drawing.Point(8, 190)
        Me.frmmenu2.Name = "frmmenu2"
        Me.frmmenu2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmmenu2.Size = New System.Drawing.Size(353, 129)
        Me.frmmenu2.TabIndex = 3
        Me.frmmenu2.TabStop = False
        Me.frmmenu2.Text = "Object List"
        '
        'xgMenu2
        '
        Me.xgMenu2.DataRowTemplate = Me.dataRowTemplate2
        Me.xgMenu2.FixedHeaderRows.Add(Me.ColumnManagerRow2)
        Me.xgMenu2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xgMenu2.Location = New System.Drawing.Point(8, 43)
        Me.xgMenu2.Name = "xgMenu2"
        Me.xgMenu2.Size = New System.Drawing.Size(335, 82)
        Me.xgMenu2.TabIndex = 16
        '
        'txt2title
        '
        Me.txt2title.AcceptsReturn = True
        Me.txt2title.BackColor = System.Drawing.SystemColors.Window
        Me.txt2title.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt2title.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2title.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt2title.Location = New System.Drawing.Point(40, 17)
        Me.txt2title.MaxLength = 0
        Me.txt2title.Name = "txt2title"
        Me.txt2title.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2title.Size = New System.Drawing.Size(217, 20)
        Me.txt2title.TabIndex = 6
        '
        'txt2type
        '
        Me.txt2type.AcceptsReturn = True
        Me.txt2type.BackColor = System.Drawing.SystemColors.Window
        Me.txt2type.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txt2type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt2type.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txt2type.Location = New System.Drawing.Point(272, 17)
        Me.txt2type.MaxLength = 0
        Me.txt2type.Name = "txt2type"
        Me.txt2type.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txt2type.Size = New System.Drawing.Size(49, 20)
        Me.txt2type.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(8, 17)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(41, 17)
        Me.Label11.TabIndex = 7
        Me.Label11.Text = "Title"
        '
        'frmmenu1
        '
        Me.frmmenu1.BackColor = System.Drawing.SystemColors.Control
        Me.frmmenu1.Controls.Add(Me.xgMenu1)
        Me.frmmenu1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmmenu1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.frmmenu1.Location = New System.Drawing.Point(8, 30)
        Me.frmmenu1.Name = "frmmenu1"
        Me.frmmenu1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmmenu1.Size = New System.Drawing.Size(353, 156)
        Me.frmmenu1.TabIndex = 1
        Me.frmmenu1.TabStop = False
        Me.frmmenu1.Text = "Object Tree"
        '
        'xgMenu1
        '
        Me.xgMenu1.DataRowTemplate = Me.dataRowTemplate1
        Me.xgMenu1.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgMenu1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xgMenu1.Location = New System.Drawing.Point(8, 16)
        Me.xgMenu1.Name = "xgMenu1"
        Me.xgMenu1.Size = New System.Drawing.Size(337, 134)
        Me.xgMenu1.TabIndex = 3
        '
        'dataRowTemplate1
        '
        Me.dataRowTemplate1.Visible = True
        '
        'ColumnManagerRow1
        '
        Me.ColumnManagerRow1.Visible = True
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.mensave, Me.menhelpt})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(703, 24)
        Me.MainMenu1.TabIndex = 15
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menedit, Me.menreload, Me.menclose})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'menedit
        '
        Me.menedit.Name = "menedit"
        Me.menedit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.menedit.Size = New System.Drawing.Size(211, 22)
        Me.menedit.Text = "Edit Config File"
        '
        'menreload
        '
        Me.menreload.Name = "menreload"
        Me.menreload.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.menreload.Size = New System.Drawing.Size(211, 22)
        Me.menreload.Text = "Reload Config File"
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(211, 22)
        Me.menclose.Text = "Close"
        '
        'mensave
        '
        Me.mensave.Name = "mensave"
        Me.mensave.Size = New System.Drawing.Size(126, 20)
        Me.mensave.Text = "&Generate Config File"
        Me.mensave.Visible = False
        '
        'menhelpt
        '
        Me.menhelpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhelp})
        Me.menhelpt.Name = "menhelpt"
        Me.menhelpt.Size = New System.Drawing.Size(44, 20)
        Me.menhelpt.Text = "&Help"
        '
        'menhelp
        '
        Me.menhelp.Name = "menhelp"
        Me.menhelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.menhelp.Size = New System.Drawing.Size(118, 22)
        Me.menhelp.Text = "H&elp"
        '
        'dbaconfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(703, 512)
        Me.Controls.Add(Me.FramePlus4)
        Me.Controls.Add(Me.frmmenu3)
        Me.Controls.Add(Me.frmmenu2)
        Me.Controls.Add(Me.frmmenu1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(10, 56)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbaconfig"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "View Config File"
        Me.FramePlus4.ResumeLayout(False)
        Me.FramePlus4.PerformLayout()
        Me.frmmenu3.ResumeLayout(False)
        Me.frmmenu3.PerformLayout()
        CType(Me.xgMenu3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmmenu2.ResumeLayout(False)
        Me.frmmenu2.PerformLayout()
        CType(Me.xgMenu2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmmenu1.ResumeLayout(False)
        CType(Me.xgMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menedit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menreload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents xgMenu1 As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgMenu2 As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate2 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgMenu3 As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate3 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow3 As Xceed.Grid.ColumnManagerRow
End Class
