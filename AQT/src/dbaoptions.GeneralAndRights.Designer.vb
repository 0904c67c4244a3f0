Partial Class dbaoptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentGeneralAndRights()
        '
        'Label39
        '
        Me.Label39.Size = New System.Drawing.Size(27, 13)
        Me.Label39.TabIndex = 143
        Me.Label39.Text = "Size"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.SystemColors.Control
        Me.Label38.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label38.Location = New System.Drawing.Point(6, 49)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label38.Size = New System.Drawing.Size(68, 16)
        Me.Label38.TabIndex = 141
        Me.Label38.Text = "Font Name*"
        '
        'pict30
        '
        Me.pict30.AutoSize = True
        Me.pict30.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict30.Controls.Add(Me.Label20)
        Me.pict30.Controls.Add(Me.chksyscolors)
        Me.pict30.Controls.Add(Me.chkrememberparms)
        Me.pict30.Controls.Add(Me.chkenabledl)
        Me.pict30.Controls.Add(Me.txtnumtabsearches)
        Me.pict30.Controls.Add(Me.Label94)
        Me.pict30.Controls.Add(Me.txteditorargs)
        Me.pict30.Controls.Add(Me.Label93)
        Me.pict30.Controls.Add(Me.chkencrypt)
        Me.pict30.Controls.Add(Me.GroupBox3)
        Me.pict30.Controls.Add(Me.chkrel)
        Me.pict30.Controls.Add(Me.chkqual)
        Me.pict30.Controls.Add(Me.ComEditor2)
        Me.pict30.Controls.Add(Me.comeditor)
        Me.pict30.Controls.Add(Me.txteditor)
        Me.pict30.Controls.Add(Me.Label48)
        Me.pict30.Controls.Add(Me.chkgridsel)
        Me.pict30.Controls.Add(Me.chksaveopt)
        Me.pict30.Controls.Add(Me.FramePlus14)
        Me.pict30.Controls.Add(Me.chkprompt)
        Me.pict30.Controls.Add(Me.chkclose)
        Me.pict30.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict30.ForeColor = System.Drawing.Color.Black
        Me.pict30.Location = New System.Drawing.Point(6, 5)
        Me.pict30.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict30.Name = "pict30"
        Me.pict30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict30.Size = New System.Drawing.Size(481, 541)
        Me.pict30.TabIndex = 9
        Me.pict30.TabStop = True
        Me.pict30.Tag = "gen"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Location = New System.Drawing.Point(222, 19)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(187, 35)
        Me.Label20.TabIndex = 329
        Me.Label20.Text = "P2709 Do not change design-time form size away from 770 / 700"
        Me.Label20.Visible = False
        '
        'chksyscolors
        '
        Me.chksyscolors.AutoSize = True
        Me.chksyscolors.BackColor = System.Drawing.SystemColors.Window
        Me.chksyscolors.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksyscolors.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chksyscolors.Location = New System.Drawing.Point(8, 108)
        Me.chksyscolors.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksyscolors.Name = "chksyscolors"
        Me.chksyscolors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksyscolors.Size = New System.Drawing.Size(114, 17)
        Me.chksyscolors.TabIndex = 328
        Me.chksyscolors.Text = "Use System Colors"
        Me.chksyscolors.UseVisualStyleBackColor = False
        '
        'chkrememberparms
        '
        Me.chkrememberparms.AutoSize = True
        Me.chkrememberparms.BackColor = System.Drawing.SystemColors.Window
        Me.chkrememberparms.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkrememberparms.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkrememberparms.Location = New System.Drawing.Point(8, 201)
        Me.chkrememberparms.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkrememberparms.Name = "chkrememberparms"
        Me.chkrememberparms.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkrememberparms.Size = New System.Drawing.Size(218, 17)
        Me.chkrememberparms.TabIndex = 327
        Me.chkrememberparms.Text = "Remember user-parms between sessions"
        Me.chkrememberparms.UseVisualStyleBackColor = False
        '
        'chkenabledl
        '
        Me.chkenabledl.AutoSize = True
        Me.chkenabledl.BackColor = System.Drawing.Color.White
        Me.chkenabledl.Location = New System.Drawing.Point(8, 499)
        Me.chkenabledl.Name = "chkenabledl"
        Me.chkenabledl.Size = New System.Drawing.Size(285, 17)
        Me.chkenabledl.TabIndex = 326
        Me.chkenabledl.Text = "Enable interface to Document Locator by ColumbiaSoft"
        Me.chkenabledl.UseVisualStyleBackColor = False
        '
        'txtnumtabsearches
        '
        Me.txtnumtabsearches.BackColor = System.Drawing.SystemColors.Window
        Me.txtnumtabsearches.Location = New System.Drawing.Point(8, 354)
        Me.txtnumtabsearches.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtnumtabsearches.Name = "txtnumtabsearches"
        Me.txtnumtabsearches.Size = New System.Drawing.Size(45, 20)
        Me.txtnumtabsearches.TabIndex = 325
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.White
        Me.Label94.Location = New System.Drawing.Point(61, 357)
        Me.Label94.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(223, 13)
        Me.Label94.TabIndex = 324
        Me.Label94.Text = "Number of searches on Search Table window"
        '
        'txteditorargs
        '
        Me.txteditorargs.BackColor = System.Drawing.SystemColors.Window
        Me.txteditorargs.Location = New System.Drawing.Point(113, 250)
        Me.txteditorargs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txteditorargs.Name = "txteditorargs"
        Me.txteditorargs.Size = New System.Drawing.Size(145, 20)
        Me.txteditorargs.TabIndex = 323
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.White
        Me.Label93.Location = New System.Drawing.Point(4, 251)
        Me.Label93.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(58, 13)
        Me.Label93.TabIndex = 322
        Me.Label93.Text = "Editor Args"
        '
        'chkencrypt
        '
        Me.chkencrypt.AutoSize = True
        Me.chkencrypt.BackColor = System.Drawing.Color.White
        Me.chkencrypt.Location = New System.Drawing.Point(8, 326)
        Me.chkencrypt.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkencrypt.Name = "chkencrypt"
        Me.chkencrypt.Size = New System.Drawing.Size(192, 17)
        Me.chkencrypt.TabIndex = 321
        Me.chkencrypt.Text = "Use Alternate Password Encryption"
        Me.chkencrypt.UseVisualStyleBackColor = False
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.chkservername)
        Me.GroupBox3.Controls.Add(Me.chkdbname)
        Me.GroupBox3.Controls.Add(Me.Label72)
        Me.GroupBox3.Controls.Add(Me.txtdbtitle)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(8, 389)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox3.Size = New System.Drawing.Size(442, 104)
        Me.GroupBox3.TabIndex = 320
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Database Identifier"
        '
        'chkservername
        '
        Me.chkservername.AutoSize = True
        Me.chkservername.BackColor = System.Drawing.Color.Transparent
        Me.chkservername.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkservername.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkservername.Location = New System.Drawing.Point(16, 21)
        Me.chkservername.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkservername.Name = "chkservername"
        Me.chkservername.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkservername.Size = New System.Drawing.Size(238, 17)
        Me.chkservername.TabIndex = 309
        Me.chkservername.Text = "For Oracle, identify database by Server name"
        Me.chkservername.UseVisualStyleBackColor = False
        '
        'chkdbname
        '
        Me.chkdbname.AutoSize = True
        Me.chkdbname.BackColor = System.Drawing.Color.Transparent
        Me.chkdbname.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdbname.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdbname.Location = New System.Drawing.Point(16, 45)
        Me.chkdbname.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkdbname.Name = "chkdbname"
        Me.chkdbname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdbname.Size = New System.Drawing.Size(228, 17)
        Me.chkdbname.TabIndex = 271
        Me.chkdbname.Text = "Show user name as part of database name"
        Me.chkdbname.UseVisualStyleBackColor = False
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(12, 68)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(33, 13)
        Me.Label72.TabIndex = 317
        Me.Label72.Text = "Other"
        '
        'txtdbtitle
        '
        Me.txtdbtitle.Location = New System.Drawing.Point(55, 68)
        Me.txtdbtitle.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdbtitle.Name = "txtdbtitle"
        Me.txtdbtitle.Size = New System.Drawing.Size(364, 20)
        Me.txtdbtitle.TabIndex = 318
        Me.txtdbtitle.WordWrap = False
        '
        'chkrel
        '
        Me.chkrel.AutoSize = True
        Me.chkrel.BackColor = System.Drawing.Color.White
        Me.chkrel.Location = New System.Drawing.Point(8, 302)
        Me.chkrel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkrel.Name = "chkrel"
        Me.chkrel.Size = New System.Drawing.Size(343, 17)
        Me.chkrel.TabIndex = 316
        Me.chkrel.Text = "Get Related Table information from User Defined Relationships only"
        Me.chkrel.UseVisualStyleBackColor = False
        '
        'chkqual
        '
        Me.chkqual.AutoSize = True
        Me.chkqual.BackColor = System.Drawing.Color.White
        Me.chkqual.Location = New System.Drawing.Point(8, 279)
        Me.chkqual.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkqual.Name = "chkqual"
        Me.chkqual.Size = New System.Drawing.Size(221, 17)
        Me.chkqual.TabIndex = 315
        Me.chkqual.Text = "Attempt to qualify unqualified table names"
        Me.chkqual.UseVisualStyleBackColor = False
        '
        'ComEditor2
        '
        Me.ComEditor2.Location = New System.Drawing.Point(397, 221)
        Me.ComEditor2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.ComEditor2.Name = "ComEditor2"
        Me.ComEditor2.Size = New System.Drawing.Size(61, 26)
        Me.ComEditor2.TabIndex = 314
        Me.ComEditor2.Text = "Default"
        Me.ComEditor2.UseVisualStyleBackColor = True
        '
        'comeditor
        '
        Me.comeditor.Location = New System.Drawing.Point(359, 224)
        Me.comeditor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comeditor.Name = "comeditor"
        Me.comeditor.Size = New System.Drawing.Size(30, 19)
        Me.comeditor.TabIndex = 313
        Me.comeditor.Text = "..."
        Me.comeditor.UseVisualStyleBackColor = True
        '
        'txteditor
        '
        Me.txteditor.BackColor = System.Drawing.SystemColors.Window
        Me.txteditor.Location = New System.Drawing.Point(113, 224)
        Me.txteditor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txteditor.Name = "txteditor"
        Me.txteditor.ReadOnly = True
        Me.txteditor.Size = New System.Drawing.Size(238, 20)
        Me.txteditor.TabIndex = 312
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.BackColor = System.Drawing.Color.White
        Me.Label48.Location = New System.Drawing.Point(5, 228)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(75, 13)
        Me.Label48.TabIndex = 311
        Me.Label48.Text = "External Editor"
        '
        'chkgridsel
        '
        Me.chkgridsel.AutoSize = True
        Me.chkgridsel.BackColor = System.Drawing.SystemColors.Window
        Me.chkgridsel.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkgridsel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkgridsel.Location = New System.Drawing.Point(8, 131)
        Me.chkgridsel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkgridsel.Name = "chkgridsel"
        Me.chkgridsel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkgridsel.Size = New System.Drawing.Size(142, 17)
        Me.chkgridsel.TabIndex = 234
        Me.chkgridsel.Text = "Alternate Selection Color"
        Me.chkgridsel.UseVisualStyleBackColor = False
        '
        'chksaveopt
        '
        Me.chksaveopt.AutoSize = True
        Me.chksaveopt.BackColor = System.Drawing.SystemColors.Window
        Me.chksaveopt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chksaveopt.Location = New System.Drawing.Point(277, 130)
        Me.chksaveopt.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksaveopt.Name = "chksaveopt"
        Me.chksaveopt.Size = New System.Drawing.Size(132, 17)
        Me.chksaveopt.TabIndex = 310
        Me.chksaveopt.Text = "Save session on close"
        Me.chksaveopt.UseVisualStyleBackColor = False
        Me.chksaveopt.Visible = False
        '
        'FramePlus14
        '
        Me.FramePlus14.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus14.Controls.Add(Me._opt_back_2)
        Me.FramePlus14.Controls.Add(Me._opt_back_1)
        Me.FramePlus14.Controls.Add(Me._opt_back_0)
        Me.FramePlus14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus14.Location = New System.Drawing.Point(8, 8)
        Me.FramePlus14.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus14.Name = "FramePlus14"
        Me.FramePlus14.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus14.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus14.Size = New System.Drawing.Size(193, 91)
        Me.FramePlus14.TabIndex = 227
        Me.FramePlus14.TabStop = False
        Me.FramePlus14.Text = "Background Color"
        '
        '_opt_back_2
        '
        Me._opt_back_2.AutoSize = True
        Me._opt_back_2.BackColor = System.Drawing.SystemColors.Control
        Me._opt_back_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._opt_back_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opt_back_2.Location = New System.Drawing.Point(16, 64)
        Me._opt_back_2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._opt_back_2.Name = "_opt_back_2"
        Me._opt_back_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opt_back_2.Size = New System.Drawing.Size(51, 17)
        Me._opt_back_2.TabIndex = 230
        Me._opt_back_2.TabStop = True
        Me._opt_back_2.Text = "Other"
        Me._opt_back_2.UseVisualStyleBackColor = True
        '
        '_opt_back_1
        '
        Me._opt_back_1.AutoSize = True
        Me._opt_back_1.BackColor = System.Drawing.SystemColors.Control
        Me._opt_back_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._opt_back_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opt_back_1.Location = New System.Drawing.Point(16, 40)
        Me._opt_back_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._opt_back_1.Name = "_opt_back_1"
        Me._opt_back_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opt_back_1.Size = New System.Drawing.Size(78, 17)
        Me._opt_back_1.TabIndex = 229
        Me._opt_back_1.TabStop = True
        Me._opt_back_1.Text = "Boring grey"
        Me._opt_back_1.UseVisualStyleBackColor = True
        '
        '_opt_back_0
        '
        Me._opt_back_0.AutoSize = True
        Me._opt_back_0.BackColor = System.Drawing.SystemColors.Control
        Me._opt_back_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._opt_back_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opt_back_0.Location = New System.Drawing.Point(16, 16)
        Me._opt_back_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._opt_back_0.Name = "_opt_back_0"
        Me._opt_back_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opt_back_0.Size = New System.Drawing.Size(113, 17)
        Me._opt_back_0.TabIndex = 228
        Me._opt_back_0.TabStop = True
        Me._opt_back_0.Text = "AQT pleasant blue"
        Me._opt_back_0.UseVisualStyleBackColor = True
        '
        'chkprompt
        '
        Me.chkprompt.AutoSize = True
        Me.chkprompt.BackColor = System.Drawing.SystemColors.Window
        Me.chkprompt.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkprompt.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkprompt.Location = New System.Drawing.Point(8, 155)
        Me.chkprompt.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkprompt.Name = "chkprompt"
        Me.chkprompt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkprompt.Size = New System.Drawing.Size(153, 17)
        Me.chkprompt.TabIndex = 14
        Me.chkprompt.Text = "Prompt before closing AQT"
        Me.chkprompt.UseVisualStyleBackColor = False
        '
        'chkclose
        '
        Me.chkclose.AutoSize = True
        Me.chkclose.BackColor = System.Drawing.SystemColors.Window
        Me.chkclose.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkclose.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkclose.Location = New System.Drawing.Point(8, 178)
        Me.chkclose.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkclose.Name = "chkclose"
        Me.chkclose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkclose.Size = New System.Drawing.Size(215, 17)
        Me.chkclose.TabIndex = 13
        Me.chkclose.Text = "Close AQT when all windows are closed"
        Me.chkclose.UseVisualStyleBackColor = False
        '
        'FramePlus27
        '
        Me.FramePlus27.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus27.Controls.Add(Me._optbuttcap_1)
        Me.FramePlus27.Controls.Add(Me._optbuttcap_0)
        Me.FramePlus27.Controls.Add(Me._Label42_2)
        Me.FramePlus27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus27.Location = New System.Drawing.Point(13, 97)
        Me.FramePlus27.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus27.Name = "FramePlus27"
        Me.FramePlus27.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus27.Size = New System.Drawing.Size(457, 84)
        Me.FramePlus27.TabIndex = 295
        Me.FramePlus27.TabStop = False
        Me.FramePlus27.Text = "Captions for Data Display buttons"
        '
        '_optbuttcap_1
        '
        Me._optbuttcap_1.AutoSize = True
        Me._optbuttcap_1.BackColor = System.Drawing.SystemColors.Control
        Me._optbuttcap_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optbuttcap_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optbuttcap_1.Location = New System.Drawing.Point(136, 52)
        Me._optbuttcap_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._optbuttcap_1.Name = "_optbuttcap_1"
        Me._optbuttcap_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optbuttcap_1.Size = New System.Drawing.Size(103, 17)
        Me._optbuttcap_1.TabIndex = 299
        Me._optbuttcap_1.TabStop = True
        Me._optbuttcap_1.Text = "Table name only"
        Me._optbuttcap_1.UseVisualStyleBackColor = True
        '
        '_optbuttcap_0
        '
        Me._optbuttcap_0.AutoSize = True
        Me._optbuttcap_0.BackColor = System.Drawing.SystemColors.Control
        Me._optbuttcap_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optbuttcap_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optbuttcap_0.Location = New System.Drawing.Point(136, 29)
        Me._optbuttcap_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._optbuttcap_0.Name = "_optbuttcap_0"
        Me._optbuttcap_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optbuttcap_0.Size = New System.Drawing.Size(170, 17)
        Me._optbuttcap_0.TabIndex = 297
        Me._optbuttcap_0.TabStop = True
        Me._optbuttcap_0.Text = "Schema name plus table name"
        Me._optbuttcap_0.UseVisualStyleBackColor = True
        '
        '_Label42_2
        '
        Me._Label42_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label42_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label42_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label42_2.Location = New System.Drawing.Point(8, 32)
        Me._Label42_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label42_2.Name = "_Label42_2"
        Me._Label42_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label42_2.Size = New System.Drawing.Size(121, 19)
        Me._Label42_2.TabIndex = 298
        Me._Label42_2.Text = "Caption is formed from"
        '
        'txtcaplen
        '
        Me.txtcaplen.AcceptsReturn = True
        Me.txtcaplen.BackColor = System.Drawing.SystemColors.Window
        Me.txtcaplen.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcaplen.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcaplen.Location = New System.Drawing.Point(211, 63)
        Me.txtcaplen.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtcaplen.MaxLength = 0
        Me.txtcaplen.Name = "txtcaplen"
        Me.txtcaplen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcaplen.Size = New System.Drawing.Size(41, 20)
        Me.txtcaplen.TabIndex = 300
        '
        '_Label42_1
        '
        Me._Label42_1.BackColor = System.Drawing.Color.White
        Me._Label42_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label42_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label42_1.Location = New System.Drawing.Point(10, 66)
        Me._Label42_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label42_1.Name = "_Label42_1"
        Me._Label42_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label42_1.Size = New System.Drawing.Size(190, 18)
        Me._Label42_1.TabIndex = 296
        Me._Label42_1.Text = "Maximum characters in button caption"
        '
        'chkwingroup
        '
        Me.chkwingroup.AutoSize = True
        Me.chkwingroup.BackColor = System.Drawing.Color.Transparent
        Me.chkwingroup.Location = New System.Drawing.Point(13, 19)
        Me.chkwingroup.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkwingroup.Name = "chkwingroup"
        Me.chkwingroup.Size = New System.Drawing.Size(328, 17)
        Me.chkwingroup.TabIndex = 311
        Me.chkwingroup.Text = "Group Data Display and Chart windows with their parent window"
        Me.chkwingroup.UseVisualStyleBackColor = False
        '
        '_Label42_3
        '
        Me._Label42_3.AutoSize = True
        Me._Label42_3.BackColor = System.Drawing.Color.White
        Me._Label42_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label42_3.ForeColor = System.Drawing.Color.Blue
        Me._Label42_3.Location = New System.Drawing.Point(10, 276)
        Me._Label42_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label42_3.Name = "_Label42_3"
        Me._Label42_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label42_3.Size = New System.Drawing.Size(233, 13)
        Me._Label42_3.TabIndex = 301
        Me._Label42_3.Text = "For more options, right-click the Window-List bar"
        '
        'pict44
        '
        Me.pict44.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict44.Controls.Add(Me.chkedcheck)
        Me.pict44.Controls.Add(Me.FramePlus24)
        Me.pict44.Controls.Add(Me.FramePlus23)
        Me.pict44.Controls.Add(Me.chkedel)
        Me.pict44.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict44.Location = New System.Drawing.Point(5, 3)
        Me.pict44.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict44.Name = "pict44"
        Me.pict44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict44.Size = New System.Drawing.Size(402, 313)
        Me.pict44.TabIndex = 7
        Me.pict44.TabStop = True
        Me.pict44.Tag = "edit"
        '
        'chkedcheck
        '
        Me.chkedcheck.AutoSize = True
        Me.chkedcheck.BackColor = System.Drawing.Color.White
        Me.chkedcheck.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkedcheck.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkedcheck.Location = New System.Drawing.Point(8, 224)
        Me.chkedcheck.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkedcheck.Name = "chkedcheck"
        Me.chkedcheck.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkedcheck.Size = New System.Drawing.Size(247, 17)
        Me.chkedcheck.TabIndex = 306
        Me.chkedcheck.Text = "Check row is unique before updating / deleting"
        Me.chkedcheck.UseVisualStyleBackColor = False
        '
        'FramePlus24
        '
        Me.FramePlus24.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus24.Controls.Add(Me._optenline_1)
        Me.FramePlus24.Controls.Add(Me._optenline_0)
        Me.FramePlus24.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus24.Location = New System.Drawing.Point(8, 111)
        Me.FramePlus24.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus24.Name = "FramePlus24"
        Me.FramePlus24.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus24.Size = New System.Drawing.Size(161, 72)
        Me.FramePlus24.TabIndex = 237
        Me.FramePlus24.TabStop = False
        Me.FramePlus24.Text = "New Row Position"
        '
        '_optenline_1
        '
        Me._optenline_1.AutoSize = True
        Me._optenline_1.BackColor = System.Drawing.SystemColors.Control
        Me._optenline_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optenline_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optenline_1.Location = New System.Drawing.Point(16, 43)
        Me._optenline_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._optenline_1.Name = "_optenline_1"
        Me._optenline_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optenline_1.Size = New System.Drawing.Size(58, 17)
        Me._optenline_1.TabIndex = 239
        Me._optenline_1.TabStop = True
        Me._optenline_1.Text = "Bottom"
        Me._optenline_1.UseVisualStyleBackColor = True
        '
        '_optenline_0
        '
        Me._optenline_0.AutoSize = True
        Me._optenline_0.BackColor = System.Drawing.SystemColors.Control
        Me._optenline_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optenline_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optenline_0.Location = New System.Drawing.Point(16, 18)
        Me._optenline_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._optenline_0.Name = "_optenline_0"
        Me._optenline_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optenline_0.Size = New System.Drawing.Size(44, 17)
        Me._optenline_0.TabIndex = 238
        Me._optenline_0.TabStop = True
        Me._optenline_0.Text = "Top"
        Me._optenline_0.UseVisualStyleBackColor = True
        '
        'FramePlus23
        '
        Me.FramePlus23.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus23.Controls.Add(Me._chkepupd_2)
        Me.FramePlus23.Controls.Add(Me._chkepupd_1)
        Me.FramePlus23.Controls.Add(Me._chkepupd_0)
        Me.FramePlus23.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus23.Location = New System.Drawing.Point(8, 7)
        Me.FramePlus23.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus23.Name = "FramePlus23"
        Me.FramePlus23.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus23.Size = New System.Drawing.Size(161, 89)
        Me.FramePlus23.TabIndex = 235
        Me.FramePlus23.TabStop = False
        Me.FramePlus23.Text = "Prompt on"
        '
        '_chkepupd_2
        '
        Me._chkepupd_2.AutoSize = True
        Me._chkepupd_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkepupd_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkepupd_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkepupd_2.Location = New System.Drawing.Point(16, 64)
        Me._chkepupd_2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkepupd_2.Name = "_chkepupd_2"
        Me._chkepupd_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkepupd_2.Size = New System.Drawing.Size(52, 17)
        Me._chkepupd_2.TabIndex = 278
        Me._chkepupd_2.Text = "Insert"
        Me._chkepupd_2.UseVisualStyleBackColor = True
        '
        '_chkepupd_1
        '
        Me._chkepupd_1.AutoSize = True
        Me._chkepupd_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkepupd_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkepupd_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkepupd_1.Location = New System.Drawing.Point(16, 40)
        Me._chkepupd_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkepupd_1.Name = "_chkepupd_1"
        Me._chkepupd_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkepupd_1.Size = New System.Drawing.Size(57, 17)
        Me._chkepupd_1.TabIndex = 277
        Me._chkepupd_1.Text = "Delete"
        Me._chkepupd_1.UseVisualStyleBackColor = True
        '
        '_chkepupd_0
        '
        Me._chkepupd_0.AutoSize = True
        Me._chkepupd_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkepupd_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkepupd_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkepupd_0.Location = New System.Drawing.Point(16, 16)
        Me._chkepupd_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkepupd_0.Name = "_chkepupd_0"
        Me._chkepupd_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkepupd_0.Size = New System.Drawing.Size(61, 17)
        Me._chkepupd_0.TabIndex = 236
        Me._chkepupd_0.Text = "Update"
        Me._chkepupd_0.UseVisualStyleBackColor = True
        '
        'chkedel
        '
        Me.chkedel.AutoSize = True
        Me.chkedel.BackColor = System.Drawing.Color.White
        Me.chkedel.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkedel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkedel.Location = New System.Drawing.Point(8, 201)
        Me.chkedel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkedel.Name = "chkedel"
        Me.chkedel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkedel.Size = New System.Drawing.Size(165, 17)
        Me.chkedel.TabIndex = 8
        Me.chkedel.Text = "Delete Row with Delete Key?"
        Me.chkedel.UseVisualStyleBackColor = False
        '
        'pict43
        '
        Me.pict43.AutoSize = True
        Me.pict43.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict43.Controls.Add(Me.comlockdisx)
        Me.pict43.Controls.Add(Me.chkdisableexport)
        Me.pict43.Controls.Add(Me.comlockshowpwd)
        Me.pict43.Controls.Add(Me.chkshowpwd)
        Me.pict43.Controls.Add(Me.cmbsharedqueries)
        Me.pict43.Controls.Add(Me.Label102)
        Me.pict43.Controls.Add(Me.comlockshared)
        Me.pict43.Controls.Add(Me.chkmon)
        Me.pict43.Controls.Add(Me._comallowc_5)
        Me.pict43.Controls.Add(Me._comallowc_4)
        Me.pict43.Controls.Add(Me.chkodbc)
        Me.pict43.Controls.Add(Me.fpdriver)
        Me.pict43.Controls.Add(Me.chkallows)
        Me.pict43.Controls.Add(Me._comallowc_0)
        Me.pict43.Controls.Add(Me.chkdrivers)
        Me.pict43.Controls.Add(Me._comallowc_1)
        Me.pict43.Controls.Add(Me.chkadmin)
        Me.pict43.Controls.Add(Me._comallowc_2)
        Me.pict43.Controls.Add(Me.chksavepw)
        Me.pict43.Controls.Add(Me._comallowc_3)
        Me.pict43.Controls.Add(Me.fpfixed)
        Me.pict43.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict43.Location = New System.Drawing.Point(5, 2)
        Me.pict43.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict43.Name = "pict43"
        Me.pict43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict43.Size = New System.Drawing.Size(595, 511)
        Me.pict43.TabIndex = 96
        Me.pict43.TabStop = True
        Me.pict43.Tag = "user"
        '
        'comlockdisx
        '
        Me.comlockdisx.BackColor = System.Drawing.SystemColors.Control
        Me.comlockdisx.Cursor = System.Windows.Forms.Cursors.Default
        Me.comlockdisx.Enabled = False
        Me.comlockdisx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comlockdisx.Location = New System.Drawing.Point(376, 200)
        Me.comlockdisx.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comlockdisx.Name = "comlockdisx"
        Me.comlockdisx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comlockdisx.Size = New System.Drawing.Size(120, 22)
        Me.comlockdisx.TabIndex = 332
        Me.comlockdisx.Text = "Lock this setting"
        Me.comlockdisx.UseVisualStyleBackColor = True
        '
        'chkdisableexport
        '
        Me.chkdisableexport.AutoSize = True
        Me.chkdisableexport.BackColor = System.Drawing.Color.White
        Me.chkdisableexport.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdisableexport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdisableexport.Location = New System.Drawing.Point(9, 205)
        Me.chkdisableexport.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkdisableexport.Name = "chkdisableexport"
        Me.chkdisableexport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdisableexport.Size = New System.Drawing.Size(94, 17)
        Me.chkdisableexport.TabIndex = 331
        Me.chkdisableexport.Text = "Disable Export"
        Me.chkdisableexport.UseVisualStyleBackColor = False
        '
        'comlockshowpwd
        '
        Me.comlockshowpwd.BackColor = System.Drawing.SystemColors.Control
        Me.comlockshowpwd.Cursor = System.Windows.Forms.Cursors.Default
        Me.comlockshowpwd.Enabled = False
        Me.comlockshowpwd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comlockshowpwd.Location = New System.Drawing.Point(375, 117)
        Me.comlockshowpwd.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comlockshowpwd.Name = "comlockshowpwd"
        Me.comlockshowpwd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comlockshowpwd.Size = New System.Drawing.Size(120, 22)
        Me.comlockshowpwd.TabIndex = 330
        Me.comlockshowpwd.Text = "Lock this setting"
        Me.comlockshowpwd.UseVisualStyleBackColor = True
        '
        'chkshowpwd
        '
        Me.chkshowpwd.AutoSize = True
        Me.chkshowpwd.BackColor = System.Drawing.Color.White
        Me.chkshowpwd.Location = New System.Drawing.Point(8, 122)
        Me.chkshowpwd.Name = "chkshowpwd"
        Me.chkshowpwd.Size = New System.Drawing.Size(230, 17)
        Me.chkshowpwd.TabIndex = 329
        Me.chkshowpwd.Text = "Disable Show Password on Signon window"
        Me.chkshowpwd.UseVisualStyleBackColor = False
        '
        'cmbsharedqueries
        '
        Me.cmbsharedqueries.FormattingEnabled = True
        Me.cmbsharedqueries.Location = New System.Drawing.Point(198, 235)
        Me.cmbsharedqueries.Name = "cmbsharedqueries"
        Me.cmbsharedqueries.Size = New System.Drawing.Size(108, 21)
        Me.cmbsharedqueries.TabIndex = 328
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.White
        Me.Label102.Location = New System.Drawing.Point(6, 238)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(170, 13)
        Me.Label102.TabIndex = 327
        Me.Label102.Text = "Allow changes to Shared Queries?"
        '
        'comlockshared
        '
        Me.comlockshared.BackColor = System.Drawing.SystemColors.Control
        Me.comlockshared.Cursor = System.Windows.Forms.Cursors.Default
        Me.comlockshared.Enabled = False
        Me.comlockshared.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comlockshared.Location = New System.Drawing.Point(375, 229)
        Me.comlockshared.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comlockshared.Name = "comlockshared"
        Me.comlockshared.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comlockshared.Size = New System.Drawing.Size(120, 22)
        Me.comlockshared.TabIndex = 326
        Me.comlockshared.Text = "Lock this setting"
        Me.comlockshared.UseVisualStyleBackColor = True
        '
        'chkmon
        '
        Me.chkmon.AutoSize = True
        Me.chkmon.BackColor = System.Drawing.Color.White
        Me.chkmon.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkmon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkmon.Location = New System.Drawing.Point(9, 176)
        Me.chkmon.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkmon.Name = "chkmon"
        Me.chkmon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkmon.Size = New System.Drawing.Size(123, 17)
        Me.chkmon.TabIndex = 324
        Me.chkmon.Text = "Hide System Monitor"
        Me.chkmon.UseVisualStyleBackColor = False
        '
        '_comallowc_5
        '
        Me._comallowc_5.BackColor = System.Drawing.SystemColors.Control
        Me._comallowc_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._comallowc_5.Enabled = False
        Me._comallowc_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comallowc_5.Location = New System.Drawing.Point(375, 172)
        Me._comallowc_5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._comallowc_5.Name = "_comallowc_5"
        Me._comallowc_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comallowc_5.Size = New System.Drawing.Size(120, 22)
        Me._comallowc_5.TabIndex = 323
        Me._comallowc_5.Text = "Lock this setting"
        Me._comallowc_5.UseVisualStyleBackColor = True
        '
        '_comallowc_4
        '
        Me._comallowc_4.BackColor = System.Drawing.SystemColors.Control
        Me._comallowc_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._comallowc_4.Enabled = False
        Me._comallowc_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comallowc_4.Location = New System.Drawing.Point(376, 144)
        Me._comallowc_4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._comallowc_4.Name = "_comallowc_4"
        Me._comallowc_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comallowc_4.Size = New System.Drawing.Size(120, 22)
        Me._comallowc_4.TabIndex = 308
        Me._comallowc_4.Text = "Lock this setting"
        Me._comallowc_4.UseVisualStyleBackColor = True
        '
        'chkodbc
        '
        Me.chkodbc.AutoSize = True
        Me.chkodbc.BackColor = System.Drawing.Color.White
        Me.chkodbc.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkodbc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkodbc.Location = New System.Drawing.Point(8, 149)
        Me.chkodbc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkodbc.Name = "chkodbc"
        Me.chkodbc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkodbc.Size = New System.Drawing.Size(249, 17)
        Me.chkodbc.TabIndex = 307
        Me.chkodbc.Text = "Hide ODBC Admin functions on Signon window"
        Me.chkodbc.UseVisualStyleBackColor = False
        '
        'fpdriver
        '
        Me.fpdriver.BackColor = System.Drawing.SystemColors.Control
        Me.fpdriver.Controls.Add(Me.lstdriver)
        Me.fpdriver.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fpdriver.Location = New System.Drawing.Point(22, 299)
        Me.fpdriver.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fpdriver.Name = "fpdriver"
        Me.fpdriver.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fpdriver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpdriver.Size = New System.Drawing.Size(433, 193)
        Me.fpdriver.TabIndex = 184
        Me.fpdriver.TabStop = False
        Me.fpdriver.Text = "Allowed Databases"
        '
        'lstdriver
        '
        Me.lstdriver.BackColor = System.Drawing.SystemColors.Window
        Me.lstdriver.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstdriver.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstdriver.Location = New System.Drawing.Point(16, 16)
        Me.lstdriver.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lstdriver.Name = "lstdriver"
        Me.lstdriver.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstdriver.Size = New System.Drawing.Size(408, 154)
        Me.lstdriver.TabIndex = 185
        '
        'chkallows
        '
        Me.chkallows.AutoSize = True
        Me.chkallows.BackColor = System.Drawing.Color.White
        Me.chkallows.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkallows.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkallows.Location = New System.Drawing.Point(9, 12)
        Me.chkallows.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkallows.Name = "chkallows"
        Me.chkallows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkallows.Size = New System.Drawing.Size(274, 17)
        Me.chkallows.TabIndex = 104
        Me.chkallows.Text = "Read Only mode (only Select statements can be run)"
        Me.chkallows.UseVisualStyleBackColor = False
        '
        '_comallowc_0
        '
        Me._comallowc_0.BackColor = System.Drawing.SystemColors.Control
        Me._comallowc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comallowc_0.Enabled = False
        Me._comallowc_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comallowc_0.Location = New System.Drawing.Point(375, 7)
        Me._comallowc_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._comallowc_0.Name = "_comallowc_0"
        Me._comallowc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comallowc_0.Size = New System.Drawing.Size(120, 22)
        Me._comallowc_0.TabIndex = 103
        Me._comallowc_0.Text = "Lock this setting"
        Me._comallowc_0.UseVisualStyleBackColor = True
        '
        'chkdrivers
        '
        Me.chkdrivers.AutoSize = True
        Me.chkdrivers.BackColor = System.Drawing.Color.White
        Me.chkdrivers.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdrivers.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdrivers.Location = New System.Drawing.Point(8, 39)
        Me.chkdrivers.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkdrivers.Name = "chkdrivers"
        Me.chkdrivers.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdrivers.Size = New System.Drawing.Size(200, 17)
        Me.chkdrivers.TabIndex = 102
        Me.chkdrivers.Text = "Only allow signon to some databases"
        Me.chkdrivers.UseVisualStyleBackColor = False
        '
        '_comallowc_1
        '
        Me._comallowc_1.BackColor = System.Drawing.SystemColors.Control
        Me._comallowc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comallowc_1.Enabled = False
        Me._comallowc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comallowc_1.Location = New System.Drawing.Point(375, 34)
        Me._comallowc_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._comallowc_1.Name = "_comallowc_1"
        Me._comallowc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comallowc_1.Size = New System.Drawing.Size(120, 22)
        Me._comallowc_1.TabIndex = 101
        Me._comallowc_1.Text = "Lock this setting"
        Me._comallowc_1.UseVisualStyleBackColor = True
        '
        'chkadmin
        '
        Me.chkadmin.AutoSize = True
        Me.chkadmin.BackColor = System.Drawing.Color.White
        Me.chkadmin.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkadmin.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkadmin.Location = New System.Drawing.Point(8, 66)
        Me.chkadmin.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkadmin.Name = "chkadmin"
        Me.chkadmin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkadmin.Size = New System.Drawing.Size(155, 17)
        Me.chkadmin.TabIndex = 100
        Me.chkadmin.Text = "Hide the Admin Component"
        Me.chkadmin.UseVisualStyleBackColor = False
        '
        '_comallowc_2
        '
        Me._comallowc_2.BackColor = System.Drawing.SystemColors.Control
        Me._comallowc_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._comallowc_2.Enabled = False
        Me._comallowc_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comallowc_2.Location = New System.Drawing.Point(376, 61)
        Me._comallowc_2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._comallowc_2.Name = "_comallowc_2"
        Me._comallowc_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comallowc_2.Size = New System.Drawing.Size(120, 22)
        Me._comallowc_2.TabIndex = 99
        Me._comallowc_2.Text = "Lock this setting"
        Me._comallowc_2.UseVisualStyleBackColor = True
        '
        'chksavepw
        '
        Me.chksavepw.AutoSize = True
        Me.chksavepw.BackColor = System.Drawing.Color.White
        Me.chksavepw.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksavepw.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksavepw.Location = New System.Drawing.Point(8, 94)
        Me.chksavepw.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksavepw.Name = "chksavepw"
        Me.chksavepw.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksavepw.Size = New System.Drawing.Size(228, 17)
        Me.chksavepw.TabIndex = 98
        Me.chksavepw.Text = "Disable Save Password on Signon window"
        Me.chksavepw.UseVisualStyleBackColor = False
        '
        '_comallowc_3
        '
        Me._comallowc_3.BackColor = System.Drawing.SystemColors.Control
        Me._comallowc_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._comallowc_3.Enabled = False
        Me._comallowc_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comallowc_3.Location = New System.Drawing.Point(375, 89)
        Me._comallowc_3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._comallowc_3.Name = "_comallowc_3"
        Me._comallowc_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comallowc_3.Size = New System.Drawing.Size(120, 22)
        Me._comallowc_3.TabIndex = 97
        Me._comallowc_3.Text = "Lock this setting"
        Me._comallowc_3.UseVisualStyleBackColor = True
        '
        'fpfixed
        '
        Me.fpfixed.BackColor = System.Drawing.SystemColors.Control
        Me.fpfixed.Controls.Add(Me.txtfixed)
        Me.fpfixed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fpfixed.Location = New System.Drawing.Point(228, 271)
        Me.fpfixed.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fpfixed.Name = "fpfixed"
        Me.fpfixed.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fpfixed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpfixed.Size = New System.Drawing.Size(361, 169)
        Me.fpfixed.TabIndex = 304
        Me.fpfixed.TabStop = False
        Me.fpfixed.Text = "Fixed Options"
        '
        'txtfixed
        '
        Me.txtfixed.AcceptsReturn = True
        Me.txtfixed.BackColor = System.Drawing.SystemColors.Window
        Me.txtfixed.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfixed.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfixed.Location = New System.Drawing.Point(16, 24)
        Me.txtfixed.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtfixed.MaxLength = 0
        Me.txtfixed.Multiline = True
        Me.txtfixed.Name = "txtfixed"
        Me.txtfixed.ReadOnly = True
        Me.txtfixed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfixed.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtfixed.Size = New System.Drawing.Size(329, 128)
        Me.txtfixed.TabIndex = 305
        '
        'pict31
        '
        Me.pict31.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict31.Controls.Add(Me.chkoraclefix)
        Me.pict31.Controls.Add(Me.chkuseschemas)
        Me.pict31.Controls.Add(Me.chkteradatatop)
        Me.pict31.Controls.Add(Me.Label92)
        Me.pict31.Controls.Add(Me.chkteradatasample)
        Me.pict31.Controls.Add(Me.txtcult)
        Me.pict31.Controls.Add(Me.Label83)
        Me.pict31.Controls.Add(Me.Label82)
        Me.pict31.Controls.Add(Me.cmbrecon)
        Me.pict31.Controls.Add(Me.Label81)
        Me.pict31.Controls.Add(Me.Label75)
        Me.pict31.Controls.Add(Me.Label74)
        Me.pict31.Controls.Add(Me.txttimeout)
        Me.pict31.Controls.Add(Me.Label73)
        Me.pict31.Controls.Add(Me.chkcomquery)
        Me.pict31.Controls.Add(Me.chkquote)
        Me.pict31.Controls.Add(Me.chkparms)
        Me.pict31.Controls.Add(Me.chkoracrlf)
        Me.pict31.Controls.Add(Me.chkpostlimit)
        Me.pict31.Controls.Add(Me.chkfetch)
        Me.pict31.Controls.Add(Me.chkferr)
        Me.pict31.Controls.Add(Me.chkrowcount)
        Me.pict31.Controls.Add(Me.chkdefprep)
        Me.pict31.Controls.Add(Me.txtdisc)
        Me.pict31.Controls.Add(Me.chkautocommit)
        Me.pict31.Controls.Add(Me.chklock)
        Me.pict31.Controls.Add(Me._Label23_3)
        Me.pict31.Controls.Add(Me._Label23_2)
        Me.pict31.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict31.Location = New System.Drawing.Point(5, 3)
        Me.pict31.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict31.Name = "pict31"
        Me.pict31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict31.Size = New System.Drawing.Size(520, 533)
        Me.pict31.TabIndex = 19
        Me.pict31.TabStop = True
        Me.pict31.Tag = "stmt"
        '
        'chkoraclefix
        '
        Me.chkoraclefix.AutoSize = True
        Me.chkoraclefix.BackColor = System.Drawing.Color.White
        Me.chkoraclefix.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkoraclefix.Location = New System.Drawing.Point(9, 311)
        Me.chkoraclefix.Name = "chkoraclefix"
        Me.chkoraclefix.Size = New System.Drawing.Size(399, 17)
        Me.chkoraclefix.TabIndex = 341
        Me.chkoraclefix.Text = "For Oracle, use TO_CHAR with NUMERIC cols defined with no precision/scale"
        Me.chkoraclefix.UseVisualStyleBackColor = False
        '
        'chkuseschemas
        '
        Me.chkuseschemas.AutoSize = True
        Me.chkuseschemas.BackColor = System.Drawing.Color.White
        Me.chkuseschemas.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkuseschemas.Location = New System.Drawing.Point(8, 169)
        Me.chkuseschemas.Name = "chkuseschemas"
        Me.chkuseschemas.Size = New System.Drawing.Size(163, 17)
        Me.chkuseschemas.TabIndex = 340
        Me.chkuseschemas.Text = "Use Schemas in table names"
        Me.chkuseschemas.UseVisualStyleBackColor = False
        '
        'chkteradatatop
        '
        Me.chkteradatatop.AutoSize = True
        Me.chkteradatatop.BackColor = System.Drawing.Color.White
        Me.chkteradatatop.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkteradatatop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkteradatatop.Location = New System.Drawing.Point(8, 286)
        Me.chkteradatatop.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkteradatatop.Name = "chkteradatatop"
        Me.chkteradatatop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkteradatatop.Size = New System.Drawing.Size(325, 17)
        Me.chkteradatatop.TabIndex = 339
        Me.chkteradatatop.Text = "For SQL Server, Sybase, Teradata, Redshift, add TOP x clause"
        Me.chkteradatatop.UseVisualStyleBackColor = False
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.White
        Me.Label92.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label92.ForeColor = System.Drawing.Color.Blue
        Me.Label92.Location = New System.Drawing.Point(6, 486)
        Me.Label92.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label92.Size = New System.Drawing.Size(226, 13)
        Me.Label92.TabIndex = 338
        Me.Label92.Text = "Click on Advanced for other Technical options"
        '
        'chkteradatasample
        '
        Me.chkteradatasample.AutoSize = True
        Me.chkteradatasample.BackColor = System.Drawing.Color.White
        Me.chkteradatasample.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkteradatasample.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkteradatasample.Location = New System.Drawing.Point(8, 263)
        Me.chkteradatasample.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkteradatasample.Name = "chkteradatasample"
        Me.chkteradatasample.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkteradatasample.Size = New System.Drawing.Size(199, 17)
        Me.chkteradatasample.TabIndex = 337
        Me.chkteradatasample.Text = "For Teradata, add SAMPLE x clause"
        Me.chkteradatasample.UseVisualStyleBackColor = False
        '
        'txtcult
        '
        Me.txtcult.AcceptsReturn = True
        Me.txtcult.BackColor = System.Drawing.Color.White
        Me.txtcult.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcult.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcult.Location = New System.Drawing.Point(110, 409)
        Me.txtcult.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtcult.MaxLength = 0
        Me.txtcult.Name = "txtcult"
        Me.txtcult.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcult.Size = New System.Drawing.Size(48, 20)
        Me.txtcult.TabIndex = 336
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.White
        Me.Label83.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label83.Location = New System.Drawing.Point(6, 409)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(39, 13)
        Me.Label83.TabIndex = 335
        Me.Label83.Text = "Locale"
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.White
        Me.Label82.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label82.ForeColor = System.Drawing.Color.Blue
        Me.Label82.Location = New System.Drawing.Point(230, 462)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label82.Size = New System.Drawing.Size(112, 13)
        Me.Label82.TabIndex = 334
        Me.Label82.Text = "See Help for more info"
        '
        'cmbrecon
        '
        Me.cmbrecon.BackColor = System.Drawing.Color.White
        Me.cmbrecon.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbrecon.Items.AddRange(New Object() {"No", "Prompt to Reconnect", "Reconnect without prompting"})
        Me.cmbrecon.Location = New System.Drawing.Point(233, 438)
        Me.cmbrecon.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbrecon.Name = "cmbrecon"
        Me.cmbrecon.Size = New System.Drawing.Size(202, 21)
        Me.cmbrecon.TabIndex = 333
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.White
        Me.Label81.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label81.Location = New System.Drawing.Point(5, 441)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(197, 13)
        Me.Label81.TabIndex = 332
        Me.Label81.Text = "Auto-Reconnect when connection fails?"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.White
        Me.Label75.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label75.ForeColor = System.Drawing.Color.Blue
        Me.Label75.Location = New System.Drawing.Point(118, 76)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label75.Size = New System.Drawing.Size(289, 13)
        Me.Label75.TabIndex = 331
        Me.Label75.Text = "This only comes into effect next time you start a Transaction"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.White
        Me.Label74.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label74.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label74.Location = New System.Drawing.Point(165, 382)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label74.Size = New System.Drawing.Size(129, 13)
        Me.Label74.TabIndex = 330
        Me.Label74.Text = "seconds (0 for no timeout)"
        '
        'txttimeout
        '
        Me.txttimeout.AcceptsReturn = True
        Me.txttimeout.BackColor = System.Drawing.Color.White
        Me.txttimeout.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttimeout.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttimeout.Location = New System.Drawing.Point(110, 380)
        Me.txttimeout.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txttimeout.MaxLength = 0
        Me.txttimeout.Name = "txttimeout"
        Me.txttimeout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttimeout.Size = New System.Drawing.Size(48, 20)
        Me.txttimeout.TabIndex = 329
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.White
        Me.Label73.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Label73.Location = New System.Drawing.Point(6, 383)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(76, 13)
        Me.Label73.TabIndex = 328
        Me.Label73.Text = "Query Timeout"
        '
        'chkcomquery
        '
        Me.chkcomquery.AutoSize = True
        Me.chkcomquery.BackColor = System.Drawing.Color.White
        Me.chkcomquery.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcomquery.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkcomquery.Location = New System.Drawing.Point(8, 100)
        Me.chkcomquery.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkcomquery.Name = "chkcomquery"
        Me.chkcomquery.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcomquery.Size = New System.Drawing.Size(140, 17)
        Me.chkcomquery.TabIndex = 327
        Me.chkcomquery.Text = "Commit after each query"
        Me.chkcomquery.UseVisualStyleBackColor = False
        '
        'chkquote
        '
        Me.chkquote.AutoSize = True
        Me.chkquote.BackColor = System.Drawing.Color.White
        Me.chkquote.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkquote.ForeColor = System.Drawing.SystemColors.WindowText
        Me.chkquote.Location = New System.Drawing.Point(8, 145)
        Me.chkquote.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkquote.Name = "chkquote"
        Me.chkquote.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkquote.Size = New System.Drawing.Size(209, 17)
        Me.chkquote.TabIndex = 326
        Me.chkquote.Text = "Always Quote table and column names"
        Me.chkquote.UseVisualStyleBackColor = False
    End Sub
End Class
