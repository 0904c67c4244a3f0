<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaenv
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
    Public WithEvents lvenv As System.Windows.Forms.ListView
    Friend WithEvents colname As System.Windows.Forms.ColumnHeader
    Friend WithEvents colvalue As System.Windows.Forms.ColumnHeader
    Public WithEvents comclose As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lvenv = New System.Windows.Forms.ListView
        Me.colname = New System.Windows.Forms.ColumnHeader
        Me.colvalue = New System.Windows.Forms.ColumnHeader
        Me.comclose = New System.Windows.Forms.Button
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvenv
        '
        Me.lvenv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvenv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colname, Me.colvalue})
        Me.lvenv.FullRowSelect = True
        Me.lvenv.Location = New System.Drawing.Point(8, 8)
        Me.lvenv.Name = "lvenv"
        Me.lvenv.Size = New System.Drawing.Size(584, 348)
        Me.lvenv.TabIndex = 0
        Me.lvenv.View = System.Windows.Forms.View.Details
        Me.colname.Text = "Variable"
        Me.colname.Width = 180
        Me.colvalue.Text = "Value"
        Me.colvalue.Width = 380
        '
        'comclose
        '
        Me.comclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comclose.Location = New System.Drawing.Point(517, 362)
        Me.comclose.Name = "comclose"
        Me.comclose.Size = New System.Drawing.Size(75, 25)
        Me.comclose.TabIndex = 1
        Me.comclose.Text = "Close"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 394)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(600, 22)
        Me.statmsg.TabIndex = 2
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'dbaenv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.comclose
        Me.ClientSize = New System.Drawing.Size(600, 416)
        Me.Controls.Add(Me.lvenv)
        Me.Controls.Add(Me.comclose)
        Me.Controls.Add(Me.statmsg)
        Me.MinimizeBox = False
        Me.Name = "dbaenv"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Environment Variables"
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
