<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbaact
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dbaact))
        Me.lbllic = New System.Windows.Forms.Label()
        Me.txtlic = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtuname = New System.Windows.Forms.TextBox()
        Me.lblcomm = New System.Windows.Forms.Label()
        Me.txtcomments = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.btnAct = New System.Windows.Forms.Button()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.stat = New System.Windows.Forms.StatusStrip()
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnemail = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtlicname = New System.Windows.Forms.TextBox()
        Me.sc1 = New System.Windows.Forms.SplitContainer()
        Me.bnthelp = New System.Windows.Forms.Button()
        Me.btncan = New System.Windows.Forms.Button()
        Me.pg = New System.Windows.Forms.ProgressBar()
        Me.txtact = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblurl = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnurl = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlurl = New System.Windows.Forms.Panel()
        Me.btnclose2 = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.rb1 = New System.Windows.Forms.RadioButton()
        Me.rb2 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblactmsg = New System.Windows.Forms.Label()
        Me.rb3 = New System.Windows.Forms.RadioButton()
        Me.lblkeytype = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtid = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.stat.SuspendLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbllic
        '
        Me.lbllic.AutoSize = True
        Me.lbllic.Location = New System.Drawing.Point(19, 103)
        Me.lbllic.Name = "lbllic"
        Me.lbllic.Size = New System.Drawing.Size(65, 13)
        Me.lbllic.TabIndex = 0
        Me.lbllic.Text = "License Key"
        '
        'txtlic
        '
        Me.txtlic.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtlic.Location = New System.Drawing.Point(120, 100)
        Me.txtlic.Name = "txtlic"
        Me.txtlic.ReadOnly = True
        Me.txtlic.Size = New System.Drawing.Size(232, 20)
        Me.txtlic.TabIndex = 1
        Me.txtlic.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 171)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Your Name*"
        '
        'txtuname
        '
        Me.txtuname.Location = New System.Drawing.Point(118, 168)
        Me.txtuname.Name = "txtuname"
        Me.txtuname.Size = New System.Drawing.Size(234, 20)
        Me.txtuname.TabIndex = 7
        '
        'lblcomm
        '
        Me.lblcomm.AutoSize = True
        Me.lblcomm.Location = New System.Drawing.Point(17, 202)
        Me.lblcomm.Name = "lblcomm"
        Me.lblcomm.Size = New System.Drawing.Size(56, 13)
        Me.lblcomm.TabIndex = 8
        Me.lblcomm.Text = "Comments"
        '
        'txtcomments
        '
        Me.txtcomments.Location = New System.Drawing.Point(118, 199)
        Me.txtcomments.Name = "txtcomments"
        Me.txtcomments.Size = New System.Drawing.Size(478, 20)
        Me.txtcomments.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 98)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(95, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Deactivation Code"
        '
        'btnPaste
        '
        Me.btnPaste.BackColor = System.Drawing.SystemColors.Control
        Me.btnPaste.Location = New System.Drawing.Point(503, 98)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(73, 23)
        Me.btnPaste.TabIndex = 12
        Me.btnPaste.Text = "Paste"
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'btnAct
        '
        Me.btnAct.BackColor = System.Drawing.SystemColors.Control
        Me.btnAct.Location = New System.Drawing.Point(8, 28)
        Me.btnAct.Name = "btnAct"
        Me.btnAct.Size = New System.Drawing.Size(128, 34)
        Me.btnAct.TabIndex = 13
        Me.btnAct.Text = "Activate"
        Me.btnAct.UseVisualStyleBackColor = True
        '
        'btnclose
        '
        Me.btnclose.BackColor = System.Drawing.SystemColors.Control
        Me.btnclose.Location = New System.Drawing.Point(503, 28)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(73, 34)
        Me.btnclose.TabIndex = 16
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(24, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(586, 52)
        Me.Label4.TabIndex = 17
        '
        'stat
        '
        Me.stat.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg})
        Me.stat.Location = New System.Drawing.Point(0, 605)
        Me.stat.Name = "stat"
        Me.stat.Size = New System.Drawing.Size(613, 22)
        Me.stat.TabIndex = 18
        Me.stat.Text = "StatusStrip1"
        '
        'statmsg
        '
        Me.statmsg.BackColor = System.Drawing.Color.White
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(598, 17)
        Me.statmsg.Spring = True
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnemail
        '
        Me.btnemail.BackColor = System.Drawing.SystemColors.Control
        Me.btnemail.Location = New System.Drawing.Point(8, 150)
        Me.btnemail.Name = "btnemail"
        Me.btnemail.Size = New System.Drawing.Size(69, 34)
        Me.btnemail.TabIndex = 19
        Me.btnemail.Text = "Copy Fields"
        Me.btnemail.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(19, 51)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(375, 17)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = vbCrLf
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(17, 230)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(591, 31)
        Me.Label6.TabIndex = 21
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 13)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "License Name"
        '
        'txtlicname
        '
        Me.txtlicname.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtlicname.Location = New System.Drawing.Point(119, 71)
        Me.txtlicname.Name = "txtlicname"
        Me.txtlicname.ReadOnly = True
        Me.txtlicname.Size = New System.Drawing.Size(477, 20)
        Me.txtlicname.TabIndex = 23
        Me.txtlicname.TabStop = False
        '
        'sc1
        '
        Me.sc1.BackColor = System.Drawing.SystemColors.Control
        Me.sc1.Location = New System.Drawing.Point(20, 337)
        Me.sc1.Name = "sc1"
        Me.sc1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.sc1.Panel1.Controls.Add(Me.bnthelp)
        Me.sc1.Panel1.Controls.Add(Me.btncan)
        Me.sc1.Panel1.Controls.Add(Me.pg)
        Me.sc1.Panel1.Controls.Add(Me.btnAct)
        Me.sc1.Panel1.Controls.Add(Me.btnclose)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.Controls.Add(Me.Panel2)
        Me.sc1.Panel2.Controls.Add(Me.txtact)
        Me.sc1.Panel2.Controls.Add(Me.Panel1)
        Me.sc1.Panel2.Controls.Add(Me.pnlurl)
        Me.sc1.Panel2.Controls.Add(Me.btnclose2)
        Me.sc1.Panel2.Controls.Add(Me.btnemail)
        Me.sc1.Panel2.Controls.Add(Me.btnPaste)
        Me.sc1.Panel2.Controls.Add(Me.Label2)
        Me.sc1.Size = New System.Drawing.Size(588, 258)
        Me.sc1.SplitterDistance = 62
        Me.sc1.TabIndex = 25
        '
        'bnthelp
        '
        Me.bnthelp.BackColor = System.Drawing.SystemColors.Control
        Me.bnthelp.Location = New System.Drawing.Point(348, 28)
        Me.bnthelp.Name = "bnthelp"
        Me.bnthelp.Size = New System.Drawing.Size(73, 34)
        Me.bnthelp.TabIndex = 28
        Me.bnthelp.Text = "Help"
        Me.bnthelp.UseVisualStyleBackColor = True
        '
        'btncan
        '
        Me.btncan.BackColor = System.Drawing.SystemColors.Control
        Me.btncan.Location = New System.Drawing.Point(201, 28)
        Me.btncan.Name = "btncan"
        Me.btncan.Size = New System.Drawing.Size(73, 34)
        Me.btncan.TabIndex = 27
        Me.btncan.Text = "Cancel"
        Me.btncan.UseVisualStyleBackColor = True
        '
        'pg
        '
        Me.pg.Location = New System.Drawing.Point(8, 3)
        Me.pg.Maximum = 200
        Me.pg.Name = "pg"
        Me.pg.Size = New System.Drawing.Size(568, 19)
        Me.pg.TabIndex = 26
        '
        'txtact
        '
        Me.txtact.Location = New System.Drawing.Point(112, 98)
        Me.txtact.Multiline = True
        Me.txtact.Name = "txtact"
        Me.txtact.Size = New System.Drawing.Size(376, 40)
        Me.txtact.TabIndex = 32
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblurl)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.btnurl)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(11, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(556, 75)
        Me.Panel1.TabIndex = 31
        '
        'lblurl
        '
        Me.lblurl.AutoSize = True
        Me.lblurl.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblurl.ForeColor = System.Drawing.Color.Blue
        Me.lblurl.Location = New System.Drawing.Point(54, 19)
        Me.lblurl.Name = "lblurl"
        Me.lblurl.Size = New System.Drawing.Size(381, 16)
        Me.lblurl.TabIndex = 31
        Me.lblurl.Text = "http://www.licenseserver.example/activation/activate.aspx"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Blue
        Me.Label9.Location = New System.Drawing.Point(1, 39)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(291, 16)
        Me.Label9.TabIndex = 30
        Me.Label9.Text = "b) follow the instructions on the web page"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(1, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(487, 16)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "If you are unable to activate online, you can activate using a web page" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'btnurl
        '
        Me.btnurl.Location = New System.Drawing.Point(449, 19)
        Me.btnurl.Name = "btnurl"
        Me.btnurl.Size = New System.Drawing.Size(64, 23)
        Me.btnurl.TabIndex = 28
        Me.btnurl.Text = "Copy url"
        Me.btnurl.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(1, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 14)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "a) goto"
        '
        'pnlurl
        '
        Me.pnlurl.Location = New System.Drawing.Point(112, 150)
        Me.pnlurl.Name = "pnlurl"
        Me.pnlurl.Size = New System.Drawing.Size(376, 34)
        Me.pnlurl.TabIndex = 30
        '
        'btnclose2
        '
        Me.btnclose2.BackColor = System.Drawing.SystemColors.Control
        Me.btnclose2.Location = New System.Drawing.Point(503, 150)
        Me.btnclose2.Name = "btnclose2"
        Me.btnclose2.Size = New System.Drawing.Size(73, 34)
        Me.btnclose2.TabIndex = 21
        Me.btnclose2.Text = "Close"
        Me.btnclose2.UseVisualStyleBackColor = True
        '
        'rb1
        '
        Me.rb1.AutoSize = True
        Me.rb1.Checked = True
        Me.rb1.Location = New System.Drawing.Point(6, 15)
        Me.rb1.Name = "rb1"
        Me.rb1.Size = New System.Drawing.Size(173, 17)
        Me.rb1.TabIndex = 26
        Me.rb1.TabStop = True
        Me.rb1.Text = "Activate Online (recommended)"
        Me.rb1.UseVisualStyleBackColor = True
        '
        'rb2
        '
        Me.rb2.AutoSize = True
        Me.rb2.Location = New System.Drawing.Point(445, 15)
        Me.rb2.Name = "rb2"
        Me.rb2.Size = New System.Drawing.Size(106, 17)
        Me.rb2.TabIndex = 27
        Me.rb2.Text = "Activate by Email"
        Me.ToolTip1.SetToolTip(Me.rb2, "Response time: up to 24 hours")
        Me.rb2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox1.Controls.Add(Me.lblactmsg)
        Me.GroupBox1.Controls.Add(Me.rb3)
        Me.GroupBox1.Controls.Add(Me.rb1)
        Me.GroupBox1.Controls.Add(Me.rb2)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 266)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(586, 65)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        '
        'lblactmsg
        '
        Me.lblactmsg.AutoSize = True
        Me.lblactmsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblactmsg.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblactmsg.ForeColor = System.Drawing.Color.Blue
        Me.lblactmsg.Location = New System.Drawing.Point(9, 40)
        Me.lblactmsg.Name = "lblactmsg"
        Me.lblactmsg.Size = New System.Drawing.Size(143, 14)
        Me.lblactmsg.TabIndex = 29
        Me.lblactmsg.Text = "Recommended option"
        '
        'rb3
        '
        Me.rb3.AutoSize = True
        Me.rb3.Location = New System.Drawing.Point(229, 15)
        Me.rb3.Name = "rb3"
        Me.rb3.Size = New System.Drawing.Size(132, 17)
        Me.rb3.TabIndex = 28
        Me.rb3.Text = "Activate by Web Page"
        Me.ToolTip1.SetToolTip(Me.rb3, "Response time: immediate")
        Me.rb3.UseVisualStyleBackColor = True
        '
        'lblkeytype
        '
        Me.lblkeytype.AutoSize = True
        Me.lblkeytype.Location = New System.Drawing.Point(371, 102)
        Me.lblkeytype.Name = "lblkeytype"
        Me.lblkeytype.Size = New System.Drawing.Size(0, 13)
        Me.lblkeytype.TabIndex = 29
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 136)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 13)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "User/Machine Id"
        '
        'txtid
        '
        Me.txtid.BackColor = System.Drawing.SystemColors.ControlLight
        Me.txtid.Location = New System.Drawing.Point(119, 133)
        Me.txtid.Name = "txtid"
        Me.txtid.ReadOnly = True
        Me.txtid.Size = New System.Drawing.Size(477, 20)
        Me.txtid.TabIndex = 31
        Me.txtid.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Location = New System.Drawing.Point(1, 1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(561, 79)
        Me.Panel2.TabIndex = 33
        Me.Panel2.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Blue
        Me.Label11.Location = New System.Drawing.Point(1, 20)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(512, 16)
        Me.Label11.TabIndex = 34
        Me.Label11.Text = "a) Click on 'Copy Fields' then paste into an email to activate@licensing.example"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Blue
        Me.Label12.Location = New System.Drawing.Point(1, 39)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(516, 16)
        Me.Label12.TabIndex = 33
        Me.Label12.Text = "b) Once you receive our reply, copy the Activation Code then click on Paste"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Blue
        Me.Label13.Location = New System.Drawing.Point(1, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(425, 16)
        Me.Label13.TabIndex = 32
        Me.Label13.Text = "If you are unable to activate online, you can activate by email" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Blue
        Me.Label14.Location = New System.Drawing.Point(1, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(502, 16)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "You may not get a reply for 24 hours. Use 'Activate by Web Page' instead."
        '
        'dbaact
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(613, 627)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtid)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.lblkeytype)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.stat)
        Me.Controls.Add(Me.sc1)
        Me.Controls.Add(Me.txtuname)
        Me.Controls.Add(Me.lbllic)
        Me.Controls.Add(Me.txtcomments)
        Me.Controls.Add(Me.txtlicname)
        Me.Controls.Add(Me.lblcomm)
        Me.Controls.Add(Me.txtlic)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dbaact"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Activate AQT License"
        Me.stat.ResumeLayout(False)
        Me.stat.PerformLayout()
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        Me.sc1.Panel2.PerformLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbllic As System.Windows.Forms.Label
    Friend WithEvents txtlic As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtuname As System.Windows.Forms.TextBox
    Friend WithEvents lblcomm As System.Windows.Forms.Label
    Friend WithEvents txtcomments As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnPaste As System.Windows.Forms.Button
    Friend WithEvents btnAct As System.Windows.Forms.Button
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents stat As System.Windows.Forms.StatusStrip
    Friend WithEvents btnemail As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtlicname As System.Windows.Forms.TextBox
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents pg As System.Windows.Forms.ProgressBar
    Friend WithEvents btncan As System.Windows.Forms.Button
    Friend WithEvents rb1 As System.Windows.Forms.RadioButton
    Friend WithEvents rb2 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnclose2 As System.Windows.Forms.Button
    Friend WithEvents lblkeytype As System.Windows.Forms.Label
    Friend WithEvents bnthelp As System.Windows.Forms.Button
    Friend WithEvents rb3 As System.Windows.Forms.RadioButton
    Friend WithEvents pnlurl As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnurl As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lblurl As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtid As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtact As System.Windows.Forms.TextBox
    Friend WithEvents lblactmsg As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
End Class
