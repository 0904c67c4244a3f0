<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbasqlcase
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
        Me.pnlsubs = New System.Windows.Forms.Panel()
        Me.chkcase = New System.Windows.Forms.CheckBox()
        Me.cmbtab = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.comself = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cmbscol = New System.Windows.Forms.ComboBox()
        Me.cmbsfunc = New System.Windows.Forms.ComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.comhelp = New System.Windows.Forms.Button()
        Me.comabort = New System.Windows.Forms.Button()
        Me.comcan = New System.Windows.Forms.Button()
        Me.comsave = New System.Windows.Forms.Button()
        Me.xg = New Xceed.Grid.GridControl()
        Me.drt = New Xceed.Grid.DataRow()
        Me.txtsql = New System.Windows.Forms.TextBox()
        Me.txtelse = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnup = New System.Windows.Forms.Button()
        Me.btndown = New System.Windows.Forms.Button()
        Me.btndel = New System.Windows.Forms.Button()
        Me.pnlsubs.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlsubs
        '
        Me.pnlsubs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlsubs.BackColor = System.Drawing.SystemColors.Control
        Me.pnlsubs.Controls.Add(Me.chkcase)
        Me.pnlsubs.Controls.Add(Me.cmbtab)
        Me.pnlsubs.Controls.Add(Me.Label8)
        Me.pnlsubs.Controls.Add(Me.comself)
        Me.pnlsubs.Controls.Add(Me.Label10)
        Me.pnlsubs.Controls.Add(Me.Label9)
        Me.pnlsubs.Controls.Add(Me.cmbscol)
        Me.pnlsubs.Controls.Add(Me.cmbsfunc)
        Me.pnlsubs.Location = New System.Drawing.Point(12, 12)
        Me.pnlsubs.Name = "pnlsubs"
        Me.pnlsubs.Size = New System.Drawing.Size(683, 118)
        Me.pnlsubs.TabIndex = 47
        '
        'chkcase
        '
        Me.chkcase.AutoSize = True
        Me.chkcase.Location = New System.Drawing.Point(11, 7)
        Me.chkcase.Name = "chkcase"
        Me.chkcase.Size = New System.Drawing.Size(161, 17)
        Me.chkcase.TabIndex = 53
        Me.chkcase.Text = "Include a Column expression"
        Me.chkcase.UseVisualStyleBackColor = True
        '
        'cmbtab
        '
        Me.cmbtab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbtab.FormattingEnabled = True
        Me.cmbtab.Location = New System.Drawing.Point(61, 29)
        Me.cmbtab.MaxDropDownItems = 30
        Me.cmbtab.Name = "cmbtab"
        Me.cmbtab.Size = New System.Drawing.Size(330, 21)
        Me.cmbtab.TabIndex = 52
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(9, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(46, 20)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "Table"
        '
        'comself
        '
        Me.comself.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comself.Location = New System.Drawing.Point(397, 84)
        Me.comself.Name = "comself"
        Me.comself.Size = New System.Drawing.Size(29, 20)
        Me.comself.TabIndex = 45
        Me.comself.Text = "..."
        Me.comself.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.comself.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(9, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(50, 18)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Function"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(46, 20)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Column"
        '
        'cmbscol
        '
        Me.cmbscol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbscol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbscol.FormattingEnabled = True
        Me.cmbscol.Location = New System.Drawing.Point(61, 56)
        Me.cmbscol.MaxDropDownItems = 30
        Me.cmbscol.Name = "cmbscol"
        Me.cmbscol.Size = New System.Drawing.Size(330, 21)
        Me.cmbscol.TabIndex = 1
        '
        'cmbsfunc
        '
        Me.cmbsfunc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsfunc.FormattingEnabled = True
        Me.cmbsfunc.Location = New System.Drawing.Point(61, 83)
        Me.cmbsfunc.MaxDropDownItems = 20
        Me.cmbsfunc.Name = "cmbsfunc"
        Me.cmbsfunc.Size = New System.Drawing.Size(330, 21)
        Me.cmbsfunc.TabIndex = 2
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 488)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(710, 22)
        Me.StatusStrip1.TabIndex = 48
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statmsg
        '
        Me.statmsg.BackColor = System.Drawing.SystemColors.Control
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(695, 17)
        Me.statmsg.Spring = True
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'comhelp
        '
        Me.comhelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comhelp.Location = New System.Drawing.Point(521, 450)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.Size = New System.Drawing.Size(55, 25)
        Me.comhelp.TabIndex = 57
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = True
        '
        'comabort
        '
        Me.comabort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comabort.Enabled = False
        Me.comabort.Location = New System.Drawing.Point(134, 450)
        Me.comabort.Name = "comabort"
        Me.comabort.Size = New System.Drawing.Size(55, 25)
        Me.comabort.TabIndex = 56
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = True
        '
        'comcan
        '
        Me.comcan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comcan.Location = New System.Drawing.Point(640, 450)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(55, 25)
        Me.comcan.TabIndex = 55
        Me.comcan.Text = "Cancel"
        Me.comcan.UseVisualStyleBackColor = True
        '
        'comsave
        '
        Me.comsave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comsave.Location = New System.Drawing.Point(8, 450)
        Me.comsave.Name = "comsave"
        Me.comsave.Size = New System.Drawing.Size(55, 25)
        Me.comsave.TabIndex = 54
        Me.comsave.Text = "OK"
        Me.comsave.UseVisualStyleBackColor = True
        '
        'xg
        '
        Me.xg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xg.DataRowTemplate = Me.drt
        Me.xg.Location = New System.Drawing.Point(12, 140)
        Me.xg.Name = "GridControl1"
        Me.xg.Size = New System.Drawing.Size(683, 150)
        Me.xg.TabIndex = 0
        '
        'txtsql
        '
        Me.txtsql.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsql.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtsql.Location = New System.Drawing.Point(12, 349)
        Me.txtsql.Multiline = True
        Me.txtsql.Name = "txtsql"
        Me.txtsql.ReadOnly = True
        Me.txtsql.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtsql.Size = New System.Drawing.Size(683, 95)
        Me.txtsql.TabIndex = 58
        '
        'txtelse
        '
        Me.txtelse.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtelse.Location = New System.Drawing.Point(49, 320)
        Me.txtelse.Name = "txtelse"
        Me.txtelse.Size = New System.Drawing.Size(646, 20)
        Me.txtelse.TabIndex = 60
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 322)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 15)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Else"
        '
        'btnup
        '
        Me.btnup.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnup.Location = New System.Drawing.Point(110, 294)
        Me.btnup.Name = "btnup"
        Me.btnup.Size = New System.Drawing.Size(79, 20)
        Me.btnup.TabIndex = 62
        Me.btnup.Text = "Move Up"
        Me.btnup.UseVisualStyleBackColor = True
        '
        'btndown
        '
        Me.btndown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btndown.Location = New System.Drawing.Point(217, 294)
        Me.btndown.Name = "btndown"
        Me.btndown.Size = New System.Drawing.Size(79, 20)
        Me.btndown.TabIndex = 63
        Me.btndown.Text = "Move Down"
        Me.btndown.UseVisualStyleBackColor = True
        '
        'btndel
        '
        Me.btndel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btndel.Location = New System.Drawing.Point(13, 294)
        Me.btndel.Name = "btndel"
        Me.btndel.Size = New System.Drawing.Size(79, 20)
        Me.btndel.TabIndex = 64
        Me.btndel.Text = "Delete"
        Me.btndel.UseVisualStyleBackColor = True
        '
        'dbasqlcase
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(710, 510)
        Me.Controls.Add(Me.btndel)
        Me.Controls.Add(Me.btndown)
        Me.Controls.Add(Me.btnup)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtelse)
        Me.Controls.Add(Me.txtsql)
        Me.Controls.Add(Me.comhelp)
        Me.Controls.Add(Me.comabort)
        Me.Controls.Add(Me.comcan)
        Me.Controls.Add(Me.comsave)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.pnlsubs)
        Me.Controls.Add(Me.xg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "dbasqlcase"
        Me.Text = "Build CASE Expression"
        Me.pnlsubs.ResumeLayout(False)
        Me.pnlsubs.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.drt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlsubs As System.Windows.Forms.Panel
    Friend WithEvents comself As System.Windows.Forms.Button
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbscol As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsfunc As System.Windows.Forms.ComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents comhelp As System.Windows.Forms.Button
    Friend WithEvents comabort As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
    Friend WithEvents comsave As System.Windows.Forms.Button
    Private WithEvents xg As Xceed.Grid.GridControl
    Friend WithEvents txtsql As System.Windows.Forms.TextBox
    Friend WithEvents txtelse As System.Windows.Forms.TextBox
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbtab As System.Windows.Forms.ComboBox
    Friend WithEvents chkcase As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Private WithEvents drt As Xceed.Grid.DataRow
    Friend WithEvents btnup As System.Windows.Forms.Button
    Friend WithEvents btndown As System.Windows.Forms.Button
    Friend WithEvents btndel As System.Windows.Forms.Button
End Class
