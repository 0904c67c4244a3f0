<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaexporthist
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
        Me.xgHist = New Xceed.Grid.GridControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnshowsql = New System.Windows.Forms.Button()
        Me.btnsql = New System.Windows.Forms.Button()
        Me.btnopen = New System.Windows.Forms.Button()
        Me.btngoto = New System.Windows.Forms.Button()
        Me.comexit = New System.Windows.Forms.Button()
        Me.btnsamp = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menopen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensaveas = New System.Windows.Forms.ToolStripMenuItem()
        Me.menpurge = New System.Windows.Forms.ToolStripMenuItem()
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menselall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendelsel = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menref = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensql = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtfilter = New System.Windows.Forms.TextBox()
        Me.cmbjob = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        CType(Me.xgHist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'xgHist
        '
        Me.xgHist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xgHist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgHist.Location = New System.Drawing.Point(0, 0)
        Me.xgHist.Name = "xgHist"
        Me.xgHist.SingleClickEdit = True
        Me.xgHist.Size = New System.Drawing.Size(903, 405)
        Me.xgHist.TabIndex = 5
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.btnshowsql)
        Me.Panel1.Controls.Add(Me.btnsql)
        Me.Panel1.Controls.Add(Me.btnopen)
        Me.Panel1.Controls.Add(Me.btngoto)
        Me.Panel1.Controls.Add(Me.comexit)
        Me.Panel1.Controls.Add(Me.btnsamp)
        Me.Panel1.Location = New System.Drawing.Point(15, 473)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(908, 41)
        Me.Panel1.TabIndex = 7
        '
        'btnshowsql
        '
        Me.btnshowsql.BackColor = System.Drawing.SystemColors.Control
        Me.btnshowsql.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnshowsql.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnshowsql.Location = New System.Drawing.Point(576, 9)
        Me.btnshowsql.Name = "btnshowsql"
        Me.btnshowsql.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnshowsql.Size = New System.Drawing.Size(116, 25)
        Me.btnshowsql.TabIndex = 7
        Me.btnshowsql.Text = "Show Query SQL"
        Me.btnshowsql.UseVisualStyleBackColor = True
        '
        'btnsql
        '
        Me.btnsql.BackColor = System.Drawing.SystemColors.Control
        Me.btnsql.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnsql.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnsql.Location = New System.Drawing.Point(269, 9)
        Me.btnsql.Name = "btnsql"
        Me.btnsql.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnsql.Size = New System.Drawing.Size(138, 25)
        Me.btnsql.TabIndex = 6
        Me.btnsql.Text = "Open in SQL window"
        Me.btnsql.UseVisualStyleBackColor = True
        Me.btnsql.Visible = False
        '
        'btnopen
        '
        Me.btnopen.BackColor = System.Drawing.SystemColors.Control
        Me.btnopen.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnopen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnopen.Location = New System.Drawing.Point(163, 9)
        Me.btnopen.Name = "btnopen"
        Me.btnopen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnopen.Size = New System.Drawing.Size(88, 25)
        Me.btnopen.TabIndex = 5
        Me.btnopen.Text = "Open File"
        Me.btnopen.UseVisualStyleBackColor = True
        '
        'btngoto
        '
        Me.btngoto.BackColor = System.Drawing.SystemColors.Control
        Me.btngoto.Cursor = System.Windows.Forms.Cursors.Default
        Me.btngoto.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btngoto.Location = New System.Drawing.Point(428, 9)
        Me.btngoto.Name = "btngoto"
        Me.btngoto.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btngoto.Size = New System.Drawing.Size(132, 25)
        Me.btngoto.TabIndex = 4
        Me.btngoto.Text = "Goto File Directory"
        Me.btngoto.UseVisualStyleBackColor = True
        '
        'comexit
        '
        Me.comexit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comexit.BackColor = System.Drawing.SystemColors.Control
        Me.comexit.Cursor = System.Windows.Forms.Cursors.Default
        Me.comexit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comexit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexit.Location = New System.Drawing.Point(806, 9)
        Me.comexit.Name = "comexit"
        Me.comexit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comexit.Size = New System.Drawing.Size(89, 25)
        Me.comexit.TabIndex = 3
        Me.comexit.Text = "Close"
        Me.comexit.UseVisualStyleBackColor = True
        '
        'btnsamp
        '
        Me.btnsamp.BackColor = System.Drawing.SystemColors.Control
        Me.btnsamp.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnsamp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnsamp.Location = New System.Drawing.Point(16, 9)
        Me.btnsamp.Name = "btnsamp"
        Me.btnsamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnsamp.Size = New System.Drawing.Size(130, 25)
        Me.btnsamp.TabIndex = 0
        Me.btnsamp.Text = "Show Sample of File"
        Me.btnsamp.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(932, 24)
        Me.MenuStrip1.TabIndex = 8
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menopen, Me.mensaveas, Me.menpurge, Me.menclose})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'menopen
        '
        Me.menopen.Name = "menopen"
        Me.menopen.Size = New System.Drawing.Size(167, 22)
        Me.menopen.Text = "Open History File"
        '
        'mensaveas
        '
        Me.mensaveas.Name = "mensaveas"
        Me.mensaveas.Size = New System.Drawing.Size(167, 22)
        Me.mensaveas.Text = "Save as ..."
        '
        'menpurge
        '
        Me.menpurge.Name = "menpurge"
        Me.menpurge.Size = New System.Drawing.Size(167, 22)
        Me.menpurge.Text = "Purge History File"
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(167, 22)
        Me.menclose.Text = "Close"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselall, Me.mendelsel})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(39, 20)
        Me.EditToolStripMenuItem.Text = "Edit"
        '
        'menselall
        '
        Me.menselall.Name = "menselall"
        Me.menselall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menselall.Size = New System.Drawing.Size(191, 22)
        Me.menselall.Text = "Select All"
        '
        'mendelsel
        '
        Me.mendelsel.Name = "mendelsel"
        Me.mendelsel.Size = New System.Drawing.Size(191, 22)
        Me.mendelsel.Text = "Delete selected entries"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menref, Me.mensql})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'menref
        '
        Me.menref.Name = "menref"
        Me.menref.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.menref.Size = New System.Drawing.Size(205, 22)
        Me.menref.Text = "Refresh"
        '
        'mensql
        '
        Me.mensql.Name = "mensql"
        Me.mensql.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mensql.Size = New System.Drawing.Size(205, 22)
        Me.mensql.Text = "Show Query SQL"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.xgHist)
        Me.Panel2.Location = New System.Drawing.Point(15, 60)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(905, 407)
        Me.Panel2.TabIndex = 9
        '
        'txtfilter
        '
        Me.txtfilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtfilter.Location = New System.Drawing.Point(783, 34)
        Me.txtfilter.Name = "txtfilter"
        Me.txtfilter.Size = New System.Drawing.Size(137, 20)
        Me.txtfilter.TabIndex = 10
        '
        'cmbjob
        '
        Me.cmbjob.FormattingEnabled = True
        Me.cmbjob.Location = New System.Drawing.Point(88, 32)
        Me.cmbjob.Name = "cmbjob"
        Me.cmbjob.Size = New System.Drawing.Size(190, 21)
        Me.cmbjob.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 14)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Select Job"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(739, 36)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 14)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Filter"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 527)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(932, 22)
        Me.StatusStrip1.TabIndex = 14
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(917, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbaexporthist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(932, 549)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbjob)
        Me.Controls.Add(Me.txtfilter)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "dbaexporthist"
        Me.Text = "Export History"
        CType(Me.xgHist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents xgHist As Xceed.Grid.GridControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents comexit As System.Windows.Forms.Button
    Public WithEvents btnsamp As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents btngoto As System.Windows.Forms.Button
    Public WithEvents btnopen As System.Windows.Forms.Button
    Public WithEvents btnsql As System.Windows.Forms.Button
    Friend WithEvents txtfilter As System.Windows.Forms.TextBox
    Friend WithEvents cmbjob As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menopen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menpurge As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mensaveas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mensql As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menref As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents btnshowsql As System.Windows.Forms.Button
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mendelsel As System.Windows.Forms.ToolStripMenuItem
End Class
