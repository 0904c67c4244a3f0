<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaselrel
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
    Public WithEvents xgrel As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Public WithEvents comok As System.Windows.Forms.Button
    Public WithEvents comcan As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.xgrel = New Xceed.Grid.GridControl()
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        CType(Me.xgrel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'xgrel
        '
        Me.xgrel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgrel.DataRowTemplate = Me.dataRowTemplate1
        Me.xgrel.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgrel.Location = New System.Drawing.Point(8, 8)
        Me.xgrel.Name = "xgrel"
        Me.xgrel.ReadOnly = True
        Me.xgrel.Size = New System.Drawing.Size(684, 300)
        Me.xgrel.TabIndex = 0
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comok.Location = New System.Drawing.Point(536, 314)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 25)
        Me.comok.TabIndex = 1
        Me.comok.Text = "OK"
        '
        'comcan
        '
        Me.comcan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(617, 314)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 25)
        Me.comcan.TabIndex = 2
        Me.comcan.Text = "Cancel"
        '
        'dbaselrel
        '
        Me.AcceptButton = Me.comok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(700, 346)
        Me.Controls.Add(Me.xgrel)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.MinimizeBox = False
        Me.Name = "dbaselrel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Related Table"
        CType(Me.xgrel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
