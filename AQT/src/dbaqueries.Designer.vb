<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaqueries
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
    Public WithEvents lvq As System.Windows.Forms.ListView
    Friend WithEvents coldb As System.Windows.Forms.ColumnHeader
    Friend WithEvents colid As System.Windows.Forms.ColumnHeader
    Friend WithEvents colstatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents colsql As System.Windows.Forms.ColumnHeader
    Public WithEvents comref As System.Windows.Forms.Button
    Public WithEvents comclose As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lvq = New System.Windows.Forms.ListView
        Me.coldb = New System.Windows.Forms.ColumnHeader
        Me.colid = New System.Windows.Forms.ColumnHeader
        Me.colstatus = New System.Windows.Forms.ColumnHeader
        Me.colsql = New System.Windows.Forms.ColumnHeader
        Me.comref = New System.Windows.Forms.Button
        Me.comclose = New System.Windows.Forms.Button
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'lvq
        '
        Me.lvq.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvq.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.coldb, Me.colid, Me.colstatus, Me.colsql})
        Me.lvq.FullRowSelect = True
        Me.lvq.Location = New System.Drawing.Point(8, 8)
        Me.lvq.Name = "lvq"
        Me.lvq.Size = New System.Drawing.Size(584, 348)
        Me.lvq.TabIndex = 0
        Me.lvq.View = System.Windows.Forms.View.Details
        Me.coldb.Text = "Database"
        Me.coldb.Width = 120
        Me.colid.Text = "Query"
        Me.colid.Width = 50
        Me.colstatus.Text = "Status"
        Me.colstatus.Width = 80
        Me.colsql.Text = "SQL"
        Me.colsql.Width = 310
        '
        'comref
        '
        Me.comref.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comref.Location = New System.Drawing.Point(436, 362)
        Me.comref.Name = "comref"
        Me.comref.Size = New System.Drawing.Size(75, 25)
        Me.comref.TabIndex = 3
        Me.comref.Text = "Refresh"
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
        'dbaqueries
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.comclose
        Me.ClientSize = New System.Drawing.Size(600, 416)
        Me.Controls.Add(Me.lvq)
        Me.Controls.Add(Me.comref)
        Me.Controls.Add(Me.comclose)
        Me.Controls.Add(Me.statmsg)
        Me.Name = "dbaqueries"
        Me.Text = "Active Queries"
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
