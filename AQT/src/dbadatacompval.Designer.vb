<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbadatacompval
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
        Me._unival_0 = New System.Windows.Forms.TextBox
        Me._unival_1 = New System.Windows.Forms.TextBox
        Me.lblresult = New System.Windows.Forms.Label
        Me.chkhex = New System.Windows.Forms.CheckBox
        Me.comclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        '_unival_0
        '
        Me._unival_0.HideSelection = False
        Me._unival_0.Location = New System.Drawing.Point(8, 8)
        Me._unival_0.MaxLength = 0
        Me._unival_0.Multiline = True
        Me._unival_0.Name = "_unival_0"
        Me._unival_0.ReadOnly = True
        Me._unival_0.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._unival_0.Size = New System.Drawing.Size(300, 220)
        Me._unival_0.TabIndex = 0
        '
        '_unival_1
        '
        Me._unival_1.HideSelection = False
        Me._unival_1.Location = New System.Drawing.Point(316, 8)
        Me._unival_1.MaxLength = 0
        Me._unival_1.Multiline = True
        Me._unival_1.Name = "_unival_1"
        Me._unival_1.ReadOnly = True
        Me._unival_1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me._unival_1.Size = New System.Drawing.Size(300, 220)
        Me._unival_1.TabIndex = 1
        '
        'lblresult
        '
        Me.lblresult.Location = New System.Drawing.Point(8, 238)
        Me.lblresult.Name = "lblresult"
        Me.lblresult.Size = New System.Drawing.Size(440, 20)
        '
        'chkhex
        '
        Me.chkhex.Location = New System.Drawing.Point(456, 236)
        Me.chkhex.Name = "chkhex"
        Me.chkhex.Size = New System.Drawing.Size(70, 20)
        Me.chkhex.TabIndex = 2
        Me.chkhex.Text = "Hex"
        '
        'comclose
        '
        Me.comclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comclose.Location = New System.Drawing.Point(540, 234)
        Me.comclose.Name = "comclose"
        Me.comclose.Size = New System.Drawing.Size(75, 23)
        Me.comclose.TabIndex = 3
        Me.comclose.Text = "Close"
        '
        'dbadatacompval
        '
        Me.CancelButton = Me.comclose
        Me.ClientSize = New System.Drawing.Size(624, 266)
        Me.Controls.Add(Me._unival_0)
        Me.Controls.Add(Me._unival_1)
        Me.Controls.Add(Me.lblresult)
        Me.Controls.Add(Me.chkhex)
        Me.Controls.Add(Me.comclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbadatacompval"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compare Values"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents _unival_0 As System.Windows.Forms.TextBox
    Public WithEvents _unival_1 As System.Windows.Forms.TextBox
    Friend WithEvents lblresult As System.Windows.Forms.Label
    Friend WithEvents chkhex As System.Windows.Forms.CheckBox
    Friend WithEvents comclose As System.Windows.Forms.Button
End Class
