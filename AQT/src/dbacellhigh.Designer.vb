<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbacellhigh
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
        Me.cmbcol = New System.Windows.Forms.ComboBox
        Me.cmbop = New System.Windows.Forms.ComboBox
        Me.txtval = New System.Windows.Forms.TextBox
        Me.btncolor = New System.Windows.Forms.Button
        Me.btnadd = New System.Windows.Forms.Button
        Me.lstrules = New System.Windows.Forms.ListBox
        Me.btnremove = New System.Windows.Forms.Button
        Me.chkonlyshow = New System.Windows.Forms.CheckBox
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.dlgcolor = New System.Windows.Forms.ColorDialog
        Me.SuspendLayout()
        '
        'cmbcol
        '
        Me.cmbcol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcol.Location = New System.Drawing.Point(8, 10)
        Me.cmbcol.Name = "cmbcol"
        Me.cmbcol.Size = New System.Drawing.Size(150, 21)
        Me.cmbcol.TabIndex = 0
        '
        'cmbop
        '
        Me.cmbop.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbop.Items.AddRange(New Object() {"=", "<>", "<", "<=", ">", ">=", "contains", "starts with", "is null"})
        Me.cmbop.Location = New System.Drawing.Point(164, 10)
        Me.cmbop.Name = "cmbop"
        Me.cmbop.Size = New System.Drawing.Size(90, 21)
        Me.cmbop.TabIndex = 1
        '
        'txtval
        '
        Me.txtval.Location = New System.Drawing.Point(260, 10)
        Me.txtval.Name = "txtval"
        Me.txtval.Size = New System.Drawing.Size(130, 20)
        Me.txtval.TabIndex = 2
        '
        'btncolor
        '
        Me.btncolor.BackColor = System.Drawing.Color.Yellow
        Me.btncolor.Location = New System.Drawing.Point(396, 9)
        Me.btncolor.Name = "btncolor"
        Me.btncolor.Size = New System.Drawing.Size(60, 23)
        Me.btncolor.TabIndex = 3
        Me.btncolor.Text = "Colour"
        Me.btncolor.UseVisualStyleBackColor = False
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(462, 9)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(75, 23)
        Me.btnadd.TabIndex = 4
        Me.btnadd.Text = "Add"
        '
        'lstrules
        '
        Me.lstrules.Location = New System.Drawing.Point(8, 40)
        Me.lstrules.Name = "lstrules"
        Me.lstrules.Size = New System.Drawing.Size(448, 108)
        Me.lstrules.TabIndex = 5
        '
        'btnremove
        '
        Me.btnremove.Location = New System.Drawing.Point(462, 40)
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(75, 23)
        Me.btnremove.TabIndex = 6
        Me.btnremove.Text = "Remove"
        '
        'chkonlyshow
        '
        Me.chkonlyshow.Location = New System.Drawing.Point(8, 156)
        Me.chkonlyshow.Name = "chkonlyshow"
        Me.chkonlyshow.Size = New System.Drawing.Size(448, 20)
        Me.chkonlyshow.TabIndex = 7
        Me.chkonlyshow.Text = "Only show rows that have highlighted cells"
        '
        'comok
        '
        Me.comok.Location = New System.Drawing.Point(380, 184)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 23)
        Me.comok.TabIndex = 8
        Me.comok.Text = "OK"
        '
        'comcan
        '
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(462, 184)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 23)
        Me.comcan.TabIndex = 9
        Me.comcan.Text = "Cancel"
        '
        'dbacellhigh
        '
        Me.AcceptButton = Me.comok
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(546, 216)
        Me.Controls.Add(Me.cmbcol)
        Me.Controls.Add(Me.cmbop)
        Me.Controls.Add(Me.txtval)
        Me.Controls.Add(Me.btncolor)
        Me.Controls.Add(Me.btnadd)
        Me.Controls.Add(Me.lstrules)
        Me.Controls.Add(Me.btnremove)
        Me.Controls.Add(Me.chkonlyshow)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbacellhigh"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Highlight Cells"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbcol As System.Windows.Forms.ComboBox
    Friend WithEvents cmbop As System.Windows.Forms.ComboBox
    Friend WithEvents txtval As System.Windows.Forms.TextBox
    Friend WithEvents btncolor As System.Windows.Forms.Button
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents lstrules As System.Windows.Forms.ListBox
    Friend WithEvents btnremove As System.Windows.Forms.Button
    Friend WithEvents chkonlyshow As System.Windows.Forms.CheckBox
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
    Friend WithEvents dlgcolor As System.Windows.Forms.ColorDialog
End Class
