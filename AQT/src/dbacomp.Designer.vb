<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbacomp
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
        Me.pnltop = New System.Windows.Forms.Panel
        Me._optcomp_0 = New System.Windows.Forms.RadioButton
        Me._optcomp_1 = New System.Windows.Forms.RadioButton
        Me.comcopy = New System.Windows.Forms.Button
        Me.comclose = New System.Windows.Forms.Button
        Me.lvcomp = New System.Windows.Forms.ListView
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnltop.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnltop
        '
        Me.pnltop.Controls.Add(Me._optcomp_0)
        Me.pnltop.Controls.Add(Me._optcomp_1)
        Me.pnltop.Controls.Add(Me.comcopy)
        Me.pnltop.Controls.Add(Me.comclose)
        Me.pnltop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnltop.Name = "pnltop"
        Me.pnltop.Size = New System.Drawing.Size(760, 34)
        Me.pnltop.TabIndex = 0
        '
        '_optcomp_0
        '
        Me._optcomp_0.Location = New System.Drawing.Point(8, 8)
        Me._optcomp_0.Name = "_optcomp_0"
        Me._optcomp_0.Size = New System.Drawing.Size(120, 20)
        Me._optcomp_0.TabIndex = 0
        Me._optcomp_0.Text = "Column Number"
        '
        '_optcomp_1
        '
        Me._optcomp_1.Location = New System.Drawing.Point(132, 8)
        Me._optcomp_1.Name = "_optcomp_1"
        Me._optcomp_1.Size = New System.Drawing.Size(120, 20)
        Me._optcomp_1.TabIndex = 1
        Me._optcomp_1.Text = "Column Name"
        '
        'comcopy
        '
        Me.comcopy.Location = New System.Drawing.Point(560, 5)
        Me.comcopy.Name = "comcopy"
        Me.comcopy.Size = New System.Drawing.Size(90, 24)
        Me.comcopy.TabIndex = 2
        Me.comcopy.Text = "Copy"
        '
        'comclose
        '
        Me.comclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comclose.Location = New System.Drawing.Point(660, 5)
        Me.comclose.Name = "comclose"
        Me.comclose.Size = New System.Drawing.Size(90, 24)
        Me.comclose.TabIndex = 3
        Me.comclose.Text = "Close"
        '
        'lvcomp
        '
        Me.lvcomp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvcomp.FullRowSelect = True
        Me.lvcomp.GridLines = True
        Me.lvcomp.Name = "lvcomp"
        Me.lvcomp.TabIndex = 1
        Me.lvcomp.View = System.Windows.Forms.View.Details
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
        'dbacomp
        '
        Me.CancelButton = Me.comclose
        Me.ClientSize = New System.Drawing.Size(760, 420)
        Me.Controls.Add(Me.lvcomp)
        Me.Controls.Add(Me.pnltop)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "dbacomp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compare Tables"
        Me.pnltop.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnltop As System.Windows.Forms.Panel
    Friend WithEvents _optcomp_0 As System.Windows.Forms.RadioButton
    Friend WithEvents _optcomp_1 As System.Windows.Forms.RadioButton
    Friend WithEvents comcopy As System.Windows.Forms.Button
    Friend WithEvents comclose As System.Windows.Forms.Button
    Friend WithEvents lvcomp As System.Windows.Forms.ListView
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
End Class
