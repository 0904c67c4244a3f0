Partial Class dbaoptions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentExplorerAndUnicode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dbaoptions))
        Me.chkzerotime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkzerotime.Location = New System.Drawing.Point(11, 11)
        Me.chkzerotime.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkzerotime.Name = "chkzerotime"
        Me.chkzerotime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkzerotime.Size = New System.Drawing.Size(214, 17)
        Me.chkzerotime.TabIndex = 318
        Me.chkzerotime.Text = "Show time part of Timestamp when zero"
        Me.chkzerotime.UseVisualStyleBackColor = False
        '
        'chkoratstamp
        '
        Me.chkoratstamp.AutoSize = True
        Me.chkoratstamp.BackColor = System.Drawing.Color.White
        Me.chkoratstamp.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkoratstamp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkoratstamp.Location = New System.Drawing.Point(11, 179)
        Me.chkoratstamp.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkoratstamp.Name = "chkoratstamp"
        Me.chkoratstamp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkoratstamp.Size = New System.Drawing.Size(329, 17)
        Me.chkoratstamp.TabIndex = 273
        Me.chkoratstamp.Text = "For Oracle, use TO_CHAR with Timestamp and Interval columns"
        Me.chkoratstamp.UseVisualStyleBackColor = False
        '
        'chknames4
        '
        Me.chknames4.AutoSize = True
        Me.chknames4.BackColor = System.Drawing.Color.White
        Me.chknames4.Cursor = System.Windows.Forms.Cursors.Default
        Me.chknames4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chknames4.Location = New System.Drawing.Point(11, 156)
        Me.chknames4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chknames4.Name = "chknames4"
        Me.chknames4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chknames4.Size = New System.Drawing.Size(215, 17)
        Me.chknames4.TabIndex = 272
        Me.chknames4.Text = "For DB2 for iSeries use Column Headers"
        Me.chknames4.UseVisualStyleBackColor = False
        '
        'chkgridformat
        '
        Me.chkgridformat.AutoSize = True
        Me.chkgridformat.BackColor = System.Drawing.Color.White
        Me.chkgridformat.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkgridformat.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkgridformat.Location = New System.Drawing.Point(11, 37)
        Me.chkgridformat.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkgridformat.Name = "chkgridformat"
        Me.chkgridformat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkgridformat.Size = New System.Drawing.Size(220, 17)
        Me.chkgridformat.TabIndex = 44
        Me.chkgridformat.Text = "Use Correct Data Types for Grid Columns"
        Me.chkgridformat.UseVisualStyleBackColor = False
        '
        'chklen
        '
        Me.chklen.AutoSize = True
        Me.chklen.BackColor = System.Drawing.Color.White
        Me.chklen.Cursor = System.Windows.Forms.Cursors.Default
        Me.chklen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chklen.Location = New System.Drawing.Point(11, 107)
        Me.chklen.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chklen.Name = "chklen"
        Me.chklen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chklen.Size = New System.Drawing.Size(175, 17)
        Me.chklen.TabIndex = 43
        Me.chklen.Text = "Show Lengths of Varchar Cols?"
        Me.chklen.UseVisualStyleBackColor = False
        '
        'chkshowrowid
        '
        Me.chkshowrowid.AutoSize = True
        Me.chkshowrowid.BackColor = System.Drawing.Color.White
        Me.chkshowrowid.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkshowrowid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkshowrowid.Location = New System.Drawing.Point(11, 84)
        Me.chkshowrowid.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkshowrowid.Name = "chkshowrowid"
        Me.chkshowrowid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkshowrowid.Size = New System.Drawing.Size(459, 17)
        Me.chkshowrowid.TabIndex = 42
        Me.chkshowrowid.Text = "Show ROWID (Oracle,Informix), RID (DB2), SYSKEY (SAP DB,MAX DB), OID (Postgre" & _
    "SQL)"
        Me.chkshowrowid.UseVisualStyleBackColor = False
        '
        'chkrtrim
        '
        Me.chkrtrim.AutoSize = True
        Me.chkrtrim.BackColor = System.Drawing.Color.White
        Me.chkrtrim.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkrtrim.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkrtrim.Location = New System.Drawing.Point(11, 133)
        Me.chkrtrim.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkrtrim.Name = "chkrtrim"
        Me.chkrtrim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkrtrim.Size = New System.Drawing.Size(221, 17)
        Me.chkrtrim.TabIndex = 41
        Me.chkrtrim.Text = "Remove trailing spaces from string values"
        Me.chkrtrim.UseVisualStyleBackColor = False
        '
        'lblcaption
        '
        Me.lblcaption.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblcaption.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblcaption.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblcaption.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcaption.ForeColor = System.Drawing.Color.White
        Me.lblcaption.Location = New System.Drawing.Point(222, 27)
        Me.lblcaption.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblcaption.Name = "lblcaption"
        Me.lblcaption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblcaption.Size = New System.Drawing.Size(510, 34)
        Me.lblcaption.TabIndex = 5
        Me.lblcaption.Text = "Label45"
        Me.lblcaption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pict45
        '
        Me.pict45.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict45.Controls.Add(Me.FramePlus13)
        Me.pict45.Controls.Add(Me.chkunioracle)
        Me.pict45.Controls.Add(Me.chkunisql)
        Me.pict45.Controls.Add(Me.chkunisybase)
        Me.pict45.Controls.Add(Me.chksybaseASA)
        Me.pict45.Controls.Add(Me.chkunicode)
        Me.pict45.Controls.Add(Me.chkunicols)
        Me.pict45.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict45.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict45.Location = New System.Drawing.Point(5, 3)
        Me.pict45.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict45.Name = "pict45"
        Me.pict45.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict45.Size = New System.Drawing.Size(545, 320)
        Me.pict45.TabIndex = 105
        Me.pict45.TabStop = True
        Me.pict45.Tag = "unicode"
        '
        'FramePlus13
        '
        Me.FramePlus13.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus13.Controls.Add(Me.comunitf)
        Me.FramePlus13.Controls.Add(Me.txtunifs)
        Me.FramePlus13.Controls.Add(Me.txtunifont)
        Me.FramePlus13.Controls.Add(Me.Label41)
        Me.FramePlus13.Controls.Add(Me.Label36)
        Me.FramePlus13.Controls.Add(Me.Label33)
        Me.FramePlus13.Controls.Add(Me.Label28)
        Me.FramePlus13.Controls.Add(Me.Label10)
        Me.FramePlus13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus13.Location = New System.Drawing.Point(14, 172)
        Me.FramePlus13.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus13.Name = "FramePlus13"
        Me.FramePlus13.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus13.Size = New System.Drawing.Size(512, 117)
        Me.FramePlus13.TabIndex = 175
        Me.FramePlus13.TabStop = False
        Me.FramePlus13.Text = "Font used for textboxes, listboxes and other Unicode controls"
        Me.FramePlus13.Visible = False
        '
        'comunitf
        '
        Me.comunitf.BackColor = System.Drawing.SystemColors.Control
        Me.comunitf.Cursor = System.Windows.Forms.Cursors.Default
        Me.comunitf.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comunitf.Location = New System.Drawing.Point(358, 23)
        Me.comunitf.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comunitf.Name = "comunitf"
        Me.comunitf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comunitf.Size = New System.Drawing.Size(32, 18)
        Me.comunitf.TabIndex = 178
        Me.comunitf.Text = "..."
        Me.comunitf.UseVisualStyleBackColor = True
        '
        'txtunifs
        '
        Me.txtunifs.AcceptsReturn = True
        Me.txtunifs.BackColor = System.Drawing.SystemColors.Window
        Me.txtunifs.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtunifs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtunifs.Location = New System.Drawing.Point(309, 23)
        Me.txtunifs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtunifs.MaxLength = 0
        Me.txtunifs.Name = "txtunifs"
        Me.txtunifs.ReadOnly = True
        Me.txtunifs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtunifs.Size = New System.Drawing.Size(33, 20)
        Me.txtunifs.TabIndex = 177
        '
        'txtunifont
        '
        Me.txtunifont.AcceptsReturn = True
        Me.txtunifont.BackColor = System.Drawing.SystemColors.Window
        Me.txtunifont.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtunifont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtunifont.Location = New System.Drawing.Point(83, 21)
        Me.txtunifont.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtunifont.MaxLength = 0
        Me.txtunifont.Name = "txtunifont"
        Me.txtunifont.ReadOnly = True
        Me.txtunifont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtunifont.Size = New System.Drawing.Size(161, 20)
        Me.txtunifont.TabIndex = 176
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.SystemColors.Control
        Me.Label41.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label41.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label41.Location = New System.Drawing.Point(16, 97)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label41.Size = New System.Drawing.Size(374, 13)
        Me.Label41.TabIndex = 183
        Me.Label41.Text = "To set the font used by the Database Explorer, see Options>Table Information"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.SystemColors.Control
        Me.Label36.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label36.Location = New System.Drawing.Point(17, 70)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label36.Size = New System.Drawing.Size(349, 13)
        Me.Label36.TabIndex = 182
        Me.Label36.Text = "To set the font used by the SQL Editor, see Options>Syntax Highlighting."
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(16, 45)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(397, 13)
        Me.Label33.TabIndex = 181
        Me.Label33.Text = "To set the font used by grids, click on Edit>Set Font from the Data Display win" & _
    "dow."
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.SystemColors.Control
        Me.Label28.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label28.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label28.Location = New System.Drawing.Point(267, 24)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label28.Size = New System.Drawing.Size(27, 13)
        Me.Label28.TabIndex = 180
        Me.Label28.Text = "Size"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(16, 24)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(59, 13)
        Me.Label10.TabIndex = 179
        Me.Label10.Text = "Font Name"
        '
        'chkunioracle
        '
        Me.chkunioracle.AutoSize = True
        Me.chkunioracle.BackColor = System.Drawing.Color.White
        Me.chkunioracle.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkunioracle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkunioracle.Location = New System.Drawing.Point(8, 58)
        Me.chkunioracle.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkunioracle.Name = "chkunioracle"
        Me.chkunioracle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkunioracle.Size = New System.Drawing.Size(233, 17)
        Me.chkunioracle.TabIndex = 111
        Me.chkunioracle.Text = "For Oracle, use UNISTR for Unicode strings"
        Me.chkunioracle.UseVisualStyleBackColor = False
        '
        'chkunisql
        '
        Me.chkunisql.AutoSize = True
        Me.chkunisql.BackColor = System.Drawing.Color.White
        Me.chkunisql.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkunisql.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkunisql.Location = New System.Drawing.Point(8, 83)
        Me.chkunisql.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkunisql.Name = "chkunisql"
        Me.chkunisql.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkunisql.Size = New System.Drawing.Size(301, 17)
        Me.chkunisql.TabIndex = 110
        Me.chkunisql.Text = "For SQLServer, ensure Unicode strings are in N'xxx' format"
        Me.chkunisql.UseVisualStyleBackColor = False
        '
        'chkunisybase
        '
        Me.chkunisybase.AutoSize = True
        Me.chkunisybase.BackColor = System.Drawing.Color.White
        Me.chkunisybase.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkunisybase.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkunisybase.Location = New System.Drawing.Point(8, 106)
        Me.chkunisybase.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkunisybase.Name = "chkunisybase"
        Me.chkunisybase.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkunisybase.Size = New System.Drawing.Size(266, 17)
        Me.chkunisybase.TabIndex = 109
        Me.chkunisybase.Text = "For Sybase, use TO_UNICHAR for Unicode strings"
        Me.chkunisybase.UseVisualStyleBackColor = False
        '
        'chksybaseASA
        '
        Me.chksybaseASA.AutoSize = True
        Me.chksybaseASA.BackColor = System.Drawing.Color.White
        Me.chksybaseASA.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksybaseASA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksybaseASA.Location = New System.Drawing.Point(8, 130)
        Me.chksybaseASA.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksybaseASA.Name = "chksybaseASA"
        Me.chksybaseASA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksybaseASA.Size = New System.Drawing.Size(323, 17)
        Me.chksybaseASA.TabIndex = 108
        Me.chksybaseASA.Text = "For Sybase Anywhere, replace Unicode strings with parameters"
        Me.chksybaseASA.UseVisualStyleBackColor = False
        '
        'chkunicode
        '
        Me.chkunicode.AutoSize = True
        Me.chkunicode.BackColor = System.Drawing.Color.White
        Me.chkunicode.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkunicode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkunicode.Location = New System.Drawing.Point(8, 7)
        Me.chkunicode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkunicode.Name = "chkunicode"
        Me.chkunicode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkunicode.Size = New System.Drawing.Size(143, 17)
        Me.chkunicode.TabIndex = 107
        Me.chkunicode.Text = "Enable Unicode features"
        Me.chkunicode.UseVisualStyleBackColor = False
        '
        'chkunicols
        '
        Me.chkunicols.AutoSize = True
        Me.chkunicols.BackColor = System.Drawing.Color.White
        Me.chkunicols.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkunicols.Enabled = False
        Me.chkunicols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkunicols.Location = New System.Drawing.Point(8, 32)
        Me.chkunicols.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkunicols.Name = "chkunicols"
        Me.chkunicols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkunicols.Size = New System.Drawing.Size(192, 17)
        Me.chkunicols.TabIndex = 106
        Me.chkunicols.Text = "Use Unicode with ODBC Functions"
        Me.chkunicols.UseVisualStyleBackColor = False
        '
        'pict38
        '
        Me.pict38.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict38.Controls.Add(Me.txtloblength)
        Me.pict38.Controls.Add(Me.Label2)
        Me.pict38.Controls.Add(Me.chkxblobs)
        Me.pict38.Controls.Add(Me.chklobs)
        Me.pict38.Controls.Add(Me.fplobs)
        Me.pict38.Controls.Add(Me.lblunilob)
        Me.pict38.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict38.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict38.Location = New System.Drawing.Point(16, 11)
        Me.pict38.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict38.Name = "pict38"
        Me.pict38.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict38.Size = New System.Drawing.Size(489, 306)
        Me.pict38.TabIndex = 17
        Me.pict38.TabStop = True
        Me.pict38.Tag = "lob"
        '
        'txtloblength
        '
        Me.txtloblength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtloblength.Location = New System.Drawing.Point(340, 182)
        Me.txtloblength.Name = "txtloblength"
        Me.txtloblength.Size = New System.Drawing.Size(88, 20)
        Me.txtloblength.TabIndex = 226
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(17, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(317, 13)
        Me.Label2.TabIndex = 225
        Me.Label2.Text = "For Varchar / Varbinary, use Write to Files when column length >="
        '
        'chkxblobs
        '
        Me.chkxblobs.AutoSize = True
        Me.chkxblobs.BackColor = System.Drawing.Color.White
        Me.chkxblobs.Location = New System.Drawing.Point(20, 151)
        Me.chkxblobs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkxblobs.Name = "chkxblobs"
        Me.chkxblobs.Size = New System.Drawing.Size(202, 17)
        Me.chkxblobs.TabIndex = 224
        Me.chkxblobs.Text = "Exclude LOBs when displaying tables"
        Me.chkxblobs.UseVisualStyleBackColor = False
        '
        'chklobs
        '
        Me.chklobs.AutoSize = True
        Me.chklobs.BackColor = System.Drawing.Color.White
        Me.chklobs.Location = New System.Drawing.Point(8, 11)
        Me.chklobs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chklobs.Name = "chklobs"
        Me.chklobs.Size = New System.Drawing.Size(116, 17)
        Me.chklobs.TabIndex = 223
        Me.chklobs.Text = "Write LOBs to Files"
        Me.chklobs.UseVisualStyleBackColor = False
        '
        'fplobs
        '
        Me.fplobs.BackColor = System.Drawing.SystemColors.Control
        Me.fplobs.Controls.Add(Me._chkblobs_0)
        Me.fplobs.Controls.Add(Me._chkblobs_1)
        Me.fplobs.Controls.Add(Me._chkblobs_2)
        Me.fplobs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fplobs.Location = New System.Drawing.Point(8, 39)
        Me.fplobs.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fplobs.Name = "fplobs"
        Me.fplobs.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fplobs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fplobs.Size = New System.Drawing.Size(217, 96)
        Me.fplobs.TabIndex = 222
        Me.fplobs.TabStop = False
        Me.fplobs.Text = "Do this for the following column types"
        '
        '_chkblobs_0
        '
        Me._chkblobs_0.AutoSize = True
        Me._chkblobs_0.BackColor = System.Drawing.SystemColors.Control
        Me._chkblobs_0.Checked = True
        Me._chkblobs_0.CheckState = System.Windows.Forms.CheckState.Checked
        Me._chkblobs_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkblobs_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkblobs_0.Location = New System.Drawing.Point(12, 19)
        Me._chkblobs_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkblobs_0.Name = "_chkblobs_0"
        Me._chkblobs_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkblobs_0.Size = New System.Drawing.Size(52, 17)
        Me._chkblobs_0.TabIndex = 225
        Me._chkblobs_0.Text = "Blobs"
        Me._chkblobs_0.UseVisualStyleBackColor = True
        '
        '_chkblobs_1
        '
        Me._chkblobs_1.AutoSize = True
        Me._chkblobs_1.BackColor = System.Drawing.SystemColors.Control
        Me._chkblobs_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkblobs_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkblobs_1.Location = New System.Drawing.Point(12, 42)
        Me._chkblobs_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkblobs_1.Name = "_chkblobs_1"
        Me._chkblobs_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkblobs_1.Size = New System.Drawing.Size(52, 17)
        Me._chkblobs_1.TabIndex = 224
        Me._chkblobs_1.Text = "Clobs"
        Me._chkblobs_1.UseVisualStyleBackColor = True
        '
        '_chkblobs_2
        '
        Me._chkblobs_2.AutoSize = True
        Me._chkblobs_2.BackColor = System.Drawing.SystemColors.Control
        Me._chkblobs_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkblobs_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkblobs_2.Location = New System.Drawing.Point(12, 66)
        Me._chkblobs_2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkblobs_2.Name = "_chkblobs_2"
        Me._chkblobs_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkblobs_2.Size = New System.Drawing.Size(90, 17)
        Me._chkblobs_2.TabIndex = 223
        Me._chkblobs_2.Text = "Long Varchar"
        Me._chkblobs_2.UseVisualStyleBackColor = True
        '
        'lblunilob
        '
        Me.lblunilob.BackColor = System.Drawing.Color.White
        Me.lblunilob.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblunilob.ForeColor = System.Drawing.Color.Blue
        Me.lblunilob.Location = New System.Drawing.Point(17, 217)
        Me.lblunilob.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblunilob.Name = "lblunilob"
        Me.lblunilob.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblunilob.Size = New System.Drawing.Size(449, 53)
        Me.lblunilob.TabIndex = 18
        Me.lblunilob.Text = "Note: as Unicode is enabled, Clobs and Long Varchars will be written as unicode " & _
    "files. To prevent this, switch off Unicode (see Unicode Options) "
        '
        'pict37
        '
        Me.pict37.AutoSize = True
        Me.pict37.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict37.Controls.Add(Me._chkwin_0)
        Me.pict37.Controls.Add(Me._chkwin_1)
        Me.pict37.Controls.Add(Me._chkwin_2)
        Me.pict37.Controls.Add(Me.chksqlclear)
        Me.pict37.Controls.Add(Me.chklink)
        Me.pict37.Controls.Add(Me.lblunreg2)
        Me.pict37.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict37.ForeColor = System.Drawing.Color.Black
        Me.pict37.Location = New System.Drawing.Point(10, 10)
        Me.pict37.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict37.Name = "pict37"
        Me.pict37.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict37.Size = New System.Drawing.Size(520, 249)
        Me.pict37.TabIndex = 58
        Me.pict37.TabStop = True
        Me.pict37.Tag = "win"
        '
        '_chkwin_0
        '
        Me._chkwin_0.AutoSize = True
        Me._chkwin_0.BackColor = System.Drawing.Color.White
        Me._chkwin_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkwin_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkwin_0.Location = New System.Drawing.Point(8, 7)
        Me._chkwin_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkwin_0.Name = "_chkwin_0"
        Me._chkwin_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkwin_0.Size = New System.Drawing.Size(183, 17)
        Me._chkwin_0.TabIndex = 63
        Me._chkwin_0.Text = "Always open a new Data window"
        Me._chkwin_0.UseVisualStyleBackColor = False
        '
        '_chkwin_1
        '
        Me._chkwin_1.AutoSize = True
        Me._chkwin_1.BackColor = System.Drawing.Color.White
        Me._chkwin_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkwin_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkwin_1.Location = New System.Drawing.Point(8, 32)
        Me._chkwin_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkwin_1.Name = "_chkwin_1"
        Me._chkwin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkwin_1.Size = New System.Drawing.Size(181, 17)
        Me._chkwin_1.TabIndex = 62
        Me._chkwin_1.Text = "Always open a new SQL window"
        Me._chkwin_1.UseVisualStyleBackColor = False
        '
        '_chkwin_2
        '
        Me._chkwin_2.AutoSize = True
        Me._chkwin_2.BackColor = System.Drawing.Color.White
        Me._chkwin_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._chkwin_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._chkwin_2.Location = New System.Drawing.Point(8, 57)
        Me._chkwin_2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._chkwin_2.Name = "_chkwin_2"
        Me._chkwin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._chkwin_2.Size = New System.Drawing.Size(223, 17)
        Me._chkwin_2.TabIndex = 61
        Me._chkwin_2.Text = "Always open a new Query Builder window"
        Me._chkwin_2.UseVisualStyleBackColor = False
        '
        'chksqlclear
        '
        Me.chksqlclear.AutoSize = True
        Me.chksqlclear.BackColor = System.Drawing.Color.White
        Me.chksqlclear.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksqlclear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksqlclear.Location = New System.Drawing.Point(8, 110)
        Me.chksqlclear.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksqlclear.Name = "chksqlclear"
        Me.chksqlclear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksqlclear.Size = New System.Drawing.Size(251, 17)
        Me.chksqlclear.TabIndex = 60
        Me.chksqlclear.Text = "When new SQL window is opened, set to blank"
        Me.chksqlclear.UseVisualStyleBackColor = False
        '
        'chklink
        '
        Me.chklink.AutoSize = True
        Me.chklink.BackColor = System.Drawing.Color.White
        Me.chklink.Cursor = System.Windows.Forms.Cursors.Default
        Me.chklink.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chklink.Location = New System.Drawing.Point(8, 138)
        Me.chklink.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chklink.Name = "chklink"
        Me.chklink.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chklink.Size = New System.Drawing.Size(186, 17)
        Me.chklink.TabIndex = 59
        Me.chklink.Text = "Link SQL window to Data window"
        Me.chklink.UseVisualStyleBackColor = False
        '
        'lblunreg2
        '
        Me.lblunreg2.AutoSize = True
        Me.lblunreg2.BackColor = System.Drawing.Color.White
        Me.lblunreg2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblunreg2.ForeColor = System.Drawing.Color.Blue
        Me.lblunreg2.Location = New System.Drawing.Point(8, 80)
        Me.lblunreg2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblunreg2.Name = "lblunreg2"
        Me.lblunreg2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblunreg2.Size = New System.Drawing.Size(431, 13)
        Me.lblunreg2.TabIndex = 64
        Me.lblunreg2.Text = "Only the first option can be changed when you are running the Evaluation version " & _
    "of AQT."
        '
        'pict34
        '
        Me.pict34.BackColor = System.Drawing.Color.White
        Me.pict34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict34.Controls.Add(Me.btndeleteconfig)
        Me.pict34.Controls.Add(Me.xgconfig)
        Me.pict34.Controls.Add(Me.comdown)
        Me.pict34.Controls.Add(Me.comup)
        Me.pict34.Controls.Add(Me.comconfig)
        Me.pict34.Controls.Add(Me.txtdbscurr)
        Me.pict34.Controls.Add(Me.Label9)
        Me.pict34.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict34.Location = New System.Drawing.Point(4, 3)
        Me.pict34.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict34.Name = "pict34"
        Me.pict34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict34.Size = New System.Drawing.Size(523, 525)
        Me.pict34.TabIndex = 52
        Me.pict34.TabStop = True
        Me.pict34.Tag = "config"
        '
        'btndeleteconfig
        '
        Me.btndeleteconfig.BackColor = System.Drawing.SystemColors.Control
        Me.btndeleteconfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.btndeleteconfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btndeleteconfig.Location = New System.Drawing.Point(448, 460)
        Me.btndeleteconfig.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btndeleteconfig.Name = "btndeleteconfig"
        Me.btndeleteconfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btndeleteconfig.Size = New System.Drawing.Size(53, 25)
        Me.btndeleteconfig.TabIndex = 61
        Me.btndeleteconfig.Text = "Delete"
        Me.btndeleteconfig.UseVisualStyleBackColor = True
        '
        'xgconfig
        '
        Me.xgconfig.DataRowTemplate = Me.drt
        Me.xgconfig.FixedHeaderRows.Add(Me.cmr)
        Me.xgconfig.Location = New System.Drawing.Point(11, 32)
        Me.xgconfig.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.xgconfig.Name = "xgconfig"
        Me.xgconfig.Size = New System.Drawing.Size(490, 410)
        Me.xgconfig.TabIndex = 60
        '
        'comdown
        '
        Me.comdown.BackColor = System.Drawing.SystemColors.Control
        Me.comdown.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdown.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdown.Location = New System.Drawing.Point(381, 460)
        Me.comdown.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comdown.Name = "comdown"
        Me.comdown.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdown.Size = New System.Drawing.Size(53, 25)
        Me.comdown.TabIndex = 59
        Me.comdown.Text = "Down"
        Me.comdown.UseVisualStyleBackColor = True
        '
        'comup
        '
        Me.comup.BackColor = System.Drawing.SystemColors.Control
        Me.comup.Cursor = System.Windows.Forms.Cursors.Default
        Me.comup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comup.Location = New System.Drawing.Point(320, 460)
        Me.comup.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comup.Name = "comup"
        Me.comup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comup.Size = New System.Drawing.Size(53, 25)
        Me.comup.TabIndex = 58
        Me.comup.Text = "Up"
        Me.comup.UseVisualStyleBackColor = True
        '
        'comconfig
        '
        Me.comconfig.BackColor = System.Drawing.SystemColors.Control
        Me.comconfig.Cursor = System.Windows.Forms.Cursors.Default
        Me.comconfig.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comconfig.Location = New System.Drawing.Point(11, 460)
        Me.comconfig.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comconfig.Name = "comconfig"
        Me.comconfig.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comconfig.Size = New System.Drawing.Size(97, 25)
        Me.comconfig.TabIndex = 56
        Me.comconfig.Text = "Load Defaults"
        Me.comconfig.UseVisualStyleBackColor = True
        '
        'txtdbscurr
        '
        Me.txtdbscurr.AcceptsReturn = True
        Me.txtdbscurr.BackColor = System.Drawing.SystemColors.Control
        Me.txtdbscurr.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdbscurr.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdbscurr.Location = New System.Drawing.Point(333, 3)
        Me.txtdbscurr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdbscurr.MaxLength = 0
        Me.txtdbscurr.Name = "txtdbscurr"
        Me.txtdbscurr.ReadOnly = True
        Me.txtdbscurr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdbscurr.Size = New System.Drawing.Size(168, 20)
        Me.txtdbscurr.TabIndex = 53
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(8, 7)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(294, 13)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "The database you are currently signed onto identifies itself as"
        '
        'pict40
        '
        Me.pict40.AutoSize = True
        Me.pict40.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict40.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pict40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict40.Controls.Add(Me.chkaltcfg)
        Me.pict40.Controls.Add(Me.chksavefilters)
        Me.pict40.Controls.Add(Me.gbcache)
        Me.pict40.Controls.Add(Me.Label84)
        Me.pict40.Controls.Add(Me.chkoradba)
        Me.pict40.Controls.Add(Me.chkfilter)
        Me.pict40.Controls.Add(Me.chksysnaming)
        Me.pict40.Controls.Add(Me.txtcache)
        Me.pict40.Controls.Add(Me.chkfav)
        Me.pict40.Controls.Add(Me.FramePlus4)
        Me.pict40.Controls.Add(Me.Label35)
        Me.pict40.Controls.Add(Me.Label16)
        Me.pict40.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict40.ForeColor = System.Drawing.Color.Black
        Me.pict40.Location = New System.Drawing.Point(5, 3)
        Me.pict40.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict40.Name = "pict40"
        Me.pict40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict40.Size = New System.Drawing.Size(529, 457)
        Me.pict40.TabIndex = 67
        Me.pict40.TabStop = True
        Me.pict40.Tag = "tabinfo"
        '
        'chkaltcfg
        '
        Me.chkaltcfg.AutoSize = True
        Me.chkaltcfg.BackColor = System.Drawing.Color.White
        Me.chkaltcfg.Location = New System.Drawing.Point(8, 103)
        Me.chkaltcfg.Name = "chkaltcfg"
        Me.chkaltcfg.Size = New System.Drawing.Size(148, 17)
        Me.chkaltcfg.TabIndex = 289
        Me.chkaltcfg.Text = "Look for alternate cfg files"
        Me.chkaltcfg.UseVisualStyleBackColor = False
        '
        'chksavefilters
        '
        Me.chksavefilters.AutoSize = True
        Me.chksavefilters.BackColor = System.Drawing.Color.White
        Me.chksavefilters.Location = New System.Drawing.Point(8, 275)
        Me.chksavefilters.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksavefilters.Name = "chksavefilters"
        Me.chksavefilters.Size = New System.Drawing.Size(231, 17)
        Me.chksavefilters.TabIndex = 288
        Me.chksavefilters.Text = "Remember schema filters between sessions"
        Me.chksavefilters.UseVisualStyleBackColor = False
        '
        'gbcache
        '
        Me.gbcache.BackColor = System.Drawing.SystemColors.Control
        Me.gbcache.Controls.Add(Me.chkcacheO)
        Me.gbcache.Controls.Add(Me.Label91)
        Me.gbcache.Controls.Add(Me.txtcachenum)
        Me.gbcache.Controls.Add(Me.Label90)
        Me.gbcache.Controls.Add(Me.chkcache)
        Me.gbcache.ForeColor = System.Drawing.Color.Blue
        Me.gbcache.Location = New System.Drawing.Point(12, 307)
        Me.gbcache.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gbcache.Name = "gbcache"
        Me.gbcache.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gbcache.Size = New System.Drawing.Size(353, 129)
        Me.gbcache.TabIndex = 287
        Me.gbcache.TabStop = False
        Me.gbcache.Text = "Disk Cache"
        '
        'chkcacheO
        '
        Me.chkcacheO.AutoSize = True
        Me.chkcacheO.ForeColor = System.Drawing.Color.Black
        Me.chkcacheO.Location = New System.Drawing.Point(19, 42)
        Me.chkcacheO.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkcacheO.Name = "chkcacheO"
        Me.chkcacheO.Size = New System.Drawing.Size(157, 17)
        Me.chkcacheO.TabIndex = 288
        Me.chkcacheO.Text = "Use Disk Cache for Objects"
        Me.chkcacheO.UseVisualStyleBackColor = True
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.ForeColor = System.Drawing.Color.Blue
        Me.Label91.Location = New System.Drawing.Point(17, 91)
        Me.Label91.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(243, 13)
        Me.Label91.TabIndex = 287
        Me.Label91.Text = "See ""File Locations"" for location of the cache files"
        '
        'txtcachenum
        '
        Me.txtcachenum.Location = New System.Drawing.Point(200, 62)
        Me.txtcachenum.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtcachenum.Name = "txtcachenum"
        Me.txtcachenum.Size = New System.Drawing.Size(60, 20)
        Me.txtcachenum.TabIndex = 5
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.ForeColor = System.Drawing.Color.Black
        Me.Label90.Location = New System.Drawing.Point(16, 65)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(146, 13)
        Me.Label90.TabIndex = 4
        Me.Label90.Text = "Max cache files per database"
        '
        'chkcache
        '
        Me.chkcache.AutoSize = True
        Me.chkcache.ForeColor = System.Drawing.Color.Black
        Me.chkcache.Location = New System.Drawing.Point(19, 19)
        Me.chkcache.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkcache.Name = "chkcache"
        Me.chkcache.Size = New System.Drawing.Size(165, 17)
        Me.chkcache.TabIndex = 0
        Me.chkcache.Text = "Use Disk Cache for Schemas"
        Me.chkcache.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.ForeColor = System.Drawing.Color.Blue
        Me.Label84.Location = New System.Drawing.Point(28, 249)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(336, 13)
        Me.Label84.TabIndex = 286
        Me.Label84.Text = "(you MUST have select authority on the DBA views to use this option)"
        '
        'chkoradba
        '
        Me.chkoradba.AutoSize = True
        Me.chkoradba.BackColor = System.Drawing.Color.White
        Me.chkoradba.Location = New System.Drawing.Point(8, 229)
        Me.chkoradba.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkoradba.Name = "chkoradba"
        Me.chkoradba.Size = New System.Drawing.Size(188, 17)
        Me.chkoradba.TabIndex = 285
        Me.chkoradba.Text = "For Oracle, use DBA system views"
        Me.chkoradba.UseVisualStyleBackColor = False
        '
        'chkfilter
        '
        Me.chkfilter.AutoSize = True
        Me.chkfilter.BackColor = System.Drawing.Color.White
        Me.chkfilter.Location = New System.Drawing.Point(8, 206)
        Me.chkfilter.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkfilter.Name = "chkfilter"
        Me.chkfilter.Size = New System.Drawing.Size(278, 17)
        Me.chkfilter.TabIndex = 284
        Me.chkfilter.Text = "Only show filtered objects when invoke a sub-window"
        Me.chkfilter.UseVisualStyleBackColor = False
        '
        'chksysnaming
        '
        Me.chksysnaming.AutoSize = True
        Me.chksysnaming.BackColor = System.Drawing.Color.White
        Me.chksysnaming.Location = New System.Drawing.Point(8, 183)
        Me.chksysnaming.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksysnaming.Name = "chksysnaming"
        Me.chksysnaming.Size = New System.Drawing.Size(276, 17)
        Me.chksysnaming.TabIndex = 283
        Me.chksysnaming.Text = "For DB2 for iSeries, support *SYS naming convention"
        Me.chksysnaming.UseVisualStyleBackColor = False
        '
        'txtcache
        '
        Me.txtcache.AcceptsReturn = True
        Me.txtcache.BackColor = System.Drawing.SystemColors.Window
        Me.txtcache.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtcache.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtcache.Location = New System.Drawing.Point(9, 157)
        Me.txtcache.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtcache.MaxLength = 0
        Me.txtcache.Name = "txtcache"
        Me.txtcache.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtcache.Size = New System.Drawing.Size(48, 20)
        Me.txtcache.TabIndex = 268
        '
        'chkfav
        '
        Me.chkfav.AutoSize = True
        Me.chkfav.BackColor = System.Drawing.Color.White
        Me.chkfav.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkfav.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkfav.Location = New System.Drawing.Point(8, 134)
        Me.chkfav.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkfav.Name = "chkfav"
        Me.chkfav.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkfav.Size = New System.Drawing.Size(149, 17)
        Me.chkfav.TabIndex = 261
        Me.chkfav.Text = "Show Favorites on startup"
        Me.chkfav.UseVisualStyleBackColor = False
        '
        'FramePlus4
        '
        Me.FramePlus4.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus4.Controls.Add(Me._optcat_1)
        Me.FramePlus4.Controls.Add(Me._optcat_0)
        Me.FramePlus4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus4.Location = New System.Drawing.Point(8, 16)
        Me.FramePlus4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus4.Name = "FramePlus4"
        Me.FramePlus4.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus4.Size = New System.Drawing.Size(186, 72)
        Me.FramePlus4.TabIndex = 131
        Me.FramePlus4.TabStop = False
        Me.FramePlus4.Text = "Get Table Information from"
        '
        '_optcat_1
        '
        Me._optcat_1.AutoSize = True
        Me._optcat_1.BackColor = System.Drawing.SystemColors.Control
        Me._optcat_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcat_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcat_1.Location = New System.Drawing.Point(16, 40)
        Me._optcat_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._optcat_1.Name = "_optcat_1"
        Me._optcat_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcat_1.Size = New System.Drawing.Size(101, 17)
        Me._optcat_1.TabIndex = 133
        Me._optcat_1.TabStop = True
        Me._optcat_1.Text = "ODBC functions"
        Me._optcat_1.UseVisualStyleBackColor = True
        '
        '_optcat_0
        '
        Me._optcat_0.AutoSize = True
        Me._optcat_0.BackColor = System.Drawing.SystemColors.Control
        Me._optcat_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optcat_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optcat_0.Location = New System.Drawing.Point(16, 16)
        Me._optcat_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._optcat_0.Name = "_optcat_0"
        Me._optcat_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optcat_0.Size = New System.Drawing.Size(94, 17)
        Me._optcat_0.TabIndex = 132
        Me._optcat_0.TabStop = True
        Me._optcat_0.Text = "System Tables"
        Me._optcat_0.UseVisualStyleBackColor = True
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.White
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(66, 160)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(240, 13)
        Me.Label35.TabIndex = 267
        Me.Label35.Text = "Number of items in History cache (0 for no cache)"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(202, 16)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(284, 95)
        Me.Label16.TabIndex = 68
        Me.Label16.Text = resources.GetString("Label16.Text")
        '
        'gbstyle
        '
        Me.gbstyle.BackColor = System.Drawing.SystemColors.Control
        Me.gbstyle.Controls.Add(Me.comstyle2)
        Me.gbstyle.Controls.Add(Me.Label32)
        Me.gbstyle.Controls.Add(Me.comstylel3)
        Me.gbstyle.Controls.Add(Me.cmbstyleXR)
        Me.gbstyle.Controls.Add(Me.Label18)
        Me.gbstyle.Controls.Add(Me.comstylel2)
        Me.gbstyle.Controls.Add(Me.cmbstyleX)
        Me.gbstyle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.gbstyle.Location = New System.Drawing.Point(7, 10)
        Me.gbstyle.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gbstyle.Name = "gbstyle"
        Me.gbstyle.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.gbstyle.Size = New System.Drawing.Size(413, 105)
        Me.gbstyle.TabIndex = 282
        Me.gbstyle.TabStop = False
        Me.gbstyle.Text = "Grid Styles"
        '
        'comstyle2
        '
        Me.comstyle2.BackColor = System.Drawing.SystemColors.Control
        Me.comstyle2.Cursor = System.Windows.Forms.Cursors.Default
        Me.comstyle2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comstyle2.Location = New System.Drawing.Point(8, 76)
        Me.comstyle2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comstyle2.Name = "comstyle2"
        Me.comstyle2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comstyle2.Size = New System.Drawing.Size(100, 20)
        Me.comstyle2.TabIndex = 273
        Me.comstyle2.Text = "Edit Grid Styles"
        Me.comstyle2.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(6, 47)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(54, 13)
        Me.Label32.TabIndex = 274
        Me.Label32.Text = "Right Grid"
        '
        'comstylel3
        '
        Me.comstylel3.BackColor = System.Drawing.SystemColors.Control
        Me.comstylel3.Cursor = System.Windows.Forms.Cursors.Default
        Me.comstylel3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comstylel3.Location = New System.Drawing.Point(272, 45)
        Me.comstylel3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comstylel3.Name = "comstylel3"
        Me.comstylel3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comstylel3.Size = New System.Drawing.Size(114, 23)
        Me.comstylel3.TabIndex = 276
        Me.comstylel3.Text = "Load from File"
        Me.comstylel3.UseVisualStyleBackColor = True
        '
        'cmbstyleXR
        '
        Me.cmbstyleXR.FormattingEnabled = True
        Me.cmbstyleXR.Location = New System.Drawing.Point(83, 45)
        Me.cmbstyleXR.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbstyleXR.Name = "cmbstyleXR"
        Me.cmbstyleXR.Size = New System.Drawing.Size(168, 21)
        Me.cmbstyleXR.TabIndex = 275
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 20)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 13)
        Me.Label18.TabIndex = 270
        Me.Label18.Text = "Middle Grid"
        '
        'comstylel2
        '
        Me.comstylel2.BackColor = System.Drawing.SystemColors.Control
        Me.comstylel2.Cursor = System.Windows.Forms.Cursors.Default
        Me.comstylel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comstylel2.Location = New System.Drawing.Point(272, 13)
        Me.comstylel2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comstylel2.Name = "comstylel2"
        Me.comstylel2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comstylel2.Size = New System.Drawing.Size(114, 23)
        Me.comstylel2.TabIndex = 272
        Me.comstylel2.Text = "Load from File"
        Me.comstylel2.UseVisualStyleBackColor = True
        '
        'cmbstyleX
        '
        Me.cmbstyleX.FormattingEnabled = True
        Me.cmbstyleX.Location = New System.Drawing.Point(83, 13)
        Me.cmbstyleX.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbstyleX.Name = "cmbstyleX"
        Me.cmbstyleX.Size = New System.Drawing.Size(168, 21)
        Me.cmbstyleX.TabIndex = 271
        '
        'FramePlus7
        '
        Me.FramePlus7.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus7.Controls.Add(Me.txtdbscript)
        Me.FramePlus7.Controls.Add(Me.comheaderF)
        Me.FramePlus7.Controls.Add(Me.Label49)
        Me.FramePlus7.Controls.Add(Me.comdbdef)
        Me.FramePlus7.Controls.Add(Me.comheader)
        Me.FramePlus7.Controls.Add(Me.txtdbheight)
        Me.FramePlus7.Controls.Add(Me._comdbfont_2)
        Me.FramePlus7.Controls.Add(Me.txtheader)
        Me.FramePlus7.Controls.Add(Me.Label30)
        Me.FramePlus7.Controls.Add(Me.txtdbfsize)
        Me.FramePlus7.Controls.Add(Me.txtdbfont)
        Me.FramePlus7.Controls.Add(Me.Label40)
        Me.FramePlus7.Controls.Add(Me.Label39)
        Me.FramePlus7.Controls.Add(Me.Label38)
        Me.FramePlus7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus7.Location = New System.Drawing.Point(7, 132)
        Me.FramePlus7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus7.Name = "FramePlus7"
        Me.FramePlus7.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus7.Size = New System.Drawing.Size(415, 177)
        Me.FramePlus7.TabIndex = 140
        Me.FramePlus7.TabStop = False
        Me.FramePlus7.Text = "Grid Options"
        '
        'txtdbscript
        '
        Me.txtdbscript.AcceptsReturn = True
        Me.txtdbscript.BackColor = System.Drawing.SystemColors.Window
        Me.txtdbscript.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdbscript.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdbscript.Location = New System.Drawing.Point(307, 78)
        Me.txtdbscript.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdbscript.MaxLength = 0
        Me.txtdbscript.Name = "txtdbscript"
        Me.txtdbscript.ReadOnly = True
        Me.txtdbscript.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdbscript.Size = New System.Drawing.Size(33, 20)
        Me.txtdbscript.TabIndex = 282
        Me.txtdbscript.Visible = False
        '
        'comheaderF
        '
        Me.comheaderF.BackColor = System.Drawing.SystemColors.Control
        Me.comheaderF.Cursor = System.Windows.Forms.Cursors.Default
        Me.comheaderF.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comheaderF.Location = New System.Drawing.Point(337, 12)
        Me.comheaderF.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comheaderF.Name = "comheaderF"
        Me.comheaderF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comheaderF.Size = New System.Drawing.Size(49, 23)
        Me.comheaderF.TabIndex = 281
        Me.comheaderF.Text = "Fore"
        Me.comheaderF.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.ForeColor = System.Drawing.Color.Blue
        Me.Label49.Location = New System.Drawing.Point(7, 136)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(402, 41)
        Me.Label49.TabIndex = 149
        Me.Label49.Text = "* The Font specified here will override the font in the Style. This Font will al" & _
    "so be used for the Object Tree."
        '
        'comdbdef
        '
        Me.comdbdef.BackColor = System.Drawing.SystemColors.Control
        Me.comdbdef.Cursor = System.Windows.Forms.Cursors.Default
        Me.comdbdef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comdbdef.Location = New System.Drawing.Point(8, 104)
        Me.comdbdef.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comdbdef.Name = "comdbdef"
        Me.comdbdef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comdbdef.Size = New System.Drawing.Size(122, 23)
        Me.comdbdef.TabIndex = 148
        Me.comdbdef.Text = "Revert to defaults"
        Me.comdbdef.UseVisualStyleBackColor = True
        '
        'comheader
        '
        Me.comheader.BackColor = System.Drawing.SystemColors.Control
        Me.comheader.Cursor = System.Windows.Forms.Cursors.Default
        Me.comheader.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comheader.Location = New System.Drawing.Point(272, 13)
        Me.comheader.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comheader.Name = "comheader"
        Me.comheader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comheader.Size = New System.Drawing.Size(49, 23)
        Me.comheader.TabIndex = 279
        Me.comheader.Text = "Back"
        Me.comheader.UseVisualStyleBackColor = True
        '
        'txtdbheight
        '
        Me.txtdbheight.AcceptsReturn = True
        Me.txtdbheight.BackColor = System.Drawing.SystemColors.Window
        Me.txtdbheight.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdbheight.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdbheight.Location = New System.Drawing.Point(84, 78)
        Me.txtdbheight.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdbheight.MaxLength = 0
        Me.txtdbheight.Name = "txtdbheight"
        Me.txtdbheight.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdbheight.Size = New System.Drawing.Size(48, 20)
        Me.txtdbheight.TabIndex = 147
        '
        '_comdbfont_2
        '
        Me._comdbfont_2.BackColor = System.Drawing.SystemColors.Control
        Me._comdbfont_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._comdbfont_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._comdbfont_2.Location = New System.Drawing.Point(358, 47)
        Me._comdbfont_2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me._comdbfont_2.Name = "_comdbfont_2"
        Me._comdbfont_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._comdbfont_2.Size = New System.Drawing.Size(28, 19)
        Me._comdbfont_2.TabIndex = 145
        Me._comdbfont_2.Text = "..."
        Me._comdbfont_2.UseVisualStyleBackColor = True
        '
        'txtheader
        '
        Me.txtheader.AcceptsReturn = True
        Me.txtheader.BackColor = System.Drawing.SystemColors.Window
        Me.txtheader.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtheader.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtheader.Location = New System.Drawing.Point(84, 12)
        Me.txtheader.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtheader.MaxLength = 0
        Me.txtheader.Name = "txtheader"
        Me.txtheader.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtheader.Size = New System.Drawing.Size(172, 20)
        Me.txtheader.TabIndex = 278
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(7, 19)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(69, 13)
        Me.Label30.TabIndex = 277
        Me.Label30.Text = "Header Color"
        '
        'txtdbfsize
        '
        Me.txtdbfsize.AcceptsReturn = True
        Me.txtdbfsize.BackColor = System.Drawing.SystemColors.Window
        Me.txtdbfsize.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdbfsize.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdbfsize.Location = New System.Drawing.Point(307, 49)
        Me.txtdbfsize.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdbfsize.MaxLength = 0
        Me.txtdbfsize.Name = "txtdbfsize"
        Me.txtdbfsize.ReadOnly = True
        Me.txtdbfsize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdbfsize.Size = New System.Drawing.Size(33, 20)
        Me.txtdbfsize.TabIndex = 144
        '
        'txtdbfont
        '
        Me.txtdbfont.AcceptsReturn = True
        Me.txtdbfont.BackColor = System.Drawing.SystemColors.Window
        Me.txtdbfont.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtdbfont.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtdbfont.Location = New System.Drawing.Point(84, 45)
        Me.txtdbfont.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtdbfont.MaxLength = 0
        Me.txtdbfont.Name = "txtdbfont"
        Me.txtdbfont.ReadOnly = True
        Me.txtdbfont.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtdbfont.Size = New System.Drawing.Size(168, 20)
        Me.txtdbfont.TabIndex = 142
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.SystemColors.Control
        Me.Label40.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label40.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label40.Location = New System.Drawing.Point(6, 78)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label40.Size = New System.Drawing.Size(63, 13)
        Me.Label40.TabIndex = 146
        Me.Label40.Text = "Row Height"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.SystemColors.Control
        Me.Label39.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label39.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label39.Location = New System.Drawing.Point(270, 51)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.RightToLeft = System.Windows.Forms.RightToLeft.No
    End Sub
#End Region 
End Class
