<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbattip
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
        Me.lblmsg = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblmsg
        '
        Me.lblmsg.BackColor = System.Drawing.SystemColors.Info
        Me.lblmsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmsg.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Padding = New System.Windows.Forms.Padding(4)
        Me.lblmsg.TabIndex = 0
        '
        'dbattip
        '
        Me.ClientSize = New System.Drawing.Size(200, 120)
        Me.Controls.Add(Me.lblmsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "dbattip"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Tip"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents lblmsg As System.Windows.Forms.Label
End Class
