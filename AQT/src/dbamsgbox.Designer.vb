<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbamsgbox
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ts = New System.Windows.Forms.ToolStrip
        Me.mencopyt = New System.Windows.Forms.ToolStripButton
        Me.mencopysql = New System.Windows.Forms.ToolStripButton
        Me.mensave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.menfont = New System.Windows.Forms.ToolStripButton
        Me.menhex = New System.Windows.Forms.ToolStripButton
        Me.menxml = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.menwrapt = New System.Windows.Forms.ToolStripButton
        Me.mencr = New System.Windows.Forms.ToolStripButton
        Me.menclose = New System.Windows.Forms.ToolStripButton
        Me.txtmsg = New System.Windows.Forms.TextBox
        Me.lblmsg = New System.Windows.Forms.Label
        Me.ts.SuspendLayout()
        Me.SuspendLayout()
        '
        'ts
        '
        Me.ts.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mencopyt, Me.mencopysql, Me.mensave, Me.ToolStripSeparator1, Me.menfont, Me.menhex, Me.menxml, Me.ToolStripSeparator2, Me.menclose, Me.menwrapt, Me.mencr})
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(624, 25)
        Me.ts.TabIndex = 0
        '
        'mencopyt
        '
        Me.mencopyt.Name = "mencopyt"
        Me.mencopyt.Text = "Copy"
        Me.mencopyt.ToolTipText = "Copy the text (or the selected part of it)"
        '
        'mencopysql
        '
        Me.mencopysql.Name = "mencopysql"
        Me.mencopysql.Text = "To SQL Window"
        Me.mencopysql.ToolTipText = "Put the text in a SQL window"
        '
        'mensave
        '
        Me.mensave.Name = "mensave"
        Me.mensave.Text = "Save"
        Me.mensave.ToolTipText = "Save the text to a file"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        '
        'menfont
        '
        Me.menfont.Name = "menfont"
        Me.menfont.Text = "Font"
        '
        'menhex
        '
        Me.menhex.CheckOnClick = True
        Me.menhex.Name = "menhex"
        Me.menhex.Text = "Hex"
        Me.menhex.ToolTipText = "Show the text in hex"
        '
        'menxml
        '
        Me.menxml.CheckOnClick = True
        Me.menxml.Name = "menxml"
        Me.menxml.Text = "XML"
        Me.menxml.ToolTipText = "Show the text as indented XML"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'menwrapt
        '
        Me.menwrapt.CheckOnClick = True
        Me.menwrapt.Name = "menwrapt"
        Me.menwrapt.Text = "Wrap"
        Me.menwrapt.ToolTipText = "Wrap long lines"
        '
        'mencr
        '
        Me.mencr.CheckOnClick = True
        Me.mencr.Name = "mencr"
        Me.mencr.Text = "One Line"
        Me.mencr.ToolTipText = "Show the text without its line breaks"
        '
        'menclose
        '
        Me.menclose.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.menclose.Name = "menclose"
        Me.menclose.Text = "Close"
        '
        'txtmsg
        '
        Me.txtmsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtmsg.Location = New System.Drawing.Point(0, 25)
        Me.txtmsg.MaxLength = 0
        Me.txtmsg.Multiline = True
        Me.txtmsg.Name = "txtmsg"
        Me.txtmsg.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtmsg.Size = New System.Drawing.Size(624, 356)
        Me.txtmsg.TabIndex = 1
        Me.txtmsg.WordWrap = False
        '
        'lblmsg
        '
        Me.lblmsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmsg.Location = New System.Drawing.Point(0, 25)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Padding = New System.Windows.Forms.Padding(10)
        Me.lblmsg.Size = New System.Drawing.Size(624, 356)
        Me.lblmsg.TabIndex = 2
        Me.lblmsg.Visible = False
        '
        'dbamsgbox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(624, 381)
        Me.Controls.Add(Me.txtmsg)
        Me.Controls.Add(Me.lblmsg)
        Me.Controls.Add(Me.ts)
        Me.MinimizeBox = False
        Me.Name = "dbamsgbox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Advanced Query Tool"
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents mencopyt As System.Windows.Forms.ToolStripButton
    Friend WithEvents mencopysql As System.Windows.Forms.ToolStripButton
    Friend WithEvents mensave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menfont As System.Windows.Forms.ToolStripButton
    Friend WithEvents menhex As System.Windows.Forms.ToolStripButton
    Friend WithEvents menxml As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menwrapt As System.Windows.Forms.ToolStripButton
    Friend WithEvents mencr As System.Windows.Forms.ToolStripButton
    Friend WithEvents menclose As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtmsg As System.Windows.Forms.TextBox
    Friend WithEvents lblmsg As System.Windows.Forms.Label
End Class
