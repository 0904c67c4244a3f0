<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dbafavorg
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer
    Public WithEvents txtquery As System.Windows.Forms.TextBox
    Public WithEvents txtname As System.Windows.Forms.TextBox
    Public WithEvents txtdesc As System.Windows.Forms.TextBox
    Public WithEvents txttype As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents FramePlus1 As System.Windows.Forms.GroupBox
    Public WithEvents btnMoveDown As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Public WithEvents btnMoveUp As System.Windows.Forms.Button
    Public WithEvents comrenf As System.Windows.Forms.Button
    Public WithEvents comdelf As System.Windows.Forms.Button
    Public WithEvents comnew As System.Windows.Forms.Button
    Public WithEvents comcan As System.Windows.Forms.Button
    Public WithEvents comok As System.Windows.Forms.Button
    Public WithEvents tv As System.Windows.Forms.TreeView
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents xx As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menexport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menimport As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents x As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menfile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkschema As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtq As System.Windows.Forms.TextBox
    Friend WithEvents chkdbs As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FramePlus1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtq = New System.Windows.Forms.TextBox()
        Me.chkschema = New System.Windows.Forms.CheckBox()
        Me.txtquery = New System.Windows.Forms.TextBox()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.txtdesc = New System.Windows.Forms.TextBox()
        Me.txttype = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnMoveDown = New System.Windows.Forms.Button()
        Me.statmsg = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnMoveUp = New System.Windows.Forms.Button()
        Me.comrenf = New System.Windows.Forms.Button()
        Me.comdelf = New System.Windows.Forms.Button()
        Me.comnew = New System.Windows.Forms.Button()
        Me.comcan = New System.Windows.Forms.Button()
        Me.comok = New System.Windows.Forms.Button()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.menfile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
        Me.xx = New System.Windows.Forms.ToolStripSeparator()
        Me.menexport = New System.Windows.Forms.ToolStripMenuItem()
        Me.menimport = New System.Windows.Forms.ToolStripMenuItem()
        Me.x = New System.Windows.Forms.ToolStripSeparator()
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
        Me.chkdbs = New System.Windows.Forms.CheckBox()
        Me.FramePlus1.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.SuspendLayout()
        '
        'FramePlus1
        '
        Me.FramePlus1.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus1.Controls.Add(Me.chkdbs)
        Me.FramePlus1.Controls.Add(Me.Label6)
        Me.FramePlus1.Controls.Add(Me.txtq)
        Me.FramePlus1.Controls.Add(Me.chkschema)
        Me.FramePlus1.Controls.Add(Me.txtquery)
        Me.FramePlus1.Controls.Add(Me.txtname)
        Me.FramePlus1.Controls.Add(Me.txtdesc)
        Me.FramePlus1.Controls.Add(Me.txttype)
        Me.FramePlus1.Controls.Add(Me.Label5)
        Me.FramePlus1.Controls.Add(Me.Label1)
        Me.FramePlus1.Controls.Add(Me.Label2)
        Me.FramePlus1.Controls.Add(Me.Label3)
        Me.FramePlus1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus1.Location = New System.Drawing.Point(288, 194)
        Me.FramePlus1.Name = "FramePlus1"
        Me.FramePlus1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus1.Size = New System.Drawing.Size(305, 257)
        Me.FramePlus1.TabIndex = 10
        Me.FramePlus1.TabStop = False
        Me.FramePlus1.Text = "Object Details"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(174, 167)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 13)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = "Query"
        '
        'txtq
        '
        Me.txtq.Enabled = False
        Me.txtq.Location = New System.Drawing.Point(231, 164)
        Me.txtq.Name = "txtq"
        Me.txtq.Size = New System.Drawing.Size(55, 20)
        Me.txtq.TabIndex = 20
        '
        'chkschema
        '
        Me.chkschema.AutoSize = True
        Me.chkschema.Enabled = False
        Me.chkschema.Location = New System.Drawing.Point(11, 166)
        Me.chkschema.Name = "chkschema"
        Me.chkschema.Size = New System.Drawing.Size(92, 17)
        Me.chkschema.TabIndex = 19
        Me.chkschema.Text = "Schema Entry"
        Me.chkschema.UseVisualStyleBackColor = True
        '
        'txtquery
        '
        Me.txtquery.AcceptsReturn = True
        Me.txtquery.BackColor = System.Drawing.SystemColors.Control
        Me.txtquery.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtquery.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtquery.Location = New System.Drawing.Point(8, 208)
        Me.txtquery.MaxLength = 0
        Me.txtquery.Multiline = True
        Me.txtquery.Name = "txtquery"
        Me.txtquery.ReadOnly = True
        Me.txtquery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtquery.Size = New System.Drawing.Size(278, 41)
        Me.txtquery.TabIndex = 18
        '
        'txtname
        '
        Me.txtname.AcceptsReturn = True
        Me.txtname.BackColor = System.Drawing.SystemColors.Control
        Me.txtname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtname.Location = New System.Drawing.Point(46, 21)
        Me.txtname.MaxLength = 0
        Me.txtname.Name = "txtname"
        Me.txtname.ReadOnly = True
        Me.txtname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtname.Size = New System.Drawing.Size(219, 20)
        Me.txtname.TabIndex = 13
        '
        'txtdesc
        '
        Me.txtdesc.AcceptsReturn = True
        Me.txtdesc.BackColor = System.Drawing.SystemColors.Window
        Me.txtdesc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdesc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdesc.Location = New System.Drawing.Point(46, 95)
        Me.txtdesc.MaxLength = 0
        Me.txtdesc.Name = "txtdesc"
        Me.txtdesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdesc.Size = New System.Drawing.Size(240, 20)
        Me.txtdesc.TabIndex = 12
        '
        'txttype
        '
        Me.txttype.AcceptsReturn = True
        Me.txttype.BackColor = System.Drawing.SystemColors.Control
        Me.txttype.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttype.Location = New System.Drawing.Point(46, 58)
        Me.txttype.MaxLength = 0
        Me.txttype.Name = "txttype"
        Me.txttype.ReadOnly = True
        Me.txttype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttype.Size = New System.Drawing.Size(178, 20)
        Me.txttype.TabIndex = 11
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 192)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(137, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Query"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(49, 17)
        Me.Label1.TabIndex = 16
        Me.Label1.Text = "Name"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(8, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(65, 17)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Desc"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(65, 17)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Type"
        '
        'btnMoveDown
        '
        Me.btnMoveDown.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoveDown.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMoveDown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveDown.Location = New System.Drawing.Point(400, 154)
        Me.btnMoveDown.Name = "btnMoveDown"
        Me.btnMoveDown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMoveDown.Size = New System.Drawing.Size(97, 25)
        Me.btnMoveDown.TabIndex = 8
        Me.btnMoveDown.Text = "Move Down"
        Me.btnMoveDown.UseVisualStyleBackColor = True
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 492)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(605, 22)
        Me.statmsg.TabIndex = 7
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'btnMoveUp
        '
        Me.btnMoveUp.BackColor = System.Drawing.SystemColors.Control
        Me.btnMoveUp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMoveUp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMoveUp.Location = New System.Drawing.Point(288, 154)
        Me.btnMoveUp.Name = "btnMoveUp"
        Me.btnMoveUp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMoveUp.Size = New System.Drawing.Size(97, 25)
        Me.btnMoveUp.TabIndex = 6
        Me.btnMoveUp.Text = "Move Up"
        Me.btnMoveUp.UseVisualStyleBackColor = True
        '
        'comrenf
        '
        Me.comrenf.BackColor = System.Drawing.SystemColors.Control
        Me.comrenf.Cursor = System.Windows.Forms.Cursors.Default
        Me.comrenf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comrenf.Location = New System.Drawing.Point(400, 34)
        Me.comrenf.Name = "comrenf"
        Me.comrenf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comrenf.Size = New System.Drawing.Size(89, 25)
        Me.comrenf.TabIndex = 5
        Me.comrenf.Text = "Rename Folder"
        Me.comrenf.UseVisualStyleBackColor = True
        '
        'comdelf
        '
        Me.comdelf.BackColor = System.Drawing.SystemColors.Control
        Me.comdelf.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdelf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdelf.Location = New System.Drawing.Point(288, 74)
        Me.comdelf.Name = "comdelf"
        Me.comdelf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdelf.Size = New System.Drawing.Size(97, 25)
        Me.comdelf.TabIndex = 4
        Me.comdelf.Text = "Delete Folder"
        Me.comdelf.UseVisualStyleBackColor = True
        '
        'comnew
        '
        Me.comnew.BackColor = System.Drawing.SystemColors.Control
        Me.comnew.Cursor = System.Windows.Forms.Cursors.Default
        Me.comnew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comnew.Location = New System.Drawing.Point(288, 34)
        Me.comnew.Name = "comnew"
        Me.comnew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comnew.Size = New System.Drawing.Size(97, 25)
        Me.comnew.TabIndex = 3
        Me.comnew.Text = "New folder"
        Me.comnew.UseVisualStyleBackColor = True
        '
        'comcan
        '
        Me.comcan.BackColor = System.Drawing.SystemColors.Control
        Me.comcan.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcan.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcan.Location = New System.Drawing.Point(520, 457)
        Me.comcan.Name = "comcan"
        Me.comcan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcan.Size = New System.Drawing.Size(73, 25)
        Me.comcan.TabIndex = 2
        Me.comcan.Text = "Cancel"
        Me.comcan.UseVisualStyleBackColor = True
        '
        'comok
        '
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(8, 458)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(73, 25)
        Me.comok.TabIndex = 1
        Me.comok.Text = "OK"
        Me.comok.UseVisualStyleBackColor = True
        '
        'tv
        '
        Me.tv.AllowDrop = True
        Me.tv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tv.HideSelection = False
        Me.tv.Indent = 6
        Me.tv.Location = New System.Drawing.Point(8, 34)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(273, 417)
        Me.tv.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(287, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(250, 36)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "You can drag / drop objects and folders to new locations, or move them with the b" & _
    "uttons below."
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfile})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(605, 24)
        Me.MainMenu1.TabIndex = 11
        '
        'menfile
        '
        Me.menfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mensave, Me.xx, Me.menexport, Me.menimport, Me.x, Me.menclose})
        Me.menfile.Name = "menfile"
        Me.menfile.Size = New System.Drawing.Size(37, 20)
        Me.menfile.Text = "&File"
        '
        'mensave
        '
        Me.mensave.Name = "mensave"
        Me.mensave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mensave.Size = New System.Drawing.Size(147, 22)
        Me.mensave.Text = "Save"
        '
        'xx
        '
        Me.xx.Name = "xx"
        Me.xx.Size = New System.Drawing.Size(144, 6)
        '
        'menexport
        '
        Me.menexport.Name = "menexport"
        Me.menexport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.menexport.Size = New System.Drawing.Size(147, 22)
        Me.menexport.Text = "&Export"
        '
        'menimport
        '
        Me.menimport.Name = "menimport"
        Me.menimport.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.menimport.Size = New System.Drawing.Size(147, 22)
        Me.menimport.Text = "&Import"
        '
        'x
        '
        Me.x.Name = "x"
        Me.x.Size = New System.Drawing.Size(144, 6)
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(147, 22)
        Me.menclose.Text = "&Close"
        '
        'chkdbs
        '
        Me.chkdbs.AutoSize = True
        Me.chkdbs.Location = New System.Drawing.Point(12, 126)
        Me.chkdbs.Name = "chkdbs"
        Me.chkdbs.Size = New System.Drawing.Size(133, 17)
        Me.chkdbs.TabIndex = 22
        Me.chkdbs.Text = "Show for all databases"
        Me.chkdbs.UseVisualStyleBackColor = True
        '
        'dbafavorg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(605, 514)
        Me.Controls.Add(Me.FramePlus1)
        Me.Controls.Add(Me.btnMoveDown)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.btnMoveUp)
        Me.Controls.Add(Me.comrenf)
        Me.Controls.Add(Me.comdelf)
        Me.Controls.Add(Me.comnew)
        Me.Controls.Add(Me.comcan)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 49)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbafavorg"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Organize Favorites"
        Me.FramePlus1.ResumeLayout(False)
        Me.FramePlus1.PerformLayout()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
