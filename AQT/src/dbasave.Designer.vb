<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dbasave
	Inherits System.Windows.Forms.Form
	
	'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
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
    Public WithEvents txtdirname As System.Windows.Forms.ComboBox
    Public WithEvents chkro As System.Windows.Forms.CheckBox
    Public WithEvents comhelp As System.Windows.Forms.Button
    Public WithEvents pixdummy As System.Windows.Forms.PictureBox
    Public WithEvents pixsmall As System.Windows.Forms.PictureBox
    Public WithEvents image1 As System.Windows.Forms.ImageList
    Public WithEvents cmbpatt As System.Windows.Forms.ComboBox
    Public WithEvents comcancel As System.Windows.Forms.Button
    Public WithEvents comok As System.Windows.Forms.Button
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public dlgFont As System.Windows.Forms.FontDialog
    Public dlgColor As System.Windows.Forms.ColorDialog
    Public dlgPrint As System.Windows.Forms.PrintDialog
    Public WithEvents comdirect As System.Windows.Forms.Button
    Public WithEvents txtfname As System.Windows.Forms.TextBox
    Public WithEvents txtview As System.Windows.Forms.TextBox
    Public WithEvents lblsave As System.Windows.Forms.TextBox
    Public WithEvents lblmsg As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents lbltsave As System.Windows.Forms.Label
    Public WithEvents lblfname As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dbasave))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkrecent = New System.Windows.Forms.CheckBox()
        Me.chkdir = New System.Windows.Forms.CheckBox()
        Me.chksub = New System.Windows.Forms.CheckBox()
        Me.txtdirname = New System.Windows.Forms.ComboBox()
        Me.chkro = New System.Windows.Forms.CheckBox()
        Me.comhelp = New System.Windows.Forms.Button()
        Me.pixdummy = New System.Windows.Forms.PictureBox()
        Me.pixsmall = New System.Windows.Forms.PictureBox()
        Me.image1 = New System.Windows.Forms.ImageList(Me.components)
        Me.cmbpatt = New System.Windows.Forms.ComboBox()
        Me.comcancel = New System.Windows.Forms.Button()
        Me.comok = New System.Windows.Forms.Button()
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.comdirect = New System.Windows.Forms.Button()
        Me.txtfname = New System.Windows.Forms.TextBox()
        Me.txtview = New System.Windows.Forms.TextBox()
        Me.lblsave = New System.Windows.Forms.TextBox()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbltsave = New System.Windows.Forms.Label()
        Me.lblfname = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.txtfilter = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.xg = New Xceed.Grid.GridControl()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.btnsearch = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.tsSave = New System.Windows.Forms.ToolStrip()
        Me.lbltit = New System.Windows.Forms.Label()
        Me.stat = New System.Windows.Forms.StatusStrip()
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btndir = New System.Windows.Forms.Button()
        Me.btnup = New System.Windows.Forms.Button()
        CType(Me.pixdummy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pixsmall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.stat.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkrecent
        '
        Me.chkrecent.AutoSize = True
        Me.chkrecent.Location = New System.Drawing.Point(222, 5)
        Me.chkrecent.Name = "chkrecent"
        Me.chkrecent.Size = New System.Drawing.Size(61, 17)
        Me.chkrecent.TabIndex = 17
        Me.chkrecent.Text = "Recent"
        Me.ToolTip1.SetToolTip(Me.chkrecent, "Show Files recently changed")
        Me.chkrecent.UseVisualStyleBackColor = True
        '
        'chkdir
        '
        Me.chkdir.AutoSize = True
        Me.chkdir.Location = New System.Drawing.Point(147, 5)
        Me.chkdir.Name = "chkdir"
        Me.chkdir.Size = New System.Drawing.Size(69, 17)
        Me.chkdir.TabIndex = 16
        Me.chkdir.Text = "Hide Dirs"
        Me.ToolTip1.SetToolTip(Me.chkdir, "Hide Directories")
        Me.chkdir.UseVisualStyleBackColor = True
        '
        'chksub
        '
        Me.chksub.AutoSize = True
        Me.chksub.Location = New System.Drawing.Point(289, 5)
        Me.chksub.Name = "chksub"
        Me.chksub.Size = New System.Drawing.Size(66, 17)
        Me.chksub.TabIndex = 18
        Me.chksub.Text = "Sub-Dirs"
        Me.ToolTip1.SetToolTip(Me.chksub, "Show Files in sub-directories")
        Me.chksub.UseVisualStyleBackColor = True
        '
        'txtdirname
        '
        Me.txtdirname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtdirname.BackColor = System.Drawing.SystemColors.Window
        Me.txtdirname.Cursor = System.Windows.Forms.Cursors.Default
        Me.txtdirname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdirname.Location = New System.Drawing.Point(53, 53)
        Me.txtdirname.Name = "txtdirname"
        Me.txtdirname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdirname.Size = New System.Drawing.Size(840, 21)
        Me.txtdirname.TabIndex = 18
        '
        'chkro
        '
        Me.chkro.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkro.BackColor = System.Drawing.SystemColors.Control
        Me.chkro.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkro.Enabled = False
        Me.chkro.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkro.Location = New System.Drawing.Point(3, 464)
        Me.chkro.Name = "chkro"
        Me.chkro.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkro.Size = New System.Drawing.Size(277, 18)
        Me.chkro.TabIndex = 15
        Me.chkro.Text = "File is Read Only (click to change the file attributes)"
        Me.chkro.UseVisualStyleBackColor = True
        '
        'comhelp
        '
        Me.comhelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comhelp.BackColor = System.Drawing.SystemColors.Control
        Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhelp.Location = New System.Drawing.Point(308, 489)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhelp.Size = New System.Drawing.Size(84, 25)
        Me.comhelp.TabIndex = 12
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = True
        '
        'pixdummy
        '
        Me.pixdummy.BackColor = System.Drawing.SystemColors.Window
        Me.pixdummy.Cursor = System.Windows.Forms.Cursors.Default
        Me.pixdummy.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pixdummy.Image = CType(resources.GetObject("pixdummy.Image"), System.Drawing.Image)
        Me.pixdummy.Location = New System.Drawing.Point(640, 416)
        Me.pixdummy.Name = "pixdummy"
        Me.pixdummy.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pixdummy.Size = New System.Drawing.Size(16, 16)
        Me.pixdummy.TabIndex = 11
        Me.pixdummy.TabStop = False
        Me.pixdummy.Visible = False
        '
        'pixsmall
        '
        Me.pixsmall.BackColor = System.Drawing.SystemColors.Window
        Me.pixsmall.Cursor = System.Windows.Forms.Cursors.Default
        Me.pixsmall.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pixsmall.Image = CType(resources.GetObject("pixsmall.Image"), System.Drawing.Image)
        Me.pixsmall.Location = New System.Drawing.Point(664, 416)
        Me.pixsmall.Name = "pixsmall"
        Me.pixsmall.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pixsmall.Size = New System.Drawing.Size(16, 16)
        Me.pixsmall.TabIndex = 10
        Me.pixsmall.TabStop = False
        Me.pixsmall.Visible = False
        '
        'image1
        '
        Me.image1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.image1.ImageSize = New System.Drawing.Size(16, 16)
        Me.image1.TransparentColor = System.Drawing.Color.Silver
        '
        'cmbpatt
        '
        Me.cmbpatt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbpatt.BackColor = System.Drawing.SystemColors.Window
        Me.cmbpatt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbpatt.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbpatt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbpatt.Location = New System.Drawing.Point(67, 464)
        Me.cmbpatt.Name = "cmbpatt"
        Me.cmbpatt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbpatt.Size = New System.Drawing.Size(318, 21)
        Me.cmbpatt.TabIndex = 9
        '
        'comcancel
        '
        Me.comcancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comcancel.BackColor = System.Drawing.SystemColors.Control
        Me.comcancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcancel.Location = New System.Drawing.Point(100, 488)
        Me.comcancel.Name = "comcancel"
        Me.comcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcancel.Size = New System.Drawing.Size(77, 25)
        Me.comcancel.TabIndex = 6
        Me.comcancel.Text = "Cancel"
        Me.comcancel.UseVisualStyleBackColor = True
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(3, 488)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(73, 25)
        Me.comok.TabIndex = 5
        Me.comok.Text = "OK"
        Me.comok.UseVisualStyleBackColor = True
        '
        'comdirect
        '
        Me.comdirect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comdirect.BackColor = System.Drawing.SystemColors.Control
        Me.comdirect.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdirect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdirect.Location = New System.Drawing.Point(199, 488)
        Me.comdirect.Name = "comdirect"
        Me.comdirect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdirect.Size = New System.Drawing.Size(81, 25)
        Me.comdirect.TabIndex = 2
        Me.comdirect.Text = "Run from File"
        Me.comdirect.UseVisualStyleBackColor = True
        '
        'txtfname
        '
        Me.txtfname.AcceptsReturn = True
        Me.txtfname.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtfname.BackColor = System.Drawing.SystemColors.Window
        Me.txtfname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtfname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfname.Location = New System.Drawing.Point(67, 435)
        Me.txtfname.MaxLength = 0
        Me.txtfname.Name = "txtfname"
        Me.txtfname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfname.Size = New System.Drawing.Size(318, 20)
        Me.txtfname.TabIndex = 0
        '
        'txtview
        '
        Me.txtview.AcceptsReturn = True
        Me.txtview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtview.BackColor = System.Drawing.SystemColors.Window
        Me.txtview.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtview.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtview.Location = New System.Drawing.Point(0, 27)
        Me.txtview.MaxLength = 0
        Me.txtview.Multiline = True
        Me.txtview.Name = "txtview"
        Me.txtview.ReadOnly = True
        Me.txtview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtview.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtview.Size = New System.Drawing.Size(577, 186)
        Me.txtview.TabIndex = 13
        '
        'lblsave
        '
        Me.lblsave.AcceptsReturn = True
        Me.lblsave.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblsave.BackColor = System.Drawing.SystemColors.Window
        Me.lblsave.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.lblsave.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblsave.Location = New System.Drawing.Point(0, 26)
        Me.lblsave.MaxLength = 0
        Me.lblsave.Multiline = True
        Me.lblsave.Name = "lblsave"
        Me.lblsave.ReadOnly = True
        Me.lblsave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblsave.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.lblsave.Size = New System.Drawing.Size(577, 174)
        Me.lblsave.TabIndex = 14
        '
        'lblmsg
        '
        Me.lblmsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblmsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblmsg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblmsg.Location = New System.Drawing.Point(0, 440)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblmsg.Size = New System.Drawing.Size(337, 17)
        Me.lblmsg.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(9, 467)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(57, 17)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "File Mask"
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(3, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(571, 17)
        Me.Label1.TabIndex = 4
        '
        'lbltsave
        '
        Me.lbltsave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltsave.BackColor = System.Drawing.SystemColors.Control
        Me.lbltsave.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbltsave.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltsave.ForeColor = System.Drawing.Color.Blue
        Me.lbltsave.Location = New System.Drawing.Point(3, 4)
        Me.lbltsave.Name = "lbltsave"
        Me.lbltsave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltsave.Size = New System.Drawing.Size(578, 17)
        Me.lbltsave.TabIndex = 3
        Me.lbltsave.Text = "Sample of text being saved"
        '
        'lblfname
        '
        Me.lblfname.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblfname.BackColor = System.Drawing.SystemColors.Control
        Me.lblfname.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblfname.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblfname.Location = New System.Drawing.Point(9, 438)
        Me.lblfname.Name = "lblfname"
        Me.lblfname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblfname.Size = New System.Drawing.Size(57, 17)
        Me.lblfname.TabIndex = 1
        Me.lblfname.Text = "File Name"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 82)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.chksub)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkrecent)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkdir)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtfilter)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.xg)
        Me.SplitContainer1.Panel1.Controls.Add(Me.btnsearch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtsearch)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lblfname)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtfname)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.cmbpatt)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.chkro)
        Me.SplitContainer1.Panel2.Controls.Add(Me.comhelp)
        Me.SplitContainer1.Panel2.Controls.Add(Me.comok)
        Me.SplitContainer1.Panel2.Controls.Add(Me.comcancel)
        Me.SplitContainer1.Panel2.Controls.Add(Me.comdirect)
        Me.SplitContainer1.Size = New System.Drawing.Size(992, 517)
        Me.SplitContainer1.SplitterDistance = 402
        Me.SplitContainer1.TabIndex = 21
        '
        'txtfilter
        '
        Me.txtfilter.Location = New System.Drawing.Point(41, 4)
        Me.txtfilter.Name = "txtfilter"
        Me.txtfilter.Size = New System.Drawing.Size(100, 20)
        Me.txtfilter.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Filter"
        '
        'xg
        '
        Me.xg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xg.DataRowTemplate = Me.dataRowTemplate1
        Me.xg.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xg.Location = New System.Drawing.Point(8, 30)
        Me.xg.Name = "xg"
        Me.xg.Size = New System.Drawing.Size(385, 393)
        Me.xg.TabIndex = 13
        '
        'btnsearch
        '
        Me.btnsearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnsearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnsearch.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnsearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnsearch.Location = New System.Drawing.Point(343, 490)
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnsearch.Size = New System.Drawing.Size(42, 23)
        Me.btnsearch.TabIndex = 12
        Me.btnsearch.Text = "Go"
        Me.btnsearch.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(9, 495)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(57, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Search"
        '
        'txtsearch
        '
        Me.txtsearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtsearch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsearch.Location = New System.Drawing.Point(67, 492)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(267, 20)
        Me.txtsearch.TabIndex = 10
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(2, 4)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.lblsave)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lbltsave)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.txtview)
        Me.SplitContainer2.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer2.Size = New System.Drawing.Size(580, 436)
        Me.SplitContainer2.SplitterDistance = 198
        Me.SplitContainer2.TabIndex = 16
        '
        'tsSave
        '
        Me.tsSave.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsSave.Location = New System.Drawing.Point(0, 0)
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Size = New System.Drawing.Size(1003, 25)
        Me.tsSave.TabIndex = 0
        '
        'lbltit
        '
        Me.lbltit.AutoSize = True
        Me.lbltit.Location = New System.Drawing.Point(3, 56)
        Me.lbltit.Name = "lbltit"
        Me.lbltit.Size = New System.Drawing.Size(46, 13)
        Me.lbltit.TabIndex = 24
        Me.lbltit.Text = "Save in:"
        '
        'stat
        '
        Me.stat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg})
        Me.stat.Location = New System.Drawing.Point(0, 618)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(1003, 22)
        Me.stat.TabIndex = 25
        Me.stat.Text = "StatusStrip1"
        '
        'statmsg
        '
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(988, 17)
        Me.statmsg.Spring = True
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btndir
        '
        Me.btndir.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btndir.Location = New System.Drawing.Point(899, 53)
        Me.btndir.Name = "btndir"
        Me.btndir.Size = New System.Drawing.Size(43, 21)
        Me.btndir.TabIndex = 26
        Me.btndir.Text = "..."
        Me.btndir.UseVisualStyleBackColor = True
        '
        'btnup
        '
        Me.btnup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnup.Location = New System.Drawing.Point(948, 53)
        Me.btnup.Name = "btnup"
        Me.btnup.Size = New System.Drawing.Size(43, 21)
        Me.btnup.TabIndex = 27
        Me.btnup.Text = "Up"
        Me.btnup.UseVisualStyleBackColor = True
        '
        'dbasave
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1003, 640)
        Me.Controls.Add(Me.btnup)
        Me.Controls.Add(Me.btndir)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.lbltit)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.txtdirname)
        Me.Controls.Add(Me.pixdummy)
        Me.Controls.Add(Me.pixsmall)
        Me.Controls.Add(Me.lblmsg)
        Me.Controls.Add(Me.tsSave)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(128, 42)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbasave"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Save / Retrieve Query"
        CType(Me.pixdummy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pixsmall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.stat.ResumeLayout(False)
        Me.stat.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents tsSave As System.Windows.Forms.ToolStrip
    Friend WithEvents lbltit As System.Windows.Forms.Label
    Public WithEvents btnsearch As System.Windows.Forms.Button
    Public WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsearch As System.Windows.Forms.TextBox
    Friend WithEvents chkdir As System.Windows.Forms.CheckBox
    Friend WithEvents txtfilter As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents stat As System.Windows.Forms.StatusStrip
    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkrecent As System.Windows.Forms.CheckBox
    Friend WithEvents btndir As System.Windows.Forms.Button
    Friend WithEvents chksub As System.Windows.Forms.CheckBox
    Friend WithEvents btnup As System.Windows.Forms.Button
    Private WithEvents xg As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
End Class
