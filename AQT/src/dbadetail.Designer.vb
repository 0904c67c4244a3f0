<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbadetail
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
	Public WithEvents comabort As System.Windows.Forms.Button
	Public WithEvents statmsg As System.Windows.Forms.StatusStrip
	Public dlgOpen As System.Windows.Forms.OpenFileDialog
	Public dlgSave As System.Windows.Forms.SaveFileDialog
	Public dlgFont As System.Windows.Forms.FontDialog
	Public dlgColor As System.Windows.Forms.ColorDialog
	Public dlgPrint As System.Windows.Forms.PrintDialog
	Public WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mensall As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menecopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menep As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menedw As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menefile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mened As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menprev As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mennext As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Config1 As Syncfusion.Windows.Forms.Edit.Implementation.Config.Config = New Syncfusion.Windows.Forms.Edit.Implementation.Config.Config
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgFont = New System.Windows.Forms.FontDialog
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.comabort = New System.Windows.Forms.Button
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.menexit = New System.Windows.Forms.ToolStripMenuItem
        Me.mened = New System.Windows.Forms.ToolStripMenuItem
        Me.mensall = New System.Windows.Forms.ToolStripMenuItem
        Me.menecopy = New System.Windows.Forms.ToolStripMenuItem
        Me.menep = New System.Windows.Forms.ToolStripMenuItem
        Me.menedw = New System.Windows.Forms.ToolStripMenuItem
        Me.menefile = New System.Windows.Forms.ToolStripMenuItem
        Me.menprev = New System.Windows.Forms.ToolStripMenuItem
        Me.mennext = New System.Windows.Forms.ToolStripMenuItem
        Me.xgDetail = New Xceed.Grid.GridControl
        Me.conDetail = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmSelectAll = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.tsmPrint = New System.Windows.Forms.ToolStripMenuItem
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow
        Me.GroupByRow1 = New Xceed.Grid.GroupByRow
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
        Me.ec = New Syncfusion.Windows.Forms.Edit.EditControl
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.statmsg.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.xgDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.conDetail.SuspendLayout()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'comabort
        '
        Me.comabort.BackColor = System.Drawing.SystemColors.Control
        Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
        Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comabort.Location = New System.Drawing.Point(360, 366)
        Me.comabort.Name = "comabort"
        Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comabort.Size = New System.Drawing.Size(41, 23)
        Me.comabort.TabIndex = 1
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = False
        Me.comabort.Visible = False
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 393)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(446, 22)
        Me.statmsg.TabIndex = 0
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(431, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menexit, Me.mened, Me.menprev, Me.mennext})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(446, 24)
        Me.MainMenu1.TabIndex = 4
        '
        'menexit
        '
        Me.menexit.Name = "menexit"
        Me.menexit.Size = New System.Drawing.Size(48, 20)
        Me.menexit.Text = "&Close"
        '
        'mened
        '
        Me.mened.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mensall, Me.menecopy, Me.menep, Me.menedw, Me.menefile})
        Me.mened.Name = "mened"
        Me.mened.Size = New System.Drawing.Size(39, 20)
        Me.mened.Text = "Edit"
        '
        'mensall
        '
        Me.mensall.Name = "mensall"
        Me.mensall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mensall.Size = New System.Drawing.Size(164, 22)
        Me.mensall.Text = "Select All"
        '
        'menecopy
        '
        Me.menecopy.Name = "menecopy"
        Me.menecopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.menecopy.Size = New System.Drawing.Size(164, 22)
        Me.menecopy.Text = "Copy"
        '
        'menep
        '
        Me.menep.Name = "menep"
        Me.menep.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menep.Size = New System.Drawing.Size(164, 22)
        Me.menep.Text = "Print"
        '
        'menedw
        '
        Me.menedw.Checked = True
        Me.menedw.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menedw.Name = "menedw"
        Me.menedw.Size = New System.Drawing.Size(164, 22)
        Me.menedw.Text = "Word wrap"
        '
        'menefile
        '
        Me.menefile.Name = "menefile"
        Me.menefile.Size = New System.Drawing.Size(164, 22)
        Me.menefile.Text = "Copy to file"
        '
        'menprev
        '
        Me.menprev.Name = "menprev"
        Me.menprev.Size = New System.Drawing.Size(42, 20)
        Me.menprev.Text = "&Prev"
        '
        'mennext
        '
        Me.mennext.Name = "mennext"
        Me.mennext.Size = New System.Drawing.Size(43, 20)
        Me.mennext.Text = "&Next"
        '
        'xgDetail
        '
        Me.xgDetail.ContextMenuStrip = Me.conDetail
        Me.xgDetail.DataRowTemplate = Me.dataRowTemplate1
        Me.xgDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgDetail.FixedHeaderRows.Add(Me.GroupByRow1)
        Me.xgDetail.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgDetail.Location = New System.Drawing.Point(0, 0)
        Me.xgDetail.Name = "xgDetail"
        Me.xgDetail.Size = New System.Drawing.Size(420, 360)
        Me.xgDetail.TabIndex = 5
        '
        'conDetail
        '
        Me.conDetail.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmSelectAll, Me.tsmCopy, Me.tsmPrint})
        Me.conDetail.Name = "conDetail"
        Me.conDetail.Size = New System.Drawing.Size(123, 70)
        '
        'tsmSelectAll
        '
        Me.tsmSelectAll.Name = "tsmSelectAll"
        Me.tsmSelectAll.Size = New System.Drawing.Size(122, 22)
        Me.tsmSelectAll.Text = "Select All"
        '
        'tsmCopy
        '
        Me.tsmCopy.Name = "tsmCopy"
        Me.tsmCopy.Size = New System.Drawing.Size(122, 22)
        Me.tsmCopy.Text = "Copy"
        '
        'tsmPrint
        '
        Me.tsmPrint.Name = "tsmPrint"
        Me.tsmPrint.Size = New System.Drawing.Size(122, 22)
        Me.tsmPrint.Text = "Print"
        '
        'GroupByRow1
        '
        CType(Me.GroupByRow1, Xceed.Grid.GridElement).Visible = False
        '
        'ColumnManagerRow1
        '
        Me.ColumnManagerRow1.AllowSort = False
        '
        'ec
        '
        Me.ec.CodeSnipptSize = New System.Drawing.Size(100, 100)
        Me.ec.Configurator = Config1
        Me.ec.ContextMenuStrip = Me.conDetail
        Me.ec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ec.IndicatorMarginBackColor = System.Drawing.Color.Empty
        Me.ec.LineNumbersFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ec.Location = New System.Drawing.Point(0, 0)
        Me.ec.Name = "ec"
        Me.ec.ReadOnly = True
        Me.ec.RenderRightToLeft = False
        Me.ec.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ec.Size = New System.Drawing.Size(420, 360)
        Me.ec.StatusBarSettings.CoordsPanel.Width = 140
        Me.ec.StatusBarSettings.EncodingPanel.Width = 89
        Me.ec.StatusBarSettings.FileNamePanel.Width = 100
        Me.ec.StatusBarSettings.InsertPanel.Width = 33
        Me.ec.StatusBarSettings.Offcie2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Blue
        Me.ec.StatusBarSettings.Offcie2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.ec.StatusBarSettings.StatusPanel.Width = 70
        Me.ec.StatusBarSettings.TextPanel.AutoSize = True
        Me.ec.StatusBarSettings.TextPanel.Width = 6
        Me.ec.StatusBarSettings.VisualStyle = Syncfusion.Windows.Forms.Tools.Controls.StatusBar.VisualStyle.Default
        Me.ec.TabIndex = 6
        Me.ec.Text = ""
        Me.ec.UseXPStyleBorder = True
        Me.ec.VisualColumn = 1
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.ec)
        Me.Panel1.Controls.Add(Me.xgDetail)
        Me.Panel1.Location = New System.Drawing.Point(12, 27)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(422, 362)
        Me.Panel1.TabIndex = 7
        '
        'dbadetail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(446, 415)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.comabort)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(11, 30)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "dbadetail"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "More Information"
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.xgDetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.conDetail.ResumeLayout(False)
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents xgDetail As Xceed.Grid.GridControl
    Friend WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Friend WithEvents GroupByRow1 As Xceed.Grid.GroupByRow
    Friend WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents ec As Syncfusion.Windows.Forms.Edit.EditControl
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents conDetail As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmPrint As System.Windows.Forms.ToolStripMenuItem
#End Region
End Class
