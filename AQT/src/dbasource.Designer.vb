<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbasource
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
    Public WithEvents lstobj As System.Windows.Forms.CheckedListBox
    Public WithEvents txttemplate As System.Windows.Forms.TextBox
    Public WithEvents txtout As System.Windows.Forms.TextBox
    Public WithEvents comselall As System.Windows.Forms.Button
    Public WithEvents comgen As System.Windows.Forms.Button
    Public WithEvents comcopy As System.Windows.Forms.Button
    Public WithEvents comclose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstobj = New System.Windows.Forms.CheckedListBox
        Me.txttemplate = New System.Windows.Forms.TextBox
        Me.txtout = New System.Windows.Forms.TextBox
        Me.comselall = New System.Windows.Forms.Button
        Me.comgen = New System.Windows.Forms.Button
        Me.comcopy = New System.Windows.Forms.Button
        Me.comclose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lstobj
        '
        Me.lstobj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstobj.CheckOnClick = True
        Me.lstobj.IntegralHeight = False
        Me.lstobj.Location = New System.Drawing.Point(8, 8)
        Me.lstobj.Name = "lstobj"
        Me.lstobj.Size = New System.Drawing.Size(200, 380)
        Me.lstobj.TabIndex = 0
        '
        'comselall
        '
        Me.comselall.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comselall.Location = New System.Drawing.Point(8, 394)
        Me.comselall.Name = "comselall"
        Me.comselall.Size = New System.Drawing.Size(75, 25)
        Me.comselall.TabIndex = 1
        Me.comselall.Text = "Select All"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(216, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Text ($1 = schema, $2 = name):"
        '
        'txttemplate
        '
        Me.txttemplate.AcceptsReturn = True
        Me.txttemplate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txttemplate.Location = New System.Drawing.Point(216, 28)
        Me.txttemplate.Multiline = True
        Me.txttemplate.Name = "txttemplate"
        Me.txttemplate.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txttemplate.Size = New System.Drawing.Size(376, 60)
        Me.txttemplate.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(216, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Generated text:"
        '
        'txtout
        '
        Me.txtout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtout.Location = New System.Drawing.Point(216, 113)
        Me.txtout.Multiline = True
        Me.txtout.Name = "txtout"
        Me.txtout.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtout.Size = New System.Drawing.Size(376, 275)
        Me.txtout.TabIndex = 3
        Me.txtout.WordWrap = False
        '
        'comgen
        '
        Me.comgen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comgen.Location = New System.Drawing.Point(355, 394)
        Me.comgen.Name = "comgen"
        Me.comgen.Size = New System.Drawing.Size(75, 25)
        Me.comgen.TabIndex = 4
        Me.comgen.Text = "Generate"
        '
        'comcopy
        '
        Me.comcopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comcopy.Location = New System.Drawing.Point(436, 394)
        Me.comcopy.Name = "comcopy"
        Me.comcopy.Size = New System.Drawing.Size(75, 25)
        Me.comcopy.TabIndex = 5
        Me.comcopy.Text = "Copy"
        '
        'comclose
        '
        Me.comclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comclose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comclose.Location = New System.Drawing.Point(517, 394)
        Me.comclose.Name = "comclose"
        Me.comclose.Size = New System.Drawing.Size(75, 25)
        Me.comclose.TabIndex = 6
        Me.comclose.Text = "Close"
        '
        'dbasource
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.comclose
        Me.ClientSize = New System.Drawing.Size(600, 426)
        Me.Controls.Add(Me.lstobj)
        Me.Controls.Add(Me.comselall)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txttemplate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtout)
        Me.Controls.Add(Me.comgen)
        Me.Controls.Add(Me.comcopy)
        Me.Controls.Add(Me.comclose)
        Me.Name = "dbasource"
        Me.Text = "Generate Text"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
