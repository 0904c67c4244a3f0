<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbadatatot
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
        Me.cmbcol = New System.Windows.Forms.ComboBox
        Me.lblstat = New System.Windows.Forms.Label
        Me.cmbstat = New System.Windows.Forms.ComboBox
        Me.btnadd = New System.Windows.Forms.Button
        Me.lstcalc = New System.Windows.Forms.ListBox
        Me.btnremove = New System.Windows.Forms.Button
        Me.chktxtrow = New System.Windows.Forms.CheckBox
        Me.txttext = New System.Windows.Forms.TextBox
        Me.chkcollapsed = New System.Windows.Forms.CheckBox
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblcol
        '
        Me.lblcol.Location = New System.Drawing.Point(8, 10)
        Me.lblcol.Name = "lblcol"
        Me.lblcol.Size = New System.Drawing.Size(160, 16)
        Me.lblcol.Text = "Column"
        '
        'cmbcol
        '
        Me.cmbcol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbcol.Location = New System.Drawing.Point(8, 28)
        Me.cmbcol.Name = "cmbcol"
        Me.cmbcol.Size = New System.Drawing.Size(180, 21)
        Me.cmbcol.TabIndex = 0
        '
        'lblstat
        '
        Me.lblstat.Location = New System.Drawing.Point(196, 10)
        Me.lblstat.Name = "lblstat"
        Me.lblstat.Size = New System.Drawing.Size(120, 16)
        Me.lblstat.Text = "Calculation"
        '
        'cmbstat
        '
        Me.cmbstat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbstat.Location = New System.Drawing.Point(196, 28)
        Me.cmbstat.Name = "cmbstat"
        Me.cmbstat.Size = New System.Drawing.Size(110, 21)
        Me.cmbstat.TabIndex = 1
        '
        'btnadd
        '
        Me.btnadd.Location = New System.Drawing.Point(316, 27)
        Me.btnadd.Name = "btnadd"
        Me.btnadd.Size = New System.Drawing.Size(75, 23)
        Me.btnadd.TabIndex = 2
        Me.btnadd.Text = "Add"
        '
        'lstcalc
        '
        Me.lstcalc.Location = New System.Drawing.Point(8, 60)
        Me.lstcalc.Name = "lstcalc"
        Me.lstcalc.Size = New System.Drawing.Size(298, 108)
        Me.lstcalc.TabIndex = 3
        '
        'btnremove
        '
        Me.btnremove.Location = New System.Drawing.Point(316, 60)
        Me.btnremove.Name = "btnremove"
        Me.btnremove.Size = New System.Drawing.Size(75, 23)
        Me.btnremove.TabIndex = 4
        Me.btnremove.Text = "Remove"
        '
        'chktxtrow
        '
        Me.chktxtrow.Location = New System.Drawing.Point(8, 176)
        Me.chktxtrow.Name = "chktxtrow"
        Me.chktxtrow.Size = New System.Drawing.Size(383, 20)
        Me.chktxtrow.TabIndex = 5
        Me.chktxtrow.Text = "Show as text (GroupCalc(n) in the text is replaced by the n-th result)"
        '
        'txttext
        '
        Me.txttext.Location = New System.Drawing.Point(8, 198)
        Me.txttext.Name = "txttext"
        Me.txttext.Size = New System.Drawing.Size(383, 20)
        Me.txttext.TabIndex = 6
        '
        'chkcollapsed
        '
        Me.chkcollapsed.Location = New System.Drawing.Point(8, 226)
        Me.chkcollapsed.Name = "chkcollapsed"
        Me.chkcollapsed.Size = New System.Drawing.Size(383, 20)
        Me.chkcollapsed.TabIndex = 7
        Me.chkcollapsed.Text = "Show when the group is collapsed"
        '
        'comok
        '
        Me.comok.Location = New System.Drawing.Point(232, 256)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 23)
        Me.comok.TabIndex = 8
        Me.comok.Text = "OK"
        '
        'comcan
        '
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(316, 256)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 23)
        Me.comcan.TabIndex = 9
        Me.comcan.Text = "Cancel"
        '
        'dbadatatot
        '
        Me.AcceptButton = Me.comok
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(400, 288)
        Me.Controls.Add(Me.lblcol)
        Me.Controls.Add(Me.cmbcol)
        Me.Controls.Add(Me.lblstat)
        Me.Controls.Add(Me.cmbstat)
        Me.Controls.Add(Me.btnadd)
        Me.Controls.Add(Me.lstcalc)
        Me.Controls.Add(Me.btnremove)
        Me.Controls.Add(Me.chktxtrow)
        Me.Controls.Add(Me.txttext)
        Me.Controls.Add(Me.chkcollapsed)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbadatatot"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Group Calculations"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblcol As System.Windows.Forms.Label
    Friend WithEvents cmbcol As System.Windows.Forms.ComboBox
    Friend WithEvents lblstat As System.Windows.Forms.Label
    Friend WithEvents cmbstat As System.Windows.Forms.ComboBox
    Friend WithEvents btnadd As System.Windows.Forms.Button
    Friend WithEvents lstcalc As System.Windows.Forms.ListBox
    Friend WithEvents btnremove As System.Windows.Forms.Button
    Friend WithEvents chktxtrow As System.Windows.Forms.CheckBox
    Friend WithEvents txttext As System.Windows.Forms.TextBox
    Friend WithEvents chkcollapsed As System.Windows.Forms.CheckBox
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
End Class
