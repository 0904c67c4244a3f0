<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbasumm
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbyGroupCols = New System.Windows.Forms.GroupBox()
        Me.btnd1 = New System.Windows.Forms.Button()
        Me.btnup1 = New System.Windows.Forms.Button()
        Me.btndel1 = New System.Windows.Forms.Button()
        Me.btnadd1 = New System.Windows.Forms.Button()
        Me.lstsumm = New System.Windows.Forms.ListBox()
        Me.xgsumm = New Xceed.Grid.GridControl()
        Me.drt1 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow()
        Me.gpbStats = New System.Windows.Forms.GroupBox()
        Me.btnd2 = New System.Windows.Forms.Button()
        Me.btnup2 = New System.Windows.Forms.Button()
        Me.btndel2 = New System.Windows.Forms.Button()
        Me.chknum = New System.Windows.Forms.CheckBox()
        Me.btnadd2 = New System.Windows.Forms.Button()
        Me.lststat = New System.Windows.Forms.ListBox()
        Me.xgstat = New Xceed.Grid.GridControl()
        Me.drt2 = New Xceed.Grid.DataRow()
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow()
        Me.txtsql = New System.Windows.Forms.TextBox()
        Me.btnrun = New System.Windows.Forms.Button()
        Me.btnreturn = New System.Windows.Forms.Button()
        Me.btncopy = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btnchart = New System.Windows.Forms.Button()
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.btnhelp = New System.Windows.Forms.Button()
        Me.ss = New System.Windows.Forms.StatusStrip()
        Me.stat = New System.Windows.Forms.ToolStripStatusLabel()
        Me.gbyGroupCols.SuspendLayout()
        CType(Me.xgsumm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drt1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gpbStats.SuspendLayout()
        CType(Me.xgstat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drt2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ss.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbyGroupCols
        '
        Me.gbyGroupCols.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbyGroupCols.Controls.Add(Me.btnd1)
        Me.gbyGroupCols.Controls.Add(Me.btnup1)
        Me.gbyGroupCols.Controls.Add(Me.btndel1)
        Me.gbyGroupCols.Controls.Add(Me.btnadd1)
        Me.gbyGroupCols.Controls.Add(Me.lstsumm)
        Me.gbyGroupCols.Controls.Add(Me.xgsumm)
        Me.gbyGroupCols.Location = New System.Drawing.Point(12, 35)
        Me.gbyGroupCols.Name = "gbyGroupCols"
        Me.gbyGroupCols.Size = New System.Drawing.Size(753, 176)
        Me.gbyGroupCols.TabIndex = 2
        Me.gbyGroupCols.TabStop = False
        Me.gbyGroupCols.Text = "Specify the columns you are summarizing by"
        '
        'btnd1
        '
        Me.btnd1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnd1.Location = New System.Drawing.Point(691, 79)
        Me.btnd1.Name = "btnd1"
        Me.btnd1.Size = New System.Drawing.Size(52, 23)
        Me.btnd1.TabIndex = 39
        Me.btnd1.Text = "Down"
        Me.btnd1.UseVisualStyleBackColor = True
        '
        'btnup1
        '
        Me.btnup1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnup1.Location = New System.Drawing.Point(691, 50)
        Me.btnup1.Name = "btnup1"
        Me.btnup1.Size = New System.Drawing.Size(52, 23)
        Me.btnup1.TabIndex = 38
        Me.btnup1.Text = "Up"
        Me.btnup1.UseVisualStyleBackColor = True
        '
        'btndel1
        '
        Me.btndel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btndel1.Location = New System.Drawing.Point(691, 19)
        Me.btndel1.Name = "btndel1"
        Me.btndel1.Size = New System.Drawing.Size(52, 23)
        Me.btndel1.TabIndex = 37
        Me.btndel1.Text = "Delete"
        Me.btndel1.UseVisualStyleBackColor = True
        '
        'btnadd1
        '
        Me.btnadd1.Location = New System.Drawing.Point(348, 19)
        Me.btnadd1.Name = "btnadd1"
        Me.btnadd1.Size = New System.Drawing.Size(43, 26)
        Me.btnadd1.TabIndex = 36
        Me.btnadd1.Text = "Add >"
        Me.btnadd1.UseVisualStyleBackColor = True
        '
        'lstsumm
        '
        Me.lstsumm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstsumm.FormattingEnabled = True
        Me.lstsumm.Location = New System.Drawing.Point(405, 19)
        Me.lstsumm.Name = "lstsumm"
        Me.lstsumm.Size = New System.Drawing.Size(151, 147)
        Me.lstsumm.TabIndex = 35
        '
        'xgsumm
        '
        Me.xgsumm.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.xgsumm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xgsumm.DataRowTemplate = Me.drt1
        Me.xgsumm.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgsumm.Location = New System.Drawing.Point(6, 19)
        Me.xgsumm.Name = "xgsumm"
        Me.xgsumm.SingleClickEdit = True
        Me.xgsumm.Size = New System.Drawing.Size(336, 147)
        Me.xgsumm.TabIndex = 34
        '
        'gpbStats
        '
        Me.gpbStats.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gpbStats.Controls.Add(Me.btnd2)
        Me.gpbStats.Controls.Add(Me.btnup2)
        Me.gpbStats.Controls.Add(Me.btndel2)
        Me.gpbStats.Controls.Add(Me.chknum)
        Me.gpbStats.Controls.Add(Me.btnadd2)
        Me.gpbStats.Controls.Add(Me.lststat)
        Me.gpbStats.Controls.Add(Me.xgstat)
        Me.gpbStats.Location = New System.Drawing.Point(12, 217)
        Me.gpbStats.Name = "gpbStats"
        Me.gpbStats.Size = New System.Drawing.Size(753, 220)
        Me.gpbStats.TabIndex = 3
        Me.gpbStats.TabStop = False
        Me.gpbStats.Text = "Specify your summary statistics"
        '
        'btnd2
        '
        Me.btnd2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnd2.Location = New System.Drawing.Point(691, 77)
        Me.btnd2.Name = "btnd2"
        Me.btnd2.Size = New System.Drawing.Size(52, 23)
        Me.btnd2.TabIndex = 40
        Me.btnd2.Text = "Down"
        Me.btnd2.UseVisualStyleBackColor = True
        '
        'btnup2
        '
        Me.btnup2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnup2.Location = New System.Drawing.Point(691, 48)
        Me.btnup2.Name = "btnup2"
        Me.btnup2.Size = New System.Drawing.Size(52, 23)
        Me.btnup2.TabIndex = 39
        Me.btnup2.Text = "Up"
        Me.btnup2.UseVisualStyleBackColor = True
        '
        'btndel2
        '
        Me.btndel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btndel2.Location = New System.Drawing.Point(691, 19)
        Me.btndel2.Name = "btndel2"
        Me.btndel2.Size = New System.Drawing.Size(52, 23)
        Me.btndel2.TabIndex = 38
        Me.btndel2.Text = "Delete"
        Me.btndel2.UseVisualStyleBackColor = True
        '
        'chknum
        '
        Me.chknum.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chknum.AutoSize = True
        Me.chknum.Location = New System.Drawing.Point(6, 197)
        Me.chknum.Name = "chknum"
        Me.chknum.Size = New System.Drawing.Size(157, 17)
        Me.chknum.TabIndex = 41
        Me.chknum.Text = "Only show numeric columns"
        Me.chknum.UseVisualStyleBackColor = True
        '
        'btnadd2
        '
        Me.btnadd2.Location = New System.Drawing.Point(348, 19)
        Me.btnadd2.Name = "btnadd2"
        Me.btnadd2.Size = New System.Drawing.Size(43, 26)
        Me.btnadd2.TabIndex = 37
        Me.btnadd2.Text = "Add >"
        Me.btnadd2.UseVisualStyleBackColor = True
        '
        'lststat
        '
        Me.lststat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lststat.FormattingEnabled = True
        Me.lststat.Location = New System.Drawing.Point(405, 19)
        Me.lststat.Name = "lststat"
        Me.lststat.Size = New System.Drawing.Size(151, 173)
        Me.lststat.TabIndex = 36
        '
        'xgstat
        '
        Me.xgstat.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.xgstat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xgstat.DataRowTemplate = Me.drt2
        Me.xgstat.FixedHeaderRows.Add(Me.ColumnManagerRow2)
        Me.xgstat.Location = New System.Drawing.Point(6, 19)
        Me.xgstat.Name = "xgstat"
        Me.xgstat.SingleClickEdit = True
        Me.xgstat.Size = New System.Drawing.Size(336, 172)
        Me.xgstat.TabIndex = 35
        '
        'txtsql
        '
        Me.txtsql.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsql.BackColor = System.Drawing.SystemColors.Window
        Me.txtsql.Location = New System.Drawing.Point(12, 440)
        Me.txtsql.Multiline = True
        Me.txtsql.Name = "txtsql"
        Me.txtsql.ReadOnly = True
        Me.txtsql.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtsql.Size = New System.Drawing.Size(753, 80)
        Me.txtsql.TabIndex = 4
        '
        'btnrun
        '
        Me.btnrun.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnrun.Location = New System.Drawing.Point(12, 526)
        Me.btnrun.Name = "btnrun"
        Me.btnrun.Size = New System.Drawing.Size(83, 29)
        Me.btnrun.TabIndex = 5
        Me.btnrun.Text = "Run"
        Me.btnrun.UseVisualStyleBackColor = True
        '
        'btnreturn
        '
        Me.btnreturn.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnreturn.Location = New System.Drawing.Point(242, 526)
        Me.btnreturn.Name = "btnreturn"
        Me.btnreturn.Size = New System.Drawing.Size(133, 29)
        Me.btnreturn.TabIndex = 6
        Me.btnreturn.Text = "Copy to SQL window"
        Me.btnreturn.UseVisualStyleBackColor = True
        '
        'btncopy
        '
        Me.btncopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btncopy.Location = New System.Drawing.Point(401, 526)
        Me.btncopy.Name = "btncopy"
        Me.btncopy.Size = New System.Drawing.Size(133, 29)
        Me.btncopy.TabIndex = 7
        Me.btncopy.Text = "Copy SQL to Clipboard"
        Me.btncopy.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnclose.Location = New System.Drawing.Point(682, 526)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(83, 29)
        Me.btnclose.TabIndex = 8
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btnchart
        '
        Me.btnchart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnchart.Location = New System.Drawing.Point(128, 526)
        Me.btnchart.Name = "btnchart"
        Me.btnchart.Size = New System.Drawing.Size(83, 29)
        Me.btnchart.TabIndex = 42
        Me.btnchart.Text = "Chart"
        Me.btnchart.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Location = New System.Drawing.Point(12, 12)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(125, 17)
        Me.rb1.TabIndex = 43
        Me.rb1.TabStop = True
        Me.rb1.Text = "Build Summary Query"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(176, 12)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(130, 17)
        Me.rb2.TabIndex = 44
        Me.rb2.TabStop = True
        Me.rb2.Text = "Summarize your Query"
        Me.rb2.UseVisualStyleBackColor = True
        '
        'btnhelp
        '
        Me.btnhelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnhelp.Location = New System.Drawing.Point(561, 526)
        Me.btnhelp.Name = "btnhelp"
        Me.btnhelp.Size = New System.Drawing.Size(83, 29)
        Me.btnhelp.TabIndex = 45
        Me.btnhelp.Text = "Help"
        Me.btnhelp.UseVisualStyleBackColor = True
        '
        'ss
        '
        Me.ss.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.stat})
        Me.ss.Location = New System.Drawing.Point(0, 574)
        Me.ss.Name = "ss"
        Me.ss.Size = New System.Drawing.Size(779, 22)
        Me.ss.TabIndex = 46
        Me.ss.Text = "StatusStrip1"
        '
        'stat
        '
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(764, 17)
        Me.stat.Spring = True
        Me.stat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbasumm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(779, 596)
        Me.Controls.Add(Me.ss)
        Me.Controls.Add(Me.btnhelp)
        Me.Controls.Add(Me.rb2)
        Me.Controls.Add(Me.rb1)
        Me.Controls.Add(Me.btnchart)
        Me.Controls.Add(Me.btnclose)
        Me.Controls.Add(Me.btncopy)
        Me.Controls.Add(Me.btnreturn)
        Me.Controls.Add(Me.btnrun)
        Me.Controls.Add(Me.txtsql)
        Me.Controls.Add(Me.gpbStats)
        Me.Controls.Add(Me.gbyGroupCols)
        Me.Name = "dbasumm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Build Summary Query"
        Me.gbyGroupCols.ResumeLayout(False)
        CType(Me.xgsumm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.drt1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gpbStats.ResumeLayout(False)
        Me.gpbStats.PerformLayout()
        CType(Me.xgstat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.drt2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ss.ResumeLayout(False)
        Me.ss.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gbyGroupCols As System.Windows.Forms.GroupBox
    Friend WithEvents gpbStats As System.Windows.Forms.GroupBox
    Friend WithEvents txtsql As System.Windows.Forms.TextBox
    Friend WithEvents lstsumm As System.Windows.Forms.ListBox
    Friend WithEvents lststat As System.Windows.Forms.ListBox
    Friend WithEvents btnrun As System.Windows.Forms.Button
    Friend WithEvents btnreturn As System.Windows.Forms.Button
    Friend WithEvents btncopy As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btnadd1 As System.Windows.Forms.Button
    Friend WithEvents btnadd2 As System.Windows.Forms.Button
    Friend WithEvents btnd1 As System.Windows.Forms.Button
    Friend WithEvents btnup1 As System.Windows.Forms.Button
    Friend WithEvents btndel1 As System.Windows.Forms.Button
    Friend WithEvents btnd2 As System.Windows.Forms.Button
    Friend WithEvents btnup2 As System.Windows.Forms.Button
    Friend WithEvents btndel2 As System.Windows.Forms.Button
    Friend WithEvents chknum As System.Windows.Forms.CheckBox
    Friend WithEvents btnchart As System.Windows.Forms.Button
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents btnhelp As System.Windows.Forms.Button
    Friend WithEvents ss As System.Windows.Forms.StatusStrip
    Friend WithEvents stat As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents xgsumm As Xceed.Grid.GridControl
    Private WithEvents drt1 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Private WithEvents xgstat As Xceed.Grid.GridControl
    Private WithEvents drt2 As Xceed.Grid.DataRow
    Private WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
End Class
