<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class admmon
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
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents cmbdbs As System.Windows.Forms.ComboBox
    Public WithEvents cmbact As System.Windows.Forms.ComboBox
    Public WithEvents cmbmon As System.Windows.Forms.ComboBox
    Public WithEvents xg As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Public WithEvents xgmon As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate2 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
    Public WithEvents chkauto As System.Windows.Forms.CheckBox
    Public WithEvents nudint As System.Windows.Forms.NumericUpDown
    Public WithEvents comref As System.Windows.Forms.Button
    Public WithEvents comcust As System.Windows.Forms.Button
    Public WithEvents comflags As System.Windows.Forms.Button
    Public WithEvents comclose As System.Windows.Forms.Button
    Public WithEvents tmrmon As System.Windows.Forms.Timer
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbdbs = New System.Windows.Forms.ComboBox
        Me.cmbact = New System.Windows.Forms.ComboBox
        Me.cmbmon = New System.Windows.Forms.ComboBox
        Me.xg = New Xceed.Grid.GridControl()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.xgmon = New Xceed.Grid.GridControl()
        Me.dataRowTemplate2 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow()
        Me.chkauto = New System.Windows.Forms.CheckBox
        Me.nudint = New System.Windows.Forms.NumericUpDown
        Me.comref = New System.Windows.Forms.Button
        Me.comcust = New System.Windows.Forms.Button
        Me.comflags = New System.Windows.Forms.Button
        Me.comclose = New System.Windows.Forms.Button
        Me.tmrmon = New System.Windows.Forms.Timer(Me.components)
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgmon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudint, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.statmsg.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Database:"
        '
        'cmbdbs
        '
        Me.cmbdbs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdbs.Location = New System.Drawing.Point(70, 8)
        Me.cmbdbs.Name = "cmbdbs"
        Me.cmbdbs.Size = New System.Drawing.Size(180, 21)
        Me.cmbdbs.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(262, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Display:"
        '
        'cmbact
        '
        Me.cmbact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbact.Location = New System.Drawing.Point(314, 8)
        Me.cmbact.Name = "cmbact"
        Me.cmbact.Size = New System.Drawing.Size(260, 21)
        Me.cmbact.TabIndex = 1
        '
        'xg
        '
        Me.xg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xg.DataRowTemplate = Me.dataRowTemplate1
        Me.xg.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xg.Location = New System.Drawing.Point(8, 36)
        Me.xg.Name = "xg"
        Me.xg.ReadOnly = True
        Me.xg.Size = New System.Drawing.Size(684, 200)
        Me.xg.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 247)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Details:"
        '
        'cmbmon
        '
        Me.cmbmon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbmon.Location = New System.Drawing.Point(70, 244)
        Me.cmbmon.Name = "cmbmon"
        Me.cmbmon.Size = New System.Drawing.Size(260, 21)
        Me.cmbmon.TabIndex = 3
        '
        'xgmon
        '
        Me.xgmon.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgmon.DataRowTemplate = Me.dataRowTemplate2
        Me.xgmon.FixedHeaderRows.Add(Me.ColumnManagerRow2)
        Me.xgmon.Location = New System.Drawing.Point(8, 272)
        Me.xgmon.Name = "xgmon"
        Me.xgmon.ReadOnly = True
        Me.xgmon.Size = New System.Drawing.Size(684, 170)
        Me.xgmon.TabIndex = 4
        '
        'chkauto
        '
        Me.chkauto.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkauto.AutoSize = True
        Me.chkauto.Location = New System.Drawing.Point(8, 453)
        Me.chkauto.Name = "chkauto"
        Me.chkauto.TabIndex = 5
        Me.chkauto.Text = "Refresh every (seconds):"
        '
        'nudint
        '
        Me.nudint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nudint.Location = New System.Drawing.Point(160, 451)
        Me.nudint.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.nudint.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudint.Name = "nudint"
        Me.nudint.Size = New System.Drawing.Size(60, 20)
        Me.nudint.TabIndex = 6
        Me.nudint.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'comref
        '
        Me.comref.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comref.Location = New System.Drawing.Point(374, 448)
        Me.comref.Name = "comref"
        Me.comref.Size = New System.Drawing.Size(75, 25)
        Me.comref.TabIndex = 7
        Me.comref.Text = "Refresh"
        '
        'comcust
        '
        Me.comcust.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comcust.Location = New System.Drawing.Point(455, 448)
        Me.comcust.Name = "comcust"
        Me.comcust.Size = New System.Drawing.Size(75, 25)
        Me.comcust.TabIndex = 8
        Me.comcust.Text = "Customize"
        '
        'comflags
        '
        Me.comflags.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comflags.Location = New System.Drawing.Point(536, 448)
        Me.comflags.Name = "comflags"
        Me.comflags.Size = New System.Drawing.Size(75, 25)
        Me.comflags.TabIndex = 9
        Me.comflags.Text = "Switches"
        '
        'comclose
        '
        Me.comclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comclose.Location = New System.Drawing.Point(617, 448)
        Me.comclose.Name = "comclose"
        Me.comclose.Size = New System.Drawing.Size(75, 25)
        Me.comclose.TabIndex = 10
        Me.comclose.Text = "Close"
        '
        'tmrmon
        '
        Me.tmrmon.Interval = 10000
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 480)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(700, 22)
        Me.statmsg.TabIndex = 11
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        '
        'admmon
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(700, 502)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbdbs)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbact)
        Me.Controls.Add(Me.xg)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbmon)
        Me.Controls.Add(Me.xgmon)
        Me.Controls.Add(Me.chkauto)
        Me.Controls.Add(Me.nudint)
        Me.Controls.Add(Me.comref)
        Me.Controls.Add(Me.comcust)
        Me.Controls.Add(Me.comflags)
        Me.Controls.Add(Me.comclose)
        Me.Controls.Add(Me.statmsg)
        Me.Name = "admmon"
        Me.Text = "System Monitor"
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgmon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudint, System.ComponentModel.ISupportInitialize).EndInit()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
