<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbawheresub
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
        Me.frmtab = New System.Windows.Forms.GroupBox
        Me.comquery = New System.Windows.Forms.Button
        Me.chksq = New System.Windows.Forms.CheckBox
        Me.txtquery = New System.Windows.Forms.TextBox
        Me.pnlsubs = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.comjoin = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtscorr = New System.Windows.Forms.TextBox
        Me.comself = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.chksd = New System.Windows.Forms.CheckBox
        Me.txtstab = New System.Windows.Forms.TextBox
        Me.comdetsw = New System.Windows.Forms.Button
        Me.comstab = New System.Windows.Forms.Button
        Me.txtsw = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cmbscol = New System.Windows.Forms.ComboBox
        Me.cmbsfunc = New System.Windows.Forms.ComboBox
        Me.comsave = New System.Windows.Forms.Button
        Me.comcan = New System.Windows.Forms.Button
        Me.comabort = New System.Windows.Forms.Button
        Me.comhelp = New System.Windows.Forms.Button
        Me.statmsg1 = New System.Windows.Forms.StatusStrip
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel
        Me.Label3 = New System.Windows.Forms.Label
        Me.frmtab.SuspendLayout()
        Me.pnlsubs.SuspendLayout()
        Me.statmsg1.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmtab
        '
        Me.frmtab.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.frmtab.BackColor = System.Drawing.SystemColors.Control
        Me.frmtab.Controls.Add(Me.comquery)
        Me.frmtab.Controls.Add(Me.chksq)
        Me.frmtab.Controls.Add(Me.txtquery)
        Me.frmtab.Controls.Add(Me.pnlsubs)
        Me.frmtab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.frmtab.ForeColor = System.Drawing.Color.Blue
        Me.frmtab.Location = New System.Drawing.Point(7, 36)
        Me.frmtab.Name = "frmtab"
        Me.frmtab.Size = New System.Drawing.Size(498, 363)
        Me.frmtab.TabIndex = 47
        Me.frmtab.TabStop = False
        Me.frmtab.Text = "Select column"
        '
        'comquery
        '
        Me.comquery.Enabled = False
        Me.comquery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comquery.Location = New System.Drawing.Point(459, 234)
        Me.comquery.Name = "comquery"
        Me.comquery.Size = New System.Drawing.Size(29, 20)
        Me.comquery.TabIndex = 48
        Me.comquery.Text = "..."
        Me.comquery.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.comquery.UseVisualStyleBackColor = True
        '
        'chksq
        '
        Me.chksq.AutoSize = True
        Me.chksq.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksq.ForeColor = System.Drawing.Color.Black
        Me.chksq.Location = New System.Drawing.Point(7, 237)
        Me.chksq.Name = "chksq"
        Me.chksq.Size = New System.Drawing.Size(54, 17)
        Me.chksq.TabIndex = 47
        Me.chksq.Text = "Query"
        Me.chksq.UseVisualStyleBackColor = True
        '
        'txtquery
        '
        Me.txtquery.Enabled = False
        Me.txtquery.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtquery.Location = New System.Drawing.Point(7, 260)
        Me.txtquery.Multiline = True
        Me.txtquery.Name = "txtquery"
        Me.txtquery.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtquery.Size = New System.Drawing.Size(481, 88)
        Me.txtquery.TabIndex = 45
        '
        'pnlsubs
        '
        Me.pnlsubs.Controls.Add(Me.Label4)
        Me.pnlsubs.Controls.Add(Me.Label2)
        Me.pnlsubs.Controls.Add(Me.comjoin)
        Me.pnlsubs.Controls.Add(Me.Label1)
        Me.pnlsubs.Controls.Add(Me.txtscorr)
        Me.pnlsubs.Controls.Add(Me.comself)
        Me.pnlsubs.Controls.Add(Me.Label8)
        Me.pnlsubs.Controls.Add(Me.chksd)
        Me.pnlsubs.Controls.Add(Me.txtstab)
        Me.pnlsubs.Controls.Add(Me.comdetsw)
        Me.pnlsubs.Controls.Add(Me.comstab)
        Me.pnlsubs.Controls.Add(Me.txtsw)
        Me.pnlsubs.Controls.Add(Me.Label11)
        Me.pnlsubs.Controls.Add(Me.Label10)
        Me.pnlsubs.Controls.Add(Me.Label9)
        Me.pnlsubs.Controls.Add(Me.cmbscol)
        Me.pnlsubs.Controls.Add(Me.cmbsfunc)
        Me.pnlsubs.Location = New System.Drawing.Point(7, 18)
        Me.pnlsubs.Name = "pnlsubs"
        Me.pnlsubs.Size = New System.Drawing.Size(485, 213)
        Me.pnlsubs.TabIndex = 46
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(9, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(468, 36)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "1. you MUST click Join to match rows to a table in the outer query" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. your q" & _
            "uery can only return ONE row for each row in the outer query"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(60, 146)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(352, 13)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Use this to match rows between this table and another table in your query"
        '
        'comjoin
        '
        Me.comjoin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comjoin.ForeColor = System.Drawing.Color.Black
        Me.comjoin.Location = New System.Drawing.Point(8, 142)
        Me.comjoin.Name = "comjoin"
        Me.comjoin.Size = New System.Drawing.Size(46, 21)
        Me.comjoin.TabIndex = 49
        Me.comjoin.Text = "Join"
        Me.comjoin.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(426, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Id"
        '
        'txtscorr
        '
        Me.txtscorr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtscorr.Location = New System.Drawing.Point(443, 6)
        Me.txtscorr.Name = "txtscorr"
        Me.txtscorr.Size = New System.Drawing.Size(34, 20)
        Me.txtscorr.TabIndex = 46
        '
        'comself
        '
        Me.comself.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comself.Location = New System.Drawing.Point(391, 59)
        Me.comself.Name = "comself"
        Me.comself.Size = New System.Drawing.Size(29, 20)
        Me.comself.TabIndex = 45
        Me.comself.Text = "..."
        Me.comself.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.comself.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(46, 20)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Table"
        '
        'chksd
        '
        Me.chksd.AutoSize = True
        Me.chksd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chksd.ForeColor = System.Drawing.Color.Black
        Me.chksd.Location = New System.Drawing.Point(6, 111)
        Me.chksd.Name = "chksd"
        Me.chksd.Size = New System.Drawing.Size(61, 17)
        Me.chksd.TabIndex = 44
        Me.chksd.Text = "Distinct"
        Me.chksd.UseVisualStyleBackColor = True
        '
        'txtstab
        '
        Me.txtstab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtstab.Location = New System.Drawing.Point(55, 6)
        Me.txtstab.Name = "txtstab"
        Me.txtstab.Size = New System.Drawing.Size(330, 20)
        Me.txtstab.TabIndex = 0
        '
        'comdetsw
        '
        Me.comdetsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comdetsw.Location = New System.Drawing.Point(391, 83)
        Me.comdetsw.Name = "comdetsw"
        Me.comdetsw.Size = New System.Drawing.Size(29, 20)
        Me.comdetsw.TabIndex = 43
        Me.comdetsw.Text = "..."
        Me.comdetsw.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.comdetsw.UseVisualStyleBackColor = True
        '
        'comstab
        '
        Me.comstab.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comstab.Location = New System.Drawing.Point(391, 6)
        Me.comstab.Name = "comstab"
        Me.comstab.Size = New System.Drawing.Size(29, 20)
        Me.comstab.TabIndex = 4
        Me.comstab.Text = "..."
        Me.comstab.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.comstab.UseVisualStyleBackColor = True
        '
        'txtsw
        '
        Me.txtsw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsw.Location = New System.Drawing.Point(55, 83)
        Me.txtsw.Name = "txtsw"
        Me.txtsw.Size = New System.Drawing.Size(330, 20)
        Me.txtsw.TabIndex = 3
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(3, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(55, 17)
        Me.Label11.TabIndex = 41
        Me.Label11.Text = "Where"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 59)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(50, 18)
        Me.Label10.TabIndex = 40
        Me.Label10.Text = "Function"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 34)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(46, 20)
        Me.Label9.TabIndex = 39
        Me.Label9.Text = "Column"
        '
        'cmbscol
        '
        Me.cmbscol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbscol.FormattingEnabled = True
        Me.cmbscol.Location = New System.Drawing.Point(55, 30)
        Me.cmbscol.MaxDropDownItems = 30
        Me.cmbscol.Name = "cmbscol"
        Me.cmbscol.Size = New System.Drawing.Size(330, 21)
        Me.cmbscol.TabIndex = 1
        '
        'cmbsfunc
        '
        Me.cmbsfunc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsfunc.FormattingEnabled = True
        Me.cmbsfunc.Location = New System.Drawing.Point(55, 57)
        Me.cmbsfunc.MaxDropDownItems = 20
        Me.cmbsfunc.Name = "cmbsfunc"
        Me.cmbsfunc.Size = New System.Drawing.Size(330, 21)
        Me.cmbsfunc.TabIndex = 2
        '
        'comsave
        '
        Me.comsave.Location = New System.Drawing.Point(7, 405)
        Me.comsave.Name = "comsave"
        Me.comsave.Size = New System.Drawing.Size(55, 25)
        Me.comsave.TabIndex = 48
        Me.comsave.Text = "OK"
        Me.comsave.UseVisualStyleBackColor = True
        '
        'comcan
        '
        Me.comcan.Location = New System.Drawing.Point(450, 405)
        Me.comcan.Name = "comcan"
        Me.comcan.Size = New System.Drawing.Size(55, 25)
        Me.comcan.TabIndex = 49
        Me.comcan.Text = "Cancel"
        Me.comcan.UseVisualStyleBackColor = True
        '
        'comabort
        '
        Me.comabort.Enabled = False
        Me.comabort.Location = New System.Drawing.Point(141, 405)
        Me.comabort.Name = "comabort"
        Me.comabort.Size = New System.Drawing.Size(55, 25)
        Me.comabort.TabIndex = 50
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = True
        '
        'comhelp
        '
        Me.comhelp.Location = New System.Drawing.Point(295, 405)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.Size = New System.Drawing.Size(55, 25)
        Me.comhelp.TabIndex = 53
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = True
        '
        'statmsg1
        '
        Me.statmsg1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg})
        Me.statmsg1.Location = New System.Drawing.Point(0, 433)
        Me.statmsg1.Name = "statmsg1"
        Me.statmsg1.Size = New System.Drawing.Size(515, 22)
        Me.statmsg1.SizingGrip = False
        Me.statmsg1.TabIndex = 51
        Me.statmsg1.Text = "StatusStrip1"
        '
        'statmsg
        '
        Me.statmsg.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(0, 17)
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(34, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Use"
        '
        'dbawheresub
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(515, 455)
        Me.Controls.Add(Me.comhelp)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.statmsg1)
        Me.Controls.Add(Me.comabort)
        Me.Controls.Add(Me.comcan)
        Me.Controls.Add(Me.comsave)
        Me.Controls.Add(Me.frmtab)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "dbawheresub"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Build SubSelect Clause"
        Me.frmtab.ResumeLayout(False)
        Me.frmtab.PerformLayout()
        Me.pnlsubs.ResumeLayout(False)
        Me.pnlsubs.PerformLayout()
        Me.statmsg1.ResumeLayout(False)
        Me.statmsg1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents frmtab As System.Windows.Forms.GroupBox
    Friend WithEvents comquery As System.Windows.Forms.Button
    Friend WithEvents chksq As System.Windows.Forms.CheckBox
    Friend WithEvents txtquery As System.Windows.Forms.TextBox
    Friend WithEvents pnlsubs As System.Windows.Forms.Panel
    Friend WithEvents txtscorr As System.Windows.Forms.TextBox
    Friend WithEvents comself As System.Windows.Forms.Button
    Public WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chksd As System.Windows.Forms.CheckBox
    Friend WithEvents txtstab As System.Windows.Forms.TextBox
    Friend WithEvents comdetsw As System.Windows.Forms.Button
    Friend WithEvents comstab As System.Windows.Forms.Button
    Friend WithEvents txtsw As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cmbscol As System.Windows.Forms.ComboBox
    Friend WithEvents cmbsfunc As System.Windows.Forms.ComboBox
    Friend WithEvents comsave As System.Windows.Forms.Button
    Friend WithEvents comcan As System.Windows.Forms.Button
    Friend WithEvents comabort As System.Windows.Forms.Button
    Friend WithEvents statmsg1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents comjoin As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents comhelp As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
