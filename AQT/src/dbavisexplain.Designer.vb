<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbavisexplain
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
    Public WithEvents tvplan As System.Windows.Forms.TreeView
    Public WithEvents lvdet As System.Windows.Forms.ListView
    Friend WithEvents colprop As System.Windows.Forms.ColumnHeader
    Friend WithEvents colvalue As System.Windows.Forms.ColumnHeader
    Public WithEvents comclose As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tvplan = New System.Windows.Forms.TreeView
        Me.lvdet = New System.Windows.Forms.ListView
        Me.colprop = New System.Windows.Forms.ColumnHeader
        Me.colvalue = New System.Windows.Forms.ColumnHeader
        Me.comclose = New System.Windows.Forms.Button
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvplan
        '
        Me.tvplan.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tvplan.HideSelection = False
        Me.tvplan.Location = New System.Drawing.Point(8, 8)
        Me.tvplan.Name = "tvplan"
        Me.tvplan.Size = New System.Drawing.Size(424, 408)
        Me.tvplan.TabIndex = 0
        '
        'lvdet
        '
        Me.lvdet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvdet.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colprop, Me.colvalue})
        Me.lvdet.FullRowSelect = True
        Me.lvdet.Location = New System.Drawing.Point(440, 8)
        Me.lvdet.Name = "lvdet"
        Me.lvdet.Size = New System.Drawing.Size(352, 408)
        Me.lvdet.TabIndex = 1
        Me.lvdet.View = System.Windows.Forms.View.Details
        Me.colprop.Text = "Property"
        Me.colprop.Width = 120
        Me.colvalue.Text = "Value"
        Me.colvalue.Width = 220
        '
        'comclose
        '
        Me.comclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comclose.Location = New System.Drawing.Point(717, 422)
        Me.comclose.Name = "comclose"
        Me.comclose.Size = New System.Drawing.Size(75, 25)
        Me.comclose.TabIndex = 2
        Me.comclose.Text = "Close"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 454)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(800, 22)
        Me.statmsg.TabIndex = 3
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'dbavisexplain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(800, 476)
        Me.Controls.Add(Me.tvplan)
        Me.Controls.Add(Me.lvdet)
        Me.Controls.Add(Me.comclose)
        Me.Controls.Add(Me.statmsg)
        Me.Name = "dbavisexplain"
        Me.Text = "Visual Explain"
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
