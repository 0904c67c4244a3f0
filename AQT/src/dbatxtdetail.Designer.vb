<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbatxtdetail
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
        Me.txtvalue = New System.Windows.Forms.TextBox
        Me.pnlbutt = New System.Windows.Forms.Panel
        Me.chkhex = New System.Windows.Forms.CheckBox
        Me.chkwrap = New System.Windows.Forms.CheckBox
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.pnlbutt.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtvalue
        '
        Me.txtvalue.AcceptsReturn = True
        Me.txtvalue.AcceptsTab = True
        Me.txtvalue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtvalue.MaxLength = 0
        Me.txtvalue.Multiline = True
        Me.txtvalue.Name = "txtvalue"
        Me.txtvalue.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtvalue.TabIndex = 0
        Me.txtvalue.WordWrap = False
        '
        'pnlbutt
        '
        Me.pnlbutt.Controls.Add(Me.chkhex)
        Me.pnlbutt.Controls.Add(Me.chkwrap)
        Me.pnlbutt.Controls.Add(Me.comok)
        Me.pnlbutt.Controls.Add(Me.comcan)
        Me.pnlbutt.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlbutt.Name = "pnlbutt"
        Me.pnlbutt.Size = New System.Drawing.Size(520, 36)
        Me.pnlbutt.TabIndex = 1
        '
        'chkhex
        '
        Me.chkhex.Location = New System.Drawing.Point(8, 8)
        Me.chkhex.Name = "chkhex"
        Me.chkhex.Size = New System.Drawing.Size(60, 20)
        Me.chkhex.TabIndex = 0
        Me.chkhex.Text = "Hex"
        '
        'chkwrap
        '
        Me.chkwrap.Location = New System.Drawing.Point(72, 8)
        Me.chkwrap.Name = "chkwrap"
        Me.chkwrap.Size = New System.Drawing.Size(60, 20)
        Me.chkwrap.TabIndex = 1
        Me.chkwrap.Text = "Wrap"
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comok.Location = New System.Drawing.Point(352, 6)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 24)
        Me.comok.TabIndex = 2
        Me.comok.Text = "OK"
        '
        'comcan
        '
        Me.comcan.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(436, 6)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 24)
        Me.comcan.TabIndex = 3
        Me.comcan.Text = "Cancel"
        '
        'dbatxtdetail
        '
        Me.AcceptButton = Me.comok
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(520, 320)
        Me.Controls.Add(Me.txtvalue)
        Me.Controls.Add(Me.pnlbutt)
        Me.MinimizeBox = False
        Me.Name = "dbatxtdetail"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Detail"
        Me.pnlbutt.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents txtvalue As System.Windows.Forms.TextBox
    Friend WithEvents pnlbutt As System.Windows.Forms.Panel
    Friend WithEvents chkhex As System.Windows.Forms.CheckBox
    Friend WithEvents chkwrap As System.Windows.Forms.CheckBox
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
End Class
