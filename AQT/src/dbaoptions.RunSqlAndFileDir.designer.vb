Partial Class dbaoptions
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponentRunSqlAndFileDir()
		'
		'chkparms
		'
		chkparms.AutoSize = True
		chkparms.BackColor = System.Drawing.Color.White
		chkparms.Cursor = System.Windows.Forms.Cursors.Default
		chkparms.ForeColor = System.Drawing.SystemColors.WindowText
		chkparms.Location = New System.Drawing.Point(8, 50)
		chkparms.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkparms.Name = "chkparms"
		chkparms.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkparms.Size = New System.Drawing.Size(101, 17)
		chkparms.TabIndex = 325
		chkparms.Text = "Use Parameters"
		chkparms.UseVisualStyleBackColor = False
		'
		'chkoracrlf
		'
		chkoracrlf.AutoSize = True
		chkoracrlf.BackColor = System.Drawing.Color.White
		chkoracrlf.Cursor = System.Windows.Forms.Cursors.Default
		chkoracrlf.ForeColor = System.Drawing.SystemColors.WindowText
		chkoracrlf.Location = New System.Drawing.Point(9, 359)
		chkoracrlf.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkoracrlf.Name = "chkoracrlf"
		chkoracrlf.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkoracrlf.Size = New System.Drawing.Size(183, 17)
		chkoracrlf.TabIndex = 318
		chkoracrlf.Text = "For Oracle, replace CRLF with LF"
		chkoracrlf.UseVisualStyleBackColor = False
		'
		'chkpostlimit
		'
		chkpostlimit.AutoSize = True
		chkpostlimit.BackColor = System.Drawing.Color.White
		chkpostlimit.Cursor = System.Windows.Forms.Cursors.Default
		chkpostlimit.ForeColor = System.Drawing.SystemColors.WindowText
		chkpostlimit.Location = New System.Drawing.Point(8, 238)
		chkpostlimit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkpostlimit.Name = "chkpostlimit"
		chkpostlimit.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkpostlimit.Size = New System.Drawing.Size(405, 17)
		chkpostlimit.TabIndex = 302
		chkpostlimit.Text = "For PostgreSQL, MySQL, MariaDB, Redshift and Snowflake add LIMIT x clause "
		chkpostlimit.UseVisualStyleBackColor = False
		'
		'chkfetch
		'
		chkfetch.AutoSize = True
		chkfetch.BackColor = System.Drawing.Color.White
		chkfetch.Cursor = System.Windows.Forms.Cursors.Default
		chkfetch.ForeColor = System.Drawing.SystemColors.WindowText
		chkfetch.Location = New System.Drawing.Point(8, 192)
		chkfetch.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkfetch.Name = "chkfetch"
		chkfetch.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkfetch.Size = New System.Drawing.Size(240, 17)
		chkfetch.TabIndex = 29
		chkfetch.Text = "For DB2, add FETCH FIRST x ROWS clause"
		chkfetch.UseVisualStyleBackColor = False
		'
		'chkferr
		'
		chkferr.AutoSize = True
		chkferr.BackColor = System.Drawing.Color.White
		chkferr.Cursor = System.Windows.Forms.Cursors.Default
		chkferr.ForeColor = System.Drawing.SystemColors.WindowText
		chkferr.Location = New System.Drawing.Point(8, 122)
		chkferr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkferr.Name = "chkferr"
		chkferr.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkferr.Size = New System.Drawing.Size(134, 17)
		chkferr.TabIndex = 28
		chkferr.Text = "Continue on fetch error"
		chkferr.UseVisualStyleBackColor = False
		'
		'chkrowcount
		'
		chkrowcount.AutoSize = True
		chkrowcount.BackColor = System.Drawing.Color.White
		chkrowcount.Cursor = System.Windows.Forms.Cursors.Default
		chkrowcount.ForeColor = System.Drawing.SystemColors.WindowText
		chkrowcount.Location = New System.Drawing.Point(8, 215)
		chkrowcount.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkrowcount.Name = "chkrowcount"
		chkrowcount.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkrowcount.Size = New System.Drawing.Size(273, 17)
		chkrowcount.TabIndex = 27
		chkrowcount.Text = "For Sybase and SQL Server use SET ROWCOUNT "
		chkrowcount.UseVisualStyleBackColor = False
		'
		'chkdefprep
		'
		chkdefprep.AutoSize = True
		chkdefprep.BackColor = System.Drawing.Color.White
		chkdefprep.Cursor = System.Windows.Forms.Cursors.Default
		chkdefprep.ForeColor = System.Drawing.SystemColors.WindowText
		chkdefprep.Location = New System.Drawing.Point(9, 335)
		chkdefprep.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkdefprep.Name = "chkdefprep"
		chkdefprep.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkdefprep.Size = New System.Drawing.Size(129, 17)
		chkdefprep.TabIndex = 26
		chkdefprep.Text = "Use Deferred Prepare"
		chkdefprep.UseVisualStyleBackColor = False
		'
		'txtdisc
		'
		txtdisc.AcceptsReturn = True
		txtdisc.BackColor = System.Drawing.Color.White
		txtdisc.Cursor = System.Windows.Forms.Cursors.IBeam
		txtdisc.ForeColor = System.Drawing.SystemColors.WindowText
		txtdisc.Location = New System.Drawing.Point(180, 29)
		txtdisc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		txtdisc.MaxLength = 0
		txtdisc.Name = "txtdisc"
		txtdisc.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtdisc.Size = New System.Drawing.Size(41, 20)
		txtdisc.TabIndex = 25
		'
		'chkautocommit
		'
		chkautocommit.AutoSize = True
		chkautocommit.BackColor = System.Drawing.Color.White
		chkautocommit.Cursor = System.Windows.Forms.Cursors.Default
		chkautocommit.ForeColor = System.Drawing.SystemColors.WindowText
		chkautocommit.Location = New System.Drawing.Point(8, 76)
		chkautocommit.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkautocommit.Name = "chkautocommit"
		chkautocommit.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkautocommit.Size = New System.Drawing.Size(85, 17)
		chkautocommit.TabIndex = 24
		chkautocommit.Text = "Auto Commit"
		chkautocommit.UseVisualStyleBackColor = False
		'
		'chklock
		'
		chklock.AutoSize = True
		chklock.BackColor = System.Drawing.Color.White
		chklock.Cursor = System.Windows.Forms.Cursors.Default
		chklock.ForeColor = System.Drawing.SystemColors.WindowText
		chklock.Location = New System.Drawing.Point(8, 7)
		chklock.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chklock.Name = "chklock"
		chklock.RightToLeft = System.Windows.Forms.RightToLeft.No
		chklock.Size = New System.Drawing.Size(117, 17)
		chklock.TabIndex = 22
		chklock.Text = "Uncommitted Read"
		chklock.UseVisualStyleBackColor = False
		'
		'_Label23_3
		'
		_Label23_3.AutoSize = True
		_Label23_3.BackColor = System.Drawing.Color.White
		_Label23_3.Cursor = System.Windows.Forms.Cursors.Default
		_Label23_3.ForeColor = System.Drawing.SystemColors.WindowText
		_Label23_3.Location = New System.Drawing.Point(229, 32)
		_Label23_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		_Label23_3.Name = "_Label23_3"
		_Label23_3.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label23_3.Size = New System.Drawing.Size(143, 13)
		_Label23_3.TabIndex = 322
		_Label23_3.Text = "minutes (0 for no disconnect)"
		'
		'_Label23_2
		'
		_Label23_2.AutoSize = True
		_Label23_2.BackColor = System.Drawing.Color.White
		_Label23_2.Cursor = System.Windows.Forms.Cursors.Default
		_Label23_2.ForeColor = System.Drawing.SystemColors.WindowText
		_Label23_2.Location = New System.Drawing.Point(5, 31)
		_Label23_2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		_Label23_2.Name = "_Label23_2"
		_Label23_2.RightToLeft = System.Windows.Forms.RightToLeft.No
		_Label23_2.Size = New System.Drawing.Size(153, 13)
		_Label23_2.TabIndex = 321
		_Label23_2.Text = "Disconnect if idle for more than"
		'
		'pict35
		'
		pict35.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		pict35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		pict35.Controls.Add(FramePlus26)
		pict35.Controls.Add(fpsafe)
		pict35.Controls.Add(FramePlus3)
		pict35.Controls.Add(FramePlus2)
		pict35.Controls.Add(FramePlus1)
		pict35.Cursor = System.Windows.Forms.Cursors.Default
		pict35.ForeColor = System.Drawing.SystemColors.ControlText
		pict35.Location = New System.Drawing.Point(6, 3)
		pict35.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		pict35.Name = "pict35"
		pict35.RightToLeft = System.Windows.Forms.RightToLeft.No
		pict35.Size = New System.Drawing.Size(498, 557)
		pict35.TabIndex = 57
		pict35.TabStop = True
		pict35.Tag = "sql"
		'
		'FramePlus26
		'
		FramePlus26.BackColor = System.Drawing.SystemColors.Control
		FramePlus26.Controls.Add(chkalwayssave)
		FramePlus26.Controls.Add(Label45)
		FramePlus26.Controls.Add(txtsqlrecent)
		FramePlus26.Controls.Add(chkshowsaved)
		FramePlus26.Controls.Add(chkautosave)
		FramePlus26.Controls.Add(chkdialog)
		FramePlus26.Controls.Add(chkquery)
		FramePlus26.ForeColor = System.Drawing.SystemColors.ControlText
		FramePlus26.Location = New System.Drawing.Point(16, 219)
		FramePlus26.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		FramePlus26.Name = "FramePlus26"
		FramePlus26.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		FramePlus26.RightToLeft = System.Windows.Forms.RightToLeft.No
		FramePlus26.Size = New System.Drawing.Size(451, 86)
		FramePlus26.TabIndex = 262
		FramePlus26.TabStop = False
		FramePlus26.Text = "Saving Queries"
		'
		'chkalwayssave
		'
		chkalwayssave.AutoSize = True
		chkalwayssave.Location = New System.Drawing.Point(256, 63)
		chkalwayssave.Name = "chkalwayssave"
		chkalwayssave.Size = New System.Drawing.Size(134, 17)
		chkalwayssave.TabIndex = 320
		chkalwayssave.Text = "Always prompt to Save"
		chkalwayssave.UseVisualStyleBackColor = True
		'
		'Label45
		'
		Label45.AutoSize = True
		Label45.Location = New System.Drawing.Point(54, 64)
		Label45.Name = "Label45"
		Label45.Size = New System.Drawing.Size(193, 13)
		Label45.TabIndex = 319
		Label45.Text = "Number of entries in Recent Queries list"
		'
		'txtsqlrecent
		'
		txtsqlrecent.AcceptsReturn = True
		txtsqlrecent.BackColor = System.Drawing.SystemColors.Window
		txtsqlrecent.Cursor = System.Windows.Forms.Cursors.IBeam
		txtsqlrecent.ForeColor = System.Drawing.SystemColors.WindowText
		txtsqlrecent.Location = New System.Drawing.Point(6, 61)
		txtsqlrecent.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		txtsqlrecent.MaxLength = 0
		txtsqlrecent.Name = "txtsqlrecent"
		txtsqlrecent.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtsqlrecent.Size = New System.Drawing.Size(41, 20)
		txtsqlrecent.TabIndex = 318
		txtsqlrecent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'chkshowsaved
		'
		chkshowsaved.AutoSize = True
		chkshowsaved.BackColor = System.Drawing.SystemColors.Control
		chkshowsaved.Cursor = System.Windows.Forms.Cursors.Default
		chkshowsaved.ForeColor = System.Drawing.SystemColors.ControlText
		chkshowsaved.Location = New System.Drawing.Point(254, 38)
		chkshowsaved.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkshowsaved.Name = "chkshowsaved"
		chkshowsaved.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkshowsaved.Size = New System.Drawing.Size(132, 17)
		chkshowsaved.TabIndex = 266
		chkshowsaved.Text = "Show Saved message"
		chkshowsaved.UseVisualStyleBackColor = True
		'
		'chkautosave
		'
		chkautosave.AutoSize = True
		chkautosave.BackColor = System.Drawing.SystemColors.Control
		chkautosave.Cursor = System.Windows.Forms.Cursors.Default
		chkautosave.ForeColor = System.Drawing.SystemColors.ControlText
		chkautosave.Location = New System.Drawing.Point(254, 15)
		chkautosave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkautosave.Name = "chkautosave"
		chkautosave.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkautosave.Size = New System.Drawing.Size(71, 17)
		chkautosave.TabIndex = 265
		chkautosave.Text = "Autosave"
		chkautosave.UseVisualStyleBackColor = True
		'
		'chkdialog
		'
		chkdialog.AutoSize = True
		chkdialog.BackColor = System.Drawing.SystemColors.Control
		chkdialog.Cursor = System.Windows.Forms.Cursors.Default
		chkdialog.ForeColor = System.Drawing.SystemColors.ControlText
		chkdialog.Location = New System.Drawing.Point(8, 38)
		chkdialog.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkdialog.Name = "chkdialog"
		chkdialog.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkdialog.Size = New System.Drawing.Size(222, 17)
		chkdialog.TabIndex = 264
		chkdialog.Text = "Use standard Windows open/save dialog"
		chkdialog.UseVisualStyleBackColor = True
		'
		'chkquery
		'
		chkquery.AutoSize = True
		chkquery.BackColor = System.Drawing.SystemColors.Control
		chkquery.Cursor = System.Windows.Forms.Cursors.Default
		chkquery.ForeColor = System.Drawing.SystemColors.ControlText
		chkquery.Location = New System.Drawing.Point(8, 18)
		chkquery.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkquery.Name = "chkquery"
		chkquery.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkquery.Size = New System.Drawing.Size(130, 17)
		chkquery.TabIndex = 263
		chkquery.Text = "Prompt to Save Query"
		chkquery.UseVisualStyleBackColor = True
		'
		'fpsafe
		'
		fpsafe.BackColor = System.Drawing.SystemColors.Control
		fpsafe.Controls.Add(chksafer)
		fpsafe.Controls.Add(chksafe)
		fpsafe.Controls.Add(_optsafeo_0)
		fpsafe.Controls.Add(_optsafeo_1)
		fpsafe.Controls.Add(txtsafe)
		fpsafe.Controls.Add(Label12)
		fpsafe.Controls.Add(Label11)
		fpsafe.ForeColor = System.Drawing.SystemColors.ControlText
		fpsafe.Location = New System.Drawing.Point(14, 132)
		fpsafe.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		fpsafe.Name = "fpsafe"
		fpsafe.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		fpsafe.RightToLeft = System.Windows.Forms.RightToLeft.No
		fpsafe.Size = New System.Drawing.Size(451, 81)
		fpsafe.TabIndex = 117
		fpsafe.TabStop = False
		fpsafe.Text = "Safe Update Mode"
		'
		'chksafer
		'
		chksafer.AutoSize = True
		chksafer.BackColor = System.Drawing.SystemColors.Control
		chksafer.Cursor = System.Windows.Forms.Cursors.Default
		chksafer.ForeColor = System.Drawing.SystemColors.ControlText
		chksafer.Location = New System.Drawing.Point(238, 16)
		chksafer.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chksafer.Name = "chksafer"
		chksafer.RightToLeft = System.Windows.Forms.RightToLeft.No
		chksafer.Size = New System.Drawing.Size(164, 17)
		chksafer.TabIndex = 317
		chksafer.Text = "Remember between sessions"
		chksafer.UseVisualStyleBackColor = True
		'
		'chksafe
		'
		chksafe.AutoSize = True
		chksafe.BackColor = System.Drawing.SystemColors.Control
		chksafe.Cursor = System.Windows.Forms.Cursors.Default
		chksafe.ForeColor = System.Drawing.SystemColors.ControlText
		chksafe.Location = New System.Drawing.Point(8, 19)
		chksafe.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chksafe.Name = "chksafe"
		chksafe.RightToLeft = System.Windows.Forms.RightToLeft.No
		chksafe.Size = New System.Drawing.Size(116, 17)
		chksafe.TabIndex = 316
		chksafe.Text = "Safe Update Mode"
		chksafe.UseVisualStyleBackColor = True
		'
		'_optsafeo_0
		'
		_optsafeo_0.AutoSize = True
		_optsafeo_0.BackColor = System.Drawing.SystemColors.Control
		_optsafeo_0.Cursor = System.Windows.Forms.Cursors.Default
		_optsafeo_0.ForeColor = System.Drawing.SystemColors.ControlText
		_optsafeo_0.Location = New System.Drawing.Point(238, 57)
		_optsafeo_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		_optsafeo_0.Name = "_optsafeo_0"
		_optsafeo_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optsafeo_0.Size = New System.Drawing.Size(105, 17)
		_optsafeo_0.TabIndex = 122
		_optsafeo_0.TabStop = True
		_optsafeo_0.Text = "Prompt for action"
		_optsafeo_0.UseVisualStyleBackColor = True
		'
		'_optsafeo_1
		'
		_optsafeo_1.AutoSize = True
		_optsafeo_1.BackColor = System.Drawing.SystemColors.Control
		_optsafeo_1.Cursor = System.Windows.Forms.Cursors.Default
		_optsafeo_1.ForeColor = System.Drawing.SystemColors.ControlText
		_optsafeo_1.Location = New System.Drawing.Point(238, 39)
		_optsafeo_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		_optsafeo_1.Name = "_optsafeo_1"
		_optsafeo_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_optsafeo_1.Size = New System.Drawing.Size(106, 17)
		_optsafeo_1.TabIndex = 121
		_optsafeo_1.TabStop = True
		_optsafeo_1.Text = "Rollback change"
		_optsafeo_1.UseVisualStyleBackColor = True
		'
		'txtsafe
		'
		txtsafe.AcceptsReturn = True
		txtsafe.BackColor = System.Drawing.SystemColors.Window
		txtsafe.Cursor = System.Windows.Forms.Cursors.IBeam
		txtsafe.ForeColor = System.Drawing.SystemColors.WindowText
		txtsafe.Location = New System.Drawing.Point(101, 45)
		txtsafe.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		txtsafe.MaxLength = 0
		txtsafe.Name = "txtsafe"
		txtsafe.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtsafe.Size = New System.Drawing.Size(41, 20)
		txtsafe.TabIndex = 119
		txtsafe.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
		'
		'Label12
		'
		Label12.AutoSize = True
		Label12.BackColor = System.Drawing.SystemColors.Control
		Label12.Cursor = System.Windows.Forms.Cursors.Default
		Label12.ForeColor = System.Drawing.SystemColors.ControlText
		Label12.Location = New System.Drawing.Point(148, 47)
		Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Label12.Name = "Label12"
		Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label12.Size = New System.Drawing.Size(74, 13)
		Label12.TabIndex = 120
		Label12.Text = "rows changed"
		'
		'Label11
		'
		Label11.AutoSize = True
		Label11.BackColor = System.Drawing.SystemColors.Control
		Label11.Cursor = System.Windows.Forms.Cursors.Default
		Label11.ForeColor = System.Drawing.SystemColors.ControlText
		Label11.Location = New System.Drawing.Point(8, 47)
		Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Label11.Name = "Label11"
		Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label11.Size = New System.Drawing.Size(86, 13)
		Label11.TabIndex = 118
		Label11.Text = "When more than"
		'
		'FramePlus3
		'
		FramePlus3.BackColor = System.Drawing.SystemColors.Control
		FramePlus3.Controls.Add(chkdefaultsql)
		FramePlus3.Controls.Add(chkparsesql)
		FramePlus3.Controls.Add(chkcomm2)
		FramePlus3.Controls.Add(chksqlerr)
		FramePlus3.Controls.Add(chkdisplaybutt)
		FramePlus3.Controls.Add(chkcomm)
		FramePlus3.Controls.Add(chktran)
		FramePlus3.Controls.Add(_chkmorerows_0)
		FramePlus3.ForeColor = System.Drawing.SystemColors.ControlText
		FramePlus3.Location = New System.Drawing.Point(16, 400)
		FramePlus3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		FramePlus3.Name = "FramePlus3"
		FramePlus3.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		FramePlus3.RightToLeft = System.Windows.Forms.RightToLeft.No
		FramePlus3.Size = New System.Drawing.Size(451, 150)
		FramePlus3.TabIndex = 127
		FramePlus3.TabStop = False
		FramePlus3.Text = "Misc"
		'
		'chkdefaultsql
		'
		chkdefaultsql.AutoSize = True
		chkdefaultsql.Location = New System.Drawing.Point(16, 125)
		chkdefaultsql.Name = "chkdefaultsql"
		chkdefaultsql.Size = New System.Drawing.Size(199, 17)
		chkdefaultsql.TabIndex = 308
		chkdefaultsql.Text = "Include full column list in default SQL"
		chkdefaultsql.UseVisualStyleBackColor = True
		'
		'chkparsesql
		'
		chkparsesql.AutoSize = True
		chkparsesql.Location = New System.Drawing.Point(16, 79)
		chkparsesql.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkparsesql.Name = "chkparsesql"
		chkparsesql.Size = New System.Drawing.Size(174, 17)
		chkparsesql.TabIndex = 307
		chkparsesql.Text = "Parse SQL when query opened"
		chkparsesql.UseVisualStyleBackColor = True
		'
		'chkcomm2
		'
		chkcomm2.AutoSize = True
		chkcomm2.Enabled = False
		chkcomm2.Location = New System.Drawing.Point(254, 35)
		chkcomm2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkcomm2.Name = "chkcomm2"
		chkcomm2.Size = New System.Drawing.Size(200, 17)
		chkcomm2.TabIndex = 306
		chkcomm2.Text = "Retain comments before start of SQL"
		chkcomm2.UseVisualStyleBackColor = True
		'
		'chksqlerr
		'
		chksqlerr.AutoSize = True
		chksqlerr.BackColor = System.Drawing.SystemColors.Control
		chksqlerr.Cursor = System.Windows.Forms.Cursors.Default
		chksqlerr.ForeColor = System.Drawing.SystemColors.ControlText
		chksqlerr.Location = New System.Drawing.Point(254, 58)
		chksqlerr.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chksqlerr.Name = "chksqlerr"
		chksqlerr.RightToLeft = System.Windows.Forms.RightToLeft.No
		chksqlerr.Size = New System.Drawing.Size(180, 17)
		chksqlerr.TabIndex = 305
		chksqlerr.Text = "Show popup box when SQL fails"
		chksqlerr.UseVisualStyleBackColor = True
		'
		'chkdisplaybutt
		'
		chkdisplaybutt.AutoSize = True
		chkdisplaybutt.BackColor = System.Drawing.SystemColors.Control
		chkdisplaybutt.Cursor = System.Windows.Forms.Cursors.Default
		chkdisplaybutt.ForeColor = System.Drawing.SystemColors.ControlText
		chkdisplaybutt.Location = New System.Drawing.Point(16, 102)
		chkdisplaybutt.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkdisplaybutt.Name = "chkdisplaybutt"
		chkdisplaybutt.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkdisplaybutt.Size = New System.Drawing.Size(275, 17)
		chkdisplaybutt.TabIndex = 304
		chkdisplaybutt.Text = "Show ""Copy to Data Display window"" button on tabs"
		chkdisplaybutt.UseVisualStyleBackColor = True
		'
		'chkcomm
		'
		chkcomm.AutoSize = True
		chkcomm.BackColor = System.Drawing.SystemColors.Control
		chkcomm.Cursor = System.Windows.Forms.Cursors.Default
		chkcomm.ForeColor = System.Drawing.SystemColors.ControlText
		chkcomm.Location = New System.Drawing.Point(16, 59)
		chkcomm.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkcomm.Name = "chkcomm"
		chkcomm.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkcomm.Size = New System.Drawing.Size(164, 17)
		chkcomm.TabIndex = 303
		chkcomm.Text = "Remove comments from SQL"
		chkcomm.UseVisualStyleBackColor = True
		'
		'chktran
		'
		chktran.AutoSize = True
		chktran.BackColor = System.Drawing.SystemColors.Control
		chktran.Cursor = System.Windows.Forms.Cursors.Default
		chktran.ForeColor = System.Drawing.SystemColors.ControlText
		chktran.Location = New System.Drawing.Point(16, 39)
		chktran.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chktran.Name = "chktran"
		chktran.RightToLeft = System.Windows.Forms.RightToLeft.No
		chktran.Size = New System.Drawing.Size(183, 17)
		chktran.TabIndex = 130
		chktran.Text = "Prompt when in transaction mode"
		chktran.UseVisualStyleBackColor = True
		'
		'_chkmorerows_0
		'
		_chkmorerows_0.AutoSize = True
		_chkmorerows_0.BackColor = System.Drawing.SystemColors.Control
		_chkmorerows_0.Cursor = System.Windows.Forms.Cursors.Default
		_chkmorerows_0.ForeColor = System.Drawing.SystemColors.ControlText
		_chkmorerows_0.Location = New System.Drawing.Point(16, 19)
		_chkmorerows_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		_chkmorerows_0.Name = "_chkmorerows_0"
		_chkmorerows_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkmorerows_0.Size = New System.Drawing.Size(235, 17)
		_chkmorerows_0.TabIndex = 128
		_chkmorerows_0.Text = "Enable ""Get more rows"" and Pause features"
		_chkmorerows_0.UseVisualStyleBackColor = True
		'
		'FramePlus2
		'
		FramePlus2.BackColor = System.Drawing.SystemColors.Control
		FramePlus2.Controls.Add(Label55)
		FramePlus2.Controls.Add(chkmultb)
		FramePlus2.Controls.Add(_chkmult_0)
		FramePlus2.Controls.Add(_chkmult_1)
		FramePlus2.ForeColor = System.Drawing.SystemColors.ControlText
		FramePlus2.Location = New System.Drawing.Point(16, 311)
		FramePlus2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		FramePlus2.Name = "FramePlus2"
		FramePlus2.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		FramePlus2.RightToLeft = System.Windows.Forms.RightToLeft.No
		FramePlus2.Size = New System.Drawing.Size(451, 83)
		FramePlus2.TabIndex = 123
		FramePlus2.TabStop = False
		FramePlus2.Text = "Multiple Result Sets"
		'
		'Label55
		'
		Label55.AutoSize = True
		Label55.BackColor = System.Drawing.Color.Transparent
		Label55.ForeColor = System.Drawing.Color.Blue
		Label55.Location = New System.Drawing.Point(13, 61)
		Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Label55.Name = "Label55"
		Label55.Size = New System.Drawing.Size(423, 13)
		Label55.TabIndex = 127
		Label55.Text = "These options will be ignored if Display Options > ""Use Correct Data Types.."" i" &
	"s selected"
		'
		'chkmultb
		'
		chkmultb.AutoSize = True
		chkmultb.BackColor = System.Drawing.SystemColors.Control
		chkmultb.Cursor = System.Windows.Forms.Cursors.Default
		chkmultb.ForeColor = System.Drawing.SystemColors.ControlText
		chkmultb.Location = New System.Drawing.Point(248, 18)
		chkmultb.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		chkmultb.Name = "chkmultb"
		chkmultb.RightToLeft = System.Windows.Forms.RightToLeft.No
		chkmultb.Size = New System.Drawing.Size(195, 17)
		chkmultb.TabIndex = 126
		chkmultb.Text = "Include a blank line between results"
		chkmultb.UseVisualStyleBackColor = True
		'
		'_chkmult_0
		'
		_chkmult_0.AutoSize = True
		_chkmult_0.BackColor = System.Drawing.SystemColors.Control
		_chkmult_0.Cursor = System.Windows.Forms.Cursors.Default
		_chkmult_0.ForeColor = System.Drawing.SystemColors.ControlText
		_chkmult_0.Location = New System.Drawing.Point(16, 17)
		_chkmult_0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		_chkmult_0.Name = "_chkmult_0"
		_chkmult_0.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkmult_0.Size = New System.Drawing.Size(226, 17)
		_chkmult_0.TabIndex = 125
		_chkmult_0.Text = "Display multiple result-sets in same window"
		_chkmult_0.UseVisualStyleBackColor = True
		'
		'_chkmult_1
		'
		_chkmult_1.AutoSize = True
		_chkmult_1.BackColor = System.Drawing.SystemColors.Control
		_chkmult_1.Cursor = System.Windows.Forms.Cursors.Default
		_chkmult_1.ForeColor = System.Drawing.SystemColors.ControlText
		_chkmult_1.Location = New System.Drawing.Point(16, 38)
		_chkmult_1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		_chkmult_1.Name = "_chkmult_1"
		_chkmult_1.RightToLeft = System.Windows.Forms.RightToLeft.No
		_chkmult_1.Size = New System.Drawing.Size(213, 17)
		_chkmult_1.TabIndex = 124
		_chkmult_1.Text = "Display multiple queries in same window"
		_chkmult_1.UseVisualStyleBackColor = True
		'
		'FramePlus1
		'
		FramePlus1.BackColor = System.Drawing.SystemColors.Control
		FramePlus1.Controls.Add(cmbdelim)
		FramePlus1.Controls.Add(lbldelim)
		FramePlus1.Controls.Add(Label14)
		FramePlus1.ForeColor = System.Drawing.SystemColors.ControlText
		FramePlus1.Location = New System.Drawing.Point(16, 7)
		FramePlus1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		FramePlus1.Name = "FramePlus1"
		FramePlus1.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
		FramePlus1.RightToLeft = System.Windows.Forms.RightToLeft.No
		FramePlus1.Size = New System.Drawing.Size(449, 119)
		FramePlus1.TabIndex = 115
		FramePlus1.TabStop = False
		FramePlus1.Text = "Statement Delimiter"
		'
		'cmbdelim
		'
		cmbdelim.BackColor = System.Drawing.SystemColors.Window
		cmbdelim.Cursor = System.Windows.Forms.Cursors.Default
		cmbdelim.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
		cmbdelim.ForeColor = System.Drawing.SystemColors.WindowText
		cmbdelim.Location = New System.Drawing.Point(16, 16)
		cmbdelim.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		cmbdelim.Name = "cmbdelim"
		cmbdelim.RightToLeft = System.Windows.Forms.RightToLeft.No
		cmbdelim.Size = New System.Drawing.Size(105, 102)
		cmbdelim.TabIndex = 116
		'
		'lbldelim
		'
		lbldelim.BackColor = System.Drawing.SystemColors.Control
		lbldelim.Cursor = System.Windows.Forms.Cursors.Default
		lbldelim.ForeColor = System.Drawing.SystemColors.ControlText
		lbldelim.Location = New System.Drawing.Point(136, 47)
		lbldelim.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		lbldelim.Name = "lbldelim"
		lbldelim.RightToLeft = System.Windows.Forms.RightToLeft.No
		lbldelim.Size = New System.Drawing.Size(315, 48)
		lbldelim.TabIndex = 259
		'
		'Label14
		'
		Label14.BackColor = System.Drawing.SystemColors.Control
		Label14.Cursor = System.Windows.Forms.Cursors.Default
		Label14.ForeColor = System.Drawing.SystemColors.ControlText
		Label14.Location = New System.Drawing.Point(136, 16)
		Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Label14.Name = "Label14"
		Label14.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label14.Size = New System.Drawing.Size(248, 32)
		Label14.TabIndex = 258
		Label14.Text = "Select a Statement Delimiter from this list, or enter a value."
		'
		'pict33
		'
		pict33.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		pict33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		pict33.Controls.Add(btngotojob)
		pict33.Controls.Add(comdefdir8)
		pict33.Controls.Add(comdirc8)
		pict33.Controls.Add(txtjobdir)
		pict33.Controls.Add(lbljob1)
		pict33.Controls.Add(btngoshared)
		pict33.Controls.Add(comdirc7)
		pict33.Controls.Add(txtshareddir)
		pict33.Controls.Add(Label101)
		pict33.Controls.Add(comdefdir6)
		pict33.Controls.Add(comdirc6)
		pict33.Controls.Add(txtcachedir)
		pict33.Controls.Add(lblcachedir)
		pict33.Controls.Add(Label89)
		pict33.Controls.Add(btngotostyle)
		pict33.Controls.Add(comdefdir5)
		pict33.Controls.Add(comdirc5)
		pict33.Controls.Add(txtstyledir)
		pict33.Controls.Add(Label88)
		pict33.Controls.Add(btngotolayout)
		pict33.Controls.Add(comdefdir4)
		pict33.Controls.Add(comdirc4)
		pict33.Controls.Add(txtlayoutdir)
		pict33.Controls.Add(Label85)
		pict33.Controls.Add(Label86)
		pict33.Controls.Add(btngohist)
		pict33.Controls.Add(btngosaved)
		pict33.Controls.Add(btngodef)
		pict33.Controls.Add(comdefdir3)
		pict33.Controls.Add(comdirc3)
		pict33.Controls.Add(txthistdir)
		pict33.Controls.Add(comdefdir2)
		pict33.Controls.Add(comdefdir1)
		pict33.Controls.Add(comdirc2)
		pict33.Controls.Add(comdirc1)
		pict33.Controls.Add(comdefdir0)
		pict33.Controls.Add(comdirc0)
		pict33.Controls.Add(txtquerydir)
		pict33.Controls.Add(txtcfgdir)
		pict33.Controls.Add(txtdefdir)
		pict33.Controls.Add(_Label2_1)
		pict33.Controls.Add(_Label2_0)
		pict33.Controls.Add(Label1)
		pict33.Controls.Add(Label7)
		pict33.Controls.Add(Label13)
		pict33.Cursor = System.Windows.Forms.Cursors.Default
		pict33.ForeColor = System.Drawing.SystemColors.ControlText
		pict33.Location = New System.Drawing.Point(5, 3)
		pict33.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		pict33.Name = "pict33"
		pict33.RightToLeft = System.Windows.Forms.RightToLeft.No
		pict33.Size = New System.Drawing.Size(568, 549)
		pict33.TabIndex = 46
		pict33.TabStop = True
		pict33.Tag = "loc"
		'
		'btngotojob
		'
		btngotojob.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		btngotojob.Location = New System.Drawing.Point(506, 504)
		btngotojob.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		btngotojob.Name = "btngotojob"
		btngotojob.Size = New System.Drawing.Size(49, 25)
		btngotojob.TabIndex = 323
		btngotojob.Text = "Go to"
		btngotojob.UseVisualStyleBackColor = True
		btngotojob.Visible = False
		'
		'comdefdir8
		'
		comdefdir8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdefdir8.BackColor = System.Drawing.SystemColors.Control
		comdefdir8.Cursor = System.Windows.Forms.Cursors.Default
		comdefdir8.ForeColor = System.Drawing.SystemColors.ControlText
		comdefdir8.Location = New System.Drawing.Point(454, 504)
		comdefdir8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdefdir8.Name = "comdefdir8"
		comdefdir8.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdefdir8.Size = New System.Drawing.Size(50, 25)
		comdefdir8.TabIndex = 322
		comdefdir8.Text = "Default"
		comdefdir8.UseVisualStyleBackColor = True
		comdefdir8.Visible = False
		'
		'comdirc8
		'
		comdirc8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdirc8.BackColor = System.Drawing.SystemColors.Control
		comdirc8.Cursor = System.Windows.Forms.Cursors.Default
		comdirc8.ForeColor = System.Drawing.SystemColors.ControlText
		comdirc8.Location = New System.Drawing.Point(386, 504)
		comdirc8.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdirc8.Name = "comdirc8"
		comdirc8.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdirc8.Size = New System.Drawing.Size(60, 25)
		comdirc8.TabIndex = 321
		comdirc8.Text = "Change"
		comdirc8.UseVisualStyleBackColor = True
		comdirc8.Visible = False
		'
		'txtjobdir
		'
		txtjobdir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		txtjobdir.Location = New System.Drawing.Point(8, 507)
		txtjobdir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		txtjobdir.Name = "txtjobdir"
		txtjobdir.Size = New System.Drawing.Size(372, 20)
		txtjobdir.TabIndex = 320
		'
		'lbljob1
		'
		lbljob1.AutoSize = True
		lbljob1.BackColor = System.Drawing.Color.White
		lbljob1.ForeColor = System.Drawing.Color.Blue
		lbljob1.Location = New System.Drawing.Point(8, 491)
		lbljob1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		lbljob1.Name = "lbljob1"
		lbljob1.Size = New System.Drawing.Size(116, 13)
		lbljob1.TabIndex = 319
		lbljob1.Text = "Location of Batch Jobs"
		lbljob1.Visible = False
		'
		'btngoshared
		'
		btngoshared.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		btngoshared.Location = New System.Drawing.Point(506, 188)
		btngoshared.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		btngoshared.Name = "btngoshared"
		btngoshared.Size = New System.Drawing.Size(49, 25)
		btngoshared.TabIndex = 318
		btngoshared.Text = "Go to"
		btngoshared.UseVisualStyleBackColor = True
		'
		'comdirc7
		'
		comdirc7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdirc7.BackColor = System.Drawing.SystemColors.Control
		comdirc7.Cursor = System.Windows.Forms.Cursors.Default
		comdirc7.ForeColor = System.Drawing.SystemColors.ControlText
		comdirc7.Location = New System.Drawing.Point(386, 188)
		comdirc7.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdirc7.Name = "comdirc7"
		comdirc7.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdirc7.Size = New System.Drawing.Size(60, 25)
		comdirc7.TabIndex = 316
		comdirc7.Text = "Change"
		comdirc7.UseVisualStyleBackColor = True
		'
		'txtshareddir
		'
		txtshareddir.AcceptsReturn = True
		txtshareddir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		txtshareddir.BackColor = System.Drawing.SystemColors.Window
		txtshareddir.Cursor = System.Windows.Forms.Cursors.IBeam
		txtshareddir.ForeColor = System.Drawing.SystemColors.WindowText
		txtshareddir.Location = New System.Drawing.Point(11, 188)
		txtshareddir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		txtshareddir.MaxLength = 0
		txtshareddir.Name = "txtshareddir"
		txtshareddir.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtshareddir.Size = New System.Drawing.Size(372, 20)
		txtshareddir.TabIndex = 315
		'
		'Label101
		'
		Label101.BackColor = System.Drawing.Color.White
		Label101.Cursor = System.Windows.Forms.Cursors.Default
		Label101.ForeColor = System.Drawing.Color.Blue
		Label101.Location = New System.Drawing.Point(11, 169)
		Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Label101.Name = "Label101"
		Label101.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label101.Size = New System.Drawing.Size(244, 16)
		Label101.TabIndex = 314
		Label101.Text = "Location of Shared Queries "
		'
		'comdefdir6
		'
		comdefdir6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdefdir6.BackColor = System.Drawing.SystemColors.Control
		comdefdir6.Cursor = System.Windows.Forms.Cursors.Default
		comdefdir6.ForeColor = System.Drawing.SystemColors.ControlText
		comdefdir6.Location = New System.Drawing.Point(452, 452)
		comdefdir6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdefdir6.Name = "comdefdir6"
		comdefdir6.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdefdir6.Size = New System.Drawing.Size(50, 25)
		comdefdir6.TabIndex = 313
		comdefdir6.Text = "Default"
		comdefdir6.UseVisualStyleBackColor = True
		'
		'comdirc6
		'
		comdirc6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdirc6.BackColor = System.Drawing.SystemColors.Control
		comdirc6.Cursor = System.Windows.Forms.Cursors.Default
		comdirc6.ForeColor = System.Drawing.SystemColors.ControlText
		comdirc6.Location = New System.Drawing.Point(386, 452)
		comdirc6.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdirc6.Name = "comdirc6"
		comdirc6.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdirc6.Size = New System.Drawing.Size(60, 25)
		comdirc6.TabIndex = 312
		comdirc6.Text = "Change"
		comdirc6.UseVisualStyleBackColor = True
		'
		'txtcachedir
		'
		txtcachedir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		txtcachedir.Location = New System.Drawing.Point(8, 452)
		txtcachedir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		txtcachedir.Name = "txtcachedir"
		txtcachedir.Size = New System.Drawing.Size(372, 20)
		txtcachedir.TabIndex = 310
		'
		'lblcachedir
		'
		lblcachedir.AutoSize = True
		lblcachedir.BackColor = System.Drawing.Color.White
		lblcachedir.ForeColor = System.Drawing.Color.Blue
		lblcachedir.Location = New System.Drawing.Point(8, 438)
		lblcachedir.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		lblcachedir.Name = "lblcachedir"
		lblcachedir.Size = New System.Drawing.Size(275, 13)
		lblcachedir.TabIndex = 309
		lblcachedir.Text = "Directory for Disk Cache (see Database Explorer options)"
		'
		'Label89
		'
		Label89.AutoSize = True
		Label89.BackColor = System.Drawing.Color.White
		Label89.Cursor = System.Windows.Forms.Cursors.Default
		Label89.ForeColor = System.Drawing.SystemColors.ControlText
		Label89.Location = New System.Drawing.Point(11, 407)
		Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Label89.Name = "Label89"
		Label89.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label89.Size = New System.Drawing.Size(216, 13)
		Label89.TabIndex = 308
		Label89.Text = "A blank value means the AQT style directory"
		'
		'btngotostyle
		'
		btngotostyle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		btngotostyle.Location = New System.Drawing.Point(506, 385)
		btngotostyle.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		btngotostyle.Name = "btngotostyle"
		btngotostyle.Size = New System.Drawing.Size(49, 25)
		btngotostyle.TabIndex = 307
		btngotostyle.Text = "Go to"
		btngotostyle.UseVisualStyleBackColor = True
		'
		'comdefdir5
		'
		comdefdir5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdefdir5.BackColor = System.Drawing.SystemColors.Control
		comdefdir5.Cursor = System.Windows.Forms.Cursors.Default
		comdefdir5.ForeColor = System.Drawing.SystemColors.ControlText
		comdefdir5.Location = New System.Drawing.Point(452, 385)
		comdefdir5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdefdir5.Name = "comdefdir5"
		comdefdir5.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdefdir5.Size = New System.Drawing.Size(50, 25)
		comdefdir5.TabIndex = 306
		comdefdir5.Text = "Default"
		comdefdir5.UseVisualStyleBackColor = True
		'
		'comdirc5
		'
		comdirc5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdirc5.BackColor = System.Drawing.SystemColors.Control
		comdirc5.Cursor = System.Windows.Forms.Cursors.Default
		comdirc5.ForeColor = System.Drawing.SystemColors.ControlText
		comdirc5.Location = New System.Drawing.Point(386, 383)
		comdirc5.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdirc5.Name = "comdirc5"
		comdirc5.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdirc5.Size = New System.Drawing.Size(60, 25)
		comdirc5.TabIndex = 305
		comdirc5.Text = "Change"
		comdirc5.UseVisualStyleBackColor = True
		'
		'txtstyledir
		'
		txtstyledir.AcceptsReturn = True
		txtstyledir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		txtstyledir.BackColor = System.Drawing.SystemColors.Window
		txtstyledir.Cursor = System.Windows.Forms.Cursors.IBeam
		txtstyledir.ForeColor = System.Drawing.SystemColors.WindowText
		txtstyledir.Location = New System.Drawing.Point(8, 385)
		txtstyledir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		txtstyledir.MaxLength = 0
		txtstyledir.Name = "txtstyledir"
		txtstyledir.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtstyledir.Size = New System.Drawing.Size(372, 20)
		txtstyledir.TabIndex = 304
		'
		'Label88
		'
		Label88.BackColor = System.Drawing.Color.White
		Label88.Cursor = System.Windows.Forms.Cursors.Default
		Label88.ForeColor = System.Drawing.Color.Blue
		Label88.Location = New System.Drawing.Point(8, 365)
		Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Label88.Name = "Label88"
		Label88.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label88.Size = New System.Drawing.Size(221, 16)
		Label88.TabIndex = 303
		Label88.Text = "Location of Report Styles"
		'
		'btngotolayout
		'
		btngotolayout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		btngotolayout.Location = New System.Drawing.Point(506, 310)
		btngotolayout.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		btngotolayout.Name = "btngotolayout"
		btngotolayout.Size = New System.Drawing.Size(49, 25)
		btngotolayout.TabIndex = 302
		btngotolayout.Text = "Go to"
		btngotolayout.UseVisualStyleBackColor = True
		'
		'comdefdir4
		'
		comdefdir4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdefdir4.BackColor = System.Drawing.SystemColors.Control
		comdefdir4.Cursor = System.Windows.Forms.Cursors.Default
		comdefdir4.ForeColor = System.Drawing.SystemColors.ControlText
		comdefdir4.Location = New System.Drawing.Point(452, 310)
		comdefdir4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdefdir4.Name = "comdefdir4"
		comdefdir4.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdefdir4.Size = New System.Drawing.Size(50, 25)
		comdefdir4.TabIndex = 301
		comdefdir4.Text = "Default"
		comdefdir4.UseVisualStyleBackColor = True
		'
		'comdirc4
		'
		comdirc4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdirc4.BackColor = System.Drawing.SystemColors.Control
		comdirc4.Cursor = System.Windows.Forms.Cursors.Default
		comdirc4.ForeColor = System.Drawing.SystemColors.ControlText
		comdirc4.Location = New System.Drawing.Point(386, 310)
		comdirc4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdirc4.Name = "comdirc4"
		comdirc4.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdirc4.Size = New System.Drawing.Size(60, 25)
		comdirc4.TabIndex = 300
		comdirc4.Text = "Change"
		comdirc4.UseVisualStyleBackColor = True
		'
		'txtlayoutdir
		'
		txtlayoutdir.AcceptsReturn = True
		txtlayoutdir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		txtlayoutdir.BackColor = System.Drawing.SystemColors.Window
		txtlayoutdir.Cursor = System.Windows.Forms.Cursors.IBeam
		txtlayoutdir.ForeColor = System.Drawing.SystemColors.WindowText
		txtlayoutdir.Location = New System.Drawing.Point(7, 312)
		txtlayoutdir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		txtlayoutdir.MaxLength = 0
		txtlayoutdir.Name = "txtlayoutdir"
		txtlayoutdir.RightToLeft = System.Windows.Forms.RightToLeft.No
		txtlayoutdir.Size = New System.Drawing.Size(372, 20)
		txtlayoutdir.TabIndex = 299
		'
		'Label85
		'
		Label85.BackColor = System.Drawing.Color.White
		Label85.Cursor = System.Windows.Forms.Cursors.Default
		Label85.ForeColor = System.Drawing.Color.Blue
		Label85.Location = New System.Drawing.Point(8, 294)
		Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Label85.Name = "Label85"
		Label85.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label85.Size = New System.Drawing.Size(221, 16)
		Label85.TabIndex = 298
		Label85.Text = "Location of Layout Files"
		'
		'Label86
		'
		Label86.AutoSize = True
		Label86.BackColor = System.Drawing.Color.Transparent
		Label86.Cursor = System.Windows.Forms.Cursors.Default
		Label86.ForeColor = System.Drawing.SystemColors.ControlText
		Label86.Location = New System.Drawing.Point(11, 334)
		Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
		Label86.Name = "Label86"
		Label86.RightToLeft = System.Windows.Forms.RightToLeft.No
		Label86.Size = New System.Drawing.Size(208, 13)
		Label86.TabIndex = 297
		Label86.Text = "A blank value means the Queries Directory"
		'
		'btngohist
		'
		btngohist.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		btngohist.Location = New System.Drawing.Point(506, 240)
		btngohist.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		btngohist.Name = "btngohist"
		btngohist.Size = New System.Drawing.Size(49, 25)
		btngohist.TabIndex = 296
		btngohist.Text = "Go to"
		btngohist.UseVisualStyleBackColor = True
		'
		'btngosaved
		'
		btngosaved.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		btngosaved.Location = New System.Drawing.Point(506, 130)
		btngosaved.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		btngosaved.Name = "btngosaved"
		btngosaved.Size = New System.Drawing.Size(49, 25)
		btngosaved.TabIndex = 295
		btngosaved.Text = "Go to"
		btngosaved.UseVisualStyleBackColor = True
		'
		'btngodef
		'
		btngodef.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		btngodef.Location = New System.Drawing.Point(506, 23)
		btngodef.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		btngodef.Name = "btngodef"
		btngodef.Size = New System.Drawing.Size(49, 25)
		btngodef.TabIndex = 294
		btngodef.Text = "Go to"
		btngodef.UseVisualStyleBackColor = True
		'
		'comdefdir3
		'
		comdefdir3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdefdir3.BackColor = System.Drawing.SystemColors.Control
		comdefdir3.Cursor = System.Windows.Forms.Cursors.Default
		comdefdir3.ForeColor = System.Drawing.SystemColors.ControlText
		comdefdir3.Location = New System.Drawing.Point(451, 240)
		comdefdir3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdefdir3.Name = "comdefdir3"
		comdefdir3.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdefdir3.Size = New System.Drawing.Size(50, 25)
		comdefdir3.TabIndex = 293
		comdefdir3.Text = "Default"
		comdefdir3.UseVisualStyleBackColor = True
		'
		'comdirc3
		'
		comdirc3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdirc3.BackColor = System.Drawing.SystemColors.Control
		comdirc3.Cursor = System.Windows.Forms.Cursors.Default
		comdirc3.ForeColor = System.Drawing.SystemColors.ControlText
		comdirc3.Location = New System.Drawing.Point(386, 240)
		comdirc3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdirc3.Name = "comdirc3"
		comdirc3.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdirc3.Size = New System.Drawing.Size(60, 25)
		comdirc3.TabIndex = 292
		comdirc3.Text = "Change"
		comdirc3.UseVisualStyleBackColor = True
		'
		'txthistdir
		'
		txthistdir.AcceptsReturn = True
		txthistdir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		txthistdir.BackColor = System.Drawing.SystemColors.Window
		txthistdir.Cursor = System.Windows.Forms.Cursors.IBeam
		txthistdir.ForeColor = System.Drawing.SystemColors.WindowText
		txthistdir.Location = New System.Drawing.Point(8, 240)
		txthistdir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		txthistdir.MaxLength = 0
		txthistdir.Name = "txthistdir"
		txthistdir.RightToLeft = System.Windows.Forms.RightToLeft.No
		txthistdir.Size = New System.Drawing.Size(372, 20)
		txthistdir.TabIndex = 291
		'
		'comdefdir2
		'
		comdefdir2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdefdir2.BackColor = System.Drawing.SystemColors.Control
		comdefdir2.Cursor = System.Windows.Forms.Cursors.Default
		comdefdir2.ForeColor = System.Drawing.SystemColors.ControlText
		comdefdir2.Location = New System.Drawing.Point(451, 130)
		comdefdir2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdefdir2.Name = "comdefdir2"
		comdefdir2.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdefdir2.Size = New System.Drawing.Size(50, 25)
		comdefdir2.TabIndex = 286
		comdefdir2.Text = "Default"
		comdefdir2.UseVisualStyleBackColor = True
		'
		'comdefdir1
		'
		comdefdir1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdefdir1.BackColor = System.Drawing.SystemColors.Control
		comdefdir1.Cursor = System.Windows.Forms.Cursors.Default
		comdefdir1.ForeColor = System.Drawing.SystemColors.ControlText
		comdefdir1.Location = New System.Drawing.Point(451, 78)
		comdefdir1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdefdir1.Name = "comdefdir1"
		comdefdir1.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdefdir1.Size = New System.Drawing.Size(50, 25)
		comdefdir1.TabIndex = 285
		comdefdir1.Text = "Default"
		comdefdir1.UseVisualStyleBackColor = True
		'
		'comdirc2
		'
		comdirc2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdirc2.BackColor = System.Drawing.SystemColors.Control
		comdirc2.Cursor = System.Windows.Forms.Cursors.Default
		comdirc2.ForeColor = System.Drawing.SystemColors.ControlText
		comdirc2.Location = New System.Drawing.Point(383, 130)
		comdirc2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdirc2.Name = "comdirc2"
		comdirc2.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdirc2.Size = New System.Drawing.Size(60, 25)
		comdirc2.TabIndex = 284
		comdirc2.Text = "Change"
		comdirc2.UseVisualStyleBackColor = True
		'
		'comdirc1
		'
		comdirc1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdirc1.BackColor = System.Drawing.SystemColors.Control
		comdirc1.Cursor = System.Windows.Forms.Cursors.Default
		comdirc1.ForeColor = System.Drawing.SystemColors.ControlText
		comdirc1.Location = New System.Drawing.Point(386, 78)
		comdirc1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdirc1.Name = "comdirc1"
		comdirc1.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdirc1.Size = New System.Drawing.Size(56, 25)
		comdirc1.TabIndex = 283
		comdirc1.Text = "Change"
		comdirc1.UseVisualStyleBackColor = True
		'
		'comdefdir0
		'
		comdefdir0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdefdir0.BackColor = System.Drawing.SystemColors.Control
		comdefdir0.Cursor = System.Windows.Forms.Cursors.Default
		comdefdir0.ForeColor = System.Drawing.SystemColors.ControlText
		comdefdir0.Location = New System.Drawing.Point(451, 23)
		comdefdir0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdefdir0.Name = "comdefdir0"
		comdefdir0.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdefdir0.Size = New System.Drawing.Size(50, 25)
		comdefdir0.TabIndex = 282
		comdefdir0.Text = "Default"
		comdefdir0.UseVisualStyleBackColor = True
		'
		'comdirc0
		'
		comdirc0.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		comdirc0.BackColor = System.Drawing.SystemColors.Control
		comdirc0.Cursor = System.Windows.Forms.Cursors.Default
		comdirc0.ForeColor = System.Drawing.SystemColors.ControlText
		comdirc0.Location = New System.Drawing.Point(386, 23)
		comdirc0.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		comdirc0.Name = "comdirc0"
		comdirc0.RightToLeft = System.Windows.Forms.RightToLeft.No
		comdirc0.Size = New System.Drawing.Size(64, 25)
		comdirc0.TabIndex = 281
		comdirc0.Text = "Change"
		comdirc0.UseVisualStyleBackColor = True
		'
		'txtquerydir
		'
		txtquerydir.AcceptsReturn = True
		txtquerydir.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
			Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		txtquerydir.BackColor = System.Drawing.SystemColors.Window
		txtquerydir.Cursor = System.Windows.Forms.Cursors.IBeam
		txtquerydir.ForeColor = System.Drawing.SystemColors.WindowText
		txtquerydir.Location = New System.Drawing.Point(8, 131)
		txtquerydir.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
		txtquerydir.MaxLength = 0
		txtquerydir.Name = "txtquerydir"
	End Sub
#End Region
End Class
