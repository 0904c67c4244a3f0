<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbap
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
    Public WithEvents txtpwd As System.Windows.Forms.TextBox
    Public WithEvents txtenc As System.Windows.Forms.TextBox
    Public WithEvents comgen As System.Windows.Forms.Button
    Public WithEvents comcopy As System.Windows.Forms.Button
    Public WithEvents comclose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtpwd = New System.Windows.Forms.TextBox
        Me.txtenc = New System.Windows.Forms.TextBox
        Me.comgen = New System.Windows.Forms.Button
        Me.comcopy = New System.Windows.Forms.Button
        Me.comclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Password:"
        '
        'txtpwd
        '
        Me.txtpwd.Location = New System.Drawing.Point(120, 12)
        Me.txtpwd.Name = "txtpwd"
        Me.txtpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtpwd.Size = New System.Drawing.Size(300, 20)
        Me.txtpwd.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Encrypted password:"
        '
        'txtenc
        '
        Me.txtenc.Location = New System.Drawing.Point(120, 42)
        Me.txtenc.Name = "txtenc"
        Me.txtenc.ReadOnly = True
        Me.txtenc.Size = New System.Drawing.Size(300, 20)
        Me.txtenc.TabIndex = 1
        '
        'comgen
        '
        Me.comgen.Location = New System.Drawing.Point(183, 75)
        Me.comgen.Name = "comgen"
        Me.comgen.Size = New System.Drawing.Size(75, 25)
        Me.comgen.TabIndex = 2
        Me.comgen.Text = "Generate"
        '
        'comcopy
        '
        Me.comcopy.Location = New System.Drawing.Point(264, 75)
        Me.comcopy.Name = "comcopy"
        Me.comcopy.Size = New System.Drawing.Size(75, 25)
        Me.comcopy.TabIndex = 3
        Me.comcopy.Text = "Copy"
        '
        'comclose
        '
        Me.comclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comclose.Location = New System.Drawing.Point(345, 75)
        Me.comclose.Name = "comclose"
        Me.comclose.Size = New System.Drawing.Size(75, 25)
        Me.comclose.TabIndex = 4
        Me.comclose.Text = "Close"
        '
        'dbap
        '
        Me.AcceptButton = Me.comgen
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.comclose
        Me.ClientSize = New System.Drawing.Size(434, 112)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtpwd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtenc)
        Me.Controls.Add(Me.comgen)
        Me.Controls.Add(Me.comcopy)
        Me.Controls.Add(Me.comclose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbap"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Generate Encrypted Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
