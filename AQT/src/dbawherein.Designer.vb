<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbawherein
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lstvals = New System.Windows.Forms.ListBox()
        Me.xg = New Xceed.Grid.GridControl()
        Me.dataRowTemplate2 = New Xceed.Grid.DataRow()
        Me.xg_cmr = New Xceed.Grid.ColumnManagerRow()
        Me.comed = New System.Windows.Forms.Button()
        Me.comremove = New System.Windows.Forms.Button()
        Me.comdelrow = New System.Windows.Forms.Button()
        Me.comaddrow = New System.Windows.Forms.Button()
        Me.comadd = New System.Windows.Forms.Button()
        Me.comsave = New System.Windows.Forms.Button()
        Me.comcan = New System.Windows.Forms.Button()
        Me.sc = New System.Windows.Forms.SplitContainer()
        Me.btnclearG = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnclear = New System.Windows.Forms.Button()
        Me.btnpaste = New System.Windows.Forms.Button()
        Me.btnremA = New System.Windows.Forms.Button()
        Me.btnadda = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.comvals1 = New System.Windows.Forms.Button()
        Me.comvals0 = New System.Windows.Forms.Button()
        Me.statmsg = New System.Windows.Forms.StatusStrip()
        Me.statmsg1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.comabort = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EdirToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mena = New System.Windows.Forms.ToolStripMenuItem()
        Me.men = New System.Windows.Forms.ToolStripMenuItem()
        Me.mene = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.chkdup = New System.Windows.Forms.CheckBox()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xg_cmr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.Panel2.SuspendLayout()
        Me.sc.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstvals
        '
        Me.lstvals.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstvals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstvals.FormattingEnabled = True
        Me.lstvals.Location = New System.Drawing.Point(44, 29)
        Me.lstvals.Name = "lstvals"
        Me.lstvals.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstvals.Size = New System.Drawing.Size(312, 264)
        Me.lstvals.TabIndex = 40
        '
        'xg
        '
        Me.xg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.xg.DataRowTemplate = Me.dataRowTemplate2
        Me.xg.FixedHeaderRows.Add(Me.xg_cmr)
        Me.xg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.xg.Location = New System.Drawing.Point(3, 28)
        Me.xg.Name = "xg"
        Me.xg.Size = New System.Drawing.Size(346, 273)
        Me.xg.TabIndex = 30
        '
        'xg_cmr
        '
        Me.xg_cmr.Height = 17
        '
        'comed
        '
        Me.comed.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comed.BackColor = System.Drawing.SystemColors.Control
        Me.comed.Cursor = System.Windows.Forms.Cursors.Default
        Me.comed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comed.Location = New System.Drawing.Point(16, 307)
        Me.comed.Name = "comed"
        Me.comed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comed.Size = New System.Drawing.Size(55, 25)
        Me.comed.TabIndex = 27
        Me.comed.TabStop = False
        Me.comed.Text = "Edit"
        Me.ToolTip1.SetToolTip(Me.comed, "Edit the current value")
        Me.comed.UseVisualStyleBackColor = True
        '
        'comremove
        '
        Me.comremove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comremove.Location = New System.Drawing.Point(4, 59)
        Me.comremove.Name = "comremove"
        Me.comremove.Size = New System.Drawing.Size(35, 21)
        Me.comremove.TabIndex = 26
        Me.comremove.Text = ">"
        Me.ToolTip1.SetToolTip(Me.comremove, "Remove value from the grid")
        Me.comremove.UseVisualStyleBackColor = True
        '
        'comdelrow
        '
        Me.comdelrow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comdelrow.BackColor = System.Drawing.SystemColors.Control
        Me.comdelrow.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdelrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comdelrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdelrow.Location = New System.Drawing.Point(87, 307)
        Me.comdelrow.Name = "comdelrow"
        Me.comdelrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdelrow.Size = New System.Drawing.Size(55, 25)
        Me.comdelrow.TabIndex = 29
        Me.comdelrow.TabStop = False
        Me.comdelrow.Text = "Delete"
        Me.ToolTip1.SetToolTip(Me.comdelrow, "Delete the current row from the grid")
        Me.comdelrow.UseVisualStyleBackColor = True
        '
        'comaddrow
        '
        Me.comaddrow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comaddrow.BackColor = System.Drawing.SystemColors.Control
        Me.comaddrow.Cursor = System.Windows.Forms.Cursors.Default
        Me.comaddrow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comaddrow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comaddrow.Location = New System.Drawing.Point(169, 372)
        Me.comaddrow.Name = "comaddrow"
        Me.comaddrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comaddrow.Size = New System.Drawing.Size(55, 25)
        Me.comaddrow.TabIndex = 28
        Me.comaddrow.TabStop = False
        Me.comaddrow.Text = "Add"
        Me.ToolTip1.SetToolTip(Me.comaddrow, "Add a line to the grid (F4)")
        Me.comaddrow.UseVisualStyleBackColor = True
        Me.comaddrow.Visible = False
        '
        'comadd
        '
        Me.comadd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comadd.Location = New System.Drawing.Point(4, 28)
        Me.comadd.Name = "comadd"
        Me.comadd.Size = New System.Drawing.Size(35, 19)
        Me.comadd.TabIndex = 25
        Me.comadd.Text = "<"
        Me.ToolTip1.SetToolTip(Me.comadd, "Add value to the grid")
        Me.comadd.UseVisualStyleBackColor = True
        '
        'comsave
        '
        Me.comsave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comsave.Location = New System.Drawing.Point(25, 375)
        Me.comsave.Name = "comsave"
        Me.comsave.Size = New System.Drawing.Size(55, 25)
        Me.comsave.TabIndex = 40
        Me.comsave.Text = "OK"
        Me.comsave.UseVisualStyleBackColor = True
        '
        'comcan
        '
        Me.comcan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comcan.Location = New System.Drawing.Point(655, 375)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(55, 25)
        Me.comcan.TabIndex = 41
        Me.comcan.Text = "Close"
        Me.comcan.UseVisualStyleBackColor = True
        '
        'sc
        '
        Me.sc.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.sc.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.sc.Location = New System.Drawing.Point(9, 34)
        Me.sc.Name = "sc"
        '
        'sc.Panel1
        '
        Me.sc.Panel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.sc.Panel1.Controls.Add(Me.btnclearG)
        Me.sc.Panel1.Controls.Add(Me.Label1)
        Me.sc.Panel1.Controls.Add(Me.xg)
        Me.sc.Panel1.Controls.Add(Me.comdelrow)
        Me.sc.Panel1.Controls.Add(Me.comed)
        '
        'sc.Panel2
        '
        Me.sc.Panel2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.sc.Panel2.Controls.Add(Me.btnclear)
        Me.sc.Panel2.Controls.Add(Me.btnpaste)
        Me.sc.Panel2.Controls.Add(Me.btnremA)
        Me.sc.Panel2.Controls.Add(Me.btnadda)
        Me.sc.Panel2.Controls.Add(Me.Label2)
        Me.sc.Panel2.Controls.Add(Me.comvals1)
        Me.sc.Panel2.Controls.Add(Me.comvals0)
        Me.sc.Panel2.Controls.Add(Me.comremove)
        Me.sc.Panel2.Controls.Add(Me.lstvals)
        Me.sc.Panel2.Controls.Add(Me.comadd)
        Me.sc.Size = New System.Drawing.Size(715, 335)
        Me.sc.SplitterDistance = 352
        Me.sc.TabIndex = 42
        '
        'btnclearG
        '
        Me.btnclearG.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnclearG.BackColor = System.Drawing.SystemColors.Control
        Me.btnclearG.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnclearG.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclearG.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnclearG.Location = New System.Drawing.Point(160, 307)
        Me.btnclearG.Name = "btnclearG"
        Me.btnclearG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnclearG.Size = New System.Drawing.Size(55, 25)
        Me.btnclearG.TabIndex = 32
        Me.btnclearG.TabStop = False
        Me.btnclearG.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.btnclearG, "Delete the current row from the grid")
        Me.btnclearG.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(13, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(161, 15)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "Values in your IN clause"
        '
        'btnclear
        '
        Me.btnclear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnclear.BackColor = System.Drawing.SystemColors.Control
        Me.btnclear.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnclear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnclear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnclear.Location = New System.Drawing.Point(215, 307)
        Me.btnclear.Name = "btnclear"
        Me.btnclear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnclear.Size = New System.Drawing.Size(62, 25)
        Me.btnclear.TabIndex = 47
        Me.btnclear.TabStop = False
        Me.btnclear.Text = "Clear"
        Me.btnclear.UseVisualStyleBackColor = True
        '
        'btnpaste
        '
        Me.btnpaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnpaste.BackColor = System.Drawing.SystemColors.Control
        Me.btnpaste.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnpaste.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnpaste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnpaste.Location = New System.Drawing.Point(294, 307)
        Me.btnpaste.Name = "btnpaste"
        Me.btnpaste.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnpaste.Size = New System.Drawing.Size(62, 25)
        Me.btnpaste.TabIndex = 46
        Me.btnpaste.TabStop = False
        Me.btnpaste.Text = "Paste"
        Me.ToolTip1.SetToolTip(Me.btnpaste, "Extended dialog for getting column values")
        Me.btnpaste.UseVisualStyleBackColor = True
        '
        'btnremA
        '
        Me.btnremA.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnremA.Location = New System.Drawing.Point(4, 134)
        Me.btnremA.Name = "btnremA"
        Me.btnremA.Size = New System.Drawing.Size(35, 19)
        Me.btnremA.TabIndex = 45
        Me.btnremA.Text = ">>>"
        Me.ToolTip1.SetToolTip(Me.btnremA, "Add value to the grid")
        Me.btnremA.UseVisualStyleBackColor = True
        '
        'btnadda
        '
        Me.btnadda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnadda.Location = New System.Drawing.Point(4, 99)
        Me.btnadda.Name = "btnadda"
        Me.btnadda.Size = New System.Drawing.Size(35, 19)
        Me.btnadda.TabIndex = 44
        Me.btnadda.Text = "<<<"
        Me.ToolTip1.SetToolTip(Me.btnadda, "Add value to the grid")
        Me.btnadda.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(41, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(295, 15)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Column Values. Click on Get Vals to populate"
        '
        'comvals1
        '
        Me.comvals1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comvals1.BackColor = System.Drawing.SystemColors.Control
        Me.comvals1.Cursor = System.Windows.Forms.Cursors.Default
        Me.comvals1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comvals1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comvals1.Location = New System.Drawing.Point(131, 307)
        Me.comvals1.Name = "comvals1"
        Me.comvals1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comvals1.Size = New System.Drawing.Size(62, 25)
        Me.comvals1.TabIndex = 42
        Me.comvals1.TabStop = False
        Me.comvals1.Text = "Ext Vals"
        Me.ToolTip1.SetToolTip(Me.comvals1, "Extended dialog for getting column values")
        Me.comvals1.UseVisualStyleBackColor = True
        '
        'comvals0
        '
        Me.comvals0.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comvals0.BackColor = System.Drawing.SystemColors.Control
        Me.comvals0.Cursor = System.Windows.Forms.Cursors.Default
        Me.comvals0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comvals0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comvals0.Location = New System.Drawing.Point(44, 307)
        Me.comvals0.Name = "comvals0"
        Me.comvals0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comvals0.Size = New System.Drawing.Size(66, 25)
        Me.comvals0.TabIndex = 41
        Me.comvals0.TabStop = False
        Me.comvals0.Text = "Get Vals"
        Me.ToolTip1.SetToolTip(Me.comvals0, "Get existing values of the column")
        Me.comvals0.UseVisualStyleBackColor = True
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg1})
        Me.statmsg.Location = New System.Drawing.Point(0, 403)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(736, 22)
        Me.statmsg.TabIndex = 43
        Me.statmsg.Text = "StatusStrip1"
        '
        'statmsg1
        '
        Me.statmsg1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.statmsg1.Name = "statmsg1"
        Me.statmsg1.Size = New System.Drawing.Size(721, 17)
        Me.statmsg1.Spring = True
        Me.statmsg1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comabort
        '
        Me.comabort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comabort.Enabled = False
        Me.comabort.Location = New System.Drawing.Point(303, 372)
        Me.comabort.Name = "comabort"
        Me.comabort.Size = New System.Drawing.Size(55, 25)
        Me.comabort.TabIndex = 44
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EdirToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(736, 24)
        Me.MenuStrip1.TabIndex = 45
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'EdirToolStripMenuItem
        '
        Me.EdirToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mena, Me.men, Me.mene})
        Me.EdirToolStripMenuItem.Name = "EdirToolStripMenuItem"
        Me.EdirToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EdirToolStripMenuItem.Text = "Edit"
        '
        'mena
        '
        Me.mena.Name = "mena"
        Me.mena.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.mena.Size = New System.Drawing.Size(154, 22)
        Me.mena.Text = "Add row"
        '
        'men
        '
        Me.men.Name = "men"
        Me.men.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.men.Size = New System.Drawing.Size(154, 22)
        Me.men.Text = "Delete row"
        '
        'mene
        '
        Me.mene.Name = "mene"
        Me.mene.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.mene.Size = New System.Drawing.Size(154, 22)
        Me.mene.Text = "Edit row"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpToolStripMenuItem1})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'HelpToolStripMenuItem1
        '
        Me.HelpToolStripMenuItem1.Name = "HelpToolStripMenuItem1"
        Me.HelpToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.HelpToolStripMenuItem1.Size = New System.Drawing.Size(118, 22)
        Me.HelpToolStripMenuItem1.Text = "Help"
        '
        'chkdup
        '
        Me.chkdup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkdup.AutoSize = True
        Me.chkdup.Location = New System.Drawing.Point(409, 377)
        Me.chkdup.Name = "chkdup"
        Me.chkdup.Size = New System.Drawing.Size(139, 17)
        Me.chkdup.TabIndex = 46
        Me.chkdup.Text = "Retain Duplicate values"
        Me.chkdup.UseVisualStyleBackColor = True
        '
        'dbawherein
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(736, 425)
        Me.Controls.Add(Me.chkdup)
        Me.Controls.Add(Me.comabort)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.comaddrow)
        Me.Controls.Add(Me.sc)
        Me.Controls.Add(Me.comcan)
        Me.Controls.Add(Me.comsave)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "dbawherein"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Build IN Clause"
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xg_cmr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.Panel1.PerformLayout()
        Me.sc.Panel2.ResumeLayout(False)
        Me.sc.Panel2.PerformLayout()
        CType(Me.sc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc.ResumeLayout(False)
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents comed As System.Windows.Forms.Button
    Friend WithEvents comremove As System.Windows.Forms.Button
    Public WithEvents comdelrow As System.Windows.Forms.Button
    Public WithEvents comaddrow As System.Windows.Forms.Button
    Friend WithEvents comadd As System.Windows.Forms.Button
    Friend WithEvents lstvals As System.Windows.Forms.ListBox
    Friend WithEvents comsave As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
    Friend WithEvents sc As System.Windows.Forms.SplitContainer
    Public WithEvents comvals0 As System.Windows.Forms.Button
    Public WithEvents comvals1 As System.Windows.Forms.Button
    Friend WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents statmsg1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents comabort As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EdirToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mena As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents men As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mene As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnremA As System.Windows.Forms.Button
    Friend WithEvents btnadda As System.Windows.Forms.Button
    Public WithEvents btnpaste As System.Windows.Forms.Button
    Public WithEvents btnclear As System.Windows.Forms.Button
    Public WithEvents btnclearG As System.Windows.Forms.Button
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents xg As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate2 As Xceed.Grid.DataRow
    Private WithEvents xg_cmr As Xceed.Grid.ColumnManagerRow
    Friend WithEvents HelpToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkdup As System.Windows.Forms.CheckBox
End Class
