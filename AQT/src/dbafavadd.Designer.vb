<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbafavadd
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
        Me.lblname = New System.Windows.Forms.Label
        Me.txtname = New System.Windows.Forms.TextBox
        Me.lbldesc = New System.Windows.Forms.Label
        Me.txtdesc = New System.Windows.Forms.TextBox
        Me.lblfolder = New System.Windows.Forms.Label
        Me.cmbfolder = New System.Windows.Forms.ComboBox
        Me.comnewfolder = New System.Windows.Forms.Button
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblname
        '
        Me.lblname.Location = New System.Drawing.Point(8, 12)
        Me.lblname.Name = "lblname"
        Me.lblname.Size = New System.Drawing.Size(90, 16)
        Me.lblname.Text = "Name"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(100, 10)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(300, 20)
        Me.txtname.TabIndex = 0
        '
        'lbldesc
        '
        Me.lbldesc.Location = New System.Drawing.Point(8, 40)
        Me.lbldesc.Name = "lbldesc"
        Me.lbldesc.Size = New System.Drawing.Size(90, 16)
        Me.lbldesc.Text = "Description"
        '
        'txtdesc
        '
        Me.txtdesc.Location = New System.Drawing.Point(100, 38)
        Me.txtdesc.Name = "txtdesc"
        Me.txtdesc.Size = New System.Drawing.Size(300, 20)
        Me.txtdesc.TabIndex = 1
        '
        'lblfolder
        '
        Me.lblfolder.Location = New System.Drawing.Point(8, 68)
        Me.lblfolder.Name = "lblfolder"
        Me.lblfolder.Size = New System.Drawing.Size(90, 16)
        Me.lblfolder.Text = "Folder"
        '
        'cmbfolder
        '
        Me.cmbfolder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbfolder.Location = New System.Drawing.Point(100, 66)
        Me.cmbfolder.Name = "cmbfolder"
        Me.cmbfolder.Size = New System.Drawing.Size(220, 21)
        Me.cmbfolder.TabIndex = 2
        '
        'comnewfolder
        '
        Me.comnewfolder.Location = New System.Drawing.Point(326, 65)
        Me.comnewfolder.Name = "comnewfolder"
        Me.comnewfolder.Size = New System.Drawing.Size(75, 23)
        Me.comnewfolder.TabIndex = 3
        Me.comnewfolder.Text = "New Folder"
        '
        'comok
        '
        Me.comok.Location = New System.Drawing.Point(244, 100)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 23)
        Me.comok.TabIndex = 4
        Me.comok.Text = "OK"
        '
        'comcan
        '
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(326, 100)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 23)
        Me.comcan.TabIndex = 5
        Me.comcan.Text = "Cancel"
        '
        'dbafavadd
        '
        Me.AcceptButton = Me.comok
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(410, 132)
        Me.Controls.Add(Me.lblname)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.lbldesc)
        Me.Controls.Add(Me.txtdesc)
        Me.Controls.Add(Me.lblfolder)
        Me.Controls.Add(Me.cmbfolder)
        Me.Controls.Add(Me.comnewfolder)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbafavadd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add to Favourites"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblname As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents lbldesc As System.Windows.Forms.Label
    Friend WithEvents txtdesc As System.Windows.Forms.TextBox
    Friend WithEvents lblfolder As System.Windows.Forms.Label
    Friend WithEvents cmbfolder As System.Windows.Forms.ComboBox
    Friend WithEvents comnewfolder As System.Windows.Forms.Button
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
End Class
