<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaShortcutKeys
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
        Me.lvitems = New System.Windows.Forms.ListView
        Me.colitem = New System.Windows.Forms.ColumnHeader
        Me.colkeys = New System.Windows.Forms.ColumnHeader
        Me.lblkey = New System.Windows.Forms.Label
        Me.txtkey = New System.Windows.Forms.TextBox
        Me.btnset = New System.Windows.Forms.Button
        Me.btnclear = New System.Windows.Forms.Button
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lvitems
        '
        Me.lvitems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colitem, Me.colkeys})
        Me.lvitems.FullRowSelect = True
        Me.lvitems.HideSelection = False
        Me.lvitems.Location = New System.Drawing.Point(8, 8)
        Me.lvitems.MultiSelect = False
        Me.lvitems.Name = "lvitems"
        Me.lvitems.Size = New System.Drawing.Size(420, 300)
        Me.lvitems.TabIndex = 0
        Me.lvitems.View = System.Windows.Forms.View.Details
        '
        'colitem
        '
        Me.colitem.Text = "Menu item"
        Me.colitem.Width = 280
        '
        'colkeys
        '
        Me.colkeys.Text = "Shortcut"
        Me.colkeys.Width = 120
        '
        'lblkey
        '
        Me.lblkey.Location = New System.Drawing.Point(8, 318)
        Me.lblkey.Name = "lblkey"
        Me.lblkey.Size = New System.Drawing.Size(110, 16)
        Me.lblkey.Text = "Press the new keys"
        '
        'txtkey
        '
        Me.txtkey.Location = New System.Drawing.Point(120, 316)
        Me.txtkey.Name = "txtkey"
        Me.txtkey.ReadOnly = True
        Me.txtkey.Size = New System.Drawing.Size(140, 20)
        Me.txtkey.TabIndex = 1
        '
        'btnset
        '
        Me.btnset.Location = New System.Drawing.Point(268, 314)
        Me.btnset.Name = "btnset"
        Me.btnset.Size = New System.Drawing.Size(75, 23)
        Me.btnset.TabIndex = 2
        Me.btnset.Text = "Assign"
        '
        'btnclear
        '
        Me.btnclear.Location = New System.Drawing.Point(352, 314)
        Me.btnclear.Name = "btnclear"
        Me.btnclear.Size = New System.Drawing.Size(75, 23)
        Me.btnclear.TabIndex = 3
        Me.btnclear.Text = "Remove"
        '
        'comok
        '
        Me.comok.Location = New System.Drawing.Point(268, 350)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 23)
        Me.comok.TabIndex = 4
        Me.comok.Text = "OK"
        '
        'comcan
        '
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(352, 350)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 23)
        Me.comcan.TabIndex = 5
        Me.comcan.Text = "Cancel"
        '
        'dbaShortcutKeys
        '
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(436, 382)
        Me.Controls.Add(Me.lvitems)
        Me.Controls.Add(Me.lblkey)
        Me.Controls.Add(Me.txtkey)
        Me.Controls.Add(Me.btnset)
        Me.Controls.Add(Me.btnclear)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbaShortcutKeys"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Shortcut Keys"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvitems As System.Windows.Forms.ListView
    Friend WithEvents colitem As System.Windows.Forms.ColumnHeader
    Friend WithEvents colkeys As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblkey As System.Windows.Forms.Label
    Friend WithEvents txtkey As System.Windows.Forms.TextBox
    Friend WithEvents btnset As System.Windows.Forms.Button
    Friend WithEvents btnclear As System.Windows.Forms.Button
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
End Class
