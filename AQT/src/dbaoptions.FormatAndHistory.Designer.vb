Partial Class dbaoptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentFormatAndHistory()
        Me.comsynap.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comsynap.Location = New System.Drawing.Point(16, 176)
        Me.comsynap.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comsynap.Name = "comsynap"
        Me.comsynap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comsynap.Size = New System.Drawing.Size(141, 23)
        Me.comsynap.TabIndex = 201
        Me.comsynap.Text = "Apply to SQL windows"
        Me.comsynap.UseVisualStyleBackColor = True
        '
        'comsynreset
        '
        Me.comsynreset.BackColor = System.Drawing.SystemColors.Control
        Me.comsynreset.Cursor = System.Windows.Forms.Cursors.Default
        Me.comsynreset.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comsynreset.Location = New System.Drawing.Point(14, 143)
        Me.comsynreset.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comsynreset.Name = "comsynreset"
        Me.comsynreset.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comsynreset.Size = New System.Drawing.Size(160, 23)
        Me.comsynreset.TabIndex = 200
        Me.comsynreset.Text = "Reset this color to Default"
        Me.comsynreset.UseVisualStyleBackColor = True
        '
        'chksyntit
        '
        Me.chksyntit.BackColor = System.Drawing.SystemColors.Control
        Me.chksyntit.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksyntit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksyntit.Location = New System.Drawing.Point(373, 62)
        Me.chksyntit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksyntit.Name = "chksyntit"
        Me.chksyntit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksyntit.Size = New System.Drawing.Size(65, 18)
        Me.chksyntit.TabIndex = 197
        Me.chksyntit.Text = "Italic"
        Me.chksyntit.UseVisualStyleBackColor = True
        '
        'chksyntb
        '
        Me.chksyntb.BackColor = System.Drawing.SystemColors.Control
        Me.chksyntb.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksyntb.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksyntb.Location = New System.Drawing.Point(277, 60)
        Me.chksyntb.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksyntb.Name = "chksyntb"
        Me.chksyntb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksyntb.Size = New System.Drawing.Size(65, 19)
        Me.chksyntb.TabIndex = 196
        Me.chksyntb.Text = "Bold"
        Me.chksyntb.UseVisualStyleBackColor = True
        '
        '_comsyntc_1
        '
        Me._comsyntc_1.BackColor = System.Drawing.SystemColors.Control
        Me._comsyntc_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._comsyntc_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comsyntc_1.Location = New System.Drawing.Point(373, 21)
        Me._comsyntc_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._comsyntc_1.Name = "_comsyntc_1"
        Me._comsyntc_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comsyntc_1.Size = New System.Drawing.Size(76, 20)
        Me._comsyntc_1.TabIndex = 193
        Me._comsyntc_1.Text = "Back color"
        Me._comsyntc_1.UseVisualStyleBackColor = True
        '
        '_comsyntc_0
        '
        Me._comsyntc_0.BackColor = System.Drawing.SystemColors.Control
        Me._comsyntc_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._comsyntc_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comsyntc_0.Location = New System.Drawing.Point(277, 20)
        Me._comsyntc_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._comsyntc_0.Name = "_comsyntc_0"
        Me._comsyntc_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comsyntc_0.Size = New System.Drawing.Size(76, 21)
        Me._comsyntc_0.TabIndex = 189
        Me._comsyntc_0.Text = "Text color"
        Me._comsyntc_0.UseVisualStyleBackColor = True
        '
        'txtsyntfor
        '
        Me.txtsyntfor.AcceptsReturn = True
        Me.txtsyntfor.BackColor = System.Drawing.SystemColors.Window
        Me.txtsyntfor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsyntfor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsyntfor.Location = New System.Drawing.Point(120, 23)
        Me.txtsyntfor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtsyntfor.MaxLength = 0
        Me.txtsyntfor.Name = "txtsyntfor"
        Me.txtsyntfor.ReadOnly = True
        Me.txtsyntfor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsyntfor.Size = New System.Drawing.Size(140, 20)
        Me.txtsyntfor.TabIndex = 188
        Me.txtsyntfor.Text = "Sample Text"
        '
        'lstsyntc
        '
        Me.lstsyntc.BackColor = System.Drawing.SystemColors.Window
        Me.lstsyntc.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstsyntc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstsyntc.Location = New System.Drawing.Point(16, 23)
        Me.lstsyntc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lstsyntc.Name = "lstsyntc"
        Me.lstsyntc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstsyntc.Size = New System.Drawing.Size(96, 108)
        Me.lstsyntc.TabIndex = 187
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.ForeColor = System.Drawing.Color.Blue
        Me.Label25.Location = New System.Drawing.Point(13, 202)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(288, 13)
        Me.Label25.TabIndex = 95
        Me.Label25.Text = "Note: these options are saved as soon as you change them"
        '
        'chksynttab
        '
        Me.chksynttab.AutoSize = True
        Me.chksynttab.BackColor = System.Drawing.Color.White
        Me.chksynttab.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksynttab.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksynttab.Location = New System.Drawing.Point(8, 40)
        Me.chksynttab.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksynttab.Name = "chksynttab"
        Me.chksynttab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksynttab.Size = New System.Drawing.Size(149, 17)
        Me.chksynttab.TabIndex = 90
        Me.chksynttab.Text = "Replace Tab with Spaces"
        Me.chksynttab.UseVisualStyleBackColor = False
        '
        'txtsynts
        '
        Me.txtsynts.AcceptsReturn = True
        Me.txtsynts.BackColor = System.Drawing.SystemColors.Window
        Me.txtsynts.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsynts.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsynts.Location = New System.Drawing.Point(272, 39)
        Me.txtsynts.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtsynts.MaxLength = 0
        Me.txtsynts.Name = "txtsynts"
        Me.txtsynts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsynts.Size = New System.Drawing.Size(33, 20)
        Me.txtsynts.TabIndex = 89
        '
        'chksynti
        '
        Me.chksynti.AutoSize = True
        Me.chksynti.BackColor = System.Drawing.Color.White
        Me.chksynti.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksynti.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksynti.Location = New System.Drawing.Point(8, 65)
        Me.chksynti.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksynti.Name = "chksynti"
        Me.chksynti.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksynti.Size = New System.Drawing.Size(120, 17)
        Me.chksynti.TabIndex = 88
        Me.chksynti.Text = "Automatic Indenting"
        Me.chksynti.UseVisualStyleBackColor = False
        '
        'txtsynfont
        '
        Me.txtsynfont.AcceptsReturn = True
        Me.txtsynfont.BackColor = System.Drawing.SystemColors.Window
        Me.txtsynfont.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsynfont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsynfont.Location = New System.Drawing.Point(85, 6)
        Me.txtsynfont.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtsynfont.MaxLength = 0
        Me.txtsynfont.Name = "txtsynfont"
        Me.txtsynfont.ReadOnly = True
        Me.txtsynfont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsynfont.Size = New System.Drawing.Size(148, 20)
        Me.txtsynfont.TabIndex = 85
        '
        'txtsynfs
        '
        Me.txtsynfs.AcceptsReturn = True
        Me.txtsynfs.BackColor = System.Drawing.SystemColors.Window
        Me.txtsynfs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtsynfs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtsynfs.Location = New System.Drawing.Point(272, 7)
        Me.txtsynfs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtsynfs.MaxLength = 0
        Me.txtsynfs.Name = "txtsynfs"
        Me.txtsynfs.ReadOnly = True
        Me.txtsynfs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtsynfs.Size = New System.Drawing.Size(33, 20)
        Me.txtsynfs.TabIndex = 84
        '
        'comsyntf
        '
        Me.comsyntf.BackColor = System.Drawing.SystemColors.Control
        Me.comsyntf.Cursor = System.Windows.Forms.Cursors.Default
        Me.comsyntf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comsyntf.Location = New System.Drawing.Point(376, 6)
        Me.comsyntf.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comsyntf.Name = "comsyntf"
        Me.comsyntf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comsyntf.Size = New System.Drawing.Size(33, 20)
        Me.comsyntf.TabIndex = 83
        Me.comsyntf.Text = "..."
        Me.comsyntf.UseVisualStyleBackColor = True
        '
        'chksynmbold
        '
        Me.chksynmbold.AutoSize = True
        Me.chksynmbold.BackColor = System.Drawing.Color.White
        Me.chksynmbold.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chksynmbold.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksynmbold.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksynmbold.Location = New System.Drawing.Point(312, 7)
        Me.chksynmbold.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksynmbold.Name = "chksynmbold"
        Me.chksynmbold.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksynmbold.Size = New System.Drawing.Size(47, 17)
        Me.chksynmbold.TabIndex = 82
        Me.chksynmbold.Text = "Bold"
        Me.chksynmbold.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(200, 42)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(66, 13)
        Me.Label22.TabIndex = 91
        Me.Label22.Text = "Num spaces"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label26.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label26.Location = New System.Drawing.Point(8, 7)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label26.Size = New System.Drawing.Size(59, 13)
        Me.Label26.TabIndex = 87
        Me.Label26.Text = "Font Name"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(240, 7)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label27.Size = New System.Drawing.Size(27, 13)
        Me.Label27.TabIndex = 86
        Me.Label27.Text = "Size"
        '
        'pict48
        '
        Me.pict48.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict48.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pict48.Controls.Add(Me.GroupBox2)
        Me.pict48.Controls.Add(Me.Label19)
        Me.pict48.Controls.Add(Me.Label3)
        Me.pict48.Controls.Add(Me.FramePlus8)
        Me.pict48.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict48.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict48.Location = New System.Drawing.Point(5, 3)
        Me.pict48.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict48.Name = "pict48"
        Me.pict48.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict48.Size = New System.Drawing.Size(512, 461)
        Me.pict48.TabIndex = 114
        Me.pict48.TabStop = True
        Me.pict48.Tag = "explain"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.txtexqno)
        Me.GroupBox2.Controls.Add(Me.Label54)
        Me.GroupBox2.Controls.Add(Me.txtexs)
        Me.GroupBox2.Controls.Add(Me.Label53)
        Me.GroupBox2.Location = New System.Drawing.Point(11, 209)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GroupBox2.Size = New System.Drawing.Size(428, 86)
        Me.GroupBox2.TabIndex = 152
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "DB2"
        '
        'txtexqno
        '
        Me.txtexqno.Location = New System.Drawing.Point(224, 20)
        Me.txtexqno.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtexqno.Name = "txtexqno"
        Me.txtexqno.Size = New System.Drawing.Size(92, 20)
        Me.txtexqno.TabIndex = 3
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(16, 23)
        Me.Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(73, 13)
        Me.Label54.TabIndex = 2
        Me.Label54.Text = "Query number"
        '
        'txtexs
        '
        Me.txtexs.Location = New System.Drawing.Point(224, 49)
        Me.txtexs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtexs.Name = "txtexs"
        Me.txtexs.Size = New System.Drawing.Size(172, 20)
        Me.txtexs.TabIndex = 1
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(16, 52)
        Me.Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(163, 13)
        Me.Label53.TabIndex = 0
        Me.Label53.Text = "Plan table Schema for DB2 z/OS"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.ForeColor = System.Drawing.Color.Blue
        Me.Label19.Location = New System.Drawing.Point(8, 148)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(434, 58)
        Me.Label19.TabIndex = 151
        Me.Label19.Text = "These tables must exist, and ACCESS_CODE populated with data, in order for the Ex" & _
    "plain feature to operate correctly."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(8, 122)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(327, 13)
        Me.Label3.TabIndex = 150
        Me.Label3.Text = "You must enter QUALIFIED table names (eg. MYSCHEMA.ACCESS_PLAN)"
        '
        'FramePlus8
        '
        Me.FramePlus8.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus8.Controls.Add(Me.comexpcr2)
        Me.FramePlus8.Controls.Add(Me.comexpcr1)
        Me.FramePlus8.Controls.Add(Me.txtidmscode)
        Me.FramePlus8.Controls.Add(Me.txtidmsplan)
        Me.FramePlus8.Controls.Add(Me.Label44)
        Me.FramePlus8.Controls.Add(Me.Label43)
        Me.FramePlus8.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.FramePlus8.Location = New System.Drawing.Point(8, 16)
        Me.FramePlus8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus8.Name = "FramePlus8"
        Me.FramePlus8.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus8.Size = New System.Drawing.Size(522, 97)
        Me.FramePlus8.TabIndex = 149
        Me.FramePlus8.TabStop = False
        Me.FramePlus8.Text = "IDMS Explain"
        '
        'comexpcr2
        '
        Me.comexpcr2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexpcr2.Location = New System.Drawing.Point(434, 54)
        Me.comexpcr2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comexpcr2.Name = "comexpcr2"
        Me.comexpcr2.Size = New System.Drawing.Size(50, 23)
        Me.comexpcr2.TabIndex = 156
        Me.comexpcr2.Text = "Create"
        Me.comexpcr2.UseVisualStyleBackColor = True
        '
        'comexpcr1
        '
        Me.comexpcr1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comexpcr1.Location = New System.Drawing.Point(434, 19)
        Me.comexpcr1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comexpcr1.Name = "comexpcr1"
        Me.comexpcr1.Size = New System.Drawing.Size(50, 23)
        Me.comexpcr1.TabIndex = 155
        Me.comexpcr1.Text = "Create"
        Me.comexpcr1.UseVisualStyleBackColor = True
        '
        'txtidmscode
        '
        Me.txtidmscode.Location = New System.Drawing.Point(177, 56)
        Me.txtidmscode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtidmscode.Name = "txtidmscode"
        Me.txtidmscode.Size = New System.Drawing.Size(249, 20)
        Me.txtidmscode.TabIndex = 154
        '
        'txtidmsplan
        '
        Me.txtidmsplan.Location = New System.Drawing.Point(177, 22)
        Me.txtidmsplan.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtidmsplan.Name = "txtidmsplan"
        Me.txtidmsplan.Size = New System.Drawing.Size(249, 20)
        Me.txtidmsplan.TabIndex = 153
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.SystemColors.Control
        Me.Label44.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label44.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label44.Location = New System.Drawing.Point(8, 59)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label44.Size = New System.Drawing.Size(140, 13)
        Me.Label44.TabIndex = 152
        Me.Label44.Text = "ACCESS_CODE table name"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.SystemColors.Control
        Me.Label43.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label43.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label43.Location = New System.Drawing.Point(8, 24)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label43.Size = New System.Drawing.Size(138, 13)
        Me.Label43.TabIndex = 150
        Me.Label43.Text = "ACCESS_PLAN table name"
        '
        'pict39
        '
        Me.pict39.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict39.Controls.Add(Me.txthex00)
        Me.pict39.Controls.Add(Me._chklay_1)
        Me.pict39.Controls.Add(Me._chklay_0)
        Me.pict39.Controls.Add(Me.txtunprint)
        Me.pict39.Controls.Add(Me.FramePlus20)
        Me.pict39.Controls.Add(Me.FramePlus19)
        Me.pict39.Controls.Add(Me.chkunprint)
        Me.pict39.Controls.Add(Me.FramePlus18)
        Me.pict39.Controls.Add(Me.FramePlus17)
        Me.pict39.Controls.Add(Me.FramePlus16)
        Me.pict39.Controls.Add(Me.chkhex0)
        Me.pict39.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict39.Location = New System.Drawing.Point(5, 3)
        Me.pict39.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict39.Name = "pict39"
        Me.pict39.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict39.Size = New System.Drawing.Size(457, 480)
        Me.pict39.TabIndex = 65
        Me.pict39.TabStop = True
        Me.pict39.Tag = "data"
        '
        'txthex00
        '
        Me.txthex00.Location = New System.Drawing.Point(242, 359)
        Me.txthex00.Name = "txthex00"
        Me.txthex00.Size = New System.Drawing.Size(42, 20)
        Me.txthex00.TabIndex = 291
        '
        '_chklay_1
        '
        Me._chklay_1.AutoSize = True
        Me._chklay_1.BackColor = System.Drawing.Color.White
        Me._chklay_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chklay_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chklay_1.Location = New System.Drawing.Point(22, 441)
        Me._chklay_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chklay_1.Name = "_chklay_1"
        Me._chklay_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chklay_1.Size = New System.Drawing.Size(198, 17)
        Me._chklay_1.TabIndex = 288
        Me._chklay_1.Text = "Automatically apply Layout to Tables"
        Me._chklay_1.UseVisualStyleBackColor = False
        '
        '_chklay_0
        '
        Me._chklay_0.AutoSize = True
        Me._chklay_0.BackColor = System.Drawing.Color.White
        Me._chklay_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chklay_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chklay_0.Location = New System.Drawing.Point(22, 414)
        Me._chklay_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chklay_0.Name = "_chklay_0"
        Me._chklay_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chklay_0.Size = New System.Drawing.Size(202, 17)
        Me._chklay_0.TabIndex = 287
        Me._chklay_0.Text = "Automatically apply Layout to Queries"
        Me._chklay_0.UseVisualStyleBackColor = False
        '
        'txtunprint
        '
        Me.txtunprint.Location = New System.Drawing.Point(242, 385)
        Me.txtunprint.Name = "txtunprint"
        Me.txtunprint.Size = New System.Drawing.Size(42, 20)
        Me.txtunprint.TabIndex = 290
        '
        'FramePlus20
        '
        Me.FramePlus20.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus20.Controls.Add(Me.txthexmax)
        Me.FramePlus20.Controls.Add(Me.Label4)
        Me.FramePlus20.Controls.Add(Me.chkhexblank)
        Me.FramePlus20.Controls.Add(Me.chkebcdic)
        Me.FramePlus20.Controls.Add(Me._opt_bin_0)
        Me.FramePlus20.Controls.Add(Me._opt_bin_1)
        Me.FramePlus20.Controls.Add(Me._opt_bin_2)
        Me.FramePlus20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus20.Location = New System.Drawing.Point(16, 208)
        Me.FramePlus20.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus20.Name = "FramePlus20"
        Me.FramePlus20.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus20.Size = New System.Drawing.Size(416, 135)
        Me.FramePlus20.TabIndex = 215
        Me.FramePlus20.TabStop = False
        Me.FramePlus20.Text = "How to display binary columns"
        '
        'txthexmax
        '
        Me.txthexmax.Location = New System.Drawing.Point(144, 103)
        Me.txthexmax.Name = "txthexmax"
        Me.txthexmax.Size = New System.Drawing.Size(103, 20)
        Me.txthexmax.TabIndex = 273
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 104)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(117, 13)
        Me.Label4.TabIndex = 272
        Me.Label4.Text = "Max size of Hex display"
        '
        'chkhexblank
        '
        Me.chkhexblank.AutoSize = True
        Me.chkhexblank.BackColor = System.Drawing.SystemColors.Control
        Me.chkhexblank.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkhexblank.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkhexblank.Location = New System.Drawing.Point(16, 75)
        Me.chkhexblank.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkhexblank.Name = "chkhexblank"
        Me.chkhexblank.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkhexblank.Size = New System.Drawing.Size(232, 17)
        Me.chkhexblank.TabIndex = 271
        Me.chkhexblank.Text = "For Hex display add a space between bytes"
        Me.chkhexblank.UseVisualStyleBackColor = True
        '
        'chkebcdic
        '
        Me.chkebcdic.AutoSize = True
        Me.chkebcdic.BackColor = System.Drawing.SystemColors.Control
        Me.chkebcdic.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkebcdic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkebcdic.Location = New System.Drawing.Point(16, 51)
        Me.chkebcdic.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkebcdic.Name = "chkebcdic"
        Me.chkebcdic.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkebcdic.Size = New System.Drawing.Size(136, 17)
        Me.chkebcdic.TabIndex = 270
        Me.chkebcdic.Text = "Convert Ebcdic to Ascii"
        Me.chkebcdic.UseVisualStyleBackColor = True
        '
        '_opt_bin_0
        '
        Me._opt_bin_0.AutoSize = True
        Me._opt_bin_0.BackColor = System.Drawing.SystemColors.Control
        Me._opt_bin_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._opt_bin_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opt_bin_0.Location = New System.Drawing.Point(16, 24)
        Me._opt_bin_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._opt_bin_0.Name = "_opt_bin_0"
        Me._opt_bin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opt_bin_0.Size = New System.Drawing.Size(47, 17)
        Me._opt_bin_0.TabIndex = 218
        Me._opt_bin_0.TabStop = True
        Me._opt_bin_0.Text = "Ascii"
        Me._opt_bin_0.UseVisualStyleBackColor = True
        '
        '_opt_bin_1
        '
        Me._opt_bin_1.AutoSize = True
        Me._opt_bin_1.BackColor = System.Drawing.SystemColors.Control
        Me._opt_bin_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._opt_bin_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opt_bin_1.Location = New System.Drawing.Point(72, 24)
        Me._opt_bin_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._opt_bin_1.Name = "_opt_bin_1"
        Me._opt_bin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opt_bin_1.Size = New System.Drawing.Size(44, 17)
        Me._opt_bin_1.TabIndex = 217
        Me._opt_bin_1.TabStop = True
        Me._opt_bin_1.Text = "Hex"
        Me._opt_bin_1.UseVisualStyleBackColor = True
        '
        '_opt_bin_2
        '
        Me._opt_bin_2.AutoSize = True
        Me._opt_bin_2.BackColor = System.Drawing.SystemColors.Control
        Me._opt_bin_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._opt_bin_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opt_bin_2.Location = New System.Drawing.Point(128, 24)
        Me._opt_bin_2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._opt_bin_2.Name = "_opt_bin_2"
        Me._opt_bin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opt_bin_2.Size = New System.Drawing.Size(52, 17)
        Me._opt_bin_2.TabIndex = 216
        Me._opt_bin_2.TabStop = True
        Me._opt_bin_2.Text = "Smart"
        Me._opt_bin_2.UseVisualStyleBackColor = True
        '
        'FramePlus19
        '
        Me.FramePlus19.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus19.Controls.Add(Me._opt_num_1)
        Me.FramePlus19.Controls.Add(Me._opt_num_0)
        Me.FramePlus19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus19.Location = New System.Drawing.Point(231, 13)
        Me.FramePlus19.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus19.Name = "FramePlus19"
        Me.FramePlus19.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus19.Size = New System.Drawing.Size(185, 75)
        Me.FramePlus19.TabIndex = 212
        Me.FramePlus19.TabStop = False
        Me.FramePlus19.Text = "Numeric Values"
        '
        '_opt_num_1
        '
        Me._opt_num_1.AutoSize = True
        Me._opt_num_1.BackColor = System.Drawing.SystemColors.Control
        Me._opt_num_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._opt_num_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opt_num_1.Location = New System.Drawing.Point(8, 47)
        Me._opt_num_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._opt_num_1.Name = "_opt_num_1"
        Me._opt_num_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opt_num_1.Size = New System.Drawing.Size(82, 17)
        Me._opt_num_1.TabIndex = 214
        Me._opt_num_1.TabStop = True
        Me._opt_num_1.Text = "Right Justify"
        Me._opt_num_1.UseVisualStyleBackColor = True
        '
        '_opt_num_0
        '
        Me._opt_num_0.AutoSize = True
        Me._opt_num_0.BackColor = System.Drawing.SystemColors.Control
        Me._opt_num_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._opt_num_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._opt_num_0.Location = New System.Drawing.Point(8, 24)
        Me._opt_num_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._opt_num_0.Name = "_opt_num_0"
        Me._opt_num_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._opt_num_0.Size = New System.Drawing.Size(75, 17)
        Me._opt_num_0.TabIndex = 213
        Me._opt_num_0.TabStop = True
        Me._opt_num_0.Text = "Left Justify"
        Me._opt_num_0.UseVisualStyleBackColor = True
        '
        'chkunprint
        '
        Me.chkunprint.AutoSize = True
        Me.chkunprint.BackColor = System.Drawing.Color.White
        Me.chkunprint.Location = New System.Drawing.Point(22, 387)
        Me.chkunprint.Name = "chkunprint"
        Me.chkunprint.Size = New System.Drawing.Size(185, 17)
        Me.chkunprint.TabIndex = 289
        Me.chkunprint.Text = "Display unprintable characters as "
        Me.chkunprint.UseVisualStyleBackColor = False
        '
        'FramePlus18
        '
        Me.FramePlus18.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus18.Controls.Add(Me._txtdateformat_1)
        Me.FramePlus18.Controls.Add(Me._txttimeformat_1)
        Me.FramePlus18.Controls.Add(Me._Label4_1)
        Me.FramePlus18.Controls.Add(Me._Label5_1)
        Me.FramePlus18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus18.Location = New System.Drawing.Point(232, 104)
        Me.FramePlus18.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus18.Name = "FramePlus18"
        Me.FramePlus18.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus18.Size = New System.Drawing.Size(200, 89)
        Me.FramePlus18.TabIndex = 207
        Me.FramePlus18.TabStop = False
        Me.FramePlus18.Text = "Format of Informix date/time literals"
        '
        '_txtdateformat_1
        '
        Me._txtdateformat_1.AcceptsReturn = True
        Me._txtdateformat_1.BackColor = System.Drawing.SystemColors.Window
        Me._txtdateformat_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtdateformat_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtdateformat_1.Location = New System.Drawing.Point(56, 21)
        Me._txtdateformat_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._txtdateformat_1.MaxLength = 0
        Me._txtdateformat_1.Name = "_txtdateformat_1"
        Me._txtdateformat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtdateformat_1.Size = New System.Drawing.Size(89, 20)
        Me._txtdateformat_1.TabIndex = 209
        '
        '_txttimeformat_1
        '
        Me._txttimeformat_1.AcceptsReturn = True
        Me._txttimeformat_1.BackColor = System.Drawing.SystemColors.Window
        Me._txttimeformat_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txttimeformat_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txttimeformat_1.Location = New System.Drawing.Point(56, 57)
        Me._txttimeformat_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._txttimeformat_1.MaxLength = 0
        Me._txttimeformat_1.Name = "_txttimeformat_1"
        Me._txttimeformat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txttimeformat_1.Size = New System.Drawing.Size(89, 20)
        Me._txttimeformat_1.TabIndex = 208
        '
        '_Label4_1
        '
        Me._Label4_1.AutoSize = True
        Me._Label4_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_1.Location = New System.Drawing.Point(16, 24)
        Me._Label4_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label4_1.Name = "_Label4_1"
        Me._Label4_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_1.Size = New System.Drawing.Size(30, 13)
        Me._Label4_1.TabIndex = 211
        Me._Label4_1.Text = "Date"
        '
        '_Label5_1
        '
        Me._Label5_1.AutoSize = True
        Me._Label5_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label5_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_1.Location = New System.Drawing.Point(16, 57)
        Me._Label5_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label5_1.Name = "_Label5_1"
        Me._Label5_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_1.Size = New System.Drawing.Size(30, 13)
        Me._Label5_1.TabIndex = 210
        Me._Label5_1.Text = "Time"
        '
        'FramePlus17
        '
        Me.FramePlus17.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus17.Controls.Add(Me._txttimeformat_0)
        Me.FramePlus17.Controls.Add(Me._txtdateformat_0)
        Me.FramePlus17.Controls.Add(Me._Label5_0)
        Me.FramePlus17.Controls.Add(Me._Label4_0)
        Me.FramePlus17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus17.Location = New System.Drawing.Point(16, 104)
        Me.FramePlus17.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus17.Name = "FramePlus17"
        Me.FramePlus17.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus17.Size = New System.Drawing.Size(185, 89)
        Me.FramePlus17.TabIndex = 202
        Me.FramePlus17.TabStop = False
        Me.FramePlus17.Text = "Format of Date / Time Columns"
        '
        '_txttimeformat_0
        '
        Me._txttimeformat_0.AcceptsReturn = True
        Me._txttimeformat_0.BackColor = System.Drawing.SystemColors.Window
        Me._txttimeformat_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txttimeformat_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txttimeformat_0.Location = New System.Drawing.Point(56, 57)
        Me._txttimeformat_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._txttimeformat_0.MaxLength = 0
        Me._txttimeformat_0.Name = "_txttimeformat_0"
        Me._txttimeformat_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txttimeformat_0.Size = New System.Drawing.Size(89, 20)
        Me._txttimeformat_0.TabIndex = 204
        '
        '_txtdateformat_0
        '
        Me._txtdateformat_0.AcceptsReturn = True
        Me._txtdateformat_0.BackColor = System.Drawing.SystemColors.Window
        Me._txtdateformat_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._txtdateformat_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._txtdateformat_0.Location = New System.Drawing.Point(56, 24)
        Me._txtdateformat_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._txtdateformat_0.MaxLength = 0
        Me._txtdateformat_0.Name = "_txtdateformat_0"
        Me._txtdateformat_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._txtdateformat_0.Size = New System.Drawing.Size(89, 20)
        Me._txtdateformat_0.TabIndex = 203
        '
        '_Label5_0
        '
        Me._Label5_0.AutoSize = True
        Me._Label5_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label5_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label5_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label5_0.Location = New System.Drawing.Point(16, 57)
        Me._Label5_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label5_0.Name = "_Label5_0"
        Me._Label5_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label5_0.Size = New System.Drawing.Size(30, 13)
        Me._Label5_0.TabIndex = 206
        Me._Label5_0.Text = "Time"
        '
        '_Label4_0
        '
        Me._Label4_0.AutoSize = True
        Me._Label4_0.BackColor = System.Drawing.SystemColors.Control
        Me._Label4_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label4_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label4_0.Location = New System.Drawing.Point(16, 24)
        Me._Label4_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._Label4_0.Name = "_Label4_0"
        Me._Label4_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label4_0.Size = New System.Drawing.Size(30, 13)
        Me._Label4_0.TabIndex = 205
        Me._Label4_0.Text = "Date"
        '
        'FramePlus16
        '
        Me.FramePlus16.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus16.Controls.Add(Me.lstnull)
        Me.FramePlus16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus16.Location = New System.Drawing.Point(16, 7)
        Me.FramePlus16.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus16.Name = "FramePlus16"
        Me.FramePlus16.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus16.Size = New System.Drawing.Size(186, 81)
        Me.FramePlus16.TabIndex = 201
        Me.FramePlus16.TabStop = False
        Me.FramePlus16.Text = "Show Nulls as"
        '
        'lstnull
        '
        Me.lstnull.BackColor = System.Drawing.SystemColors.Window
        Me.lstnull.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstnull.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstnull.Location = New System.Drawing.Point(16, 24)
        Me.lstnull.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lstnull.Name = "lstnull"
        Me.lstnull.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstnull.Size = New System.Drawing.Size(120, 43)
        Me.lstnull.TabIndex = 274
        '
        'chkhex0
        '
        Me.chkhex0.AutoSize = True
        Me.chkhex0.BackColor = System.Drawing.Color.White
        Me.chkhex0.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkhex0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkhex0.Location = New System.Drawing.Point(22, 359)
        Me.chkhex0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkhex0.Name = "chkhex0"
        Me.chkhex0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkhex0.Size = New System.Drawing.Size(220, 17)
        Me.chkhex0.TabIndex = 66
        Me.chkhex0.Text = "Display x'00' characters as spaces, or as "
        Me.chkhex0.UseVisualStyleBackColor = False
        '
        'pict46
        '
        Me.pict46.BackColor = System.Drawing.Color.White
        Me.pict46.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pict46.Controls.Add(Me.gbhexp)
        Me.pict46.Controls.Add(Me.FramePlus12)
        Me.pict46.Controls.Add(Me.FramePlus10)
        Me.pict46.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict46.Location = New System.Drawing.Point(5, 3)
        Me.pict46.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict46.Name = "pict46"
        Me.pict46.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict46.Size = New System.Drawing.Size(507, 518)
        Me.pict46.TabIndex = 112
        Me.pict46.TabStop = True
        Me.pict46.Tag = "hist"
        '
        'gbhexp
        '
        Me.gbhexp.BackColor = System.Drawing.SystemColors.Control
        Me.gbhexp.Controls.Add(Me.chkhistexport)
        Me.gbhexp.Controls.Add(Me.txthistexport)
        Me.gbhexp.Controls.Add(Me.Label15)
        Me.gbhexp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbhexp.Location = New System.Drawing.Point(11, 415)
        Me.gbhexp.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gbhexp.Name = "gbhexp"
        Me.gbhexp.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gbhexp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.gbhexp.Size = New System.Drawing.Size(465, 81)
        Me.gbhexp.TabIndex = 172
        Me.gbhexp.TabStop = False
        Me.gbhexp.Text = "Export History"
        Me.gbhexp.Visible = False
        '
        'chkhistexport
        '
        Me.chkhistexport.AutoSize = True
        Me.chkhistexport.BackColor = System.Drawing.SystemColors.Control
        Me.chkhistexport.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkhistexport.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkhistexport.Location = New System.Drawing.Point(8, 57)
        Me.chkhistexport.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkhistexport.Name = "chkhistexport"
        Me.chkhistexport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkhistexport.Size = New System.Drawing.Size(257, 17)
        Me.chkhistexport.TabIndex = 173
        Me.chkhistexport.Text = "Separate History Files each day, week or month?"
        Me.chkhistexport.UseVisualStyleBackColor = True
        '
        'txthistexport
        '
        Me.txthistexport.AcceptsReturn = True
        Me.txthistexport.BackColor = System.Drawing.SystemColors.Window
        Me.txthistexport.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthistexport.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthistexport.Location = New System.Drawing.Point(116, 24)
        Me.txthistexport.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txthistexport.MaxLength = 0
        Me.txthistexport.Name = "txthistexport"
        Me.txthistexport.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthistexport.Size = New System.Drawing.Size(340, 20)
        Me.txthistexport.TabIndex = 172
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.SystemColors.Control
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(8, 24)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label15.Size = New System.Drawing.Size(84, 13)
        Me.Label15.TabIndex = 174
        Me.Label15.Text = "History file name"
        '
        'FramePlus12
        '
        Me.FramePlus12.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus12.Controls.Add(Me.chkhistproc)
        Me.FramePlus12.Controls.Add(Me.txthistproc)
        Me.FramePlus12.Controls.Add(Me.Label34)
        Me.FramePlus12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus12.Location = New System.Drawing.Point(11, 318)
        Me.FramePlus12.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus12.Name = "FramePlus12"
        Me.FramePlus12.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus12.Size = New System.Drawing.Size(465, 81)
        Me.FramePlus12.TabIndex = 171
        Me.FramePlus12.TabStop = False
        Me.FramePlus12.Text = "Run Procedure History"
        '
        'chkhistproc
        '
        Me.chkhistproc.AutoSize = True
        Me.chkhistproc.BackColor = System.Drawing.SystemColors.Control
        Me.chkhistproc.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkhistproc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkhistproc.Location = New System.Drawing.Point(8, 57)
        Me.chkhistproc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkhistproc.Name = "chkhistproc"
        Me.chkhistproc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkhistproc.Size = New System.Drawing.Size(257, 17)
        Me.chkhistproc.TabIndex = 173
        Me.chkhistproc.Text = "Separate History Files each day, week or month?"
        Me.chkhistproc.UseVisualStyleBackColor = True
        '
        'txthistproc
        '
        Me.txthistproc.AcceptsReturn = True
        Me.txthistproc.BackColor = System.Drawing.SystemColors.Window
        Me.txthistproc.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthistproc.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthistproc.Location = New System.Drawing.Point(116, 24)
        Me.txthistproc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txthistproc.MaxLength = 0
        Me.txthistproc.Name = "txthistproc"
        Me.txthistproc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthistproc.Size = New System.Drawing.Size(340, 20)
        Me.txthistproc.TabIndex = 172
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(8, 24)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(84, 13)
        Me.Label34.TabIndex = 174
        Me.Label34.Text = "History file name"
        '
        'FramePlus10
        '
        Me.FramePlus10.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus10.Controls.Add(Me.txthistsql)
        Me.FramePlus10.Controls.Add(Me.Label87)
        Me.FramePlus10.Controls.Add(Me.FramePlus11)
        Me.FramePlus10.Controls.Add(Me.txthistname)
        Me.FramePlus10.Controls.Add(Me.chkhistdiff)
        Me.FramePlus10.Controls.Add(Me.lblhist)
        Me.FramePlus10.Controls.Add(Me.Label31)
        Me.FramePlus10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus10.Location = New System.Drawing.Point(11, 11)
        Me.FramePlus10.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus10.Name = "FramePlus10"
        Me.FramePlus10.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus10.Size = New System.Drawing.Size(465, 301)
        Me.FramePlus10.TabIndex = 161
        Me.FramePlus10.TabStop = False
        Me.FramePlus10.Text = "SQL History"
        '
        'txthistsql
        '
        Me.txthistsql.Location = New System.Drawing.Point(223, 123)
        Me.txthistsql.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txthistsql.Name = "txthistsql"
        Me.txthistsql.Size = New System.Drawing.Size(130, 20)
        Me.txthistsql.TabIndex = 296
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Location = New System.Drawing.Point(16, 125)
        Me.Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(127, 13)
        Me.Label87.TabIndex = 295
        Me.Label87.Text = "Maximum SQL text length"
        '
        'FramePlus11
        '
        Me.FramePlus11.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus11.Controls.Add(Me._chkhistsql_6)
        Me.FramePlus11.Controls.Add(Me._chkhistsql_5)
        Me.FramePlus11.Controls.Add(Me._chkhistsql_4)
        Me.FramePlus11.Controls.Add(Me._chkhistsql_3)
        Me.FramePlus11.Controls.Add(Me._chkhistsql_2)
        Me.FramePlus11.Controls.Add(Me._chkhistsql_1)
        Me.FramePlus11.Controls.Add(Me._chkhistsql_0)
        Me.FramePlus11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus11.Location = New System.Drawing.Point(16, 153)
        Me.FramePlus11.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus11.Name = "FramePlus11"
        Me.FramePlus11.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus11.Size = New System.Drawing.Size(401, 129)
        Me.FramePlus11.TabIndex = 165
        Me.FramePlus11.TabStop = False
        Me.FramePlus11.Text = "Include SQL run from "
        '
        '_chkhistsql_6
        '
        Me._chkhistsql_6.AutoSize = True
        Me._chkhistsql_6.BackColor = System.Drawing.SystemColors.Control
        Me._chkhistsql_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkhistsql_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkhistsql_6.Location = New System.Drawing.Point(8, 97)
        Me._chkhistsql_6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkhistsql_6.Name = "_chkhistsql_6"
        Me._chkhistsql_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkhistsql_6.Size = New System.Drawing.Size(76, 17)
        Me._chkhistsql_6.TabIndex = 312
        Me._chkhistsql_6.Text = "Link Table"
        Me._chkhistsql_6.UseVisualStyleBackColor = True
        '
        '_chkhistsql_5
        '
        Me._chkhistsql_5.AutoSize = True
        Me._chkhistsql_5.BackColor = System.Drawing.SystemColors.Control
        Me._chkhistsql_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkhistsql_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkhistsql_5.Location = New System.Drawing.Point(160, 71)
        Me._chkhistsql_5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkhistsql_5.Name = "_chkhistsql_5"
        Me._chkhistsql_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkhistsql_5.Size = New System.Drawing.Size(90, 17)
        Me._chkhistsql_5.TabIndex = 257
        Me._chkhistsql_5.Text = "Search Table"
        Me._chkhistsql_5.UseVisualStyleBackColor = True
        '
        '_chkhistsql_4
        '
        Me._chkhistsql_4.AutoSize = True
        Me._chkhistsql_4.BackColor = System.Drawing.SystemColors.Control
        Me._chkhistsql_4.Checked = True
        Me._chkhistsql_4.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkhistsql_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkhistsql_4.Enabled = False
        Me._chkhistsql_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkhistsql_4.Location = New System.Drawing.Point(8, 24)
        Me._chkhistsql_4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkhistsql_4.Name = "_chkhistsql_4"
        Me._chkhistsql_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkhistsql_4.Size = New System.Drawing.Size(109, 17)
        Me._chkhistsql_4.TabIndex = 170
        Me._chkhistsql_4.Text = "Run SQL window"
        Me._chkhistsql_4.UseVisualStyleBackColor = True
        '
        '_chkhistsql_3
        '
        Me._chkhistsql_3.AutoSize = True
        Me._chkhistsql_3.BackColor = System.Drawing.SystemColors.Control
        Me._chkhistsql_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkhistsql_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkhistsql_3.Location = New System.Drawing.Point(160, 24)
        Me._chkhistsql_3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkhistsql_3.Name = "_chkhistsql_3"
        Me._chkhistsql_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkhistsql_3.Size = New System.Drawing.Size(86, 17)
        Me._chkhistsql_3.TabIndex = 169
        Me._chkhistsql_3.Text = "Row Update"
        Me._chkhistsql_3.UseVisualStyleBackColor = True
        '
        '_chkhistsql_2
        '
        Me._chkhistsql_2.AutoSize = True
        Me._chkhistsql_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkhistsql_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkhistsql_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkhistsql_2.Location = New System.Drawing.Point(8, 71)
        Me._chkhistsql_2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkhistsql_2.Name = "_chkhistsql_2"
        Me._chkhistsql_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkhistsql_2.Size = New System.Drawing.Size(102, 17)
        Me._chkhistsql_2.TabIndex = 168
        Me._chkhistsql_2.Text = "Table Inline Edit"
        Me._chkhistsql_2.UseVisualStyleBackColor = True
        '
        '_chkhistsql_1
        '
        Me._chkhistsql_1.AutoSize = True
        Me._chkhistsql_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkhistsql_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkhistsql_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkhistsql_1.Location = New System.Drawing.Point(8, 47)
        Me._chkhistsql_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkhistsql_1.Name = "_chkhistsql_1"
        Me._chkhistsql_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkhistsql_1.Size = New System.Drawing.Size(111, 17)
        Me._chkhistsql_1.TabIndex = 167
        Me._chkhistsql_1.Text = "GUI Query Builder"
        Me._chkhistsql_1.UseVisualStyleBackColor = True
        '
        '_chkhistsql_0
        '
        Me._chkhistsql_0.AutoSize = True
        Me._chkhistsql_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkhistsql_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkhistsql_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkhistsql_0.Location = New System.Drawing.Point(160, 47)
        Me._chkhistsql_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkhistsql_0.Name = "_chkhistsql_0"
        Me._chkhistsql_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkhistsql_0.Size = New System.Drawing.Size(82, 17)
        Me._chkhistsql_0.TabIndex = 166
        Me._chkhistsql_0.Text = "SQL Scripts"
        Me._chkhistsql_0.UseVisualStyleBackColor = True
        '
        'txthistname
        '
        Me.txthistname.AcceptsReturn = True
        Me.txthistname.BackColor = System.Drawing.SystemColors.Window
        Me.txthistname.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthistname.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthistname.Location = New System.Drawing.Point(116, 24)
        Me.txthistname.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txthistname.MaxLength = 0
        Me.txthistname.Name = "txthistname"
        Me.txthistname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthistname.Size = New System.Drawing.Size(341, 20)
        Me.txthistname.TabIndex = 163
        '
        'chkhistdiff
        '
        Me.chkhistdiff.AutoSize = True
        Me.chkhistdiff.BackColor = System.Drawing.SystemColors.Control
        Me.chkhistdiff.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkhistdiff.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkhistdiff.Location = New System.Drawing.Point(16, 50)
        Me.chkhistdiff.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkhistdiff.Name = "chkhistdiff"
        Me.chkhistdiff.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkhistdiff.Size = New System.Drawing.Size(416, 17)
        Me.chkhistdiff.TabIndex = 162
        Me.chkhistdiff.Text = "Separate History Files each day, week or month? See Help for a description of thi" & _
    "s."
        Me.chkhistdiff.UseVisualStyleBackColor = True
        '
        'lblhist
        '
        Me.lblhist.BackColor = System.Drawing.SystemColors.Control
        Me.lblhist.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblhist.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblhist.Location = New System.Drawing.Point(13, 71)
        Me.lblhist.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblhist.Name = "lblhist"
        Me.lblhist.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblhist.Size = New System.Drawing.Size(429, 41)
        Me.lblhist.TabIndex = 294
        Me.lblhist.Text = "H"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(16, 24)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(84, 13)
        Me.Label31.TabIndex = 164
        Me.Label31.Text = "History file name"
        '
        'pict32
        '
        Me.pict32.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict32.Controls.Add(Me.cmbbitoption)
        Me.pict32.Controls.Add(Me.Label5)
        Me.pict32.Controls.Add(Me.chkdouble)
        Me.pict32.Controls.Add(Me.chkgridformatD)
        Me.pict32.Controls.Add(Me.chkzerotime)
        Me.pict32.Controls.Add(Me.chkoratstamp)
        Me.pict32.Controls.Add(Me.chknames4)
        Me.pict32.Controls.Add(Me.chkgridformat)
        Me.pict32.Controls.Add(Me.chklen)
        Me.pict32.Controls.Add(Me.chkshowrowid)
        Me.pict32.Controls.Add(Me.chkrtrim)
        Me.pict32.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict32.Location = New System.Drawing.Point(5, 3)
        Me.pict32.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict32.Name = "pict32"
        Me.pict32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict32.Size = New System.Drawing.Size(504, 423)
        Me.pict32.TabIndex = 30
        Me.pict32.TabStop = True
        Me.pict32.Tag = "disp"
        '
        'cmbbitoption
        '
        Me.cmbbitoption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbbitoption.FormattingEnabled = True
        Me.cmbbitoption.Items.AddRange(New Object() {"Checkbox", "0 / 1", "True / False"})
        Me.cmbbitoption.Location = New System.Drawing.Point(197, 205)
        Me.cmbbitoption.Name = "cmbbitoption"
        Me.cmbbitoption.Size = New System.Drawing.Size(162, 21)
        Me.cmbbitoption.TabIndex = 322
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 209)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(175, 13)
        Me.Label5.TabIndex = 321
        Me.Label5.Text = "How to display Bit / Boolean values"
        '
        'chkdouble
        '
        Me.chkdouble.AutoSize = True
        Me.chkdouble.BackColor = System.Drawing.Color.White
        Me.chkdouble.Location = New System.Drawing.Point(11, 60)
        Me.chkdouble.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkdouble.Name = "chkdouble"
        Me.chkdouble.Size = New System.Drawing.Size(196, 17)
        Me.chkdouble.TabIndex = 320
        Me.chkdouble.Text = "Display Numeric Columns as Double"
        Me.chkdouble.UseVisualStyleBackColor = False
        '
        'chkgridformatD
        '
        Me.chkgridformatD.AutoSize = True
        Me.chkgridformatD.BackColor = System.Drawing.Color.White
        Me.chkgridformatD.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkgridformatD.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkgridformatD.Location = New System.Drawing.Point(266, 37)
        Me.chkgridformatD.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkgridformatD.Name = "chkgridformatD"
        Me.chkgridformatD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkgridformatD.Size = New System.Drawing.Size(190, 17)
        Me.chkgridformatD.TabIndex = 319
        Me.chkgridformatD.Text = "Display Date columns as character"
        Me.chkgridformatD.UseVisualStyleBackColor = False
        '
        'chkzerotime
        '
        Me.chkzerotime.AutoSize = True
        Me.chkzerotime.BackColor = System.Drawing.Color.White
        Me.chkzerotime.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
End Class
