<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dbajobs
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
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statmsg = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menview = New System.Windows.Forms.ToolStripMenuItem()
        Me.menjobs = New System.Windows.Forms.ToolStripMenuItem()
        Me.menlog = New System.Windows.Forms.ToolStripMenuItem()
        Me.menref = New System.Windows.Forms.ToolStripMenuItem()
        Me.sc = New System.Windows.Forms.SplitContainer()
        Me.sc1 = New System.Windows.Forms.SplitContainer()
        Me.xgJobs = New Xceed.Grid.GridControl()
        Me.panelJ = New System.Windows.Forms.Panel()
        Me.tsJ = New System.Windows.Forms.ToolStrip()
        Me.tsref = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pnlbot = New System.Windows.Forms.Panel()
        Me.btnrunnow = New System.Windows.Forms.Button()
        Me.btnhist = New System.Windows.Forms.Button()
        Me.btnlog1 = New System.Windows.Forms.Button()
        Me.sc2 = New System.Windows.Forms.SplitContainer()
        Me.xgHist = New Xceed.Grid.GridControl()
        Me.txtsql = New System.Windows.Forms.TextBox()
        Me.pnldet = New System.Windows.Forms.Panel()
        Me.btnfix = New System.Windows.Forms.Button()
        Me.lblfix = New System.Windows.Forms.Label()
        Me.btnedlog = New System.Windows.Forms.Button()
        Me.btnviewsql = New System.Windows.Forms.Button()
        Me.btnbat1 = New System.Windows.Forms.Button()
        Me.chkappend = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtlogfile = New System.Windows.Forms.TextBox()
        Me.txtsqlfile = New System.Windows.Forms.TextBox()
        Me.txtbatfile = New System.Windows.Forms.TextBox()
        Me.txtjob = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.xgfiles = New Xceed.Grid.GridControl()
        Me.pnlbot2 = New System.Windows.Forms.Panel()
        Me.btnfiles = New System.Windows.Forms.Button()
        Me.btnlog = New System.Windows.Forms.Button()
        Me.panelH = New System.Windows.Forms.Panel()
        Me.tsH = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.lblhist = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnclose = New System.Windows.Forms.Button()
        Me.btnok = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.sc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc.Panel1.SuspendLayout()
        Me.sc.Panel2.SuspendLayout()
        Me.sc.SuspendLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        CType(Me.xgJobs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelJ.SuspendLayout()
        Me.tsJ.SuspendLayout()
        Me.pnlbot.SuspendLayout()
        CType(Me.sc2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc2.Panel1.SuspendLayout()
        Me.sc2.Panel2.SuspendLayout()
        Me.sc2.SuspendLayout()
        CType(Me.xgHist, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnldet.SuspendLayout()
        CType(Me.xgfiles, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlbot2.SuspendLayout()
        Me.panelH.SuspendLayout()
        Me.tsH.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statmsg})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 711)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1221, 22)
        Me.StatusStrip1.TabIndex = 0
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statmsg
        '
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(1206, 17)
        Me.statmsg.Spring = True
        Me.statmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.menview})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1221, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'menview
        '
        Me.menview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menjobs, Me.menlog, Me.menref})
        Me.menview.Name = "menview"
        Me.menview.Size = New System.Drawing.Size(44, 20)
        Me.menview.Text = "View"
        '
        'menjobs
        '
        Me.menjobs.Name = "menjobs"
        Me.menjobs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.J), System.Windows.Forms.Keys)
        Me.menjobs.Size = New System.Drawing.Size(155, 22)
        Me.menjobs.Text = "Jobs"
        '
        'menlog
        '
        Me.menlog.Name = "menlog"
        Me.menlog.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.menlog.Size = New System.Drawing.Size(155, 22)
        Me.menlog.Text = "History"
        '
        'menref
        '
        Me.menref.Name = "menref"
        Me.menref.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.menref.Size = New System.Drawing.Size(155, 22)
        Me.menref.Text = "Refresh"
        '
        'sc
        '
        Me.sc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc.Location = New System.Drawing.Point(0, 24)
        Me.sc.Name = "sc"
        '
        'sc.Panel1
        '
        Me.sc.Panel1.Controls.Add(Me.sc1)
        '
        'sc.Panel2
        '
        Me.sc.Panel2.Controls.Add(Me.Panel3)
        Me.sc.Panel2Collapsed = True
        Me.sc.Size = New System.Drawing.Size(1221, 650)
        Me.sc.SplitterDistance = 713
        Me.sc.TabIndex = 2
        '
        'sc1
        '
        Me.sc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc1.Location = New System.Drawing.Point(0, 0)
        Me.sc1.Name = "sc1"
        Me.sc1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.Controls.Add(Me.xgJobs)
        Me.sc1.Panel1.Controls.Add(Me.panelJ)
        Me.sc1.Panel1.Controls.Add(Me.pnlbot)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.Controls.Add(Me.sc2)
        Me.sc1.Panel2.Controls.Add(Me.pnlbot2)
        Me.sc1.Panel2.Controls.Add(Me.panelH)
        Me.sc1.Size = New System.Drawing.Size(1219, 648)
        Me.sc1.SplitterDistance = 312
        Me.sc1.TabIndex = 10
        '
        'xgJobs
        '
        Me.xgJobs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xgJobs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgJobs.Location = New System.Drawing.Point(0, 40)
        Me.xgJobs.Name = "xgHist"
        Me.xgJobs.SingleClickEdit = True
        Me.xgJobs.Size = New System.Drawing.Size(1219, 228)
        Me.xgJobs.TabIndex = 5
        '
        'panelJ
        '
        Me.panelJ.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.panelJ.Controls.Add(Me.tsJ)
        Me.panelJ.Controls.Add(Me.Label2)
        Me.panelJ.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelJ.Location = New System.Drawing.Point(0, 0)
        Me.panelJ.Name = "panelJ"
        Me.panelJ.Size = New System.Drawing.Size(1219, 40)
        Me.panelJ.TabIndex = 11
        '
        'tsJ
        '
        Me.tsJ.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsJ.BackColor = System.Drawing.Color.Transparent
        Me.tsJ.Dock = System.Windows.Forms.DockStyle.None
        Me.tsJ.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsJ.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsref})
        Me.tsJ.Location = New System.Drawing.Point(1193, 5)
        Me.tsJ.Name = "tsJ"
        Me.tsJ.Size = New System.Drawing.Size(26, 25)
        Me.tsJ.TabIndex = 7
        '
        'tsref
        '
        Me.tsref.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tsref.Image = My.Resources.Resources.refresh
        Me.tsref.Name = "tsref"
        Me.tsref.Size = New System.Drawing.Size(23, 22)
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(1, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1219, 30)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Batch Jobs"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlbot
        '
        Me.pnlbot.Controls.Add(Me.btnrunnow)
        Me.pnlbot.Controls.Add(Me.btnhist)
        Me.pnlbot.Controls.Add(Me.btnlog1)
        Me.pnlbot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlbot.Location = New System.Drawing.Point(0, 268)
        Me.pnlbot.Name = "pnlbot"
        Me.pnlbot.Size = New System.Drawing.Size(1219, 44)
        Me.pnlbot.TabIndex = 9
        '
        'btnrunnow
        '
        Me.btnrunnow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnrunnow.Location = New System.Drawing.Point(1112, 8)
        Me.btnrunnow.Name = "btnrunnow"
        Me.btnrunnow.Size = New System.Drawing.Size(96, 27)
        Me.btnrunnow.TabIndex = 4
        Me.btnrunnow.Text = "Run Now"
        Me.btnrunnow.UseVisualStyleBackColor = True
        '
        'btnhist
        '
        Me.btnhist.Location = New System.Drawing.Point(137, 8)
        Me.btnhist.Name = "btnhist"
        Me.btnhist.Size = New System.Drawing.Size(96, 27)
        Me.btnhist.TabIndex = 3
        Me.btnhist.Text = "Show History"
        Me.btnhist.UseVisualStyleBackColor = True
        '
        'btnlog1
        '
        Me.btnlog1.Location = New System.Drawing.Point(19, 8)
        Me.btnlog1.Name = "btnlog1"
        Me.btnlog1.Size = New System.Drawing.Size(96, 27)
        Me.btnlog1.TabIndex = 0
        Me.btnlog1.Text = "Show Details"
        Me.btnlog1.UseVisualStyleBackColor = True
        '
        'sc2
        '
        Me.sc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc2.Location = New System.Drawing.Point(0, 40)
        Me.sc2.Name = "sc2"
        Me.sc2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc2.Panel1
        '
        Me.sc2.Panel1.Controls.Add(Me.xgHist)
        Me.sc2.Panel1.Controls.Add(Me.txtsql)
        Me.sc2.Panel1.Controls.Add(Me.pnldet)
        '
        'sc2.Panel2
        '
        Me.sc2.Panel2.Controls.Add(Me.xgfiles)
        Me.sc2.Size = New System.Drawing.Size(1219, 248)
        Me.sc2.SplitterDistance = 183
        Me.sc2.TabIndex = 16
        '
        'xgHist
        '
        Me.xgHist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xgHist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgHist.Location = New System.Drawing.Point(0, 0)
        Me.xgHist.Name = "xgHist"
        Me.xgHist.SingleClickEdit = True
        Me.xgHist.Size = New System.Drawing.Size(1219, 183)
        Me.xgHist.TabIndex = 5
        '
        'txtsql
        '
        Me.txtsql.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtsql.Location = New System.Drawing.Point(0, 0)
        Me.txtsql.Multiline = True
        Me.txtsql.Name = "txtsql"
        Me.txtsql.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtsql.Size = New System.Drawing.Size(1219, 183)
        Me.txtsql.TabIndex = 0
        Me.txtsql.Visible = False
        '
        'pnldet
        '
        Me.pnldet.Controls.Add(Me.btnfix)
        Me.pnldet.Controls.Add(Me.lblfix)
        Me.pnldet.Controls.Add(Me.btnedlog)
        Me.pnldet.Controls.Add(Me.btnviewsql)
        Me.pnldet.Controls.Add(Me.btnbat1)
        Me.pnldet.Controls.Add(Me.chkappend)
        Me.pnldet.Controls.Add(Me.Label6)
        Me.pnldet.Controls.Add(Me.txtlogfile)
        Me.pnldet.Controls.Add(Me.txtsqlfile)
        Me.pnldet.Controls.Add(Me.txtbatfile)
        Me.pnldet.Controls.Add(Me.txtjob)
        Me.pnldet.Controls.Add(Me.Label5)
        Me.pnldet.Controls.Add(Me.Label4)
        Me.pnldet.Controls.Add(Me.Label3)
        Me.pnldet.Controls.Add(Me.Label1)
        Me.pnldet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnldet.Location = New System.Drawing.Point(0, 0)
        Me.pnldet.Name = "pnldet"
        Me.pnldet.Size = New System.Drawing.Size(1219, 183)
        Me.pnldet.TabIndex = 6
        '
        'btnfix
        '
        Me.btnfix.Location = New System.Drawing.Point(448, 160)
        Me.btnfix.Name = "btnfix"
        Me.btnfix.Size = New System.Drawing.Size(57, 22)
        Me.btnfix.TabIndex = 14
        Me.btnfix.Text = "Fix"
        Me.btnfix.UseVisualStyleBackColor = True
        Me.btnfix.Visible = False
        '
        'lblfix
        '
        Me.lblfix.AutoSize = True
        Me.lblfix.BackColor = System.Drawing.Color.White
        Me.lblfix.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfix.ForeColor = System.Drawing.Color.Red
        Me.lblfix.Location = New System.Drawing.Point(20, 163)
        Me.lblfix.Name = "lblfix"
        Me.lblfix.Size = New System.Drawing.Size(412, 16)
        Me.lblfix.TabIndex = 13
        Me.lblfix.Text = "Error: the bat file lacks the required SET AQTCMD statement"
        Me.lblfix.Visible = False
        '
        'btnedlog
        '
        Me.btnedlog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnedlog.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnedlog.Location = New System.Drawing.Point(1086, 99)
        Me.btnedlog.Name = "btnedlog"
        Me.btnedlog.Size = New System.Drawing.Size(54, 21)
        Me.btnedlog.TabIndex = 12
        Me.btnedlog.Text = "Edit"
        Me.btnedlog.UseVisualStyleBackColor = True
        '
        'btnviewsql
        '
        Me.btnviewsql.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnviewsql.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnviewsql.Location = New System.Drawing.Point(1086, 69)
        Me.btnviewsql.Name = "btnviewsql"
        Me.btnviewsql.Size = New System.Drawing.Size(54, 21)
        Me.btnviewsql.TabIndex = 11
        Me.btnviewsql.Text = "Edit"
        Me.btnviewsql.UseVisualStyleBackColor = True
        '
        'btnbat1
        '
        Me.btnbat1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnbat1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnbat1.Location = New System.Drawing.Point(1086, 41)
        Me.btnbat1.Name = "btnbat1"
        Me.btnbat1.Size = New System.Drawing.Size(54, 21)
        Me.btnbat1.TabIndex = 10
        Me.btnbat1.Text = "Edit"
        Me.btnbat1.UseVisualStyleBackColor = True
        '
        'chkappend
        '
        Me.chkappend.AutoSize = True
        Me.chkappend.Location = New System.Drawing.Point(137, 134)
        Me.chkappend.Name = "chkappend"
        Me.chkappend.Size = New System.Drawing.Size(15, 14)
        Me.chkappend.TabIndex = 9
        Me.chkappend.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 133)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(107, 14)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "Append Log File"
        '
        'txtlogfile
        '
        Me.txtlogfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtlogfile.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtlogfile.Location = New System.Drawing.Point(137, 98)
        Me.txtlogfile.Name = "txtlogfile"
        Me.txtlogfile.ReadOnly = True
        Me.txtlogfile.Size = New System.Drawing.Size(943, 22)
        Me.txtlogfile.TabIndex = 7
        '
        'txtsqlfile
        '
        Me.txtsqlfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsqlfile.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtsqlfile.Location = New System.Drawing.Point(137, 69)
        Me.txtsqlfile.Name = "txtsqlfile"
        Me.txtsqlfile.ReadOnly = True
        Me.txtsqlfile.Size = New System.Drawing.Size(943, 22)
        Me.txtsqlfile.TabIndex = 6
        '
        'txtbatfile
        '
        Me.txtbatfile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtbatfile.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbatfile.Location = New System.Drawing.Point(137, 41)
        Me.txtbatfile.Name = "txtbatfile"
        Me.txtbatfile.ReadOnly = True
        Me.txtbatfile.Size = New System.Drawing.Size(943, 22)
        Me.txtbatfile.TabIndex = 5
        '
        'txtjob
        '
        Me.txtjob.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtjob.Location = New System.Drawing.Point(137, 13)
        Me.txtjob.Name = "txtjob"
        Me.txtjob.ReadOnly = True
        Me.txtjob.Size = New System.Drawing.Size(300, 22)
        Me.txtjob.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 101)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 14)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Log File Name"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 14)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "SQL File Name"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(107, 14)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Batch File Name"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(68, 14)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Job Name"
        '
        'xgfiles
        '
        Me.xgfiles.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xgfiles.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgfiles.Location = New System.Drawing.Point(0, 0)
        Me.xgfiles.Name = "xgHist"
        Me.xgfiles.SingleClickEdit = True
        Me.xgfiles.Size = New System.Drawing.Size(1219, 61)
        Me.xgfiles.TabIndex = 5
        '
        'pnlbot2
        '
        Me.pnlbot2.Controls.Add(Me.btnfiles)
        Me.pnlbot2.Controls.Add(Me.btnlog)
        Me.pnlbot2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlbot2.Location = New System.Drawing.Point(0, 288)
        Me.pnlbot2.Name = "pnlbot2"
        Me.pnlbot2.Size = New System.Drawing.Size(1219, 44)
        Me.pnlbot2.TabIndex = 15
        '
        'btnfiles
        '
        Me.btnfiles.Location = New System.Drawing.Point(159, 6)
        Me.btnfiles.Name = "btnfiles"
        Me.btnfiles.Size = New System.Drawing.Size(120, 27)
        Me.btnfiles.TabIndex = 1
        Me.btnfiles.Text = "Show Exported Files"
        Me.btnfiles.UseVisualStyleBackColor = True
        '
        'btnlog
        '
        Me.btnlog.Location = New System.Drawing.Point(23, 6)
        Me.btnlog.Name = "btnlog"
        Me.btnlog.Size = New System.Drawing.Size(94, 27)
        Me.btnlog.TabIndex = 0
        Me.btnlog.Text = "Show Log File"
        Me.btnlog.UseVisualStyleBackColor = True
        '
        'panelH
        '
        Me.panelH.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.panelH.Controls.Add(Me.tsH)
        Me.panelH.Controls.Add(Me.lblhist)
        Me.panelH.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelH.Location = New System.Drawing.Point(0, 0)
        Me.panelH.Name = "panelH"
        Me.panelH.Size = New System.Drawing.Size(1219, 40)
        Me.panelH.TabIndex = 13
        '
        'tsH
        '
        Me.tsH.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tsH.BackColor = System.Drawing.Color.Transparent
        Me.tsH.Dock = System.Windows.Forms.DockStyle.None
        Me.tsH.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsH.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.tsH.Location = New System.Drawing.Point(1162, 5)
        Me.tsH.Name = "tsH"
        Me.tsH.Size = New System.Drawing.Size(57, 25)
        Me.tsH.TabIndex = 8
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.refresh
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        '
        'lblhist
        '
        Me.lblhist.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblhist.BackColor = System.Drawing.Color.Transparent
        Me.lblhist.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblhist.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblhist.Location = New System.Drawing.Point(0, 5)
        Me.lblhist.Name = "lblhist"
        Me.lblhist.Size = New System.Drawing.Size(1219, 30)
        Me.lblhist.TabIndex = 7
        Me.lblhist.Text = "Job History"
        Me.lblhist.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 54)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(94, 44)
        Me.Panel3.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnclose)
        Me.Panel1.Controls.Add(Me.btnok)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 674)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1221, 37)
        Me.Panel1.TabIndex = 3
        '
        'btnclose
        '
        Me.btnclose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnclose.Location = New System.Drawing.Point(1145, 6)
        Me.btnclose.Name = "btnclose"
        Me.btnclose.Size = New System.Drawing.Size(64, 25)
        Me.btnclose.TabIndex = 1
        Me.btnclose.Text = "Close"
        Me.btnclose.UseVisualStyleBackColor = True
        '
        'btnok
        '
        Me.btnok.Location = New System.Drawing.Point(12, 6)
        Me.btnok.Name = "btnok"
        Me.btnok.Size = New System.Drawing.Size(64, 25)
        Me.btnok.TabIndex = 0
        Me.btnok.Text = "OK"
        Me.btnok.UseVisualStyleBackColor = True
        '
        'dbajobs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1221, 733)
        Me.Controls.Add(Me.sc)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "dbajobs"
        Me.Text = "Batch Jobs"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.sc.Panel1.ResumeLayout(False)
        Me.sc.Panel2.ResumeLayout(False)
        CType(Me.sc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc.ResumeLayout(False)
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc1.ResumeLayout(False)
        CType(Me.xgJobs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelJ.ResumeLayout(False)
        Me.panelJ.PerformLayout()
        Me.tsJ.ResumeLayout(False)
        Me.tsJ.PerformLayout()
        Me.pnlbot.ResumeLayout(False)
        Me.sc2.Panel1.ResumeLayout(False)
        Me.sc2.Panel1.PerformLayout()
        Me.sc2.Panel2.ResumeLayout(False)
        CType(Me.sc2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc2.ResumeLayout(False)
        CType(Me.xgHist, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnldet.ResumeLayout(False)
        Me.pnldet.PerformLayout()
        CType(Me.xgfiles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlbot2.ResumeLayout(False)
        Me.panelH.ResumeLayout(False)
        Me.panelH.PerformLayout()
        Me.tsH.ResumeLayout(False)
        Me.tsH.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sc As System.Windows.Forms.SplitContainer
    Friend WithEvents xgJobs As Xceed.Grid.GridControl
    Friend WithEvents btnclose As System.Windows.Forms.Button
    Friend WithEvents btnok As System.Windows.Forms.Button
    Friend WithEvents xgHist As Xceed.Grid.GridControl
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents sc1 As System.Windows.Forms.SplitContainer
    Friend WithEvents pnlbot As System.Windows.Forms.Panel
    Friend WithEvents btnlog1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtsql As System.Windows.Forms.TextBox
    Friend WithEvents btnhist As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents menjobs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menlog As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menref As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnrunnow As System.Windows.Forms.Button
    Friend WithEvents panelJ As System.Windows.Forms.Panel
    Friend WithEvents pnldet As System.Windows.Forms.Panel
    Friend WithEvents btnedlog As System.Windows.Forms.Button
    Friend WithEvents btnviewsql As System.Windows.Forms.Button
    Friend WithEvents btnbat1 As System.Windows.Forms.Button
    Friend WithEvents chkappend As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtlogfile As System.Windows.Forms.TextBox
    Friend WithEvents txtsqlfile As System.Windows.Forms.TextBox
    Friend WithEvents txtbatfile As System.Windows.Forms.TextBox
    Friend WithEvents txtjob As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tsJ As System.Windows.Forms.ToolStrip
    Friend WithEvents tsref As System.Windows.Forms.ToolStripButton
    Friend WithEvents panelH As System.Windows.Forms.Panel
    Friend WithEvents tsH As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblhist As System.Windows.Forms.Label
    Friend WithEvents btnfix As System.Windows.Forms.Button
    Friend WithEvents lblfix As System.Windows.Forms.Label
    Friend WithEvents pnlbot2 As System.Windows.Forms.Panel
    Friend WithEvents btnlog As System.Windows.Forms.Button
    Friend WithEvents sc2 As System.Windows.Forms.SplitContainer
    Friend WithEvents xgfiles As Xceed.Grid.GridControl
    Friend WithEvents btnfiles As System.Windows.Forms.Button
End Class
