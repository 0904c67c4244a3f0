<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbacopy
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
        Me.lblsel = New System.Windows.Forms.Label
        Me.chkhead = New System.Windows.Forms.CheckBox
        Me.opttab = New System.Windows.Forms.RadioButton
        Me.optdelim = New System.Windows.Forms.RadioButton
        Me.lblcol = New System.Windows.Forms.Label
        Me.txtcoldelim = New System.Windows.Forms.TextBox
        Me.lblrow = New System.Windows.Forms.Label
        Me.txtrowdelim = New System.Windows.Forms.TextBox
        Me.chkquote = New System.Windows.Forms.CheckBox
        Me.chktranspose = New System.Windows.Forms.CheckBox
        Me.chkx00 = New System.Windows.Forms.CheckBox
        Me.comok = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblsel
        '
        Me.lblsel.Location = New System.Drawing.Point(8, 8)
        Me.lblsel.Name = "lblsel"
        Me.lblsel.Size = New System.Drawing.Size(300, 16)
        '
        'chkhead
        '
        Me.chkhead.Location = New System.Drawing.Point(8, 30)
        Me.chkhead.Name = "chkhead"
        Me.chkhead.Size = New System.Drawing.Size(300, 20)
        Me.chkhead.TabIndex = 0
        Me.chkhead.Text = "Include column headings"
        '
        'opttab
        '
        Me.opttab.Location = New System.Drawing.Point(8, 54)
        Me.opttab.Name = "opttab"
        Me.opttab.Size = New System.Drawing.Size(300, 20)
        Me.opttab.TabIndex = 1
        Me.opttab.Text = "Tab delimited (for spreadsheets)"
        '
        'optdelim
        '
        Me.optdelim.Location = New System.Drawing.Point(8, 76)
        Me.optdelim.Name = "optdelim"
        Me.optdelim.Size = New System.Drawing.Size(300, 20)
        Me.optdelim.TabIndex = 2
        Me.optdelim.Text = "Delimited by"
        '
        'lblcol
        '
        Me.lblcol.Location = New System.Drawing.Point(28, 101)
        Me.lblcol.Name = "lblcol"
        Me.lblcol.Size = New System.Drawing.Size(110, 16)
        Me.lblcol.Text = "Column delimiter"
        '
        'txtcoldelim
        '
        Me.txtcoldelim.Location = New System.Drawing.Point(140, 98)
        Me.txtcoldelim.Name = "txtcoldelim"
        Me.txtcoldelim.Size = New System.Drawing.Size(60, 20)
        Me.txtcoldelim.TabIndex = 3
        '
        'lblrow
        '
        Me.lblrow.Location = New System.Drawing.Point(28, 125)
        Me.lblrow.Name = "lblrow"
        Me.lblrow.Size = New System.Drawing.Size(110, 16)
        Me.lblrow.Text = "Row delimiter"
        '
        'txtrowdelim
        '
        Me.txtrowdelim.Location = New System.Drawing.Point(140, 122)
        Me.txtrowdelim.Name = "txtrowdelim"
        Me.txtrowdelim.Size = New System.Drawing.Size(60, 20)
        Me.txtrowdelim.TabIndex = 4
        '
        'chkquote
        '
        Me.chkquote.Location = New System.Drawing.Point(8, 148)
        Me.chkquote.Name = "chkquote"
        Me.chkquote.Size = New System.Drawing.Size(300, 20)
        Me.chkquote.TabIndex = 5
        Me.chkquote.Text = "Put values in double quotes"
        '
        'chktranspose
        '
        Me.chktranspose.Location = New System.Drawing.Point(8, 170)
        Me.chktranspose.Name = "chktranspose"
        Me.chktranspose.Size = New System.Drawing.Size(300, 20)
        Me.chktranspose.TabIndex = 6
        Me.chktranspose.Text = "Transpose (rows become columns)"
        '
        'chkx00
        '
        Me.chkx00.Location = New System.Drawing.Point(8, 192)
        Me.chkx00.Name = "chkx00"
        Me.chkx00.Size = New System.Drawing.Size(300, 20)
        Me.chkx00.TabIndex = 7
        Me.chkx00.Text = "Replace non-printable characters with blanks"
        '
        'comok
        '
        Me.comok.Location = New System.Drawing.Point(152, 222)
        Me.comok.Name = "comok"
        Me.comok.Size = New System.Drawing.Size(75, 23)
        Me.comok.TabIndex = 8
        Me.comok.Text = "Copy"
        '
        'comcan
        '
        Me.comcan.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcan.Location = New System.Drawing.Point(233, 222)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(75, 23)
        Me.comcan.TabIndex = 9
        Me.comcan.Text = "Cancel"
        '
        'dbacopy
        '
        Me.AcceptButton = Me.comok
        Me.CancelButton = Me.comcan
        Me.ClientSize = New System.Drawing.Size(316, 253)
        Me.Controls.Add(Me.lblsel)
        Me.Controls.Add(Me.chkhead)
        Me.Controls.Add(Me.opttab)
        Me.Controls.Add(Me.optdelim)
        Me.Controls.Add(Me.lblcol)
        Me.Controls.Add(Me.txtcoldelim)
        Me.Controls.Add(Me.lblrow)
        Me.Controls.Add(Me.txtrowdelim)
        Me.Controls.Add(Me.chkquote)
        Me.Controls.Add(Me.chktranspose)
        Me.Controls.Add(Me.chkx00)
        Me.Controls.Add(Me.comok)
        Me.Controls.Add(Me.comcan)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbacopy"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Copy"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblsel As System.Windows.Forms.Label
    Friend WithEvents chkhead As System.Windows.Forms.CheckBox
    Friend WithEvents opttab As System.Windows.Forms.RadioButton
    Friend WithEvents optdelim As System.Windows.Forms.RadioButton
    Friend WithEvents lblcol As System.Windows.Forms.Label
    Friend WithEvents txtcoldelim As System.Windows.Forms.TextBox
    Friend WithEvents lblrow As System.Windows.Forms.Label
    Friend WithEvents txtrowdelim As System.Windows.Forms.TextBox
    Friend WithEvents chkquote As System.Windows.Forms.CheckBox
    Friend WithEvents chktranspose As System.Windows.Forms.CheckBox
    Friend WithEvents chkx00 As System.Windows.Forms.CheckBox
    Friend WithEvents comok As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
End Class
