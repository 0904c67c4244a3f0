<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaver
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
        Me.components = New System.ComponentModel.Container
        Me.btnok = New System.Windows.Forms.Button
        Me.lblmsg = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtver = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtcurr = New System.Windows.Forms.TextBox
        Me.lbldown = New System.Windows.Forms.Label
        Me.pg = New System.Windows.Forms.ProgressBar
        Me.btncan = New System.Windows.Forms.Button
        Me.lblnew = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(15, 165)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(107, 33)
        Me.btnok.TabIndex = 0
        Me.btnok.Text = "OK"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'lblmsg
        '
        Me.lblmsg.ForeColor = System.Drawing.Color.Blue
        Me.lblmsg.Location = New System.Drawing.Point(12, 68)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(404, 26)
        Me.lblmsg.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(145, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "You are running AQT Version"
        '
        'txtver
        '
        Me.txtver.Location = New System.Drawing.Point(163, 9)
        Me.txtver.Name = "txtver"
        Me.txtver.ReadOnly = True
        Me.txtver.Size = New System.Drawing.Size(125, 20)
        Me.txtver.TabIndex = 3
        Me.txtver.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Latest AQT Version"
        '
        'txtcurr
        '
        Me.txtcurr.Location = New System.Drawing.Point(163, 40)
        Me.txtcurr.Name = "txtcurr"
        Me.txtcurr.ReadOnly = True
        Me.txtcurr.Size = New System.Drawing.Size(125, 20)
        Me.txtcurr.TabIndex = 5
        Me.txtcurr.TabStop = False
        '
        'lbldown
        '
        Me.lbldown.AutoSize = True
        Me.lbldown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldown.ForeColor = System.Drawing.Color.Blue
        Me.lbldown.Location = New System.Drawing.Point(355, 103)
        Me.lbldown.Name = "lbldown"
        Me.lbldown.Size = New System.Drawing.Size(55, 13)
        Me.lbldown.TabIndex = 6
        Me.lbldown.Text = "Download"
        Me.lbldown.Visible = False
        '
        'pg
        '
        Me.pg.Location = New System.Drawing.Point(15, 128)
        Me.pg.Name = "pg"
        Me.pg.Size = New System.Drawing.Size(401, 24)
        Me.pg.TabIndex = 7
        '
        'btncan
        '
        Me.btncan.Location = New System.Drawing.Point(309, 165)
        Me.btncan.Name = "btncan"
        Me.btncan.Size = New System.Drawing.Size(107, 33)
        Me.btncan.TabIndex = 8
        Me.btncan.Text = "Cancel"
        Me.btncan.UseVisualStyleBackColor = True
        '
        'lblnew
        '
        Me.lblnew.AutoSize = True
        Me.lblnew.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnew.ForeColor = System.Drawing.Color.Blue
        Me.lblnew.Location = New System.Drawing.Point(12, 103)
        Me.lblnew.Name = "lblnew"
        Me.lblnew.Size = New System.Drawing.Size(65, 13)
        Me.lblnew.TabIndex = 9
        Me.lblnew.Text = "What's New"
        Me.lblnew.Visible = False
        '
        'Timer1
        '
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(12, 158)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(398, 1)
        Me.PictureBox1.TabIndex = 10
        Me.PictureBox1.TabStop = False
        '
        'dbaver
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(428, 210)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblnew)
        Me.Controls.Add(Me.btncan)
        Me.Controls.Add(Me.pg)
        Me.Controls.Add(Me.lbldown)
        Me.Controls.Add(Me.txtcurr)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtver)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblmsg)
        Me.Controls.Add(Me.btnok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbaver"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AQT Version Check"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents lblmsg As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtver As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtcurr As System.Windows.Forms.TextBox
    Friend WithEvents lbldown As System.Windows.Forms.Label
    Friend WithEvents pg As System.Windows.Forms.ProgressBar
    Friend WithEvents btncan As System.Windows.Forms.Button
    Friend WithEvents lblnew As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
