Partial Class admcompare
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ss = New System.Windows.Forms.TabControl()
        Me.tbopts = New System.Windows.Forms.TabPage()
        Me.frame1 = New System.Windows.Forms.Panel()
        Me.btnpause = New System.Windows.Forms.Button()
        Me.btnrscript = New System.Windows.Forms.Button()
        Me.btnvscript = New System.Windows.Forms.Button()
        Me.comcomp = New System.Windows.Forms.Button()
        Me.comabort = New System.Windows.Forms.Button()
        Me.comclose = New System.Windows.Forms.Button()
        Me.FramePlus2 = New System.Windows.Forms.GroupBox()
        Me.btnnone = New System.Windows.Forms.Button()
        Me.btnall = New System.Windows.Forms.Button()
        Me.lstobjparm = New System.Windows.Forms.CheckedListBox()
        Me.lstcomp = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblparm = New System.Windows.Forms.Label()
        Me.fprptGB = New System.Windows.Forms.GroupBox()
        Me.btngoto = New System.Windows.Forms.Button()
        Me.fprpt = New System.Windows.Forms.CheckBox()
        Me.txtfname = New System.Windows.Forms.TextBox()
        Me.comfsel = New System.Windows.Forms.Button()
        Me.comview = New System.Windows.Forms.Button()
        Me.chkrptdiffs = New System.Windows.Forms.CheckBox()
        Me.chkrptd = New System.Windows.Forms.CheckBox()
        Me.chkrpts = New System.Windows.Forms.CheckBox()
        Me.FramePlus3 = New System.Windows.Forms.GroupBox()
        Me.chkauto = New System.Windows.Forms.CheckBox()
        Me.chkschema = New System.Windows.Forms.CheckBox()
        Me.chkcols = New System.Windows.Forms.CheckBox()
        Me.chkcase = New System.Windows.Forms.CheckBox()
        Me.FramePlus1 = New System.Windows.Forms.GroupBox()
        Me._comsel_1 = New System.Windows.Forms.Button()
        Me._comsel_0 = New System.Windows.Forms.Button()
        Me.txtdbs0 = New System.Windows.Forms.TextBox()
        Me.cmbdbs = New System.Windows.Forms.ComboBox()
        Me._optcomp_0 = New System.Windows.Forms.RadioButton()
        Me._optcomp_1 = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.frmschema = New System.Windows.Forms.Panel()
        Me.txtfilter = New System.Windows.Forms.TextBox()
        Me._txtschema_1 = New System.Windows.Forms.TextBox()
        Me._txtschema_0 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.frmtab = New System.Windows.Forms.GroupBox()
        Me._txtobj_0 = New System.Windows.Forms.TextBox()
        Me._txtobj_1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.tbresync = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkredefname = New System.Windows.Forms.CheckBox()
        Me.chkredef = New System.Windows.Forms.CheckBox()
        Me.gp2 = New System.Windows.Forms.GroupBox()
        Me.chkresyncD = New System.Windows.Forms.CheckBox()
        Me.chkresyncC = New System.Windows.Forms.CheckBox()
        Me.gb = New System.Windows.Forms.GroupBox()
        Me.btngotoR = New System.Windows.Forms.Button()
        Me.lblchg = New System.Windows.Forms.Label()
        Me.cmbresync = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnviewresync = New System.Windows.Forms.Button()
        Me.btnselresync = New System.Windows.Forms.Button()
        Me.txtresync = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.optresync3 = New System.Windows.Forms.RadioButton()
        Me.optresync2 = New System.Windows.Forms.RadioButton()
        Me.optresync1 = New System.Windows.Forms.RadioButton()
        Me.tbresults = New System.Windows.Forms.TabPage()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.xgresults = New Xceed.Grid.GridControl()
        Me.dataRowTemplate3 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow3 = New Xceed.Grid.ColumnManagerRow()
        Me.xglegend = New Xceed.Grid.GridControl()
        Me.dataRowTemplate4 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow4 = New Xceed.Grid.ColumnManagerRow()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.xgsub = New Xceed.Grid.GridControl()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.xgdetail = New Xceed.Grid.GridControl()
        Me.dataRowTemplate2 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow()
        Me.lbltit = New System.Windows.Forms.Label()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.statmsg = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.menfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menbatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.menopen = New System.Windows.Forms.ToolStripMenuItem()
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
        Me.mened = New System.Windows.Forms.ToolStripMenuItem()
        Me.menprint = New System.Windows.Forms.ToolStripMenuItem()
        Me.menselall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendiff = New System.Windows.Forms.ToolStripMenuItem()
        Me.menht = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ss.SuspendLayout()
        Me.tbopts.SuspendLayout()
        Me.frame1.SuspendLayout()
        Me.FramePlus2.SuspendLayout()
        Me.fprptGB.SuspendLayout()
        Me.FramePlus3.SuspendLayout()
        Me.FramePlus1.SuspendLayout()
        Me.frmschema.SuspendLayout()
        Me.frmtab.SuspendLayout()
        Me.tbresync.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.gp2.SuspendLayout()
        Me.gb.SuspendLayout()
        Me.tbresults.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.xgresults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xglegend, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.xgsub, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgdetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statmsg.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ss
        '
        Me.ss.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ss.Controls.Add(Me.tbopts)
        Me.ss.Controls.Add(Me.tbresync)
        Me.ss.Controls.Add(Me.tbresults)
        Me.ss.ItemSize = New System.Drawing.Size(42, 18)
        Me.ss.Location = New System.Drawing.Point(7, 27)
        Me.ss.Name = "ss"
        Me.ss.SelectedIndex = 0
        Me.ss.Size = New System.Drawing.Size(886, 618)
        Me.ss.TabIndex = 1
        '
        'tbopts
        '
        Me.tbopts.Controls.Add(Me.frame1)
        Me.tbopts.Controls.Add(Me.FramePlus2)
        Me.tbopts.Controls.Add(Me.fprptGB)
        Me.tbopts.Controls.Add(Me.FramePlus3)
        Me.tbopts.Controls.Add(Me.FramePlus1)
        Me.tbopts.Location = New System.Drawing.Point(4, 22)
        Me.tbopts.Name = "tbopts"
        Me.tbopts.Size = New System.Drawing.Size(878, 592)
        Me.tbopts.TabIndex = 0
        Me.tbopts.Text = "Options"
        '
        'frame1
        '
        Me.frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.btnpause)
        Me.frame1.Controls.Add(Me.btnrscript)
        Me.frame1.Controls.Add(Me.btnvscript)
        Me.frame1.Controls.Add(Me.comcomp)
        Me.frame1.Controls.Add(Me.comabort)
        Me.frame1.Controls.Add(Me.comclose)
        Me.frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(16, 541)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(708, 33)
        Me.frame1.TabIndex = 26
        '
        'btnpause
        '
        Me.btnpause.BackColor = System.Drawing.SystemColors.Control
        Me.btnpause.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnpause.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnpause.Enabled = False
        Me.btnpause.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnpause.Location = New System.Drawing.Point(251, 0)
        Me.btnpause.Name = "btnpause"
        Me.btnpause.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnpause.Size = New System.Drawing.Size(89, 33)
        Me.btnpause.TabIndex = 32
        Me.btnpause.Text = "Pause"
        Me.btnpause.UseVisualStyleBackColor = True
        '
        'btnrscript
        '
        Me.btnrscript.BackColor = System.Drawing.SystemColors.Control
        Me.btnrscript.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnrscript.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnrscript.Location = New System.Drawing.Point(479, 0)
        Me.btnrscript.Name = "btnrscript"
        Me.btnrscript.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnrscript.Size = New System.Drawing.Size(89, 33)
        Me.btnrscript.TabIndex = 31
        Me.btnrscript.Text = "Run Script"
        Me.btnrscript.UseVisualStyleBackColor = True
        '
        'btnvscript
        '
        Me.btnvscript.BackColor = System.Drawing.SystemColors.Control
        Me.btnvscript.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnvscript.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnvscript.Location = New System.Drawing.Point(365, 0)
        Me.btnvscript.Name = "btnvscript"
        Me.btnvscript.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnvscript.Size = New System.Drawing.Size(89, 33)
        Me.btnvscript.TabIndex = 30
        Me.btnvscript.Text = "View Script"
        Me.btnvscript.UseVisualStyleBackColor = True
        '
        'comcomp
        '
        Me.comcomp.BackColor = System.Drawing.SystemColors.Control
        Me.comcomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcomp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcomp.Location = New System.Drawing.Point(16, 0)
        Me.comcomp.Name = "comcomp"
        Me.comcomp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcomp.Size = New System.Drawing.Size(89, 33)
        Me.comcomp.TabIndex = 29
        Me.comcomp.Text = "Compare"
        Me.comcomp.UseVisualStyleBackColor = True
        '
        'comabort
        '
        Me.comabort.BackColor = System.Drawing.SystemColors.Control
        Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
        Me.comabort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comabort.Enabled = False
        Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comabort.Location = New System.Drawing.Point(135, 0)
        Me.comabort.Name = "comabort"
        Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comabort.Size = New System.Drawing.Size(89, 33)
        Me.comabort.TabIndex = 28
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = True
        '
        'comclose
        '
        Me.comclose.BackColor = System.Drawing.SystemColors.Control
        Me.comclose.Cursor = System.Windows.Forms.Cursors.Default
        Me.comclose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comclose.Location = New System.Drawing.Point(598, 0)
        Me.comclose.Name = "comclose"
        Me.comclose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comclose.Size = New System.Drawing.Size(89, 33)
        Me.comclose.TabIndex = 27
        Me.comclose.Text = "Close"
        Me.comclose.UseVisualStyleBackColor = True
        '
        'FramePlus2
        '
        Me.FramePlus2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FramePlus2.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus2.Controls.Add(Me.btnnone)
        Me.FramePlus2.Controls.Add(Me.btnall)
        Me.FramePlus2.Controls.Add(Me.lstobjparm)
        Me.FramePlus2.Controls.Add(Me.lstcomp)
        Me.FramePlus2.Controls.Add(Me.Label1)
        Me.FramePlus2.Controls.Add(Me.lblparm)
        Me.FramePlus2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus2.ForeColor = System.Drawing.Color.Blue
        Me.FramePlus2.Location = New System.Drawing.Point(16, 160)
        Me.FramePlus2.Name = "FramePlus2"
        Me.FramePlus2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus2.Size = New System.Drawing.Size(385, 366)
        Me.FramePlus2.TabIndex = 30
        Me.FramePlus2.TabStop = False
        Me.FramePlus2.Text = "What to Compare"
        '
        'btnnone
        '
        Me.btnnone.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnnone.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnnone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnnone.Location = New System.Drawing.Point(89, 337)
        Me.btnnone.Name = "btnnone"
        Me.btnnone.Size = New System.Drawing.Size(48, 22)
        Me.btnnone.TabIndex = 36
        Me.btnnone.Text = "None"
        Me.btnnone.UseVisualStyleBackColor = True
        '
        'btnall
        '
        Me.btnall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnall.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnall.Location = New System.Drawing.Point(32, 337)
        Me.btnall.Name = "btnall"
        Me.btnall.Size = New System.Drawing.Size(48, 22)
        Me.btnall.TabIndex = 35
        Me.btnall.Text = "All"
        Me.btnall.UseVisualStyleBackColor = True
        '
        'lstobjparm
        '
        Me.lstobjparm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstobjparm.BackColor = System.Drawing.SystemColors.Window
        Me.lstobjparm.CheckOnClick = True
        Me.lstobjparm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstobjparm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstobjparm.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstobjparm.Location = New System.Drawing.Point(192, 32)
        Me.lstobjparm.Name = "lstobjparm"
        Me.lstobjparm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstobjparm.Size = New System.Drawing.Size(177, 289)
        Me.lstobjparm.TabIndex = 32
        '
        'lstcomp
        '
        Me.lstcomp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstcomp.BackColor = System.Drawing.SystemColors.Window
        Me.lstcomp.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstcomp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstcomp.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstcomp.Location = New System.Drawing.Point(8, 32)
        Me.lstcomp.Name = "lstcomp"
        Me.lstcomp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstcomp.Size = New System.Drawing.Size(169, 289)
        Me.lstcomp.TabIndex = 31
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(192, 341)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(177, 17)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Do not change without good reason"
        '
        'lblparm
        '
        Me.lblparm.BackColor = System.Drawing.SystemColors.Control
        Me.lblparm.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblparm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblparm.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblparm.Location = New System.Drawing.Point(192, 16)
        Me.lblparm.Name = "lblparm"
        Me.lblparm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblparm.Size = New System.Drawing.Size(177, 17)
        Me.lblparm.TabIndex = 33
        Me.lblparm.Text = "Parameters to compare"
        '
        'fprptGB
        '
        Me.fprptGB.BackColor = System.Drawing.SystemColors.Control
        Me.fprptGB.Controls.Add(Me.btngoto)
        Me.fprptGB.Controls.Add(Me.fprpt)
        Me.fprptGB.Controls.Add(Me.txtfname)
        Me.fprptGB.Controls.Add(Me.comfsel)
        Me.fprptGB.Controls.Add(Me.comview)
        Me.fprptGB.Controls.Add(Me.chkrptdiffs)
        Me.fprptGB.Controls.Add(Me.chkrptd)
        Me.fprptGB.Controls.Add(Me.chkrpts)
        Me.fprptGB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fprptGB.ForeColor = System.Drawing.Color.Blue
        Me.fprptGB.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.fprptGB.Location = New System.Drawing.Point(416, 161)
        Me.fprptGB.Name = "fprptGB"
        Me.fprptGB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fprptGB.Size = New System.Drawing.Size(395, 140)
        Me.fprptGB.TabIndex = 38
        Me.fprptGB.TabStop = False
        Me.fprptGB.Text = "Report File"
        '
        'btngoto
        '
        Me.btngoto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btngoto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btngoto.Location = New System.Drawing.Point(343, 43)
        Me.btngoto.Name = "btngoto"
        Me.btngoto.Size = New System.Drawing.Size(46, 20)
        Me.btngoto.TabIndex = 46
        Me.btngoto.Text = "Goto"
        Me.btngoto.UseVisualStyleBackColor = True
        '
        'fprpt
        '
        Me.fprpt.AutoSize = True
        Me.fprpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fprpt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fprpt.Location = New System.Drawing.Point(14, 21)
        Me.fprpt.Name = "fprpt"
        Me.fprpt.Size = New System.Drawing.Size(105, 17)
        Me.fprpt.TabIndex = 45
        Me.fprpt.Text = "Write Report File"
        Me.fprpt.UseVisualStyleBackColor = True
        '
        'txtfname
        '
        Me.txtfname.AcceptsReturn = True
        Me.txtfname.BackColor = System.Drawing.SystemColors.Window
        Me.txtfname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfname.Enabled = False
        Me.txtfname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfname.Location = New System.Drawing.Point(14, 42)
        Me.txtfname.MaxLength = 0
        Me.txtfname.Name = "txtfname"
        Me.txtfname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfname.Size = New System.Drawing.Size(249, 20)
        Me.txtfname.TabIndex = 44
        '
        'comfsel
        '
        Me.comfsel.BackColor = System.Drawing.SystemColors.Control
        Me.comfsel.Cursor = System.Windows.Forms.Cursors.Default
        Me.comfsel.Enabled = False
        Me.comfsel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comfsel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comfsel.Location = New System.Drawing.Point(264, 43)
        Me.comfsel.Name = "comfsel"
        Me.comfsel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comfsel.Size = New System.Drawing.Size(25, 20)
        Me.comfsel.TabIndex = 43
        Me.comfsel.Text = "..."
        Me.comfsel.UseVisualStyleBackColor = True
        '
        'comview
        '
        Me.comview.BackColor = System.Drawing.SystemColors.Control
        Me.comview.Cursor = System.Windows.Forms.Cursors.Default
        Me.comview.Enabled = False
        Me.comview.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comview.Location = New System.Drawing.Point(296, 43)
        Me.comview.Name = "comview"
        Me.comview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comview.Size = New System.Drawing.Size(41, 20)
        Me.comview.TabIndex = 42
        Me.comview.Text = "View "
        Me.comview.UseVisualStyleBackColor = True
        '
        'chkrptdiffs
        '
        Me.chkrptdiffs.BackColor = System.Drawing.SystemColors.Control
        Me.chkrptdiffs.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkrptdiffs.Enabled = False
        Me.chkrptdiffs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrptdiffs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkrptdiffs.Location = New System.Drawing.Point(14, 67)
        Me.chkrptdiffs.Name = "chkrptdiffs"
        Me.chkrptdiffs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkrptdiffs.Size = New System.Drawing.Size(185, 17)
        Me.chkrptdiffs.TabIndex = 41
        Me.chkrptdiffs.Text = "Only report on differences"
        Me.chkrptdiffs.UseVisualStyleBackColor = False
        '
        'chkrptd
        '
        Me.chkrptd.BackColor = System.Drawing.SystemColors.Control
        Me.chkrptd.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkrptd.Enabled = False
        Me.chkrptd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrptd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkrptd.Location = New System.Drawing.Point(14, 90)
        Me.chkrptd.Name = "chkrptd"
        Me.chkrptd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkrptd.Size = New System.Drawing.Size(145, 18)
        Me.chkrptd.TabIndex = 40
        Me.chkrptd.Text = "Detailed report"
        Me.chkrptd.UseVisualStyleBackColor = False
        '
        'chkrpts
        '
        Me.chkrpts.BackColor = System.Drawing.SystemColors.Control
        Me.chkrpts.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkrpts.Enabled = False
        Me.chkrpts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkrpts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkrpts.Location = New System.Drawing.Point(14, 114)
        Me.chkrpts.Name = "chkrpts"
        Me.chkrpts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkrpts.Size = New System.Drawing.Size(153, 17)
        Me.chkrpts.TabIndex = 39
        Me.chkrpts.Text = "Show report when finished"
        Me.chkrpts.UseVisualStyleBackColor = False
        '
        'FramePlus3
        '
        Me.FramePlus3.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus3.Controls.Add(Me.chkauto)
        Me.FramePlus3.Controls.Add(Me.chkschema)
        Me.FramePlus3.Controls.Add(Me.chkcols)
        Me.FramePlus3.Controls.Add(Me.chkcase)
        Me.FramePlus3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus3.ForeColor = System.Drawing.Color.Blue
        Me.FramePlus3.Location = New System.Drawing.Point(416, 307)
        Me.FramePlus3.Name = "FramePlus3"
        Me.FramePlus3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus3.Size = New System.Drawing.Size(410, 132)
        Me.FramePlus3.TabIndex = 35
        Me.FramePlus3.TabStop = False
        Me.FramePlus3.Text = "Other Options"
        '
        'chkauto
        '
        Me.chkauto.BackColor = System.Drawing.SystemColors.Control
        Me.chkauto.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkauto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkauto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkauto.Location = New System.Drawing.Point(16, 94)
        Me.chkauto.Name = "chkauto"
        Me.chkauto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkauto.Size = New System.Drawing.Size(327, 21)
        Me.chkauto.TabIndex = 40
        Me.chkauto.Text = "Automatically Save / Open options"
        Me.chkauto.UseVisualStyleBackColor = False
        '
        'chkschema
        '
        Me.chkschema.BackColor = System.Drawing.SystemColors.Control
        Me.chkschema.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkschema.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkschema.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkschema.Location = New System.Drawing.Point(16, 68)
        Me.chkschema.Name = "chkschema"
        Me.chkschema.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkschema.Size = New System.Drawing.Size(327, 21)
        Me.chkschema.TabIndex = 39
        Me.chkschema.Text = "Ignore schema names when comparing objects"
        Me.chkschema.UseVisualStyleBackColor = False
        '
        'chkcols
        '
        Me.chkcols.BackColor = System.Drawing.SystemColors.Control
        Me.chkcols.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcols.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcols.Location = New System.Drawing.Point(16, 22)
        Me.chkcols.Name = "chkcols"
        Me.chkcols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcols.Size = New System.Drawing.Size(233, 17)
        Me.chkcols.TabIndex = 37
        Me.chkcols.Text = "For Columns, compare by column name"
        Me.chkcols.UseVisualStyleBackColor = False
        '
        'chkcase
        '
        Me.chkcase.BackColor = System.Drawing.SystemColors.Control
        Me.chkcase.Checked = True
        Me.chkcase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcase.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkcase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcase.Location = New System.Drawing.Point(16, 45)
        Me.chkcase.Name = "chkcase"
        Me.chkcase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcase.Size = New System.Drawing.Size(233, 17)
        Me.chkcase.TabIndex = 36
        Me.chkcase.Text = "Ignore case when comparing"
        Me.chkcase.UseVisualStyleBackColor = False
        '
        'FramePlus1
        '
        Me.FramePlus1.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus1.Controls.Add(Me._comsel_1)
        Me.FramePlus1.Controls.Add(Me._comsel_0)
        Me.FramePlus1.Controls.Add(Me.txtdbs0)
        Me.FramePlus1.Controls.Add(Me.cmbdbs)
        Me.FramePlus1.Controls.Add(Me._optcomp_0)
        Me.FramePlus1.Controls.Add(Me._optcomp_1)
        Me.FramePlus1.Controls.Add(Me.Label3)
        Me.FramePlus1.Controls.Add(Me.Label4)
        Me.FramePlus1.Controls.Add(Me.frmschema)
        Me.FramePlus1.Controls.Add(Me.frmtab)
        Me.FramePlus1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FramePlus1.ForeColor = System.Drawing.Color.Blue
        Me.FramePlus1.Location = New System.Drawing.Point(16, 17)
        Me.FramePlus1.Name = "FramePlus1"
        Me.FramePlus1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus1.Size = New System.Drawing.Size(802, 136)
        Me.FramePlus1.TabIndex = 8
        Me.FramePlus1.TabStop = False
        Me.FramePlus1.Text = "Compare"
        '
        '_comsel_1
        '
        Me._comsel_1.BackColor = System.Drawing.SystemColors.Control
        Me._comsel_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comsel_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comsel_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comsel_1.Location = New System.Drawing.Point(456, 64)
        Me._comsel_1.Name = "_comsel_1"
        Me._comsel_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comsel_1.Size = New System.Drawing.Size(33, 19)
        Me._comsel_1.TabIndex = 46
        Me._comsel_1.Tag = "1"
        Me._comsel_1.Text = "..."
        Me._comsel_1.UseVisualStyleBackColor = True
        '
        '_comsel_0
        '
        Me._comsel_0.BackColor = System.Drawing.SystemColors.Control
        Me._comsel_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comsel_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._comsel_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comsel_0.Location = New System.Drawing.Point(456, 40)
        Me._comsel_0.Name = "_comsel_0"
        Me._comsel_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comsel_0.Size = New System.Drawing.Size(33, 19)
        Me._comsel_0.TabIndex = 45
        Me._comsel_0.Tag = "0"
        Me._comsel_0.Text = "..."
        Me._comsel_0.UseVisualStyleBackColor = True
        '
        'txtdbs0
        '
        Me.txtdbs0.AcceptsReturn = True
        Me.txtdbs0.BackColor = System.Drawing.SystemColors.Control
        Me.txtdbs0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdbs0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtdbs0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdbs0.Location = New System.Drawing.Point(520, 40)
        Me.txtdbs0.MaxLength = 0
        Me.txtdbs0.Name = "txtdbs0"
        Me.txtdbs0.ReadOnly = True
        Me.txtdbs0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdbs0.Size = New System.Drawing.Size(169, 20)
        Me.txtdbs0.TabIndex = 12
        '
        'cmbdbs
        '
        Me.cmbdbs.BackColor = System.Drawing.SystemColors.Window
        Me.cmbdbs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbdbs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbdbs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbdbs.Location = New System.Drawing.Point(520, 64)
        Me.cmbdbs.Name = "cmbdbs"
        Me.cmbdbs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbdbs.Size = New System.Drawing.Size(169, 21)
        Me.cmbdbs.TabIndex = 11
        '
        '_optcomp_0
        '
        Me._optcomp_0.BackColor = System.Drawing.SystemColors.Control
        Me._optcomp_0.Checked = True
        Me._optcomp_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcomp_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optcomp_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcomp_0.Location = New System.Drawing.Point(8, 16)
        Me._optcomp_0.Name = "_optcomp_0"
        Me._optcomp_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcomp_0.Size = New System.Drawing.Size(153, 17)
        Me._optcomp_0.TabIndex = 10
        Me._optcomp_0.TabStop = True
        Me._optcomp_0.Tag = "0"
        Me._optcomp_0.Text = "Single object"
        Me._optcomp_0.UseVisualStyleBackColor = False
        '
        '_optcomp_1
        '
        Me._optcomp_1.BackColor = System.Drawing.SystemColors.Control
        Me._optcomp_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcomp_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._optcomp_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcomp_1.Location = New System.Drawing.Point(168, 16)
        Me._optcomp_1.Name = "_optcomp_1"
        Me._optcomp_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcomp_1.Size = New System.Drawing.Size(209, 17)
        Me._optcomp_1.TabIndex = 9
        Me._optcomp_1.TabStop = True
        Me._optcomp_1.Tag = "1"
        Me._optcomp_1.Text = "All "
        Me._optcomp_1.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(496, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(17, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "in"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(496, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(17, 17)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "in"
        '
        'frmschema
        '
        Me.frmschema.BackColor = System.Drawing.SystemColors.Control
        Me.frmschema.Controls.Add(Me.txtfilter)
        Me.frmschema.Controls.Add(Me._txtschema_1)
        Me.frmschema.Controls.Add(Me._txtschema_0)
        Me.frmschema.Controls.Add(Me.Label7)
        Me.frmschema.Controls.Add(Me.Label6)
        Me.frmschema.Controls.Add(Me.Label5)
        Me.frmschema.Cursor = System.Windows.Forms.Cursors.Default
        Me.frmschema.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmschema.Location = New System.Drawing.Point(10, 44)
        Me.frmschema.Name = "frmschema"
        Me.frmschema.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmschema.Size = New System.Drawing.Size(435, 71)
        Me.frmschema.TabIndex = 15
        '
        'txtfilter
        '
        Me.txtfilter.AcceptsReturn = True
        Me.txtfilter.BackColor = System.Drawing.SystemColors.Window
        Me.txtfilter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfilter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfilter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfilter.Location = New System.Drawing.Point(208, 48)
        Me.txtfilter.MaxLength = 0
        Me.txtfilter.Name = "txtfilter"
        Me.txtfilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfilter.Size = New System.Drawing.Size(81, 20)
        Me.txtfilter.TabIndex = 18
        '
        '_txtschema_1
        '
        Me._txtschema_1.AcceptsReturn = True
        Me._txtschema_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtschema_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtschema_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtschema_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtschema_1.Location = New System.Drawing.Point(208, 24)
        Me._txtschema_1.MaxLength = 0
        Me._txtschema_1.Name = "_txtschema_1"
        Me._txtschema_1.ReadOnly = True
        Me._txtschema_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtschema_1.Size = New System.Drawing.Size(225, 20)
        Me._txtschema_1.TabIndex = 17
        '
        '_txtschema_0
        '
        Me._txtschema_0.AcceptsReturn = True
        Me._txtschema_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtschema_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtschema_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtschema_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtschema_0.Location = New System.Drawing.Point(208, 0)
        Me._txtschema_0.MaxLength = 0
        Me._txtschema_0.Name = "_txtschema_0"
        Me._txtschema_0.ReadOnly = True
        Me._txtschema_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtschema_0.Size = New System.Drawing.Size(225, 20)
        Me._txtschema_0.TabIndex = 16
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(0, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(129, 20)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Filter"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(0, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(201, 17)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "to "
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(201, 17)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "Comp"
        '
        'frmtab
        '
        Me.frmtab.BackColor = System.Drawing.SystemColors.Control
        Me.frmtab.Controls.Add(Me._txtobj_0)
        Me.frmtab.Controls.Add(Me._txtobj_1)
        Me.frmtab.Controls.Add(Me.Label2)
        Me.frmtab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frmtab.Location = New System.Drawing.Point(10, 30)
        Me.frmtab.Name = "frmtab"
        Me.frmtab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frmtab.Size = New System.Drawing.Size(435, 71)
        Me.frmtab.TabIndex = 22
        Me.frmtab.TabStop = False
        '
        '_txtobj_0
        '
        Me._txtobj_0.AcceptsReturn = True
        Me._txtobj_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtobj_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtobj_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtobj_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtobj_0.Location = New System.Drawing.Point(24, 12)
        Me._txtobj_0.MaxLength = 0
        Me._txtobj_0.Name = "_txtobj_0"
        Me._txtobj_0.ReadOnly = True
        Me._txtobj_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtobj_0.Size = New System.Drawing.Size(413, 20)
        Me._txtobj_0.TabIndex = 24
        '
        '_txtobj_1
        '
        Me._txtobj_1.AcceptsReturn = True
        Me._txtobj_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtobj_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtobj_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._txtobj_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtobj_1.Location = New System.Drawing.Point(24, 36)
        Me._txtobj_1.MaxLength = 0
        Me._txtobj_1.Name = "_txtobj_1"
        Me._txtobj_1.ReadOnly = True
        Me._txtobj_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtobj_1.Size = New System.Drawing.Size(413, 20)
        Me._txtobj_1.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(17, 17)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "to"
        '
        'tbresync
        '
        Me.tbresync.Controls.Add(Me.GroupBox1)
        Me.tbresync.Controls.Add(Me.gp2)
        Me.tbresync.Controls.Add(Me.gb)
        Me.tbresync.Location = New System.Drawing.Point(4, 22)
        Me.tbresync.Name = "tbresync"
        Me.tbresync.Padding = New System.Windows.Forms.Padding(3)
        Me.tbresync.Size = New System.Drawing.Size(878, 592)
        Me.tbresync.TabIndex = 2
        Me.tbresync.Text = "Resync"
        Me.tbresync.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkredefname)
        Me.GroupBox1.Controls.Add(Me.chkredef)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(21, 352)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(516, 93)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Other Options"
        '
        'chkredefname
        '
        Me.chkredefname.BackColor = System.Drawing.Color.Transparent
        Me.chkredefname.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkredefname.Enabled = False
        Me.chkredefname.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkredefname.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkredefname.Location = New System.Drawing.Point(20, 52)
        Me.chkredefname.Name = "chkredefname"
        Me.chkredefname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkredefname.Size = New System.Drawing.Size(327, 21)
        Me.chkredefname.TabIndex = 49
        Me.chkredefname.Text = "When redefine indexes, retain existing names"
        Me.chkredefname.UseVisualStyleBackColor = False
        '
        'chkredef
        '
        Me.chkredef.BackColor = System.Drawing.Color.Transparent
        Me.chkredef.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkredef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkredef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkredef.Location = New System.Drawing.Point(20, 23)
        Me.chkredef.Name = "chkredef"
        Me.chkredef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkredef.Size = New System.Drawing.Size(327, 21)
        Me.chkredef.TabIndex = 48
        Me.chkredef.Text = "Allow drop / redefine of indexes and other objects"
        Me.chkredef.UseVisualStyleBackColor = False
        '
        'gp2
        '
        Me.gp2.Controls.Add(Me.chkresyncD)
        Me.gp2.Controls.Add(Me.chkresyncC)
        Me.gp2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gp2.ForeColor = System.Drawing.Color.Blue
        Me.gp2.Location = New System.Drawing.Point(21, 224)
        Me.gp2.Name = "gp2"
        Me.gp2.Size = New System.Drawing.Size(517, 108)
        Me.gp2.TabIndex = 1
        Me.gp2.TabStop = False
        Me.gp2.Text = "When Resyncing multiple objects...."
        '
        'chkresyncD
        '
        Me.chkresyncD.AutoSize = True
        Me.chkresyncD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkresyncD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkresyncD.Location = New System.Drawing.Point(20, 51)
        Me.chkresyncD.Name = "chkresyncD"
        Me.chkresyncD.Size = New System.Drawing.Size(236, 17)
        Me.chkresyncD.TabIndex = 1
        Me.chkresyncD.Text = "DROP objects if not present in other schema"
        Me.chkresyncD.UseVisualStyleBackColor = True
        '
        'chkresyncC
        '
        Me.chkresyncC.AutoSize = True
        Me.chkresyncC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkresyncC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkresyncC.Location = New System.Drawing.Point(20, 25)
        Me.chkresyncC.Name = "chkresyncC"
        Me.chkresyncC.Size = New System.Drawing.Size(170, 17)
        Me.chkresyncC.TabIndex = 0
        Me.chkresyncC.Text = "CREATE objects if not present"
        Me.chkresyncC.UseVisualStyleBackColor = True
        '
        'gb
        '
        Me.gb.Controls.Add(Me.btngotoR)
        Me.gb.Controls.Add(Me.lblchg)
        Me.gb.Controls.Add(Me.cmbresync)
        Me.gb.Controls.Add(Me.Label10)
        Me.gb.Controls.Add(Me.btnviewresync)
        Me.gb.Controls.Add(Me.btnselresync)
        Me.gb.Controls.Add(Me.txtresync)
        Me.gb.Controls.Add(Me.Label9)
        Me.gb.Controls.Add(Me.optresync3)
        Me.gb.Controls.Add(Me.optresync2)
        Me.gb.Controls.Add(Me.optresync1)
        Me.gb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gb.ForeColor = System.Drawing.Color.Blue
        Me.gb.Location = New System.Drawing.Point(22, 20)
        Me.gb.Name = "gb"
        Me.gb.Size = New System.Drawing.Size(517, 186)
        Me.gb.TabIndex = 0
        Me.gb.TabStop = False
        Me.gb.Text = "Generate Resync Script?"
        '
        'btngotoR
        '
        Me.btngotoR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btngotoR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btngotoR.Location = New System.Drawing.Point(456, 116)
        Me.btngotoR.Name = "btngotoR"
        Me.btngotoR.Size = New System.Drawing.Size(46, 20)
        Me.btngotoR.TabIndex = 47
        Me.btngotoR.Text = "Goto"
        Me.btngotoR.UseVisualStyleBackColor = True
        '
        'lblchg
        '
        Me.lblchg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblchg.ForeColor = System.Drawing.Color.Blue
        Me.lblchg.Location = New System.Drawing.Point(19, 89)
        Me.lblchg.Name = "lblchg"
        Me.lblchg.Size = New System.Drawing.Size(431, 16)
        Me.lblchg.TabIndex = 9
        '
        'cmbresync
        '
        Me.cmbresync.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbresync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmbresync.FormattingEnabled = True
        Me.cmbresync.Items.AddRange(New Object() {"No", "Prompt", "Yes"})
        Me.cmbresync.Location = New System.Drawing.Point(179, 143)
        Me.cmbresync.Name = "cmbresync"
        Me.cmbresync.Size = New System.Drawing.Size(112, 21)
        Me.cmbresync.TabIndex = 8
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(17, 146)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(152, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Show resync file when finished"
        '
        'btnviewresync
        '
        Me.btnviewresync.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnviewresync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnviewresync.Location = New System.Drawing.Point(407, 117)
        Me.btnviewresync.Name = "btnviewresync"
        Me.btnviewresync.Size = New System.Drawing.Size(43, 19)
        Me.btnviewresync.TabIndex = 6
        Me.btnviewresync.Text = "View"
        Me.btnviewresync.UseVisualStyleBackColor = True
        '
        'btnselresync
        '
        Me.btnselresync.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnselresync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnselresync.Location = New System.Drawing.Point(374, 117)
        Me.btnselresync.Name = "btnselresync"
        Me.btnselresync.Size = New System.Drawing.Size(27, 19)
        Me.btnselresync.TabIndex = 5
        Me.btnselresync.Text = "..."
        Me.btnselresync.UseVisualStyleBackColor = True
        '
        'txtresync
        '
        Me.txtresync.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtresync.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtresync.Location = New System.Drawing.Point(46, 117)
        Me.txtresync.Name = "txtresync"
        Me.txtresync.Size = New System.Drawing.Size(321, 20)
        Me.txtresync.TabIndex = 4
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(17, 119)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "File"
        '
        'optresync3
        '
        Me.optresync3.AutoSize = True
        Me.optresync3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optresync3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optresync3.Location = New System.Drawing.Point(20, 65)
        Me.optresync3.Name = "optresync3"
        Me.optresync3.Size = New System.Drawing.Size(347, 17)
        Me.optresync3.TabIndex = 2
        Me.optresync3.Text = "To make the ""compare to"" object the same as the ""compare"" object"
        Me.optresync3.UseVisualStyleBackColor = True
        '
        'optresync2
        '
        Me.optresync2.AutoSize = True
        Me.optresync2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optresync2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optresync2.Location = New System.Drawing.Point(20, 42)
        Me.optresync2.Name = "optresync2"
        Me.optresync2.Size = New System.Drawing.Size(347, 17)
        Me.optresync2.TabIndex = 1
        Me.optresync2.Text = "To make the ""compare"" object the same as the ""compare to"" object"
        Me.optresync2.UseVisualStyleBackColor = True
        '
        'optresync1
        '
        Me.optresync1.AutoSize = True
        Me.optresync1.Checked = True
        Me.optresync1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optresync1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optresync1.Location = New System.Drawing.Point(20, 19)
        Me.optresync1.Name = "optresync1"
        Me.optresync1.Size = New System.Drawing.Size(51, 17)
        Me.optresync1.TabIndex = 0
        Me.optresync1.TabStop = True
        Me.optresync1.Text = "None"
        Me.optresync1.UseVisualStyleBackColor = True
        '
        'tbresults
        '
        Me.tbresults.Controls.Add(Me.SplitContainer1)
        Me.tbresults.Location = New System.Drawing.Point(4, 22)
        Me.tbresults.Name = "tbresults"
        Me.tbresults.Size = New System.Drawing.Size(878, 592)
        Me.tbresults.TabIndex = 1
        Me.tbresults.Text = "Results"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label8)
        Me.SplitContainer1.Panel1.Controls.Add(Me.xgresults)
        Me.SplitContainer1.Panel1.Controls.Add(Me.xglegend)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.lbltit)
        Me.SplitContainer1.Size = New System.Drawing.Size(878, 592)
        Me.SplitContainer1.SplitterDistance = 242
        Me.SplitContainer1.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(6, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(417, 17)
        Me.Label8.TabIndex = 6
        Me.Label8.Text = "Result of compare. Note: click on the tick or cross to get the compare detail"
        '
        'xgresults
        '
        Me.xgresults.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xgresults.DataRowTemplate = Me.dataRowTemplate3
        Me.xgresults.FixedHeaderRows.Add(Me.ColumnManagerRow3)
        Me.xgresults.Location = New System.Drawing.Point(9, 25)
        Me.xgresults.Name = "xgresults"
        Me.xgresults.Size = New System.Drawing.Size(862, 210)
        Me.xgresults.TabIndex = 7
        '
        'ColumnManagerRow3
        '
        Me.ColumnManagerRow3.AllowColumnReorder = False
        Me.ColumnManagerRow3.AllowSort = False
        '
        'xglegend
        '
        Me.xglegend.DataRowTemplate = Me.dataRowTemplate4
        Me.xglegend.FixedHeaderRows.Add(Me.ColumnManagerRow4)
        Me.xglegend.Location = New System.Drawing.Point(398, 25)
        Me.xglegend.Name = "xglegend"
        Me.xglegend.Size = New System.Drawing.Size(373, 170)
        Me.xglegend.TabIndex = 8
        Me.xglegend.Visible = False
        '
        'ColumnManagerRow4
        '
        Me.ColumnManagerRow4.AllowColumnReorder = False
        Me.ColumnManagerRow4.AllowSort = False
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(9, 23)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.xgsub)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.xgdetail)
        Me.SplitContainer2.Size = New System.Drawing.Size(865, 316)
        Me.SplitContainer2.SplitterDistance = 444
        Me.SplitContainer2.TabIndex = 0
        '
        'xgsub
        '
        Me.xgsub.DataRowTemplate = Me.dataRowTemplate1
        Me.xgsub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgsub.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgsub.Location = New System.Drawing.Point(0, 0)
        Me.xgsub.Name = "xgsub"
        Me.xgsub.Size = New System.Drawing.Size(444, 316)
        Me.xgsub.TabIndex = 0
        '
        'ColumnManagerRow1
        '
        Me.ColumnManagerRow1.AllowColumnReorder = False
        Me.ColumnManagerRow1.AllowSort = False
        '
        'xgdetail
        '
        Me.xgdetail.DataRowTemplate = Me.dataRowTemplate2
        Me.xgdetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgdetail.FixedHeaderRows.Add(Me.ColumnManagerRow2)
        Me.xgdetail.Location = New System.Drawing.Point(0, 0)
        Me.xgdetail.Name = "xgdetail"
        Me.xgdetail.Size = New System.Drawing.Size(417, 316)
        Me.xgdetail.TabIndex = 0
        '
        'ColumnManagerRow2
        '
        Me.ColumnManagerRow2.AllowColumnReorder = False
        Me.ColumnManagerRow2.AllowSort = False
        '
        'lbltit
        '
        Me.lbltit.BackColor = System.Drawing.SystemColors.Control
        Me.lbltit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbltit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbltit.Location = New System.Drawing.Point(6, 3)
        Me.lbltit.Name = "lbltit"
        Me.lbltit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltit.Size = New System.Drawing.Size(625, 17)
        Me.lbltit.TabIndex = 5
        Me.lbltit.Text = "Compare Details"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 648)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(905, 22)
        Me.statmsg.TabIndex = 0
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfile, Me.mened, Me.ViewToolStripMenuItem, Me.menht})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(905, 24)
        Me.MainMenu1.TabIndex = 2
        '
        'menfile
        '
        Me.menfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mensave, Me.menbatch, Me.menopen, Me.menclose})
        Me.menfile.Name = "menfile"
        Me.menfile.Size = New System.Drawing.Size(37, 20)
        Me.menfile.Text = "&File"
        '
        'mensave
        '
        Me.mensave.Name = "mensave"
        Me.mensave.Size = New System.Drawing.Size(189, 22)
        Me.mensave.Text = "Save Options"
        '
        'menbatch
        '
        Me.menbatch.Name = "menbatch"
        Me.menbatch.Size = New System.Drawing.Size(189, 22)
        Me.menbatch.Text = "View Script Statement"
        '
        'menopen
        '
        Me.menopen.Name = "menopen"
        Me.menopen.Size = New System.Drawing.Size(189, 22)
        Me.menopen.Text = "Open Options"
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(189, 22)
        Me.menclose.Text = "Close"
        '
        'mened
        '
        Me.mened.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menprint, Me.menselall, Me.mencopy})
        Me.mened.Enabled = False
        Me.mened.Name = "mened"
        Me.mened.Size = New System.Drawing.Size(39, 20)
        Me.mened.Text = "&Edit"
        '
        'menprint
        '
        Me.menprint.Name = "menprint"
        Me.menprint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menprint.Size = New System.Drawing.Size(212, 22)
        Me.menprint.Text = "&Print Selected Grid"
        '
        'menselall
        '
        Me.menselall.Name = "menselall"
        Me.menselall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menselall.Size = New System.Drawing.Size(212, 22)
        Me.menselall.Text = "Select All"
        '
        'mencopy
        '
        Me.mencopy.Name = "mencopy"
        Me.mencopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mencopy.Size = New System.Drawing.Size(212, 22)
        Me.mencopy.Text = "Copy cells"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mendiff})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'mendiff
        '
        Me.mendiff.Name = "mendiff"
        Me.mendiff.Size = New System.Drawing.Size(191, 22)
        Me.mendiff.Text = "Only show differences"
        '
        'menht
        '
        Me.menht.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhelp})
        Me.menht.Name = "menht"
        Me.menht.Size = New System.Drawing.Size(44, 20)
        Me.menht.Text = "&Help"
        '
        'menhelp
        '
        Me.menhelp.Name = "menhelp"
        Me.menhelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.menhelp.Size = New System.Drawing.Size(118, 22)
        Me.menhelp.Text = "H&elp"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(61, 4)
        '
        'admcompare
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.comabort
        Me.ClientSize = New System.Drawing.Size(905, 670)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.ss)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(11, 30)
        Me.Name = "admcompare"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Compare Objects"
        Me.ss.ResumeLayout(False)
        Me.tbopts.ResumeLayout(False)
        Me.frame1.ResumeLayout(False)
        Me.FramePlus2.ResumeLayout(False)
        Me.fprptGB.ResumeLayout(False)
        Me.fprptGB.PerformLayout()
        Me.FramePlus3.ResumeLayout(False)
        Me.FramePlus1.ResumeLayout(False)
        Me.FramePlus1.PerformLayout()
        Me.frmschema.ResumeLayout(False)
        Me.frmschema.PerformLayout()
        Me.frmtab.ResumeLayout(False)
        Me.frmtab.PerformLayout()
        Me.tbresync.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.gp2.ResumeLayout(False)
        Me.gp2.PerformLayout()
        Me.gb.ResumeLayout(False)
        Me.gb.PerformLayout()
        Me.tbresults.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.xgresults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xglegend, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.xgsub, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgdetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
