<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class admmult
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
    Public WithEvents comrun As System.Windows.Forms.Button
    Public WithEvents comexit As System.Windows.Forms.Button
    Public WithEvents comprev As System.Windows.Forms.Button
    Public WithEvents comref As System.Windows.Forms.Button
    Public WithEvents comabort As System.Windows.Forms.Button
    Public WithEvents frame1 As System.Windows.Forms.Panel
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public dlgFont As System.Windows.Forms.FontDialog
    Public dlgColor As System.Windows.Forms.ColorDialog
    Public dlgPrint As System.Windows.Forms.PrintDialog
    Public WithEvents txtfilter As System.Windows.Forms.TextBox
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents lblcaption As System.Windows.Forms.Label
    Public WithEvents lbldesc As System.Windows.Forms.Label
    Public WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mensell_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mensell_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mens As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menprev As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menrun As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents xx As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menskel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mensc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mentrans_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mentrans_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mentrans_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ment As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menh As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menht As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.frame1 = New System.Windows.Forms.Panel
        Me.comrun = New System.Windows.Forms.Button
        Me.comexit = New System.Windows.Forms.Button
        Me.comprev = New System.Windows.Forms.Button
        Me.comref = New System.Windows.Forms.Button
        Me.comabort = New System.Windows.Forms.Button
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgFont = New System.Windows.Forms.FontDialog
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.dlgPrint = New System.Windows.Forms.PrintDialog
        Me.txtfilter = New System.Windows.Forms.TextBox
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblcaption = New System.Windows.Forms.Label
        Me.lbldesc = New System.Windows.Forms.Label
        Me._mensell_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mensell_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mentrans_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mentrans_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mentrans_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.menclose = New System.Windows.Forms.ToolStripMenuItem
        Me.mens = New System.Windows.Forms.ToolStripMenuItem
        Me.mensc = New System.Windows.Forms.ToolStripMenuItem
        Me.menprev = New System.Windows.Forms.ToolStripMenuItem
        Me.menrun = New System.Windows.Forms.ToolStripMenuItem
        Me.xx = New System.Windows.Forms.ToolStripSeparator
        Me.menskel = New System.Windows.Forms.ToolStripMenuItem
        Me.ment = New System.Windows.Forms.ToolStripMenuItem
        Me.menht = New System.Windows.Forms.ToolStripMenuItem
        Me.menh = New System.Windows.Forms.ToolStripMenuItem
        Me.xg = New Xceed.Grid.GridControl
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
        Me.frame1.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frame1
        '
        Me.frame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.frame1.BackColor = System.Drawing.SystemColors.Control
        Me.frame1.Controls.Add(Me.comrun)
        Me.frame1.Controls.Add(Me.comexit)
        Me.frame1.Controls.Add(Me.comprev)
        Me.frame1.Controls.Add(Me.comref)
        Me.frame1.Controls.Add(Me.comabort)
        Me.frame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.frame1.Location = New System.Drawing.Point(11, 380)
        Me.frame1.Name = "frame1"
        Me.frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.frame1.Size = New System.Drawing.Size(505, 32)
        Me.frame1.TabIndex = 6
        '
        'comrun
        '
        Me.comrun.BackColor = System.Drawing.SystemColors.Control
        Me.comrun.Cursor = System.Windows.Forms.Cursors.Default
        Me.comrun.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comrun.Location = New System.Drawing.Point(0, 3)
        Me.comrun.Name = "comrun"
        Me.comrun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comrun.Size = New System.Drawing.Size(65, 25)
        Me.comrun.TabIndex = 11
        Me.comrun.Text = "Run "
        Me.comrun.UseVisualStyleBackColor = True
        '
        'comexit
        '
        Me.comexit.BackColor = System.Drawing.SystemColors.Control
        Me.comexit.Cursor = System.Windows.Forms.Cursors.Default
        Me.comexit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexit.Location = New System.Drawing.Point(431, 3)
        Me.comexit.Name = "comexit"
        Me.comexit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comexit.Size = New System.Drawing.Size(65, 25)
        Me.comexit.TabIndex = 10
        Me.comexit.Text = "Close"
        Me.comexit.UseVisualStyleBackColor = True
        '
        'comprev
        '
        Me.comprev.BackColor = System.Drawing.SystemColors.Control
        Me.comprev.Cursor = System.Windows.Forms.Cursors.Default
        Me.comprev.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comprev.Location = New System.Drawing.Point(94, 3)
        Me.comprev.Name = "comprev"
        Me.comprev.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comprev.Size = New System.Drawing.Size(81, 25)
        Me.comprev.TabIndex = 9
        Me.comprev.Text = "Preview SQL"
        Me.comprev.UseVisualStyleBackColor = True
        '
        'comref
        '
        Me.comref.BackColor = System.Drawing.SystemColors.Control
        Me.comref.Cursor = System.Windows.Forms.Cursors.Default
        Me.comref.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comref.Location = New System.Drawing.Point(216, 3)
        Me.comref.Name = "comref"
        Me.comref.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comref.Size = New System.Drawing.Size(65, 25)
        Me.comref.TabIndex = 8
        Me.comref.Text = "Refresh"
        Me.comref.UseVisualStyleBackColor = True
        '
        'comabort
        '
        Me.comabort.BackColor = System.Drawing.SystemColors.Control
        Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
        Me.comabort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comabort.Enabled = False
        Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comabort.Location = New System.Drawing.Point(321, 3)
        Me.comabort.Name = "comabort"
        Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comabort.Size = New System.Drawing.Size(65, 25)
        Me.comabort.TabIndex = 7
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = True
        '
        'txtfilter
        '
        Me.txtfilter.AcceptsReturn = True
        Me.txtfilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtfilter.BackColor = System.Drawing.SystemColors.Window
        Me.txtfilter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfilter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfilter.Location = New System.Drawing.Point(432, 29)
        Me.txtfilter.MaxLength = 0
        Me.txtfilter.Name = "txtfilter"
        Me.txtfilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfilter.Size = New System.Drawing.Size(81, 20)
        Me.txtfilter.TabIndex = 4
        Me.txtfilter.TabStop = False
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 426)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(528, 22)
        Me.statmsg.TabIndex = 1
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(513, 17)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(400, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(33, 17)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Filter"
        '
        'lblcaption
        '
        Me.lblcaption.BackColor = System.Drawing.Color.Transparent
        Me.lblcaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblcaption.Location = New System.Drawing.Point(8, 29)
        Me.lblcaption.Name = "lblcaption"
        Me.lblcaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblcaption.Size = New System.Drawing.Size(377, 17)
        Me.lblcaption.TabIndex = 3
        '
        'lbldesc
        '
        Me.lbldesc.BackColor = System.Drawing.Color.Transparent
        Me.lbldesc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldesc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldesc.Location = New System.Drawing.Point(8, 24)
        Me.lbldesc.Name = "lbldesc"
        Me.lbldesc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldesc.Size = New System.Drawing.Size(513, 25)
        Me.lbldesc.TabIndex = 2
        '
        '_mensell_0
        '
        Me._mensell_0.Name = "_mensell_0"
        Me._mensell_0.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me._mensell_0.Size = New System.Drawing.Size(146, 22)
        Me._mensell_0.Tag = "0"
        Me._mensell_0.Text = "All"
        '
        '_mensell_1
        '
        Me._mensell_1.Name = "_mensell_1"
        Me._mensell_1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me._mensell_1.Size = New System.Drawing.Size(146, 22)
        Me._mensell_1.Tag = "1"
        Me._mensell_1.Text = "None"
        '
        '_mentrans_0
        '
        Me._mentrans_0.Name = "_mentrans_0"
        Me._mentrans_0.Size = New System.Drawing.Size(167, 22)
        Me._mentrans_0.Tag = "0"
        Me._mentrans_0.Text = "&Begin Transaction"
        '
        '_mentrans_1
        '
        Me._mentrans_1.Enabled = False
        Me._mentrans_1.Name = "_mentrans_1"
        Me._mentrans_1.Size = New System.Drawing.Size(167, 22)
        Me._mentrans_1.Tag = "1"
        Me._mentrans_1.Text = "&Commit"
        '
        '_mentrans_2
        '
        Me._mentrans_2.Enabled = False
        Me._mentrans_2.Name = "_mentrans_2"
        Me._mentrans_2.Size = New System.Drawing.Size(167, 22)
        Me._mentrans_2.Tag = "2"
        Me._mentrans_2.Text = "&Rollback"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menclose, Me.mens, Me.mensc, Me.ment, Me.menht})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(528, 24)
        Me.MainMenu1.TabIndex = 7
        '
        'menclose
        '
        Me.menclose.Name = "menclose"
        Me.menclose.Size = New System.Drawing.Size(48, 20)
        Me.menclose.Text = "Close"
        '
        'mens
        '
        Me.mens.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mensell_0, Me._mensell_1})
        Me.mens.Name = "mens"
        Me.mens.Size = New System.Drawing.Size(50, 20)
        Me.mens.Text = "&Select"
        '
        'mensc
        '
        Me.mensc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menprev, Me.menrun, Me.xx, Me.menskel})
        Me.mensc.Name = "mensc"
        Me.mensc.Size = New System.Drawing.Size(49, 20)
        Me.mensc.Text = "&Script"
        '
        'menprev
        '
        Me.menprev.Name = "menprev"
        Me.menprev.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.menprev.Size = New System.Drawing.Size(244, 22)
        Me.menprev.Text = "Preview"
        '
        'menrun
        '
        Me.menrun.Name = "menrun"
        Me.menrun.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.menrun.Size = New System.Drawing.Size(244, 22)
        Me.menrun.Text = "Run"
        '
        'xx
        '
        Me.xx.Name = "xx"
        Me.xx.Size = New System.Drawing.Size(241, 6)
        '
        'menskel
        '
        Me.menskel.Name = "menskel"
        Me.menskel.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.menskel.Size = New System.Drawing.Size(244, 22)
        Me.menskel.Text = "View / edit &skeleton SQL"
        '
        'ment
        '
        Me.ment.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mentrans_0, Me._mentrans_1, Me._mentrans_2})
        Me.ment.Name = "ment"
        Me.ment.Size = New System.Drawing.Size(79, 20)
        Me.ment.Text = "Transaction"
        '
        'menht
        '
        Me.menht.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menh})
        Me.menht.Name = "menht"
        Me.menht.Size = New System.Drawing.Size(44, 20)
        Me.menht.Text = "&Help"
        '
        'menh
        '
        Me.menh.Name = "menh"
        Me.menh.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.menh.Size = New System.Drawing.Size(118, 22)
        Me.menh.Text = "H&elp"
        '
        'xg
        '
        Me.xg.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.xg.DataRowTemplate = Me.dataRowTemplate1
        Me.xg.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xg.Location = New System.Drawing.Point(8, 55)
        Me.xg.Name = "xg"
        Me.xg.Size = New System.Drawing.Size(512, 315)
        Me.xg.TabIndex = 8
        '
        'admmult
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.CancelButton = Me.comabort
        Me.ClientSize = New System.Drawing.Size(528, 448)
        Me.Controls.Add(Me.xg)
        Me.Controls.Add(Me.frame1)
        Me.Controls.Add(Me.txtfilter)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblcaption)
        Me.Controls.Add(Me.lbldesc)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(4, 50)
        Me.Name = "admmult"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Form1"
        Me.frame1.ResumeLayout(False)
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.xg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents xg As Xceed.Grid.GridControl
    Private WithEvents dataRowTemplate1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
#End Region 
End Class
