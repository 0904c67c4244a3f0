<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbamonflags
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
    Public WithEvents comhelp As System.Windows.Forms.Button
    Public WithEvents comclose As System.Windows.Forms.Button
    Public WithEvents comref As System.Windows.Forms.Button
    Public WithEvents comupd As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Public WithEvents chksort As System.Windows.Forms.CheckBox
    Public WithEvents chklock As System.Windows.Forms.CheckBox
    Public WithEvents chkbp As System.Windows.Forms.CheckBox
    Public WithEvents chktab As System.Windows.Forms.CheckBox
    Public WithEvents chkstmt As System.Windows.Forms.CheckBox
    Public WithEvents chkuow As System.Windows.Forms.CheckBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.comhelp = New System.Windows.Forms.Button
        Me.comclose = New System.Windows.Forms.Button
        Me.comref = New System.Windows.Forms.Button
        Me.comupd = New System.Windows.Forms.Button
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.chksort = New System.Windows.Forms.CheckBox
        Me.chklock = New System.Windows.Forms.CheckBox
        Me.chkbp = New System.Windows.Forms.CheckBox
        Me.chktab = New System.Windows.Forms.CheckBox
        Me.chkstmt = New System.Windows.Forms.CheckBox
        Me.chkuow = New System.Windows.Forms.CheckBox
        Me.chktstamp = New System.Windows.Forms.CheckBox
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'comhelp
        '
        Me.comhelp.BackColor = System.Drawing.SystemColors.Control
        Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhelp.Location = New System.Drawing.Point(272, 193)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhelp.Size = New System.Drawing.Size(73, 25)
        Me.comhelp.TabIndex = 10
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = True
        '
        'comclose
        '
        Me.comclose.BackColor = System.Drawing.SystemColors.Control
        Me.comclose.Cursor = System.Windows.Forms.Cursors.Default
        Me.comclose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comclose.Location = New System.Drawing.Point(400, 193)
        Me.comclose.Name = "comclose"
        Me.comclose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comclose.Size = New System.Drawing.Size(73, 25)
        Me.comclose.TabIndex = 9
        Me.comclose.Text = "Close"
        Me.comclose.UseVisualStyleBackColor = True
        '
        'comref
        '
        Me.comref.BackColor = System.Drawing.SystemColors.Control
        Me.comref.Cursor = System.Windows.Forms.Cursors.Default
        Me.comref.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comref.Location = New System.Drawing.Point(144, 193)
        Me.comref.Name = "comref"
        Me.comref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comref.Size = New System.Drawing.Size(73, 25)
        Me.comref.TabIndex = 8
        Me.comref.Text = "Refresh"
        Me.comref.UseVisualStyleBackColor = True
        '
        'comupd
        '
        Me.comupd.BackColor = System.Drawing.SystemColors.Control
        Me.comupd.Cursor = System.Windows.Forms.Cursors.Default
        Me.comupd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comupd.Location = New System.Drawing.Point(16, 193)
        Me.comupd.Name = "comupd"
        Me.comupd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comupd.Size = New System.Drawing.Size(73, 25)
        Me.comupd.TabIndex = 7
        Me.comupd.Text = "Update"
        Me.comupd.UseVisualStyleBackColor = True
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 233)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(495, 22)
        Me.statmsg.TabIndex = 6
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'chksort
        '
        Me.chksort.BackColor = System.Drawing.SystemColors.Control
        Me.chksort.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksort.Location = New System.Drawing.Point(16, 136)
        Me.chksort.Name = "chksort"
        Me.chksort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksort.Size = New System.Drawing.Size(97, 17)
        Me.chksort.TabIndex = 5
        Me.chksort.Text = "Sort"
        Me.chksort.UseVisualStyleBackColor = False
        '
        'chklock
        '
        Me.chklock.BackColor = System.Drawing.SystemColors.Control
        Me.chklock.Cursor = System.Windows.Forms.Cursors.Default
        Me.chklock.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chklock.Location = New System.Drawing.Point(16, 112)
        Me.chklock.Name = "chklock"
        Me.chklock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chklock.Size = New System.Drawing.Size(105, 17)
        Me.chklock.TabIndex = 4
        Me.chklock.Text = "Lock"
        Me.chklock.UseVisualStyleBackColor = False
        '
        'chkbp
        '
        Me.chkbp.BackColor = System.Drawing.SystemColors.Control
        Me.chkbp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkbp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkbp.Location = New System.Drawing.Point(16, 88)
        Me.chkbp.Name = "chkbp"
        Me.chkbp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkbp.Size = New System.Drawing.Size(113, 17)
        Me.chkbp.TabIndex = 3
        Me.chkbp.Text = "Bufferpool"
        Me.chkbp.UseVisualStyleBackColor = False
        '
        'chktab
        '
        Me.chktab.BackColor = System.Drawing.SystemColors.Control
        Me.chktab.Cursor = System.Windows.Forms.Cursors.Default
        Me.chktab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chktab.Location = New System.Drawing.Point(16, 64)
        Me.chktab.Name = "chktab"
        Me.chktab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chktab.Size = New System.Drawing.Size(105, 17)
        Me.chktab.TabIndex = 2
        Me.chktab.Text = "Table"
        Me.chktab.UseVisualStyleBackColor = False
        '
        'chkstmt
        '
        Me.chkstmt.BackColor = System.Drawing.SystemColors.Control
        Me.chkstmt.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkstmt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkstmt.Location = New System.Drawing.Point(16, 40)
        Me.chkstmt.Name = "chkstmt"
        Me.chkstmt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkstmt.Size = New System.Drawing.Size(105, 17)
        Me.chkstmt.TabIndex = 1
        Me.chkstmt.Text = "Statement"
        Me.chkstmt.UseVisualStyleBackColor = False
        '
        'chkuow
        '
        Me.chkuow.BackColor = System.Drawing.SystemColors.Control
        Me.chkuow.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkuow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkuow.Location = New System.Drawing.Point(16, 16)
        Me.chkuow.Name = "chkuow"
        Me.chkuow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkuow.Size = New System.Drawing.Size(97, 17)
        Me.chkuow.TabIndex = 0
        Me.chkuow.Text = "UOW"
        Me.chkuow.UseVisualStyleBackColor = False
        '
        'chktstamp
        '
        Me.chktstamp.BackColor = System.Drawing.SystemColors.Control
        Me.chktstamp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chktstamp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chktstamp.Location = New System.Drawing.Point(16, 165)
        Me.chktstamp.Name = "chktstamp"
        Me.chktstamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chktstamp.Size = New System.Drawing.Size(97, 17)
        Me.chktstamp.TabIndex = 11
        Me.chktstamp.Text = "Timestamp"
        Me.chktstamp.UseVisualStyleBackColor = False
        '
        'dbamonflags
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(495, 255)
        Me.Controls.Add(Me.chktstamp)
        Me.Controls.Add(Me.comhelp)
        Me.Controls.Add(Me.comclose)
        Me.Controls.Add(Me.comref)
        Me.Controls.Add(Me.comupd)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.chksort)
        Me.Controls.Add(Me.chklock)
        Me.Controls.Add(Me.chkbp)
        Me.Controls.Add(Me.chktab)
        Me.Controls.Add(Me.chkstmt)
        Me.Controls.Add(Me.chkuow)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbamonflags"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DB2 Monitor Switches"
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents chktstamp As System.Windows.Forms.CheckBox
#End Region
End Class
