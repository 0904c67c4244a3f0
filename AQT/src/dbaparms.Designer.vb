<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaparms
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Public WithEvents pnlparms As System.Windows.Forms.Panel
    Public WithEvents comok As System.Windows.Forms.Button
    Public WithEvents comcan As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.pnlparms = New System.Windows.Forms.Panel
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlparms
        '
        Me.pnlparms.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlparms.AutoScroll = True
        Me.pnlparms.Location = New System.Drawing.Point(8, 8)
        Me.pnlparms.Name = "pnlparms"
        Me.pnlparms.Size = New System.Drawing.Size(528, 220)
        Me.pnlparms.TabIndex = 0
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comok.Location = New System.Drawing.Point(380, 234)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 25)
        Me.comok.TabIndex = 1
        Me.comok.Text = "OK"
        '
        'comcan
        '
        Me.comcan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(461, 234)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 25)
        Me.comcan.TabIndex = 2
        Me.comcan.Text = "Cancel"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 266)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(544, 22)
        Me.statmsg.TabIndex = 3
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'dbaparms
        '
        Me.AcceptButton = Me.comok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(544, 288)
        Me.Controls.Add(Me.pnlparms)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.Controls.Add(Me.statmsg)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbaparms"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Query Parameters"
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
