<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbarownew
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
        Me.pnlcols = New System.Windows.Forms.Panel
        Me.pnlbutt = New System.Windows.Forms.Panel
        Me.comok = New System.Windows.Forms.Button
        Me.comprev = New System.Windows.Forms.Button
        Me.comclose = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnlbutt.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlcols
        '
        Me.pnlcols.AutoScroll = True
        Me.pnlcols.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlcols.Name = "pnlcols"
        Me.pnlcols.TabIndex = 0
        '
        'pnlbutt
        '
        Me.pnlbutt.Controls.Add(Me.comok)
        Me.pnlbutt.Controls.Add(Me.comprev)
        Me.pnlbutt.Controls.Add(Me.comclose)
        Me.pnlbutt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlbutt.Name = "pnlbutt"
        Me.pnlbutt.Size = New System.Drawing.Size(620, 36)
        Me.pnlbutt.TabIndex = 1
        '
        'comok
        '
        Me.comok.Location = New System.Drawing.Point(8, 6)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(100, 24)
        Me.comok.TabIndex = 0
        '
        'comprev
        '
        Me.comprev.Location = New System.Drawing.Point(116, 6)
        Me.comprev.Name = "comprev"
        Me.comprev.Size = New System.Drawing.Size(100, 24)
        Me.comprev.TabIndex = 1
        Me.comprev.Text = "Preview SQL"
        '
        'comclose
        '
        Me.comclose.Location = New System.Drawing.Point(224, 6)
        Me.comclose.Name = "comclose"
        Me.comclose.Size = New System.Drawing.Size(100, 24)
        Me.comclose.TabIndex = 2
        Me.comclose.Text = "Close"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.TabIndex = 2
        '
        'statmsg
        '
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Spring = True
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbarownew
        '
        Me.ClientSize = New System.Drawing.Size(620, 420)
        Me.Controls.Add(Me.pnlcols)
        Me.Controls.Add(Me.pnlbutt)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "dbarownew"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.pnlbutt.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlcols As System.Windows.Forms.Panel
    Friend WithEvents pnlbutt As System.Windows.Forms.Panel
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents comprev As System.Windows.Forms.Button
    Friend WithEvents comclose As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
End Class
