<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaoraout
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
    Public WithEvents txtout As System.Windows.Forms.TextBox
    Public WithEvents comget As System.Windows.Forms.Button
    Public WithEvents comenable As System.Windows.Forms.Button
    Public WithEvents comclear As System.Windows.Forms.Button
    Public WithEvents comclose As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtout = New System.Windows.Forms.TextBox
        Me.comget = New System.Windows.Forms.Button
        Me.comenable = New System.Windows.Forms.Button
        Me.comclear = New System.Windows.Forms.Button
        Me.comclose = New System.Windows.Forms.Button
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtout
        '
        Me.txtout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtout.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.txtout.Location = New System.Drawing.Point(8, 8)
        Me.txtout.Multiline = True
        Me.txtout.Name = "txtout"
        Me.txtout.ReadOnly = True
        Me.txtout.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtout.Size = New System.Drawing.Size(584, 348)
        Me.txtout.TabIndex = 0
        Me.txtout.WordWrap = False
        '
        'comget
        '
        Me.comget.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comget.Location = New System.Drawing.Point(8, 362)
        Me.comget.Name = "comget"
        Me.comget.Size = New System.Drawing.Size(90, 25)
        Me.comget.TabIndex = 1
        Me.comget.Text = "Get Output"
        '
        'comenable
        '
        Me.comenable.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comenable.Location = New System.Drawing.Point(104, 362)
        Me.comenable.Name = "comenable"
        Me.comenable.Size = New System.Drawing.Size(90, 25)
        Me.comenable.TabIndex = 2
        Me.comenable.Text = "Enable"
        '
        'comclear
        '
        Me.comclear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comclear.Location = New System.Drawing.Point(200, 362)
        Me.comclear.Name = "comclear"
        Me.comclear.Size = New System.Drawing.Size(90, 25)
        Me.comclear.TabIndex = 3
        Me.comclear.Text = "Clear"
        '
        'comclose
        '
        Me.comclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comclose.Location = New System.Drawing.Point(517, 362)
        Me.comclose.Name = "comclose"
        Me.comclose.Size = New System.Drawing.Size(75, 25)
        Me.comclose.TabIndex = 4
        Me.comclose.Text = "Close"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 394)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(600, 22)
        Me.statmsg.TabIndex = 5
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'dbaoraout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 416)
        Me.Controls.Add(Me.txtout)
        Me.Controls.Add(Me.comget)
        Me.Controls.Add(Me.comenable)
        Me.Controls.Add(Me.comclear)
        Me.Controls.Add(Me.comclose)
        Me.Controls.Add(Me.statmsg)
        Me.Name = "dbaoraout"
        Me.Text = "DBMS Output"
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
