<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbarowcol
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
        Me.lblcol = New System.Windows.Forms.Label
        Me.txtval = New System.Windows.Forms.TextBox
        Me.chknull = New System.Windows.Forms.CheckBox
        Me.comlist = New System.Windows.Forms.Button
        Me.lstvals = New System.Windows.Forms.ListBox
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblcol
        '
        Me.lblcol.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblcol.Location = New System.Drawing.Point(8, 8)
        Me.lblcol.Name = "lblcol"
        Me.lblcol.Size = New System.Drawing.Size(396, 32)
        '
        'txtval
        '
        Me.txtval.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtval.Location = New System.Drawing.Point(8, 44)
        Me.txtval.Multiline = True
        Me.txtval.Name = "txtval"
        Me.txtval.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtval.Size = New System.Drawing.Size(396, 80)
        Me.txtval.TabIndex = 0
        '
        'chknull
        '
        Me.chknull.Location = New System.Drawing.Point(8, 130)
        Me.chknull.Name = "chknull"
        Me.chknull.Size = New System.Drawing.Size(120, 20)
        Me.chknull.TabIndex = 1
        Me.chknull.Text = "Null"
        '
        'comlist
        '
        Me.comlist.Location = New System.Drawing.Point(284, 128)
        Me.comlist.Name = "comlist"
        Me.comlist.Size = New System.Drawing.Size(120, 23)
        Me.comlist.TabIndex = 2
        Me.comlist.Text = "List Values"
        '
        'lstvals
        '
        Me.lstvals.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstvals.IntegralHeight = False
        Me.lstvals.Location = New System.Drawing.Point(8, 156)
        Me.lstvals.Name = "lstvals"
        Me.lstvals.Size = New System.Drawing.Size(396, 120)
        Me.lstvals.TabIndex = 3
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comok.Location = New System.Drawing.Point(248, 284)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 23)
        Me.comok.TabIndex = 4
        Me.comok.Text = "OK"
        '
        'comcan
        '
        Me.comcan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(329, 284)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 23)
        Me.comcan.TabIndex = 5
        Me.comcan.Text = "Cancel"
        '
        'dbarowcol
        '
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(412, 315)
        Me.Controls.Add(Me.lblcol)
        Me.Controls.Add(Me.txtval)
        Me.Controls.Add(Me.chknull)
        Me.Controls.Add(Me.comlist)
        Me.Controls.Add(Me.lstvals)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.MinimizeBox = False
        Me.Name = "dbarowcol"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Value"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblcol As System.Windows.Forms.Label
    Friend WithEvents txtval As System.Windows.Forms.TextBox
    Friend WithEvents chknull As System.Windows.Forms.CheckBox
    Friend WithEvents comlist As System.Windows.Forms.Button
    Friend WithEvents lstvals As System.Windows.Forms.ListBox
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
End Class
