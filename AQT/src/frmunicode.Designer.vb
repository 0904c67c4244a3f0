<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmunicode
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
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents nudstart As System.Windows.Forms.NumericUpDown
    Public WithEvents gridchars As System.Windows.Forms.DataGridView
    Public WithEvents comclose As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudstart = New System.Windows.Forms.NumericUpDown
        Me.gridchars = New System.Windows.Forms.DataGridView
        Me.comclose = New System.Windows.Forms.Button
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.nudstart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gridchars, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Start at (hex):"
        '
        'nudstart
        '
        Me.nudstart.Hexadecimal = True
        Me.nudstart.Increment = New Decimal(New Integer() {256, 0, 0, 0})
        Me.nudstart.Location = New System.Drawing.Point(100, 8)
        Me.nudstart.Maximum = New Decimal(New Integer() {65280, 0, 0, 0})
        Me.nudstart.Name = "nudstart"
        Me.nudstart.Size = New System.Drawing.Size(80, 20)
        Me.nudstart.TabIndex = 0
        '
        'gridchars
        '
        Me.gridchars.AllowUserToAddRows = False
        Me.gridchars.AllowUserToDeleteRows = False
        Me.gridchars.AllowUserToResizeRows = False
        Me.gridchars.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gridchars.Location = New System.Drawing.Point(8, 36)
        Me.gridchars.Name = "gridchars"
        Me.gridchars.ReadOnly = True
        Me.gridchars.RowHeadersWidth = 60
        Me.gridchars.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.gridchars.Size = New System.Drawing.Size(584, 420)
        Me.gridchars.TabIndex = 1
        '
        'comclose
        '
        Me.comclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comclose.Location = New System.Drawing.Point(517, 462)
        Me.comclose.Name = "comclose"
        Me.comclose.Size = New System.Drawing.Size(75, 25)
        Me.comclose.TabIndex = 2
        Me.comclose.Text = "Close"
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 494)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(600, 22)
        Me.statmsg.TabIndex = 3
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Text = "Double click a character to copy it"
        '
        'frmunicode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.comclose
        Me.ClientSize = New System.Drawing.Size(600, 516)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudstart)
        Me.Controls.Add(Me.gridchars)
        Me.Controls.Add(Me.comclose)
        Me.Controls.Add(Me.statmsg)
        Me.Name = "frmunicode"
        Me.Text = "Unicode Character Map"
        CType(Me.nudstart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gridchars, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
