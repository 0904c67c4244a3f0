<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaguitab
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
        Me.components = New System.ComponentModel.Container
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.cmtab = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menselall = New System.Windows.Forms.ToolStripMenuItem
        Me.menselnone = New System.Windows.Forms.ToolStripMenuItem
        Me.menremove = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1.SuspendLayout()
        Me.cmtab.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.ContextMenuStrip = Me.cmtab
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 0
        '
        'Panel2
        '
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(150, 10)
        Me.Panel2.TabIndex = 0
        '
        'cmtab
        '
        Me.cmtab.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselall, Me.menselnone, Me.menremove})
        Me.cmtab.Name = "cmtab"
        '
        'menselall
        '
        Me.menselall.Name = "menselall"
        Me.menselall.Text = "Select All Columns"
        '
        'menselnone
        '
        Me.menselnone.Name = "menselnone"
        Me.menselnone.Text = "Select No Columns"
        '
        'menremove
        '
        Me.menremove.Name = "menremove"
        Me.menremove.Text = "Remove Table from Query"
        '
        'dbaguitab
        '
        Me.ClientSize = New System.Drawing.Size(160, 180)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbaguitab"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Panel1.ResumeLayout(False)
        Me.cmtab.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cmtab As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menselall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselnone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menremove As System.Windows.Forms.ToolStripMenuItem
End Class
