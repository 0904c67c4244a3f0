<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbapk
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
        Me.lblcaption = New System.Windows.Forms.Label
        Me.lstcols = New System.Windows.Forms.CheckedListBox
        Me.chksave = New System.Windows.Forms.CheckBox
        Me.comclear = New System.Windows.Forms.Button
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblcaption
        '
        Me.lblcaption.Location = New System.Drawing.Point(8, 8)
        Me.lblcaption.Name = "lblcaption"
        Me.lblcaption.Size = New System.Drawing.Size(316, 44)
        '
        'lstcols
        '
        Me.lstcols.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstcols.CheckOnClick = True
        Me.lstcols.IntegralHeight = False
        Me.lstcols.Location = New System.Drawing.Point(8, 56)
        Me.lstcols.Name = "lstcols"
        Me.lstcols.Size = New System.Drawing.Size(316, 220)
        Me.lstcols.TabIndex = 0
        '
        'chksave
        '
        Me.chksave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chksave.Location = New System.Drawing.Point(8, 282)
        Me.chksave.Name = "chksave"
        Me.chksave.Size = New System.Drawing.Size(316, 20)
        Me.chksave.TabIndex = 1
        Me.chksave.Text = "Save this key for the table"
        '
        'comclear
        '
        Me.comclear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comclear.Location = New System.Drawing.Point(8, 308)
        Me.comclear.Name = "comclear"
        Me.comclear.Size = New System.Drawing.Size(75, 23)
        Me.comclear.TabIndex = 2
        Me.comclear.Text = "Clear"
        '
        'comok
        '
        Me.comok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comok.Location = New System.Drawing.Point(168, 308)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 23)
        Me.comok.TabIndex = 3
        Me.comok.Text = "OK"
        '
        'comcan
        '
        Me.comcan.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(249, 308)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 23)
        Me.comcan.TabIndex = 4
        Me.comcan.Text = "Cancel"
        '
        'dbapk
        '
        Me.AcceptButton = Me.comok
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(332, 339)
        Me.Controls.Add(Me.lblcaption)
        Me.Controls.Add(Me.lstcols)
        Me.Controls.Add(Me.chksave)
        Me.Controls.Add(Me.comclear)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.MinimizeBox = False
        Me.Name = "dbapk"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Key Columns"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblcaption As System.Windows.Forms.Label
    Friend WithEvents lstcols As System.Windows.Forms.CheckedListBox
    Friend WithEvents chksave As System.Windows.Forms.CheckBox
    Friend WithEvents comclear As System.Windows.Forms.Button
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
End Class
