<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbacols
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
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.Label1 = New System.Windows.Forms.Label
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip
		Me.menexit = New System.Windows.Forms.ToolStripMenuItem
		Me.xgCols = New Xceed.Grid.GridControl
		Me.dataRowTemplate1 = New Xceed.Grid.DataRow
		Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
		Me.MainMenu1.SuspendLayout()
		CType(Me.xgCols, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()

		Me.Label1.BackColor = System.Drawing.SystemColors.Control
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
		Me.Label1.Location = New System.Drawing.Point(16, 375)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(457, 33)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Note: these column types are those reported by ODBC. These may be slightly differ" & _
			"ent from the information given in the Database Explorer window."

		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menexit})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(485, 24)
		Me.MainMenu1.TabIndex = 2
		Me.menexit.Name = "menexit"
		Me.menexit.Size = New System.Drawing.Size(45, 20)
		Me.menexit.Text = "&Close"


		Me.xgCols.DataRowTemplate = Me.dataRowTemplate1
		Me.xgCols.FixedHeaderRows.Add(Me.ColumnManagerRow1)
		Me.xgCols.Location = New System.Drawing.Point(8, 27)
		Me.xgCols.Name = "xgCols"
		Me.xgCols.Size = New System.Drawing.Size(465, 329)
		Me.xgCols.TabIndex = 3
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(485, 416)
		Me.Controls.Add(Me.xgCols)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.MainMenu1)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.Location = New System.Drawing.Point(10, 29)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "dbacols"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Column List for Result Set"


		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		CType(Me.xgCols, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents xgCols As Xceed.Grid.GridControl
	Friend WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
	Friend WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
#End Region
End Class
