<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbadbsnew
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
    Public WithEvents lstdrivers As System.Windows.Forms.ListBox
    Public WithEvents txtdsn As System.Windows.Forms.TextBox
    Public WithEvents txtattr As System.Windows.Forms.TextBox
    Public WithEvents optuser As System.Windows.Forms.RadioButton
    Public WithEvents optsys As System.Windows.Forms.RadioButton
    Public WithEvents comok As System.Windows.Forms.Button
    Public WithEvents comcan As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstdrivers = New System.Windows.Forms.ListBox
        Me.txtdsn = New System.Windows.Forms.TextBox
        Me.txtattr = New System.Windows.Forms.TextBox
        Me.optuser = New System.Windows.Forms.RadioButton
        Me.optsys = New System.Windows.Forms.RadioButton
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Driver:"
        '
        'lstdrivers
        '
        Me.lstdrivers.Location = New System.Drawing.Point(12, 26)
        Me.lstdrivers.Name = "lstdrivers"
        Me.lstdrivers.Size = New System.Drawing.Size(360, 121)
        Me.lstdrivers.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 159)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Data source name:"
        '
        'txtdsn
        '
        Me.txtdsn.Location = New System.Drawing.Point(130, 156)
        Me.txtdsn.Name = "txtdsn"
        Me.txtdsn.Size = New System.Drawing.Size(242, 20)
        Me.txtdsn.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 185)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Attributes (key=value, one a line):"
        '
        'txtattr
        '
        Me.txtattr.AcceptsReturn = True
        Me.txtattr.Location = New System.Drawing.Point(12, 202)
        Me.txtattr.Multiline = True
        Me.txtattr.Name = "txtattr"
        Me.txtattr.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtattr.Size = New System.Drawing.Size(360, 80)
        Me.txtattr.TabIndex = 2
        '
        'optuser
        '
        Me.optuser.AutoSize = True
        Me.optuser.Checked = True
        Me.optuser.Location = New System.Drawing.Point(12, 292)
        Me.optuser.Name = "optuser"
        Me.optuser.TabIndex = 3
        Me.optuser.TabStop = True
        Me.optuser.Text = "User data source"
        '
        'optsys
        '
        Me.optsys.AutoSize = True
        Me.optsys.Location = New System.Drawing.Point(150, 292)
        Me.optsys.Name = "optsys"
        Me.optsys.TabIndex = 4
        Me.optsys.Text = "System data source"
        '
        'comok
        '
        Me.comok.Location = New System.Drawing.Point(216, 322)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 25)
        Me.comok.TabIndex = 5
        Me.comok.Text = "OK"
        '
        'comcan
        '
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(297, 322)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 25)
        Me.comcan.TabIndex = 6
        Me.comcan.Text = "Cancel"
        '
        'dbadbsnew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(384, 358)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstdrivers)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtdsn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtattr)
        Me.Controls.Add(Me.optuser)
        Me.Controls.Add(Me.optsys)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbadbsnew"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New Database"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
