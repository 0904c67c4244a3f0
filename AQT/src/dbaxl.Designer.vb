<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaxl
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.xgex = New Xceed.Grid.GridControl()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmbsheets = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ts = New System.Windows.Forms.StatusStrip()
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtfname = New System.Windows.Forms.TextBox()
        Me.btnselfile = New System.Windows.Forms.Button()
        Me.btnprev = New System.Windows.Forms.Button()
        Me.btnnext = New System.Windows.Forms.Button()
        Me.lblnumsheets = New System.Windows.Forms.Label()
        Me.statrows = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statcols = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Panel1.SuspendLayout()
        CType(Me.xgex, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.ts.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.xgex)
        Me.Panel1.Location = New System.Drawing.Point(14, 90)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(757, 342)
        Me.Panel1.TabIndex = 0
        '
        'xgex
        '
        Me.xgex.BackgroundImageAlignment = System.Drawing.ContentAlignment.BottomRight
        Me.xgex.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xgex.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgex.Location = New System.Drawing.Point(0, 0)
        Me.xgex.Name = "xgex"
        Me.xgex.Size = New System.Drawing.Size(755, 340)
        Me.xgex.TabIndex = 23
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.lblnumsheets)
        Me.Panel2.Controls.Add(Me.btnnext)
        Me.Panel2.Controls.Add(Me.btnprev)
        Me.Panel2.Controls.Add(Me.btnselfile)
        Me.Panel2.Controls.Add(Me.txtfname)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.cmbsheets)
        Me.Panel2.Location = New System.Drawing.Point(13, 11)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(757, 73)
        Me.Panel2.TabIndex = 1
        '
        'cmbsheets
        '
        Me.cmbsheets.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbsheets.FormattingEnabled = True
        Me.cmbsheets.Location = New System.Drawing.Point(65, 35)
        Me.cmbsheets.Name = "cmbsheets"
        Me.cmbsheets.Size = New System.Drawing.Size(287, 21)
        Me.cmbsheets.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Location = New System.Drawing.Point(14, 438)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(754, 40)
        Me.Panel3.TabIndex = 2
        '
        'ts
        '
        Me.ts.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg, Me.statrows, Me.statcols})
        Me.ts.Location = New System.Drawing.Point(0, 492)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(787, 22)
        Me.ts.TabIndex = 3
        Me.ts.Text = "StatusStrip1"
        '
        'statmsg
        '
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(257, 17)
        Me.statmsg.Spring = True
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Sheet"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(10, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "File"
        '
        'txtfname
        '
        Me.txtfname.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtfname.Location = New System.Drawing.Point(65, 5)
        Me.txtfname.Name = "txtfname"
        Me.txtfname.Size = New System.Drawing.Size(451, 21)
        Me.txtfname.TabIndex = 3
        '
        'btnselfile
        '
        Me.btnselfile.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnselfile.Location = New System.Drawing.Point(527, 6)
        Me.btnselfile.Name = "btnselfile"
        Me.btnselfile.Size = New System.Drawing.Size(35, 19)
        Me.btnselfile.TabIndex = 4
        Me.btnselfile.Text = "..."
        Me.btnselfile.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnselfile.UseVisualStyleBackColor = True
        '
        'btnprev
        '
        Me.btnprev.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprev.Location = New System.Drawing.Point(358, 34)
        Me.btnprev.Name = "btnprev"
        Me.btnprev.Size = New System.Drawing.Size(35, 22)
        Me.btnprev.TabIndex = 5
        Me.btnprev.Text = "<"
        Me.btnprev.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnprev.UseVisualStyleBackColor = True
        '
        'btnnext
        '
        Me.btnnext.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnnext.Location = New System.Drawing.Point(399, 34)
        Me.btnnext.Name = "btnnext"
        Me.btnnext.Size = New System.Drawing.Size(35, 22)
        Me.btnnext.TabIndex = 6
        Me.btnnext.Text = ">"
        Me.btnnext.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnnext.UseVisualStyleBackColor = True
        '
        'lblnumsheets
        '
        Me.lblnumsheets.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnumsheets.Location = New System.Drawing.Point(455, 38)
        Me.lblnumsheets.Name = "lblnumsheets"
        Me.lblnumsheets.Size = New System.Drawing.Size(140, 18)
        Me.lblnumsheets.TabIndex = 7
        '
        'statrows
        '
        Me.statrows.Name = "statrows"
        Me.statrows.Size = New System.Drawing.Size(0, 17)
        Me.statrows.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statcols
        '
        Me.statcols.Name = "statcols"
        Me.statcols.Size = New System.Drawing.Size(0, 17)
        Me.statcols.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dbaxl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 514)
        Me.Controls.Add(Me.ts)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "dbaxl"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Excel Viewer"
        Me.Panel1.ResumeLayout(False)
        CType(Me.xgex, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ts.ResumeLayout(False)
        Me.ts.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Private WithEvents xgex As Xceed.Grid.GridControl
    Friend WithEvents ts As System.Windows.Forms.StatusStrip
    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents cmbsheets As System.Windows.Forms.ComboBox
    Friend WithEvents txtfname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnnext As System.Windows.Forms.Button
    Friend WithEvents btnprev As System.Windows.Forms.Button
    Friend WithEvents btnselfile As System.Windows.Forms.Button
    Friend WithEvents lblnumsheets As System.Windows.Forms.Label
    Friend WithEvents statrows As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statcols As System.Windows.Forms.ToolStripStatusLabel
End Class
