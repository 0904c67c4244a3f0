Partial Class dbaoptions
    Inherits System.Windows.Forms.Form
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentTabsAndProfiles()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dbaoptions))
        Me.txtquerydir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtquerydir.Size = New System.Drawing.Size(372, 20)
        Me.txtquerydir.TabIndex = 280
        '
        'txtcfgdir
        '
        Me.txtcfgdir.AcceptsReturn = True
        Me.txtcfgdir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtcfgdir.BackColor = System.Drawing.SystemColors.Window
        Me.txtcfgdir.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcfgdir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcfgdir.Location = New System.Drawing.Point(8, 78)
        Me.txtcfgdir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtcfgdir.MaxLength = 0
        Me.txtcfgdir.Name = "txtcfgdir"
        Me.txtcfgdir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcfgdir.Size = New System.Drawing.Size(372, 20)
        Me.txtcfgdir.TabIndex = 279
        '
        'txtdefdir
        '
        Me.txtdefdir.AcceptsReturn = True
        Me.txtdefdir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtdefdir.BackColor = System.Drawing.SystemColors.Window
        Me.txtdefdir.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdefdir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdefdir.Location = New System.Drawing.Point(8, 24)
        Me.txtdefdir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdefdir.MaxLength = 0
        Me.txtdefdir.Name = "txtdefdir"
        Me.txtdefdir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdefdir.Size = New System.Drawing.Size(372, 20)
        Me.txtdefdir.TabIndex = 47
        '
        '_Label2_1
        '
        Me._Label2_1.BackColor = System.Drawing.Color.White
        Me._Label2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_1.ForeColor = System.Drawing.Color.Blue
        Me._Label2_1.Location = New System.Drawing.Point(8, 221)
        Me._Label2_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label2_1.Name = "_Label2_1"
        Me._Label2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_1.Size = New System.Drawing.Size(221, 16)
        Me._Label2_1.TabIndex = 290
        Me._Label2_1.Text = "Location of History Files"
        '
        '_Label2_0
        '
        Me._Label2_0.BackColor = System.Drawing.Color.White
        Me._Label2_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label2_0.ForeColor = System.Drawing.Color.Blue
        Me._Label2_0.Location = New System.Drawing.Point(11, 111)
        Me._Label2_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label2_0.Name = "_Label2_0"
        Me._Label2_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label2_0.Size = New System.Drawing.Size(244, 16)
        Me._Label2_0.TabIndex = 50
        Me._Label2_0.Text = "Location of Saved Queries "
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(8, 58)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(209, 16)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "Location of Config files"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(8, 7)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(272, 18)
        Me.Label7.TabIndex = 48
        Me.Label7.Text = "Default Directory for files created by AQT"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(11, 263)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(206, 13)
        Me.Label13.TabIndex = 51
        Me.Label13.Text = "A blank value means the Default Directory"
        '
        'pict41
        '
        Me.pict41.AutoSize = True
        Me.pict41.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict41.Controls.Add(Me.Label52)
        Me.pict41.Controls.Add(Me.chkaudd)
        Me.pict41.Controls.Add(Me.chkaudq)
        Me.pict41.Controls.Add(Me.txtaudrow)
        Me.pict41.Controls.Add(Me.txtaudcols)
        Me.pict41.Controls.Add(Me.chkauds)
        Me.pict41.Controls.Add(Me.chkaudon)
        Me.pict41.Controls.Add(Me.txtauddir)
        Me.pict41.Controls.Add(Me.comaud)
        Me.pict41.Controls.Add(Me.txtaduf)
        Me.pict41.Controls.Add(Me.comaudview)
        Me.pict41.Controls.Add(Me._Label20_3)
        Me.pict41.Controls.Add(Me._Label20_2)
        Me.pict41.Controls.Add(Me._Label20_1)
        Me.pict41.Controls.Add(Me._Label20_0)
        Me.pict41.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict41.Location = New System.Drawing.Point(6, 3)
        Me.pict41.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict41.Name = "pict41"
        Me.pict41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict41.Size = New System.Drawing.Size(499, 337)
        Me.pict41.TabIndex = 69
        Me.pict41.TabStop = True
        Me.pict41.Tag = "aud"
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.ForeColor = System.Drawing.Color.Blue
        Me.Label52.Location = New System.Drawing.Point(8, 227)
        Me.Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(451, 66)
        Me.Label52.TabIndex = 316
        Me.Label52.Text = resources.GetString("Label52.Text")
        '
        'chkaudd
        '
        Me.chkaudd.AutoSize = True
        Me.chkaudd.BackColor = System.Drawing.Color.White
        Me.chkaudd.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkaudd.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkaudd.Location = New System.Drawing.Point(8, 88)
        Me.chkaudd.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkaudd.Name = "chkaudd"
        Me.chkaudd.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkaudd.Size = New System.Drawing.Size(349, 17)
        Me.chkaudd.TabIndex = 79
        Me.chkaudd.Text = "Separate Audit Files each day? (code yyyymmdd as part of file name)"
        Me.chkaudd.UseVisualStyleBackColor = False
        '
        'chkaudq
        '
        Me.chkaudq.AutoSize = True
        Me.chkaudq.BackColor = System.Drawing.Color.White
        Me.chkaudq.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkaudq.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkaudq.Location = New System.Drawing.Point(8, 136)
        Me.chkaudq.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkaudq.Name = "chkaudq"
        Me.chkaudq.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkaudq.Size = New System.Drawing.Size(119, 17)
        Me.chkaudq.TabIndex = 78
        Me.chkaudq.Text = "Audit Query Results"
        Me.chkaudq.UseVisualStyleBackColor = False
        '
        'txtaudrow
        '
        Me.txtaudrow.AcceptsReturn = True
        Me.txtaudrow.BackColor = System.Drawing.SystemColors.Window
        Me.txtaudrow.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtaudrow.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtaudrow.Location = New System.Drawing.Point(154, 157)
        Me.txtaudrow.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtaudrow.MaxLength = 0
        Me.txtaudrow.Name = "txtaudrow"
        Me.txtaudrow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtaudrow.Size = New System.Drawing.Size(113, 20)
        Me.txtaudrow.TabIndex = 77
        '
        'txtaudcols
        '
        Me.txtaudcols.AcceptsReturn = True
        Me.txtaudcols.BackColor = System.Drawing.SystemColors.Window
        Me.txtaudcols.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtaudcols.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtaudcols.Location = New System.Drawing.Point(154, 181)
        Me.txtaudcols.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtaudcols.MaxLength = 0
        Me.txtaudcols.Name = "txtaudcols"
        Me.txtaudcols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtaudcols.Size = New System.Drawing.Size(113, 20)
        Me.txtaudcols.TabIndex = 76
        '
        'chkauds
        '
        Me.chkauds.AutoSize = True
        Me.chkauds.BackColor = System.Drawing.Color.White
        Me.chkauds.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkauds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkauds.Location = New System.Drawing.Point(8, 111)
        Me.chkauds.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkauds.Name = "chkauds"
        Me.chkauds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkauds.Size = New System.Drawing.Size(139, 17)
        Me.chkauds.TabIndex = 75
        Me.chkauds.Text = "Audit Select Statements"
        Me.chkauds.UseVisualStyleBackColor = False
        '
        'chkaudon
        '
        Me.chkaudon.AutoSize = True
        Me.chkaudon.BackColor = System.Drawing.Color.White
        Me.chkaudon.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkaudon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkaudon.Location = New System.Drawing.Point(8, 7)
        Me.chkaudon.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkaudon.Name = "chkaudon"
        Me.chkaudon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkaudon.Size = New System.Drawing.Size(100, 17)
        Me.chkaudon.TabIndex = 74
        Me.chkaudon.Text = "Enable Auditing"
        Me.chkaudon.UseVisualStyleBackColor = False
        '
        'txtauddir
        '
        Me.txtauddir.AcceptsReturn = True
        Me.txtauddir.BackColor = System.Drawing.SystemColors.Window
        Me.txtauddir.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtauddir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtauddir.Location = New System.Drawing.Point(111, 32)
        Me.txtauddir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtauddir.MaxLength = 0
        Me.txtauddir.Name = "txtauddir"
        Me.txtauddir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtauddir.Size = New System.Drawing.Size(288, 20)
        Me.txtauddir.TabIndex = 73
        '
        'comaud
        '
        Me.comaud.BackColor = System.Drawing.SystemColors.Control
        Me.comaud.Cursor = System.Windows.Forms.Cursors.Default
        Me.comaud.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comaud.Location = New System.Drawing.Point(410, 32)
        Me.comaud.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comaud.Name = "comaud"
        Me.comaud.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comaud.Size = New System.Drawing.Size(68, 19)
        Me.comaud.TabIndex = 72
        Me.comaud.Text = "Select"
        Me.comaud.UseVisualStyleBackColor = True
        '
        'txtaduf
        '
        Me.txtaduf.AcceptsReturn = True
        Me.txtaduf.BackColor = System.Drawing.SystemColors.Window
        Me.txtaduf.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtaduf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtaduf.Location = New System.Drawing.Point(111, 58)
        Me.txtaduf.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtaduf.MaxLength = 0
        Me.txtaduf.Name = "txtaduf"
        Me.txtaduf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtaduf.Size = New System.Drawing.Size(288, 20)
        Me.txtaduf.TabIndex = 71
        '
        'comaudview
        '
        Me.comaudview.BackColor = System.Drawing.SystemColors.Control
        Me.comaudview.Cursor = System.Windows.Forms.Cursors.Default
        Me.comaudview.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comaudview.Location = New System.Drawing.Point(410, 58)
        Me.comaudview.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comaudview.Name = "comaudview"
        Me.comaudview.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comaudview.Size = New System.Drawing.Size(68, 20)
        Me.comaudview.TabIndex = 70
        Me.comaudview.Text = "Browse*"
        Me.comaudview.UseVisualStyleBackColor = True
        '
        '_Label20_3
        '
        Me._Label20_3.AutoSize = True
        Me._Label20_3.BackColor = System.Drawing.Color.White
        Me._Label20_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label20_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label20_3.Location = New System.Drawing.Point(8, 32)
        Me._Label20_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label20_3.Name = "_Label20_3"
        Me._Label20_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label20_3.Size = New System.Drawing.Size(76, 13)
        Me._Label20_3.TabIndex = 315
        Me._Label20_3.Text = "Audit Directory"
        '
        '_Label20_2
        '
        Me._Label20_2.AutoSize = True
        Me._Label20_2.BackColor = System.Drawing.Color.White
        Me._Label20_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label20_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label20_2.Location = New System.Drawing.Point(8, 57)
        Me._Label20_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label20_2.Name = "_Label20_2"
        Me._Label20_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label20_2.Size = New System.Drawing.Size(81, 13)
        Me._Label20_2.TabIndex = 314
        Me._Label20_2.Text = "Audit File Name"
        '
        '_Label20_1
        '
        Me._Label20_1.AutoSize = True
        Me._Label20_1.BackColor = System.Drawing.Color.White
        Me._Label20_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label20_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label20_1.Location = New System.Drawing.Point(8, 184)
        Me._Label20_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label20_1.Name = "_Label20_1"
        Me._Label20_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label20_1.Size = New System.Drawing.Size(108, 13)
        Me._Label20_1.TabIndex = 313
        Me._Label20_1.Text = "Maximum Row length"
        '
        '_Label20_0
        '
        Me._Label20_0.AutoSize = True
        Me._Label20_0.BackColor = System.Drawing.Color.White
        Me._Label20_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label20_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label20_0.Location = New System.Drawing.Point(8, 161)
        Me._Label20_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label20_0.Name = "_Label20_0"
        Me._Label20_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label20_0.Size = New System.Drawing.Size(118, 13)
        Me._Label20_0.TabIndex = 80
        Me._Label20_0.Text = "Maximum Rows to write"
        '
        'pict47
        '
        Me.pict47.BackColor = System.Drawing.Color.White
        Me.pict47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict47.Controls.Add(Me.FramePlus9)
        Me.pict47.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict47.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict47.Location = New System.Drawing.Point(5, 3)
        Me.pict47.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict47.Name = "pict47"
        Me.pict47.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict47.Size = New System.Drawing.Size(433, 313)
        Me.pict47.TabIndex = 113
        Me.pict47.TabStop = True
        Me.pict47.Tag = "can"
        '
        'FramePlus9
        '
        Me.FramePlus9.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus9.Controls.Add(Me._optcan_2)
        Me.FramePlus9.Controls.Add(Me._optcan_1)
        Me.FramePlus9.Controls.Add(Me._optcan_0)
        Me.FramePlus9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus9.Location = New System.Drawing.Point(8, 7)
        Me.FramePlus9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus9.Name = "FramePlus9"
        Me.FramePlus9.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus9.Size = New System.Drawing.Size(377, 122)
        Me.FramePlus9.TabIndex = 154
        Me.FramePlus9.TabStop = False
        Me.FramePlus9.Text = "Cancel Mode"
        '
        '_optcan_2
        '
        Me._optcan_2.AutoSize = True
        Me._optcan_2.BackColor = System.Drawing.SystemColors.Control
        Me._optcan_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcan_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcan_2.Location = New System.Drawing.Point(16, 71)
        Me._optcan_2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._optcan_2.Name = "_optcan_2"
        Me._optcan_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcan_2.Size = New System.Drawing.Size(115, 17)
        Me._optcan_2.TabIndex = 157
        Me._optcan_2.TabStop = True
        Me._optcan_2.Text = "AQT's multi-tasking"
        Me._optcan_2.UseVisualStyleBackColor = True
        '
        '_optcan_1
        '
        Me._optcan_1.AutoSize = True
        Me._optcan_1.BackColor = System.Drawing.SystemColors.Control
        Me._optcan_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcan_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcan_1.Location = New System.Drawing.Point(16, 47)
        Me._optcan_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._optcan_1.Name = "_optcan_1"
        Me._optcan_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcan_1.Size = New System.Drawing.Size(281, 17)
        Me._optcan_1.TabIndex = 156
        Me._optcan_1.TabStop = True
        Me._optcan_1.Text = "Use the Asynchronous capabilities of the ODBC Driver"
        Me._optcan_1.UseVisualStyleBackColor = True
        '
        '_optcan_0
        '
        Me._optcan_0.AutoSize = True
        Me._optcan_0.BackColor = System.Drawing.SystemColors.Control
        Me._optcan_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcan_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcan_0.Location = New System.Drawing.Point(16, 24)
        Me._optcan_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._optcan_0.Name = "_optcan_0"
        Me._optcan_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcan_0.Size = New System.Drawing.Size(51, 17)
        Me._optcan_0.TabIndex = 155
        Me._optcan_0.TabStop = True
        Me._optcan_0.Text = "None"
        Me._optcan_0.UseVisualStyleBackColor = True
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.menhelpt})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(754, 24)
        Me.MainMenu1.TabIndex = 115
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menimp, Me.menexpoptV, Me.menexp, Me.menexpall, Me.ts1, Me.mennames, Me.ts2, Me.mensave, Me.mendefault, Me.CloseToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'menimp
        '
        Me.menimp.Name = "menimp"
        Me.menimp.Size = New System.Drawing.Size(222, 22)
        Me.menimp.Text = "Import options"
        '
        'menexpoptV
        '
        Me.menexpoptV.Name = "menexpoptV"
        Me.menexpoptV.Size = New System.Drawing.Size(222, 22)
        Me.menexpoptV.Text = "View non-default options"
        '
        'menexp
        '
        Me.menexp.Name = "menexp"
        Me.menexp.Size = New System.Drawing.Size(222, 22)
        Me.menexp.Text = "Export non-default options"
        '
        'menexpall
        '
        Me.menexpall.Name = "menexpall"
        Me.menexpall.Size = New System.Drawing.Size(222, 22)
        Me.menexpall.Text = "Export all options"
        '
        'ts1
        '
        Me.ts1.Name = "ts1"
        Me.ts1.Size = New System.Drawing.Size(219, 6)
        '
        'mennames
        '
        Me.mennames.Name = "mennames"
        Me.mennames.Size = New System.Drawing.Size(222, 22)
        Me.mennames.Text = "Show internal option names"
        '
        'ts2
        '
        Me.ts2.Name = "ts2"
        Me.ts2.Size = New System.Drawing.Size(219, 6)
        '
        'mensave
        '
        Me.mensave.Name = "mensave"
        Me.mensave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mensave.Size = New System.Drawing.Size(222, 22)
        Me.mensave.Text = "Save options"
        '
        'mendefault
        '
        Me.mendefault.Name = "mendefault"
        Me.mendefault.Size = New System.Drawing.Size(222, 22)
        Me.mendefault.Text = "Reset to default"
        '
        'CloseToolStripMenuItem
        '
        Me.CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CloseToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.CloseToolStripMenuItem.Text = "Close"
        '
        'menhelpt
        '
        Me.menhelpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhelp})
        Me.menhelpt.Name = "menhelpt"
        Me.menhelpt.Size = New System.Drawing.Size(44, 20)
        Me.menhelpt.Text = "&Help"
        '
        'menhelp
        '
        Me.menhelp.Name = "menhelp"
        Me.menhelp.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.menhelp.Size = New System.Drawing.Size(118, 22)
        Me.menhelp.Text = "H&elp"
        '
        'tc
        '
        Me.tc.Controls.Add(Me.TabPage1)
        Me.tc.Controls.Add(Me.TabPage2)
        Me.tc.Controls.Add(Me.TabPage3)
        Me.tc.Controls.Add(Me.TabPage4)
        Me.tc.Controls.Add(Me.TabPage5)
        Me.tc.Controls.Add(Me.TabPage6)
        Me.tc.Controls.Add(Me.TabPage7)
        Me.tc.Controls.Add(Me.TabPage8)
        Me.tc.Controls.Add(Me.TabPage9)
        Me.tc.Controls.Add(Me.TabPage10)
        Me.tc.Controls.Add(Me.TabPage11)
        Me.tc.Controls.Add(Me.TabPage12)
        Me.tc.Controls.Add(Me.TabPage13)
        Me.tc.Controls.Add(Me.TabPage14)
        Me.tc.Controls.Add(Me.TabPage15)
        Me.tc.Controls.Add(Me.TabPage16)
        Me.tc.Controls.Add(Me.TabPage17)
        Me.tc.Controls.Add(Me.TabPage18)
        Me.tc.Controls.Add(Me.TabPage19)
        Me.tc.Controls.Add(Me.TabPage20)
        Me.tc.Controls.Add(Me.TabPage21)
        Me.tc.Controls.Add(Me.TabPage22)
        Me.tc.Controls.Add(Me.TabPage23)
        Me.tc.Controls.Add(Me.TabPage24)
        Me.tc.Controls.Add(Me.TabPage25)
        Me.tc.Controls.Add(Me.TabPage26)
        Me.tc.Controls.Add(Me.TabPage27)
        Me.tc.Controls.Add(Me.TabPage28)
        Me.tc.Controls.Add(Me.TabPage29)
        Me.tc.Controls.Add(Me.TabPage30)
        Me.tc.Controls.Add(Me.TabPage31)
        Me.tc.Location = New System.Drawing.Point(221, 65)
        Me.tc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tc.Name = "tc"
        Me.tc.SelectedIndex = 0
        Me.tc.Size = New System.Drawing.Size(520, 598)
        Me.tc.TabIndex = 116
        Me.tc.Tag = "int"
        Me.tc.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.pict30)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage1.Size = New System.Drawing.Size(512, 572)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Gen"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pict37)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage2.Size = New System.Drawing.Size(512, 572)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Windows"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.pict40)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(512, 572)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Explorer"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.pict45)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(512, 572)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Unicode"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.pict35)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(512, 572)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "RunSQL"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.pict42)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(512, 572)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Synt"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TabPage7
        '
        Me.TabPage7.Controls.Add(Me.pict46)
        Me.TabPage7.Location = New System.Drawing.Point(4, 22)
        Me.TabPage7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(512, 572)
        Me.TabPage7.TabIndex = 6
        Me.TabPage7.Text = "Hist"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'TabPage8
        '
        Me.TabPage8.Controls.Add(Me.pict47)
        Me.TabPage8.Location = New System.Drawing.Point(4, 22)
        Me.TabPage8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Size = New System.Drawing.Size(512, 572)
        Me.TabPage8.TabIndex = 7
        Me.TabPage8.Text = "Cancel"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.pict31)
        Me.TabPage9.Location = New System.Drawing.Point(4, 22)
        Me.TabPage9.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(512, 572)
        Me.TabPage9.TabIndex = 8
        Me.TabPage9.Text = "Tech"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'TabPage10
        '
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(512, 572)
        Me.TabPage10.TabIndex = 9
        Me.TabPage10.Text = "Explain"
        Me.TabPage10.UseVisualStyleBackColor = True
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.pict32)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(512, 572)
        Me.TabPage11.TabIndex = 10
        Me.TabPage11.Text = "Display"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'TabPage12
        '
        Me.TabPage12.Controls.Add(Me.pict36)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(512, 572)
        Me.TabPage12.TabIndex = 11
        Me.TabPage12.Text = "Limits"
        Me.TabPage12.UseVisualStyleBackColor = True
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.pict39)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(512, 572)
        Me.TabPage13.TabIndex = 12
        Me.TabPage13.Text = "Format"
        Me.TabPage13.UseVisualStyleBackColor = True
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.pict38)
        Me.TabPage14.Location = New System.Drawing.Point(4, 22)
        Me.TabPage14.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(512, 572)
        Me.TabPage14.TabIndex = 13
        Me.TabPage14.Text = "LOB"
        Me.TabPage14.UseVisualStyleBackColor = True
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.pict44)
        Me.TabPage15.Location = New System.Drawing.Point(4, 22)
        Me.TabPage15.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(512, 572)
        Me.TabPage15.TabIndex = 14
        Me.TabPage15.Text = "Editing"
        Me.TabPage15.UseVisualStyleBackColor = True
        '
        'TabPage16
        '
        Me.TabPage16.Controls.Add(Me.pict41)
        Me.TabPage16.Location = New System.Drawing.Point(4, 22)
        Me.TabPage16.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(512, 572)
        Me.TabPage16.TabIndex = 15
        Me.TabPage16.Text = "Audit"
        Me.TabPage16.UseVisualStyleBackColor = True
        '
        'TabPage17
        '
        Me.TabPage17.Controls.Add(Me.pict43)
        Me.TabPage17.Location = New System.Drawing.Point(4, 22)
        Me.TabPage17.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Size = New System.Drawing.Size(512, 572)
        Me.TabPage17.TabIndex = 16
        Me.TabPage17.Text = "Rights"
        Me.TabPage17.UseVisualStyleBackColor = True
        '
        'TabPage18
        '
        Me.TabPage18.Controls.Add(Me.pict48)
        Me.TabPage18.Location = New System.Drawing.Point(4, 22)
        Me.TabPage18.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Size = New System.Drawing.Size(512, 572)
        Me.TabPage18.TabIndex = 17
        Me.TabPage18.Text = "Explain"
        Me.TabPage18.UseVisualStyleBackColor = True
        '
        'TabPage19
        '
        Me.TabPage19.Controls.Add(Me.pict33)
        Me.TabPage19.Location = New System.Drawing.Point(4, 22)
        Me.TabPage19.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Size = New System.Drawing.Size(512, 572)
        Me.TabPage19.TabIndex = 18
        Me.TabPage19.Text = "FileDir"
        Me.TabPage19.UseVisualStyleBackColor = True
        '
        'TabPage20
        '
        Me.TabPage20.Controls.Add(Me.pict34)
        Me.TabPage20.Location = New System.Drawing.Point(4, 22)
        Me.TabPage20.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Size = New System.Drawing.Size(512, 572)
        Me.TabPage20.TabIndex = 19
        Me.TabPage20.Text = "Config"
        Me.TabPage20.UseVisualStyleBackColor = True
        '
        'TabPage21
        '
        Me.TabPage21.Controls.Add(Me.pict1393)
        Me.TabPage21.Location = New System.Drawing.Point(4, 22)
        Me.TabPage21.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Size = New System.Drawing.Size(512, 572)
        Me.TabPage21.TabIndex = 20
        Me.TabPage21.Text = "Diag"
        Me.TabPage21.UseVisualStyleBackColor = True
        '
        'pict1393
        '
        Me.pict1393.BackColor = System.Drawing.Color.White
        Me.pict1393.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict1393.Controls.Add(Me.GroupBox4)
        Me.pict1393.Controls.Add(Me.gp3)
        Me.pict1393.Controls.Add(Me.gpdbug)
        Me.pict1393.Controls.Add(Me.fptrace)
        Me.pict1393.Location = New System.Drawing.Point(6, 12)
        Me.pict1393.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict1393.Name = "pict1393"
        Me.pict1393.Size = New System.Drawing.Size(489, 425)
        Me.pict1393.TabIndex = 0
        Me.pict1393.Tag = "diag"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox4.Controls.Add(Me.btnass)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(13, 349)
        Me.GroupBox4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox4.Size = New System.Drawing.Size(456, 63)
        Me.GroupBox4.TabIndex = 252
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Other"
        '
        'btnass
        '
        Me.btnass.Location = New System.Drawing.Point(11, 25)
        Me.btnass.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnass.Name = "btnass"
        Me.btnass.Size = New System.Drawing.Size(108, 23)
        Me.btnass.TabIndex = 250
        Me.btnass.Text = "Show Assemblies"
        Me.btnass.UseVisualStyleBackColor = True
        '
        'gp3
        '
        Me.gp3.BackColor = System.Drawing.Color.Transparent
        Me.gp3.Controls.Add(Me.Label56)
        Me.gp3.Controls.Add(Me.btnerrs)
        Me.gp3.ForeColor = System.Drawing.Color.Black
        Me.gp3.Location = New System.Drawing.Point(10, 266)
        Me.gp3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gp3.Name = "gp3"
        Me.gp3.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gp3.Size = New System.Drawing.Size(456, 63)
        Me.gp3.TabIndex = 251
        Me.gp3.TabStop = False
        Me.gp3.Text = "System Errors"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label56.Location = New System.Drawing.Point(149, 31)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(270, 13)
        Me.Label56.TabIndex = 251
        Me.Label56.Text = "This option shows any errors that AQT has encountered"
        '
        'btnerrs
        '
        Me.btnerrs.Location = New System.Drawing.Point(11, 25)
        Me.btnerrs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnerrs.Name = "btnerrs"
        Me.btnerrs.Size = New System.Drawing.Size(112, 23)
        Me.btnerrs.TabIndex = 250
        Me.btnerrs.Text = "Show Errors"
        Me.btnerrs.UseVisualStyleBackColor = True
        '
        'gpdbug
        '
        Me.gpdbug.BackColor = System.Drawing.SystemColors.Control
        Me.gpdbug.Controls.Add(Me.btndebug)
        Me.gpdbug.Controls.Add(Me.txtdbug)
        Me.gpdbug.Controls.Add(Me.Label21)
        Me.gpdbug.Controls.Add(Me.chkdebug)
        Me.gpdbug.Controls.Add(Me.comtrace)
        Me.gpdbug.Controls.Add(Me.comdbugc)
        Me.gpdbug.Location = New System.Drawing.Point(10, 11)
        Me.gpdbug.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpdbug.Name = "gpdbug"
        Me.gpdbug.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gpdbug.Size = New System.Drawing.Size(456, 108)
        Me.gpdbug.TabIndex = 249
        Me.gpdbug.TabStop = False
        Me.gpdbug.Text = "Debug Mode"
        '
        'btndebug
        '
        Me.btndebug.BackColor = System.Drawing.SystemColors.Control
        Me.btndebug.Cursor = System.Windows.Forms.Cursors.Default
        Me.btndebug.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btndebug.Location = New System.Drawing.Point(423, 43)
        Me.btndebug.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btndebug.Name = "btndebug"
        Me.btndebug.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btndebug.Size = New System.Drawing.Size(25, 19)
        Me.btndebug.TabIndex = 254
        Me.btndebug.Text = "..."
        Me.btndebug.UseVisualStyleBackColor = True
        '
        'txtdbug
        '
        Me.txtdbug.AcceptsReturn = True
        Me.txtdbug.BackColor = System.Drawing.SystemColors.Window
        Me.txtdbug.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdbug.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdbug.Location = New System.Drawing.Point(78, 42)
        Me.txtdbug.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdbug.MaxLength = 0
        Me.txtdbug.Name = "txtdbug"
        Me.txtdbug.ReadOnly = True
        Me.txtdbug.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdbug.Size = New System.Drawing.Size(341, 20)
        Me.txtdbug.TabIndex = 253
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(8, 42)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(76, 18)
        Me.Label21.TabIndex = 252
        Me.Label21.Text = "Debug File"
        '
        'chkdebug
        '
        Me.chkdebug.BackColor = System.Drawing.SystemColors.Control
        Me.chkdebug.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkdebug.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkdebug.Location = New System.Drawing.Point(18, 19)
        Me.chkdebug.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkdebug.Name = "chkdebug"
        Me.chkdebug.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkdebug.Size = New System.Drawing.Size(122, 18)
        Me.chkdebug.TabIndex = 15
        Me.chkdebug.Text = "Debug Mode"
        Me.chkdebug.UseVisualStyleBackColor = False
        '
        'comtrace
        '
        Me.comtrace.BackColor = System.Drawing.SystemColors.Control
        Me.comtrace.Cursor = System.Windows.Forms.Cursors.Default
        Me.comtrace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comtrace.Location = New System.Drawing.Point(78, 71)
        Me.comtrace.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comtrace.Name = "comtrace"
        Me.comtrace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comtrace.Size = New System.Drawing.Size(113, 23)
        Me.comtrace.TabIndex = 14
        Me.comtrace.Text = "View Debug File"
        Me.comtrace.UseVisualStyleBackColor = True
        '
        'comdbugc
        '
        Me.comdbugc.BackColor = System.Drawing.SystemColors.Control
        Me.comdbugc.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdbugc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdbugc.Location = New System.Drawing.Point(306, 71)
        Me.comdbugc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comdbugc.Name = "comdbugc"
        Me.comdbugc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdbugc.Size = New System.Drawing.Size(113, 23)
        Me.comdbugc.TabIndex = 13
        Me.comdbugc.Text = "Clear Debug File"
        Me.comdbugc.UseVisualStyleBackColor = True
        '
        'fptrace
        '
        Me.fptrace.BackColor = System.Drawing.SystemColors.Control
        Me.fptrace.Controls.Add(Me.comtracclr)
        Me.fptrace.Controls.Add(Me.chkodbcon)
        Me.fptrace.Controls.Add(Me.comov)
        Me.fptrace.Controls.Add(Me.txtotrc)
        Me.fptrace.Controls.Add(Me.comotrcf)
        Me.fptrace.Controls.Add(Me.Label29)
        Me.fptrace.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fptrace.Location = New System.Drawing.Point(10, 137)
        Me.fptrace.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fptrace.Name = "fptrace"
        Me.fptrace.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fptrace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fptrace.Size = New System.Drawing.Size(456, 112)
        Me.fptrace.TabIndex = 248
        Me.fptrace.TabStop = False
        Me.fptrace.Text = "ODBC Trace"
        '
        'comtracclr
        '
        Me.comtracclr.BackColor = System.Drawing.SystemColors.Control
        Me.comtracclr.Cursor = System.Windows.Forms.Cursors.Default
        Me.comtracclr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comtracclr.Location = New System.Drawing.Point(306, 75)
        Me.comtracclr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comtracclr.Name = "comtracclr"
        Me.comtracclr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comtracclr.Size = New System.Drawing.Size(113, 23)
        Me.comtracclr.TabIndex = 253
        Me.comtracclr.Text = "Clear Trace File"
        Me.comtracclr.UseVisualStyleBackColor = True
        '
        'chkodbcon
        '
        Me.chkodbcon.AutoSize = True
        Me.chkodbcon.Location = New System.Drawing.Point(11, 16)
        Me.chkodbcon.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkodbcon.Name = "chkodbcon"
        Me.chkodbcon.Size = New System.Drawing.Size(87, 17)
        Me.chkodbcon.TabIndex = 252
        Me.chkodbcon.Text = "ODBC Trace"
        Me.chkodbcon.UseVisualStyleBackColor = True
        '
        'comov
        '
        Me.comov.BackColor = System.Drawing.SystemColors.Control
        Me.comov.Cursor = System.Windows.Forms.Cursors.Default
        Me.comov.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comov.Location = New System.Drawing.Point(78, 72)
        Me.comov.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comov.Name = "comov"
        Me.comov.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comov.Size = New System.Drawing.Size(103, 23)
        Me.comov.TabIndex = 250
        Me.comov.Text = "View Trace File"
        Me.comov.UseVisualStyleBackColor = True
        '
        'txtotrc
        '
        Me.txtotrc.AcceptsReturn = True
        Me.txtotrc.BackColor = System.Drawing.SystemColors.Window
        Me.txtotrc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtotrc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtotrc.Location = New System.Drawing.Point(78, 37)
        Me.txtotrc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtotrc.MaxLength = 0
        Me.txtotrc.Name = "txtotrc"
        Me.txtotrc.ReadOnly = True
        Me.txtotrc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtotrc.Size = New System.Drawing.Size(341, 20)
        Me.txtotrc.TabIndex = 249
        '
        'comotrcf
        '
        Me.comotrcf.BackColor = System.Drawing.SystemColors.Control
        Me.comotrcf.Cursor = System.Windows.Forms.Cursors.Default
        Me.comotrcf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comotrcf.Location = New System.Drawing.Point(425, 38)
        Me.comotrcf.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comotrcf.Name = "comotrcf"
        Me.comotrcf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comotrcf.Size = New System.Drawing.Size(25, 19)
        Me.comotrcf.TabIndex = 248
        Me.comotrcf.Text = "..."
        Me.comotrcf.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.SystemColors.Control
        Me.Label29.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label29.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label29.Location = New System.Drawing.Point(6, 40)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label29.Size = New System.Drawing.Size(72, 18)
        Me.Label29.TabIndex = 251
        Me.Label29.Text = "Trace File"
        '
        'TabPage22
        '
        Me.TabPage22.Controls.Add(Me.pict1429)
        Me.TabPage22.Location = New System.Drawing.Point(4, 22)
        Me.TabPage22.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Size = New System.Drawing.Size(512, 572)
        Me.TabPage22.TabIndex = 21
        Me.TabPage22.Text = "Prof"
        Me.TabPage22.UseVisualStyleBackColor = True
        '
        'pict1429
        '
        Me.pict1429.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict1429.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict1429.Controls.Add(Me.txtprof1)
        Me.pict1429.Controls.Add(Me.Label47)
        Me.pict1429.Controls.Add(Me.lblprof)
        Me.pict1429.Controls.Add(Me.pnlprofb)
        Me.pict1429.Controls.Add(Me.Label37)
        Me.pict1429.Controls.Add(Me.xgprof)
        Me.pict1429.Location = New System.Drawing.Point(6, 3)
        Me.pict1429.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict1429.Name = "pict1429"
        Me.pict1429.Size = New System.Drawing.Size(499, 443)
        Me.pict1429.TabIndex = 0
        Me.pict1429.Tag = "prof"
        '
        'txtprof1
        '
        Me.txtprof1.BackColor = System.Drawing.SystemColors.Window
        Me.txtprof1.Location = New System.Drawing.Point(194, 345)
        Me.txtprof1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtprof1.Name = "txtprof1"
        Me.txtprof1.ReadOnly = True
        Me.txtprof1.Size = New System.Drawing.Size(104, 20)
        Me.txtprof1.TabIndex = 72
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.White
        Me.Label47.Location = New System.Drawing.Point(10, 348)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(167, 13)
        Me.Label47.TabIndex = 70
        Me.Label47.Text = "Profile for your current database is"
        '
        'lblprof
        '
        Me.lblprof.AutoSize = True
        Me.lblprof.BackColor = System.Drawing.Color.White
        Me.lblprof.ForeColor = System.Drawing.Color.Red
        Me.lblprof.Location = New System.Drawing.Point(103, 370)
        Me.lblprof.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblprof.Name = "lblprof"
        Me.lblprof.Size = New System.Drawing.Size(244, 13)
        Me.lblprof.TabIndex = 65
        Me.lblprof.Text = "These options are locked and cannot be changed"
        Me.lblprof.Visible = False
        '
        'pnlprofb
        '
        Me.pnlprofb.Controls.Add(Me.comprofsave)
        Me.pnlprofb.Controls.Add(Me.comprofup)
        Me.pnlprofb.Controls.Add(Me.comprofdown)
        Me.pnlprofb.Controls.Add(Me.comprofreset)
        Me.pnlprofb.Controls.Add(Me.comprofdel)
        Me.pnlprofb.Location = New System.Drawing.Point(4, 389)
        Me.pnlprofb.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlprofb.Name = "pnlprofb"
        Me.pnlprofb.Size = New System.Drawing.Size(445, 38)
        Me.pnlprofb.TabIndex = 69
        '
        'comprofsave
        '
        Me.comprofsave.Enabled = False
        Me.comprofsave.Location = New System.Drawing.Point(10, 4)
        Me.comprofsave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comprofsave.Name = "comprofsave"
        Me.comprofsave.Size = New System.Drawing.Size(72, 25)
        Me.comprofsave.TabIndex = 62
        Me.comprofsave.Text = "Save"
        Me.comprofsave.UseVisualStyleBackColor = True
        '
        'comprofup
        '
        Me.comprofup.Location = New System.Drawing.Point(340, 4)
        Me.comprofup.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comprofup.Name = "comprofup"
        Me.comprofup.Size = New System.Drawing.Size(50, 25)
        Me.comprofup.TabIndex = 67
        Me.comprofup.Text = "Up"
        Me.comprofup.UseVisualStyleBackColor = True
        '
        'comprofdown
        '
        Me.comprofdown.Location = New System.Drawing.Point(395, 4)
        Me.comprofdown.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comprofdown.Name = "comprofdown"
        Me.comprofdown.Size = New System.Drawing.Size(50, 25)
        Me.comprofdown.TabIndex = 68
        Me.comprofdown.Text = "Down"
        Me.comprofdown.UseVisualStyleBackColor = True
        '
        'comprofreset
        '
        Me.comprofreset.Location = New System.Drawing.Point(188, 4)
        Me.comprofreset.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comprofreset.Name = "comprofreset"
        Me.comprofreset.Size = New System.Drawing.Size(72, 25)
        Me.comprofreset.TabIndex = 63
        Me.comprofreset.Text = "Reload"
        Me.comprofreset.UseVisualStyleBackColor = True
        '
        'comprofdel
        '
        Me.comprofdel.Location = New System.Drawing.Point(102, 4)
        Me.comprofdel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comprofdel.Name = "comprofdel"
        Me.comprofdel.Size = New System.Drawing.Size(72, 25)
        Me.comprofdel.TabIndex = 66
        Me.comprofdel.Text = "Delete"
        Me.comprofdel.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.White
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Blue
        Me.Label37.Location = New System.Drawing.Point(10, 8)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(448, 32)
        Me.Label37.TabIndex = 64
        Me.Label37.Text = "This feature provides the ability to have different options for different connecti" &
    "ons. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "See the Help for fuller details."
        '
        'xgprof
        '
        Me.xgprof.DataRowTemplate = Me.drtp
        Me.xgprof.FixedHeaderRows.Add(Me.cmrP)
        Me.xgprof.Location = New System.Drawing.Point(13, 45)
        Me.xgprof.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.xgprof.Name = "xgprof"
        Me.xgprof.Size = New System.Drawing.Size(469, 289)
        Me.xgprof.TabIndex = 61
        '
        'TabPage23
        '
        Me.TabPage23.Controls.Add(Me.picc1429)
        Me.TabPage23.Location = New System.Drawing.Point(4, 22)
        Me.TabPage23.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Size = New System.Drawing.Size(512, 572)
        Me.TabPage23.TabIndex = 22
        Me.TabPage23.Text = "Profopt"
        Me.TabPage23.UseVisualStyleBackColor = True
        '
        'picc1429
        '
        Me.picc1429.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.picc1429.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picc1429.Controls.Add(Me.lblprofopt)
        Me.picc1429.Controls.Add(Me.pnlprofoptb)
        Me.picc1429.Controls.Add(Me.xgprofopt)
        Me.picc1429.Controls.Add(Me.Label46)
        Me.picc1429.Controls.Add(Me.cmbprof)
        Me.picc1429.Location = New System.Drawing.Point(6, 3)
        Me.picc1429.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.picc1429.Name = "picc1429"
        Me.picc1429.Size = New System.Drawing.Size(499, 432)
        Me.picc1429.TabIndex = 1
        Me.picc1429.Tag = "profopt"
        '
        'lblprofopt
        '
        Me.lblprofopt.AutoSize = True
        Me.lblprofopt.ForeColor = System.Drawing.Color.Red
        Me.lblprofopt.Location = New System.Drawing.Point(124, 370)
        Me.lblprofopt.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblprofopt.Name = "lblprofopt"
        Me.lblprofopt.Size = New System.Drawing.Size(0, 13)
        Me.lblprofopt.TabIndex = 68
        Me.lblprofopt.Visible = False
        '
        'pnlprofoptb
        '
        Me.pnlprofoptb.BackColor = System.Drawing.Color.Transparent
        Me.pnlprofoptb.Controls.Add(Me.comfont)
        Me.pnlprofoptb.Controls.Add(Me.comcolor)
        Me.pnlprofoptb.Controls.Add(Me.comporef)
        Me.pnlprofoptb.Controls.Add(Me.compodel)
        Me.pnlprofoptb.Controls.Add(Me.composave)
        Me.pnlprofoptb.Location = New System.Drawing.Point(4, 386)
        Me.pnlprofoptb.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pnlprofoptb.Name = "pnlprofoptb"
        Me.pnlprofoptb.Size = New System.Drawing.Size(473, 41)
        Me.pnlprofoptb.TabIndex = 67
        '
        'comfont
        '
        Me.comfont.Location = New System.Drawing.Point(282, 4)
        Me.comfont.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comfont.Name = "comfont"
        Me.comfont.Size = New System.Drawing.Size(84, 25)
        Me.comfont.TabIndex = 70
        Me.comfont.Text = "Select Font"
        Me.comfont.UseVisualStyleBackColor = True
        Me.comfont.Visible = False
        '
        'comcolor
        '
        Me.comcolor.Location = New System.Drawing.Point(187, 4)
        Me.comcolor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comcolor.Name = "comcolor"
        Me.comcolor.Size = New System.Drawing.Size(87, 25)
        Me.comcolor.TabIndex = 69
        Me.comcolor.Text = "Select Color"
        Me.comcolor.UseVisualStyleBackColor = True
        Me.comcolor.Visible = False
        '
        'comporef
        '
        Me.comporef.Location = New System.Drawing.Point(374, 3)
        Me.comporef.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comporef.Name = "comporef"
        Me.comporef.Size = New System.Drawing.Size(72, 25)
        Me.comporef.TabIndex = 68
        Me.comporef.Text = "Reload"
        Me.comporef.UseVisualStyleBackColor = True
        '
        'compodel
        '
        Me.compodel.Location = New System.Drawing.Point(100, 4)
        Me.compodel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.compodel.Name = "compodel"
        Me.compodel.Size = New System.Drawing.Size(75, 25)
        Me.compodel.TabIndex = 67
        Me.compodel.Text = "Delete"
        Me.compodel.UseVisualStyleBackColor = True
        '
        'composave
        '
        Me.composave.Enabled = False
        Me.composave.Location = New System.Drawing.Point(10, 4)
        Me.composave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.composave.Name = "composave"
        Me.composave.Size = New System.Drawing.Size(72, 25)
        Me.composave.TabIndex = 63
        Me.composave.Text = "Save"
        Me.composave.UseVisualStyleBackColor = True
        '
        'xgprofopt
        '
        Me.xgprofopt.DataRowTemplate = Me.drtO
        Me.xgprofopt.FixedHeaderRows.Add(Me.cmrO)
        Me.xgprofopt.Location = New System.Drawing.Point(13, 37)
        Me.xgprofopt.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.xgprofopt.Name = "xgprofopt"
        Me.xgprofopt.Size = New System.Drawing.Size(476, 323)
        Me.xgprofopt.TabIndex = 2
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(10, 12)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(36, 13)
        Me.Label46.TabIndex = 1
        Me.Label46.Text = "Profile"
        '
        'cmbprof
        '
        Me.cmbprof.FormattingEnabled = True
        Me.cmbprof.Location = New System.Drawing.Point(52, 10)
        Me.cmbprof.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbprof.Name = "cmbprof"
        Me.cmbprof.Size = New System.Drawing.Size(210, 21)
        Me.cmbprof.Sorted = True
        Me.cmbprof.TabIndex = 0
        '
        'TabPage24
        '
        Me.TabPage24.Controls.Add(Me.pict1426)
        Me.TabPage24.Location = New System.Drawing.Point(4, 22)
        Me.TabPage24.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.TabPage24.Size = New System.Drawing.Size(512, 572)
        Me.TabPage24.TabIndex = 23
        Me.TabPage24.Text = "Intellisense"
        Me.TabPage24.UseVisualStyleBackColor = True
        '
        'pict1426
        '
        Me.pict1426.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict1426.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict1426.Controls.Add(Me.chkintkey)
        Me.pict1426.Controls.Add(Me.Label77)
        Me.pict1426.Controls.Add(Me.chkintvals)
        Me.pict1426.Controls.Add(Me._comsyned_0)
        Me.pict1426.Controls.Add(Me.Label50)
        Me.pict1426.Controls.Add(Me.txtintmax)
        Me.pict1426.Controls.Add(Me.chkintcol)
        Me.pict1426.Controls.Add(Me.chkinttab)
        Me.pict1426.Location = New System.Drawing.Point(13, 14)
        Me.pict1426.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict1426.Name = "pict1426"
        Me.pict1426.Size = New System.Drawing.Size(465, 347)
        Me.pict1426.TabIndex = 0
        Me.pict1426.Tag = "int"
        '
        'chkintkey
        '
        Me.chkintkey.AutoSize = True
        Me.chkintkey.BackColor = System.Drawing.Color.Transparent
        Me.chkintkey.Location = New System.Drawing.Point(20, 84)
        Me.chkintkey.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkintkey.Name = "chkintkey"
        Me.chkintkey.Size = New System.Drawing.Size(203, 17)
        Me.chkintkey.TabIndex = 98
        Me.chkintkey.Text = "Show Keywords when Tab is pressed"
        Me.chkintkey.UseVisualStyleBackColor = False
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.ForeColor = System.Drawing.Color.Blue
        Me.Label77.Location = New System.Drawing.Point(17, 182)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(391, 41)
        Me.Label77.TabIndex = 97
        Me.Label77.Text = "* Use this option with caution and only when you have small tables. See the Help." &
    ""
        '
        'chkintvals
        '
        Me.chkintvals.AutoSize = True
        Me.chkintvals.BackColor = System.Drawing.Color.Transparent
        Me.chkintvals.Location = New System.Drawing.Point(20, 62)
        Me.chkintvals.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkintvals.Name = "chkintvals"
        Me.chkintvals.Size = New System.Drawing.Size(130, 17)
        Me.chkintvals.TabIndex = 96
        Me.chkintvals.Text = "Show Column Values*"
        Me.chkintvals.UseVisualStyleBackColor = False
        '
        '_comsyned_0
        '
        Me._comsyned_0.BackColor = System.Drawing.SystemColors.Control
        Me._comsyned_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comsyned_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comsyned_0.Location = New System.Drawing.Point(18, 136)
        Me._comsyned_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._comsyned_0.Name = "_comsyned_0"
        Me._comsyned_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comsyned_0.Size = New System.Drawing.Size(104, 25)
        Me._comsyned_0.TabIndex = 95
        Me._comsyned_0.Text = "Edit Keywords"
        Me._comsyned_0.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
    End Sub
End Class
