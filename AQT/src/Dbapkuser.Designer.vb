<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbapkuser
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents comhelp As System.Windows.Forms.Button
    Public WithEvents comdelete As System.Windows.Forms.Button
    Public WithEvents comcancel As System.Windows.Forms.Button
    Public WithEvents comok As System.Windows.Forms.Button
    Public WithEvents comadd As System.Windows.Forms.Button
    Public WithEvents frame1 As System.Windows.Forms.Panel
    Public WithEvents lblmsg As System.Windows.Forms.Label
    'Do not use the debugger to modify or execute any code in this procedure.
    'You can modify this procedure using the Windows Form Designer.  Manually
    'modifying the procedure using the code editor might cause errors when the
    'designer attempts to load it's layout.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.frame1 = New System.Windows.Forms.Panel
        Me.comhelp = New System.Windows.Forms.Button
        Me.comdelete = New System.Windows.Forms.Button
        Me.comcancel = New System.Windows.Forms.Button
        Me.comok = New System.Windows.Forms.Button
        Me.comadd = New System.Windows.Forms.Button
        Me.lblmsg = New System.Windows.Forms.Label
        Me.xgpk = New Xceed.Grid.GridControl
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow
        Me.GroupByRow1 = New Xceed.Grid.GroupByRow
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
        Me.frame1.SuspendLayout()
        CType(Me.xgpk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frame1
        '
        Me.frame1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.comhelp)
        Me.frame1.Controls.Add(Me.comdelete)
        Me.frame1.Controls.Add(Me.comcancel)
        Me.frame1.Controls.Add(Me.comok)
        Me.frame1.Controls.Add(Me.comadd)
        Me.frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(8, 384)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(561, 41)
        Me.frame1.TabIndex = 1
        '
        'comhelp
        '
        Me.comhelp.BackColor = System.Drawing.SystemColors.Control
        Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhelp.Location = New System.Drawing.Point(352, 8)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhelp.Size = New System.Drawing.Size(73, 25)
        Me.comhelp.TabIndex = 6
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = True
        '
        'comdelete
        '
        Me.comdelete.BackColor = System.Drawing.SystemColors.Control
        Me.comdelete.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdelete.Location = New System.Drawing.Point(224, 8)
        Me.comdelete.Name = "comdelete"
        Me.comdelete.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdelete.Size = New System.Drawing.Size(73, 25)
        Me.comdelete.TabIndex = 5
        Me.comdelete.Text = "Delete"
        Me.comdelete.UseVisualStyleBackColor = True
        '
        'comcancel
        '
        Me.comcancel.BackColor = System.Drawing.SystemColors.Control
        Me.comcancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcancel.Location = New System.Drawing.Point(472, 8)
        Me.comcancel.Name = "comcancel"
        Me.comcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcancel.Size = New System.Drawing.Size(73, 25)
        Me.comcancel.TabIndex = 4
        Me.comcancel.Text = "Close"
        Me.comcancel.UseVisualStyleBackColor = True
        '
        'comok
        '
        Me.comok.BackColor = System.Drawing.SystemColors.Control
        Me.comok.Cursor = System.Windows.Forms.Cursors.Default
        Me.comok.Enabled = False
        Me.comok.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comok.Location = New System.Drawing.Point(0, 8)
        Me.comok.Name = "comok"
        Me.comok.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comok.Size = New System.Drawing.Size(73, 25)
        Me.comok.TabIndex = 3
        Me.comok.Text = "Save"
        Me.comok.UseVisualStyleBackColor = True
        '
        'comadd
        '
        Me.comadd.BackColor = System.Drawing.SystemColors.Control
        Me.comadd.Cursor = System.Windows.Forms.Cursors.Default
        Me.comadd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comadd.Location = New System.Drawing.Point(104, 8)
        Me.comadd.Name = "comadd"
        Me.comadd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comadd.Size = New System.Drawing.Size(73, 25)
        Me.comadd.TabIndex = 2
        Me.comadd.Text = "Add New"
        Me.comadd.UseVisualStyleBackColor = True
        '
        'lblmsg
        '
        Me.lblmsg.BackColor = System.Drawing.SystemColors.Control
        Me.lblmsg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblmsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblmsg.Location = New System.Drawing.Point(8, 8)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblmsg.Size = New System.Drawing.Size(558, 33)
        Me.lblmsg.TabIndex = 7
        '
        'xgpk
        '
        Me.xgpk.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xgpk.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.xgpk.DataRowTemplate = Me.dataRowTemplate1
        Me.xgpk.FixedHeaderRows.Add(Me.GroupByRow1)
        Me.xgpk.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgpk.HideSelection = True
        Me.xgpk.Location = New System.Drawing.Point(8, 57)
        Me.xgpk.Name = "xgpk"
        Me.xgpk.ReadOnly = False
        Me.xgpk.SingleClickEdit = True
        Me.xgpk.Size = New System.Drawing.Size(558, 328)
        Me.xgpk.TabIndex = 8
        '
        'dbapkuser
        '
        Me.AcceptButton = Me.comok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.comcancel
        Me.ClientSize = New System.Drawing.Size(580, 424)
        Me.Controls.Add(Me.xgpk)
        Me.Controls.Add(Me.frame1)
        Me.Controls.Add(Me.lblmsg)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 30)
        Me.Name = "dbapkuser"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "User Defined Primary Keys"
        Me.frame1.ResumeLayout(False)
        CType(Me.xgpk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents xgpk As Xceed.Grid.GridControl
    Friend WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Friend WithEvents GroupByRow1 As Xceed.Grid.GroupByRow
    Friend WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
#End Region

End Class
