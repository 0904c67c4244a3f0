Partial Class dbatab
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dbatab))
        Dim Config1 As Syncfusion.Windows.Forms.Edit.Implementation.Config.Config = New Syncfusion.Windows.Forms.Edit.Implementation.Config.Config()
        Me.lblxgtab = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.txtfilter = New System.Windows.Forms.TextBox()
        Me.txtfilters = New System.Windows.Forms.TextBox()
        Me.timdbs = New System.Windows.Forms.Timer(Me.components)
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog()
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog()
        Me.dlgFont = New System.Windows.Forms.FontDialog()
        Me.dlgColor = New System.Windows.Forms.ColorDialog()
        Me.dlgPrint = New System.Windows.Forms.PrintDialog()
        Me.statmsg = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.menfilet = New System.Windows.Forms.ToolStripMenuItem()
        Me.menconn = New System.Windows.Forms.ToolStripMenuItem()
        Me.menexit = New System.Windows.Forms.ToolStripMenuItem()
        Me.B = New System.Windows.Forms.ToolStripSeparator()
        Me.menreconn = New System.Windows.Forms.ToolStripMenuItem()
        Me.menreconna = New System.Windows.Forms.ToolStripMenuItem()
        Me.x2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menprintm = New System.Windows.Forms.ToolStripMenuItem()
        Me.menprintr = New System.Windows.Forms.ToolStripMenuItem()
        Me.tss = New System.Windows.Forms.ToolStripSeparator()
        Me.mensess = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensessO = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensessS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensessD = New System.Windows.Forms.ToolStripMenuItem()
        Me.menexitaqt = New System.Windows.Forms.ToolStripMenuItem()
        Me.menediot = New System.Windows.Forms.ToolStripMenuItem()
        Me.menselall = New System.Windows.Forms.ToolStripMenuItem()
        Me.menscol = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.menchartm = New System.Windows.Forms.ToolStripMenuItem()
        Me.menchartR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendbex = New System.Windows.Forms.ToolStripMenuItem()
        Me.menfav = New System.Windows.Forms.ToolStripMenuItem()
        Me.menquery = New System.Windows.Forms.ToolStripMenuItem()
        Me.menobjsearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menadmin = New System.Windows.Forms.ToolStripMenuItem()
        Me.menadmntop = New System.Windows.Forms.ToolStripMenuItem()
        Me.menadmT = New System.Windows.Forms.ToolStripMenuItem()
        Me.menadmL = New System.Windows.Forms.ToolStripMenuItem()
        Me.menadmR = New System.Windows.Forms.ToolStripMenuItem()
        Me.menadmB = New System.Windows.Forms.ToolStripMenuItem()
        Me.menshortcut = New System.Windows.Forms.ToolStripMenuItem()
        Me.cs = New System.Windows.Forms.ToolStripSeparator()
        Me.menreft = New System.Windows.Forms.ToolStripMenuItem()
        Me.menreftv = New System.Windows.Forms.ToolStripMenuItem()
        Me.menrefm = New System.Windows.Forms.ToolStripMenuItem()
        Me.RefreshRightGridToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menfilt = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.menfontinc = New System.Windows.Forms.ToolStripMenuItem()
        Me.menfontd = New System.Windows.Forms.ToolStripMenuItem()
        Me.xt = New System.Windows.Forms.ToolStripSeparator()
        Me.mentb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mentbcust = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendetbelow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensimpmen = New System.Windows.Forms.ToolStripMenuItem()
        Me.menfavt = New System.Windows.Forms.ToolStripMenuItem()
        Me.menfavadd = New System.Windows.Forms.ToolStripMenuItem()
        Me.menfavaddschema = New System.Windows.Forms.ToolStripMenuItem()
        Me.menfavmult = New System.Windows.Forms.ToolStripMenuItem()
        Me.menfavd = New System.Windows.Forms.ToolStripMenuItem()
        Me.fo = New System.Windows.Forms.ToolStripSeparator()
        Me.menfavp = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.menopenfav = New System.Windows.Forms.ToolStripMenuItem()
        Me.menh = New System.Windows.Forms.ToolStripMenuItem()
        Me.mend = New System.Windows.Forms.ToolStripMenuItem()
        Me.menadmn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mentable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendisp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mentabfilt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensumm = New System.Windows.Forms.ToolStripMenuItem()
        Me.menchart = New System.Windows.Forms.ToolStripMenuItem()
        Me.menNewRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.menfindtext = New System.Windows.Forms.ToolStripMenuItem()
        Me.mensql = New System.Windows.Forms.ToolStripMenuItem()
        Me.menqueryb = New System.Windows.Forms.ToolStripMenuItem()
        Me.mentools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencomp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencompare = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencomps = New System.Windows.Forms.ToolStripMenuItem()
        Me.menddl = New System.Windows.Forms.ToolStripMenuItem()
        Me.mengensource = New System.Windows.Forms.ToolStripMenuItem()
        Me.menmon = New System.Windows.Forms.ToolStripMenuItem()
        Me.s5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menopenres = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendbms = New System.Windows.Forms.ToolStripMenuItem()
        Me.menrunproc = New System.Windows.Forms.ToolStripMenuItem()
        Me.menexport = New System.Windows.Forms.ToolStripMenuItem()
        Me.menbatch = New System.Windows.Forms.ToolStripMenuItem()
        Me.menexphist = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.menload = New System.Windows.Forms.ToolStripMenuItem()
        Me.menloadM = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendatacomp = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencompM = New System.Windows.Forms.ToolStripMenuItem()
        Me.menxsql = New System.Windows.Forms.ToolStripMenuItem()
        Me.menexportall = New System.Windows.Forms.ToolStripMenuItem()
        Me.s3 = New System.Windows.Forms.ToolStripSeparator()
        Me.menrel = New System.Windows.Forms.ToolStripMenuItem()
        Me.menpk = New System.Windows.Forms.ToolStripMenuItem()
        Me.tt = New System.Windows.Forms.ToolStripSeparator()
        Me.menunicode = New System.Windows.Forms.ToolStripMenuItem()
        Me.menb64 = New System.Windows.Forms.ToolStripMenuItem()
        Me.menviewxml = New System.Windows.Forms.ToolStripMenuItem()
        Me.menenv = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendelim = New System.Windows.Forms.ToolStripSeparator()
        Me.menconfig = New System.Windows.Forms.ToolStripMenuItem()
        Me.menconfiga = New System.Windows.Forms.ToolStripMenuItem()
        Me.menepass = New System.Windows.Forms.ToolStripMenuItem()
        Me.menqueries = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mencache = New System.Windows.Forms.ToolStripMenuItem()
        Me.menxl = New System.Windows.Forms.ToolStripMenuItem()
        Me.menopt = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelp3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mendbshelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.sc1 = New System.Windows.Forms.SplitContainer()
        Me.pnltv2 = New System.Windows.Forms.Panel()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.menObjTree = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnlsearch = New System.Windows.Forms.Panel()
        Me.chkfindcase = New System.Windows.Forms.CheckBox()
        Me.btnnone = New System.Windows.Forms.Button()
        Me.btnall = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cmbsearch = New System.Windows.Forms.ComboBox()
        Me.btnsearch = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtsearch = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkobjs = New System.Windows.Forms.CheckedListBox()
        Me.tvquery = New System.Windows.Forms.TreeView()
        Me.tvfav = New System.Windows.Forms.TreeView()
        Me.cmbdbs = New System.Windows.Forms.ComboBox()
        Me.pnltv = New System.Windows.Forms.Panel()
        Me.tstv = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.lbltv = New System.Windows.Forms.Label()
        Me.tsexp = New System.Windows.Forms.ToolStrip()
        Me.sc2 = New System.Windows.Forms.SplitContainer()
        Me.pnlAdmin = New System.Windows.Forms.Panel()
        Me.sctab = New System.Windows.Forms.SplitContainer()
        Me.xgtab = New Xceed.Grid.GridControl()
        Me.menObjList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.xgtab_drt = New Xceed.Grid.DataRow()
        Me.xgtab_colmgr = New Xceed.Grid.ColumnManagerRow()
        Me.xctab = New Xceed.Chart.ChartControl()
        Me.conchart = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menchartref = New System.Windows.Forms.ToolStripMenuItem()
        Me.menchartrefdb = New System.Windows.Forms.ToolStripMenuItem()
        Me.menchartopen = New System.Windows.Forms.ToolStripMenuItem()
        Me.menchdata = New System.Windows.Forms.ToolStripMenuItem()
        Me.menchartsave = New System.Windows.Forms.ToolStripMenuItem()
        Me.menchartsaveas = New System.Windows.Forms.ToolStripMenuItem()
        Me.menchartprint = New System.Windows.Forms.ToolStripMenuItem()
        Me.menchartex = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsadmin = New System.Windows.Forms.ToolStrip()
        Me.conAdmin = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmbtab = New System.Windows.Forms.ComboBox()
        Me.pnlobjlist = New System.Windows.Forms.Panel()
        Me.lblobj = New System.Windows.Forms.Label()
        Me.tsobj = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.lbltabs = New System.Windows.Forms.Label()
        Me.pnldet = New System.Windows.Forms.Panel()
        Me.scdata = New System.Windows.Forms.SplitContainer()
        Me.xgdata = New Xceed.Grid.GridControl()
        Me.menobjdet = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.xgdata_drt = New Xceed.Grid.DataRow()
        Me.xgdata_colmgr = New Xceed.Grid.ColumnManagerRow()
        Me.ec = New Syncfusion.Windows.Forms.Edit.EditControl()
        Me.cm = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mencmselall = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencmcopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencmfind = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencmfindn = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencmwrap = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencmprint = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencmsave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mencmformat = New System.Windows.Forms.ToolStripMenuItem()
        Me.menxml = New System.Windows.Forms.ToolStripMenuItem()
        Me.men72 = New System.Windows.Forms.ToolStripMenuItem()
        Me.xcdata = New Xceed.Chart.ChartControl()
        Me.cmbdata = New System.Windows.Forms.ComboBox()
        Me.pnlobjdet = New System.Windows.Forms.Panel()
        Me.tsdet = New System.Windows.Forms.ToolStrip()
        Me.lbldet = New System.Windows.Forms.Label()
        Me.lbldata = New System.Windows.Forms.Label()
        Me.img = New System.Windows.Forms.ImageList(Me.components)
        Me.cmsdbatnew = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CustomizeMainToolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts = New System.Windows.Forms.ToolStrip()
        Me.mentoolcustt = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mentoolcust = New System.Windows.Forms.ToolStripMenuItem()
        Me.mentoolstrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.statmsg.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        Me.pnltv2.SuspendLayout()
        Me.pnlsearch.SuspendLayout()
        Me.pnltv.SuspendLayout()
        Me.tstv.SuspendLayout()
        CType(Me.sc2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc2.Panel1.SuspendLayout()
        Me.sc2.Panel2.SuspendLayout()
        Me.sc2.SuspendLayout()
        Me.pnlAdmin.SuspendLayout()
        CType(Me.sctab, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sctab.Panel1.SuspendLayout()
        Me.sctab.Panel2.SuspendLayout()
        Me.sctab.SuspendLayout()
        CType(Me.xgtab, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgtab_drt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgtab_colmgr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.conchart.SuspendLayout()
        Me.conAdmin.SuspendLayout()
        Me.pnlobjlist.SuspendLayout()
        Me.tsobj.SuspendLayout()
        Me.pnldet.SuspendLayout()
        CType(Me.scdata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.scdata.Panel1.SuspendLayout()
        Me.scdata.Panel2.SuspendLayout()
        Me.scdata.SuspendLayout()
        CType(Me.xgdata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menobjdet.SuspendLayout()
        CType(Me.xgdata_drt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.xgdata_colmgr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cm.SuspendLayout()
        Me.pnlobjdet.SuspendLayout()
        Me.cmsdbatnew.SuspendLayout()
        Me.mentoolcustt.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblxgtab
        '
        Me.lblxgtab.AutoSize = True
        Me.lblxgtab.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblxgtab.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblxgtab.Location = New System.Drawing.Point(22, 98)
        Me.lblxgtab.Name = "lblxgtab"
        Me.lblxgtab.Size = New System.Drawing.Size(352, 15)
        Me.lblxgtab.TabIndex = 38
        Me.lblxgtab.Text = "AQT is fetching the data - please wait or click on Abort"
        '
        'txtfilter
        '
        Me.txtfilter.AcceptsReturn = True
        Me.txtfilter.BackColor = System.Drawing.SystemColors.Window
        Me.txtfilter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfilter.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtfilter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfilter.Location = New System.Drawing.Point(227, 0)
        Me.txtfilter.MaxLength = 0
        Me.txtfilter.Name = "txtfilter"
        Me.txtfilter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfilter.Size = New System.Drawing.Size(65, 20)
        Me.txtfilter.TabIndex = 31
        Me.txtfilter.TabStop = False
        Me.txtfilter.Text = "Filter objects"
        Me.ToolTip1.SetToolTip(Me.txtfilter, "Filter values in the grid")
        '
        'txtfilters
        '
        Me.txtfilters.AcceptsReturn = True
        Me.txtfilters.BackColor = System.Drawing.SystemColors.Window
        Me.txtfilters.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtfilters.Dock = System.Windows.Forms.DockStyle.Right
        Me.txtfilters.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtfilters.Location = New System.Drawing.Point(166, 0)
        Me.txtfilters.MaxLength = 0
        Me.txtfilters.Name = "txtfilters"
        Me.txtfilters.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtfilters.Size = New System.Drawing.Size(72, 20)
        Me.txtfilters.TabIndex = 47
        Me.txtfilters.TabStop = False
        Me.txtfilters.Text = "Filter schemas"
        Me.ToolTip1.SetToolTip(Me.txtfilters, "Filter the list of schemas")
        Me.txtfilters.Visible = False
        '
        'timdbs
        '
        Me.timdbs.Enabled = True
        Me.timdbs.Interval = 60000
        '
        'dlgFont
        '
        Me.dlgFont.Color = System.Drawing.Color.White
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.statmsg.Location = New System.Drawing.Point(0, 434)
        Me.statmsg.Name = "statmsg"
        Me.statmsg.Size = New System.Drawing.Size(811, 22)
        Me.statmsg.TabIndex = 4
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel1.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 0)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfilet, Me.menediot, Me.mv, Me.menfavt, Me.menh, Me.mend, Me.menadmn, Me.mentable, Me.mensql, Me.menqueryb, Me.mentools, Me.menopt, Me.menhelpt})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.ShowItemToolTips = True
        Me.MainMenu1.Size = New System.Drawing.Size(811, 24)
        Me.MainMenu1.TabIndex = 40
        Me.MainMenu1.Visible = False
        '
        'menfilet
        '
        Me.menfilet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menconn, Me.menexit, Me.B, Me.menreconn, Me.menreconna, Me.x2, Me.menprintm, Me.menprintr, Me.tss, Me.mensess, Me.menexitaqt})
        Me.menfilet.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.menfilet.MergeIndex = 1
        Me.menfilet.Name = "menfilet"
        Me.menfilet.Size = New System.Drawing.Size(37, 20)
        Me.menfilet.Text = "&File"
        '
        'menconn
        '
        Me.menconn.Name = "menconn"
        Me.menconn.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.menconn.Size = New System.Drawing.Size(257, 22)
        Me.menconn.Text = "New Database Connection"
        '
        'menexit
        '
        Me.menexit.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menexit.MergeIndex = 2
        Me.menexit.Name = "menexit"
        Me.menexit.Size = New System.Drawing.Size(257, 22)
        Me.menexit.Text = "&Close connection"
        Me.menexit.ToolTipText = "Close your current connection"
        '
        'B
        '
        Me.B.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.B.MergeIndex = 3
        Me.B.Name = "B"
        Me.B.Size = New System.Drawing.Size(254, 6)
        '
        'menreconn
        '
        Me.menreconn.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menreconn.MergeIndex = 4
        Me.menreconn.Name = "menreconn"
        Me.menreconn.Size = New System.Drawing.Size(257, 22)
        Me.menreconn.Text = "&Reconnect to Database"
        '
        'menreconna
        '
        Me.menreconna.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menreconna.MergeIndex = 5
        Me.menreconna.Name = "menreconna"
        Me.menreconna.Size = New System.Drawing.Size(257, 22)
        Me.menreconna.Text = "Reconnect to &All Databases"
        '
        'x2
        '
        Me.x2.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.x2.MergeIndex = 6
        Me.x2.Name = "x2"
        Me.x2.Size = New System.Drawing.Size(254, 6)
        '
        'menprintm
        '
        Me.menprintm.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menprintm.MergeIndex = 7
        Me.menprintm.Name = "menprintm"
        Me.menprintm.Size = New System.Drawing.Size(257, 22)
        Me.menprintm.Text = "Print &Middle Grid"
        '
        'menprintr
        '
        Me.menprintr.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menprintr.MergeIndex = 8
        Me.menprintr.Name = "menprintr"
        Me.menprintr.Size = New System.Drawing.Size(257, 22)
        Me.menprintr.Text = "Print &Right Grid"
        '
        'tss
        '
        Me.tss.Name = "tss"
        Me.tss.Size = New System.Drawing.Size(254, 6)
        '
        'mensess
        '
        Me.mensess.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mensessO, Me.mensessS, Me.mensessD})
        Me.mensess.Name = "mensess"
        Me.mensess.Size = New System.Drawing.Size(257, 22)
        Me.mensess.Text = "Session"
        '
        'mensessO
        '
        Me.mensessO.Name = "mensessO"
        Me.mensessO.Size = New System.Drawing.Size(195, 22)
        Me.mensessO.Text = "Open Session"
        '
        'mensessS
        '
        Me.mensessS.Name = "mensessS"
        Me.mensessS.Size = New System.Drawing.Size(195, 22)
        Me.mensessS.Text = "Save Session"
        '
        'mensessD
        '
        Me.mensessD.Name = "mensessD"
        Me.mensessD.Size = New System.Drawing.Size(195, 22)
        Me.mensessD.Text = "Save as Default Session"
        '
        'menexitaqt
        '
        Me.menexitaqt.Name = "menexitaqt"
        Me.menexitaqt.Size = New System.Drawing.Size(257, 22)
        Me.menexitaqt.Text = "Exit AQT"
        '
        'menediot
        '
        Me.menediot.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselall, Me.menscol, Me.mencopy, Me.menchartm, Me.menchartR})
        Me.menediot.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menediot.MergeIndex = 2
        Me.menediot.Name = "menediot"
        Me.menediot.Size = New System.Drawing.Size(39, 20)
        Me.menediot.Text = "&Edit"
        '
        'menselall
        '
        Me.menselall.Name = "menselall"
        Me.menselall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menselall.Size = New System.Drawing.Size(216, 22)
        Me.menselall.Text = "Select All"
        '
        'menscol
        '
        Me.menscol.Name = "menscol"
        Me.menscol.Size = New System.Drawing.Size(216, 22)
        Me.menscol.Text = "&Select Columns"
        '
        'mencopy
        '
        Me.mencopy.Name = "mencopy"
        Me.mencopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mencopy.Size = New System.Drawing.Size(216, 22)
        Me.mencopy.Text = "&Copy selected cells"
        '
        'menchartm
        '
        Me.menchartm.Name = "menchartm"
        Me.menchartm.Size = New System.Drawing.Size(216, 22)
        Me.menchartm.Text = "Chart Middle Grid"
        '
        'menchartR
        '
        Me.menchartR.Name = "menchartR"
        Me.menchartR.Size = New System.Drawing.Size(216, 22)
        Me.menchartR.Text = "Chart Right Grid"
        '
        'mv
        '
        Me.mv.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mendbex, Me.menfav, Me.menquery, Me.menobjsearch, Me.ToolStripSeparator1, Me.menadmin, Me.menadmntop, Me.menshortcut, Me.cs, Me.menreft, Me.ToolStripSeparator2, Me.menfilt, Me.ToolStripSeparator6, Me.menfontinc, Me.menfontd, Me.xt, Me.mentb, Me.mendetbelow, Me.mensimpmen})
        Me.mv.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mv.MergeIndex = 3
        Me.mv.Name = "mv"
        Me.mv.Size = New System.Drawing.Size(44, 20)
        Me.mv.Text = "&View"
        '
        'mendbex
        '
        Me.mendbex.Checked = True
        Me.mendbex.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mendbex.Name = "mendbex"
        Me.mendbex.Size = New System.Drawing.Size(273, 22)
        Me.mendbex.Text = "&Objects"
        '
        'menfav
        '
        Me.menfav.Name = "menfav"
        Me.menfav.Size = New System.Drawing.Size(273, 22)
        Me.menfav.Text = "&Favorites"
        '
        'menquery
        '
        Me.menquery.Name = "menquery"
        Me.menquery.Size = New System.Drawing.Size(273, 22)
        Me.menquery.Text = "&Queries"
        '
        'menobjsearch
        '
        Me.menobjsearch.Name = "menobjsearch"
        Me.menobjsearch.Size = New System.Drawing.Size(273, 22)
        Me.menobjsearch.Text = "&Find Objects"
        Me.menobjsearch.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(270, 6)
        '
        'menadmin
        '
        Me.menadmin.Checked = True
        Me.menadmin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.menadmin.Name = "menadmin"
        Me.menadmin.Size = New System.Drawing.Size(273, 22)
        Me.menadmin.Text = "Show &Admin Toolbar"
        '
        'menadmntop
        '
        Me.menadmntop.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menadmT, Me.menadmL, Me.menadmR, Me.menadmB})
        Me.menadmntop.Name = "menadmntop"
        Me.menadmntop.Size = New System.Drawing.Size(273, 22)
        Me.menadmntop.Text = "Admin Toolbar location"
        '
        'menadmT
        '
        Me.menadmT.Name = "menadmT"
        Me.menadmT.Size = New System.Drawing.Size(114, 22)
        Me.menadmT.Tag = "t"
        Me.menadmT.Text = "Top"
        '
        'menadmL
        '
        Me.menadmL.Name = "menadmL"
        Me.menadmL.Size = New System.Drawing.Size(114, 22)
        Me.menadmL.Tag = "l"
        Me.menadmL.Text = "Left"
        '
        'menadmR
        '
        Me.menadmR.Name = "menadmR"
        Me.menadmR.Size = New System.Drawing.Size(114, 22)
        Me.menadmR.Tag = "r"
        Me.menadmR.Text = "Right"
        '
        'menadmB
        '
        Me.menadmB.Name = "menadmB"
        Me.menadmB.Size = New System.Drawing.Size(114, 22)
        Me.menadmB.Tag = "b"
        Me.menadmB.Text = "Bottom"
        '
        'menshortcut
        '
        Me.menshortcut.Name = "menshortcut"
        Me.menshortcut.Size = New System.Drawing.Size(273, 22)
        Me.menshortcut.Text = "Customize Shortcut keys"
        '
        'cs
        '
        Me.cs.Name = "cs"
        Me.cs.Size = New System.Drawing.Size(270, 6)
        '
        'menreft
        '
        Me.menreft.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menreftv, Me.menrefm, Me.RefreshRightGridToolStripMenuItem})
        Me.menreft.Name = "menreft"
        Me.menreft.Size = New System.Drawing.Size(273, 22)
        Me.menreft.Text = "&Refresh"
        '
        'menreftv
        '
        Me.menreftv.Name = "menreftv"
        Me.menreftv.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.menreftv.Size = New System.Drawing.Size(223, 22)
        Me.menreftv.Text = "Refresh &Object Tree"
        '
        'menrefm
        '
        Me.menrefm.Name = "menrefm"
        Me.menrefm.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.menrefm.Size = New System.Drawing.Size(223, 22)
        Me.menrefm.Text = "Refresh &Middle Grid"
        '
        'RefreshRightGridToolStripMenuItem
        '
        Me.RefreshRightGridToolStripMenuItem.Name = "RefreshRightGridToolStripMenuItem"
        Me.RefreshRightGridToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.RefreshRightGridToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.RefreshRightGridToolStripMenuItem.Text = "Refresh Right Grid "
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(270, 6)
        '
        'menfilt
        '
        Me.menfilt.Name = "menfilt"
        Me.menfilt.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.menfilt.Size = New System.Drawing.Size(273, 22)
        Me.menfilt.Text = "Filter Objects"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(270, 6)
        '
        'menfontinc
        '
        Me.menfontinc.Name = "menfontinc"
        Me.menfontinc.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.menfontinc.Size = New System.Drawing.Size(273, 22)
        Me.menfontinc.Text = "Increase Font"
        '
        'menfontd
        '
        Me.menfontd.Name = "menfontd"
        Me.menfontd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.menfontd.Size = New System.Drawing.Size(273, 22)
        Me.menfontd.Text = "Decrease Font"
        '
        'xt
        '
        Me.xt.Name = "xt"
        Me.xt.Size = New System.Drawing.Size(270, 6)
        '
        'mentb
        '
        Me.mentb.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mentbcust})
        Me.mentb.Name = "mentb"
        Me.mentb.Size = New System.Drawing.Size(273, 22)
        Me.mentb.Text = "&Toolbar"
        '
        'mentbcust
        '
        Me.mentbcust.Name = "mentbcust"
        Me.mentbcust.Size = New System.Drawing.Size(130, 22)
        Me.mentbcust.Text = "&Customize"
        '
        'mendetbelow
        '
        Me.mendetbelow.Name = "mendetbelow"
        Me.mendetbelow.Size = New System.Drawing.Size(273, 22)
        Me.mendetbelow.Text = "Show Object Details below Object List"
        '
        'mensimpmen
        '
        Me.mensimpmen.Name = "mensimpmen"
        Me.mensimpmen.Size = New System.Drawing.Size(273, 22)
        Me.mensimpmen.Text = "Simple dropdown menus"
        '
        'menfavt
        '
        Me.menfavt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfavadd, Me.menfavaddschema, Me.menfavmult, Me.menfavd, Me.fo, Me.menfavp, Me.ToolStripSeparator4, Me.menopenfav})
        Me.menfavt.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menfavt.MergeIndex = 4
        Me.menfavt.Name = "menfavt"
        Me.menfavt.Size = New System.Drawing.Size(66, 20)
        Me.menfavt.Text = "F&avorites"
        '
        'menfavadd
        '
        Me.menfavadd.Name = "menfavadd"
        Me.menfavadd.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.menfavadd.Size = New System.Drawing.Size(264, 22)
        Me.menfavadd.Text = "&Add to Favorites"
        '
        'menfavaddschema
        '
        Me.menfavaddschema.Name = "menfavaddschema"
        Me.menfavaddschema.Size = New System.Drawing.Size(264, 22)
        Me.menfavaddschema.Text = "Add Schema to Favorites"
        '
        'menfavmult
        '
        Me.menfavmult.Name = "menfavmult"
        Me.menfavmult.Size = New System.Drawing.Size(264, 22)
        Me.menfavmult.Text = "Add &Multiple Objects to Favorites"
        '
        'menfavd
        '
        Me.menfavd.Name = "menfavd"
        Me.menfavd.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.menfavd.Size = New System.Drawing.Size(264, 22)
        Me.menfavd.Text = "&Delete from Favorites"
        '
        'fo
        '
        Me.fo.Name = "fo"
        Me.fo.Size = New System.Drawing.Size(261, 6)
        '
        'menfavp
        '
        Me.menfavp.Name = "menfavp"
        Me.menfavp.Size = New System.Drawing.Size(264, 22)
        Me.menfavp.Text = "&Organize Favorites"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(261, 6)
        '
        'menopenfav
        '
        Me.menopenfav.Name = "menopenfav"
        Me.menopenfav.Size = New System.Drawing.Size(264, 22)
        Me.menopenfav.Text = "Open Favorites file"
        '
        'menh
        '
        Me.menh.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menh.MergeIndex = 5
        Me.menh.Name = "menh"
        Me.menh.Size = New System.Drawing.Size(53, 20)
        Me.menh.Text = "&Create"
        '
        'mend
        '
        Me.mend.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mend.MergeIndex = 6
        Me.mend.Name = "mend"
        Me.mend.Size = New System.Drawing.Size(41, 20)
        Me.mend.Text = "&DDL"
        '
        'menadmn
        '
        Me.menadmn.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menadmn.MergeIndex = 7
        Me.menadmn.Name = "menadmn"
        Me.menadmn.Size = New System.Drawing.Size(77, 20)
        Me.menadmn.Text = "Administer"
        Me.menadmn.Visible = False
        '
        'mentable
        '
        Me.mentable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mendisp, Me.mentabfilt, Me.mensumm, Me.menchart, Me.menNewRow, Me.menfindtext})
        Me.mentable.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mentable.MergeIndex = 8
        Me.mentable.Name = "mentable"
        Me.mentable.Size = New System.Drawing.Size(46, 20)
        Me.mentable.Text = "&Table"
        '
        'mendisp
        '
        Me.mendisp.Name = "mendisp"
        Me.mendisp.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.mendisp.Size = New System.Drawing.Size(217, 22)
        Me.mendisp.Text = "&Display Table"
        '
        'mentabfilt
        '
        Me.mentabfilt.Name = "mentabfilt"
        Me.mentabfilt.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.mentabfilt.Size = New System.Drawing.Size(217, 22)
        Me.mentabfilt.Text = "&Search Table"
        '
        'mensumm
        '
        Me.mensumm.Name = "mensumm"
        Me.mensumm.Size = New System.Drawing.Size(217, 22)
        Me.mensumm.Text = "Summarize Table"
        '
        'menchart
        '
        Me.menchart.Name = "menchart"
        Me.menchart.Size = New System.Drawing.Size(217, 22)
        Me.menchart.Text = "Chart Table"
        '
        'menNewRow
        '
        Me.menNewRow.Name = "menNewRow"
        Me.menNewRow.Size = New System.Drawing.Size(217, 22)
        Me.menNewRow.Text = "Add New Row"
        '
        'menfindtext
        '
        Me.menfindtext.Name = "menfindtext"
        Me.menfindtext.Size = New System.Drawing.Size(217, 22)
        Me.menfindtext.Text = "Find Text in Table"
        '
        'mensql
        '
        Me.mensql.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mensql.MergeIndex = 9
        Me.mensql.Name = "mensql"
        Me.mensql.Size = New System.Drawing.Size(64, 20)
        Me.mensql.Text = "&Run SQL"
        '
        'menqueryb
        '
        Me.menqueryb.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menqueryb.MergeIndex = 10
        Me.menqueryb.Name = "menqueryb"
        Me.menqueryb.Size = New System.Drawing.Size(81, 20)
        Me.menqueryb.Text = "&Build Query"
        '
        'mentools
        '
        Me.mentools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mencomp, Me.menddl, Me.mengensource, Me.menmon, Me.s5, Me.menopenres, Me.mendbms, Me.menrunproc, Me.menexport, Me.menbatch, Me.menexphist, Me.ToolStripSeparator5, Me.menload, Me.menloadM, Me.mendatacomp, Me.mencompM, Me.menxsql, Me.menexportall, Me.s3, Me.menrel, Me.menpk, Me.tt, Me.menunicode, Me.menb64, Me.menviewxml, Me.menenv, Me.mendelim, Me.menconfig, Me.menconfiga, Me.menepass, Me.menqueries, Me.ToolStripSeparator3, Me.mencache, Me.menxl})
        Me.mentools.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mentools.MergeIndex = 11
        Me.mentools.Name = "mentools"
        Me.mentools.Size = New System.Drawing.Size(46, 20)
        Me.mentools.Text = "Too&ls"
        '
        'mencomp
        '
        Me.mencomp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mencompare, Me.mencomps})
        Me.mencomp.Name = "mencomp"
        Me.mencomp.Size = New System.Drawing.Size(268, 22)
        Me.mencomp.Text = "Simple &Compare"
        '
        'mencompare
        '
        Me.mencompare.Name = "mencompare"
        Me.mencompare.Size = New System.Drawing.Size(264, 22)
        Me.mencompare.Text = "&Compare definition to another table"
        '
        'mencomps
        '
        Me.mencomps.Name = "mencomps"
        Me.mencomps.Size = New System.Drawing.Size(264, 22)
        Me.mencomps.Text = "Compare &all tables in schema"
        '
        'menddl
        '
        Me.menddl.Name = "menddl"
        Me.menddl.Size = New System.Drawing.Size(268, 22)
        Me.menddl.Text = "Simple DDL &Generator"
        '
        'mengensource
        '
        Me.mengensource.Name = "mengensource"
        Me.mengensource.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mengensource.Size = New System.Drawing.Size(268, 22)
        Me.mengensource.Text = "Generate &Text"
        '
        'menmon
        '
        Me.menmon.Name = "menmon"
        Me.menmon.Size = New System.Drawing.Size(268, 22)
        Me.menmon.Text = "System Monitor"
        '
        's5
        '
        Me.s5.Name = "s5"
        Me.s5.Size = New System.Drawing.Size(265, 6)
        '
        'menopenres
        '
        Me.menopenres.Name = "menopenres"
        Me.menopenres.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.menopenres.Size = New System.Drawing.Size(268, 22)
        Me.menopenres.Text = "Display Saved Results"
        '
        'mendbms
        '
        Me.mendbms.Name = "mendbms"
        Me.mendbms.Size = New System.Drawing.Size(268, 22)
        Me.mendbms.Text = "&Oracle DBMS Output"
        '
        'menrunproc
        '
        Me.menrunproc.Name = "menrunproc"
        Me.menrunproc.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.menrunproc.Size = New System.Drawing.Size(268, 22)
        Me.menrunproc.Text = "Run &Procedure"
        '
        'menexport
        '
        Me.menexport.Name = "menexport"
        Me.menexport.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.menexport.Size = New System.Drawing.Size(268, 22)
        Me.menexport.Text = "E&xport Data"
        '
        'menbatch
        '
        Me.menbatch.Name = "menbatch"
        Me.menbatch.Size = New System.Drawing.Size(268, 22)
        Me.menbatch.Text = "Display Batch Jobs"
        Me.menbatch.Visible = False
        '
        'menexphist
        '
        Me.menexphist.Name = "menexphist"
        Me.menexphist.Size = New System.Drawing.Size(268, 22)
        Me.menexphist.Text = "Show Export History"
        Me.menexphist.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(265, 6)
        '
        'menload
        '
        Me.menload.Name = "menload"
        Me.menload.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.menload.Size = New System.Drawing.Size(268, 22)
        Me.menload.Text = "Data &Loader"
        '
        'menloadM
        '
        Me.menloadM.Name = "menloadM"
        Me.menloadM.Size = New System.Drawing.Size(268, 22)
        Me.menloadM.Text = "Load all Tables in Schema"
        '
        'mendatacomp
        '
        Me.mendatacomp.Name = "mendatacomp"
        Me.mendatacomp.Size = New System.Drawing.Size(268, 22)
        Me.mendatacomp.Text = "Compare &Data"
        '
        'mencompM
        '
        Me.mencompM.Name = "mencompM"
        Me.mencompM.Size = New System.Drawing.Size(268, 22)
        Me.mencompM.Text = "Compare all Tables in Schema"
        '
        'menxsql
        '
        Me.menxsql.Name = "menxsql"
        Me.menxsql.Size = New System.Drawing.Size(268, 22)
        Me.menxsql.Text = "Export SQL"
        Me.menxsql.Visible = False
        '
        'menexportall
        '
        Me.menexportall.Name = "menexportall"
        Me.menexportall.Size = New System.Drawing.Size(268, 22)
        Me.menexportall.Text = "Export all tables in schema"
        Me.menexportall.Visible = False
        '
        's3
        '
        Me.s3.Name = "s3"
        Me.s3.Size = New System.Drawing.Size(265, 6)
        '
        'menrel
        '
        Me.menrel.Name = "menrel"
        Me.menrel.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.menrel.Size = New System.Drawing.Size(268, 22)
        Me.menrel.Text = "Edit List of &Related Tables"
        '
        'menpk
        '
        Me.menpk.Name = "menpk"
        Me.menpk.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.menpk.Size = New System.Drawing.Size(268, 22)
        Me.menpk.Text = "Edit List of &Unique Keys"
        '
        'tt
        '
        Me.tt.Name = "tt"
        Me.tt.Size = New System.Drawing.Size(265, 6)
        '
        'menunicode
        '
        Me.menunicode.Name = "menunicode"
        Me.menunicode.Size = New System.Drawing.Size(268, 22)
        Me.menunicode.Text = "Unicode Character Map"
        '
        'menb64
        '
        Me.menb64.Name = "menb64"
        Me.menb64.Size = New System.Drawing.Size(268, 22)
        Me.menb64.Text = "Base64 / EBCDIC/ Hex Encoding Tool"
        '
        'menviewxml
        '
        Me.menviewxml.Name = "menviewxml"
        Me.menviewxml.Size = New System.Drawing.Size(268, 22)
        Me.menviewxml.Text = "View XML File"
        '
        'menenv
        '
        Me.menenv.Name = "menenv"
        Me.menenv.Size = New System.Drawing.Size(268, 22)
        Me.menenv.Text = "Environment Variables"
        '
        'mendelim
        '
        Me.mendelim.Name = "mendelim"
        Me.mendelim.Size = New System.Drawing.Size(265, 6)
        '
        'menconfig
        '
        Me.menconfig.Name = "menconfig"
        Me.menconfig.Size = New System.Drawing.Size(268, 22)
        Me.menconfig.Text = "View System Queries"
        '
        'menconfiga
        '
        Me.menconfiga.Name = "menconfiga"
        Me.menconfiga.Size = New System.Drawing.Size(268, 22)
        Me.menconfiga.Text = "Configure Admin Component"
        '
        'menepass
        '
        Me.menepass.Name = "menepass"
        Me.menepass.Size = New System.Drawing.Size(268, 22)
        Me.menepass.Text = "Generate Encrypted Password"
        '
        'menqueries
        '
        Me.menqueries.Name = "menqueries"
        Me.menqueries.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.menqueries.Size = New System.Drawing.Size(268, 22)
        Me.menqueries.Text = "Display Active Queries"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(265, 6)
        '
        'mencache
        '
        Me.mencache.Name = "mencache"
        Me.mencache.Size = New System.Drawing.Size(268, 22)
        Me.mencache.Text = "Reset table/index cache"
        '
        'menxl
        '
        Me.menxl.Name = "menxl"
        Me.menxl.Size = New System.Drawing.Size(268, 22)
        Me.menxl.Text = "Excel file viewer"
        Me.menxl.Visible = False
        '
        'menopt
        '
        Me.menopt.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menopt.MergeIndex = 11
        Me.menopt.Name = "menopt"
        Me.menopt.Size = New System.Drawing.Size(61, 20)
        Me.menopt.Text = "Options"
        '
        'menhelpt
        '
        Me.menhelpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhelp3, Me.mendbshelp})
        Me.menhelpt.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.menhelpt.MergeIndex = 100
        Me.menhelpt.Name = "menhelpt"
        Me.menhelpt.Size = New System.Drawing.Size(44, 20)
        Me.menhelpt.Text = "&Help"
        '
        'menhelp3
        '
        Me.menhelp3.Name = "menhelp3"
        Me.menhelp3.Size = New System.Drawing.Size(157, 6)
        '
        'mendbshelp
        '
        Me.mendbshelp.Name = "mendbshelp"
        Me.mendbshelp.Size = New System.Drawing.Size(160, 22)
        Me.mendbshelp.Text = "&Database Details"
        '
        'sc1
        '
        Me.sc1.BackColor = System.Drawing.Color.Transparent
        Me.sc1.Location = New System.Drawing.Point(12, 63)
        Me.sc1.Name = "sc1"
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.Controls.Add(Me.pnltv2)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.Controls.Add(Me.sc2)
        Me.sc1.Size = New System.Drawing.Size(778, 345)
        Me.sc1.SplitterDistance = 267
        Me.sc1.TabIndex = 41
        '
        'pnltv2
        '
        Me.pnltv2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.pnltv2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnltv2.Controls.Add(Me.tv)
        Me.pnltv2.Controls.Add(Me.pnlsearch)
        Me.pnltv2.Controls.Add(Me.tvquery)
        Me.pnltv2.Controls.Add(Me.tvfav)
        Me.pnltv2.Controls.Add(Me.cmbdbs)
        Me.pnltv2.Controls.Add(Me.pnltv)
        Me.pnltv2.Controls.Add(Me.tsexp)
        Me.pnltv2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnltv2.Location = New System.Drawing.Point(0, 0)
        Me.pnltv2.Name = "pnltv2"
        Me.pnltv2.Size = New System.Drawing.Size(267, 345)
        Me.pnltv2.TabIndex = 37
        '
        'tv
        '
        Me.tv.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tv.ContextMenuStrip = Me.menObjTree
        Me.tv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tv.Indent = 12
        Me.tv.Location = New System.Drawing.Point(0, 47)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(265, 271)
        Me.tv.TabIndex = 30
        '
        'menObjTree
        '
        Me.menObjTree.Name = "menObjTree"
        Me.menObjTree.Size = New System.Drawing.Size(61, 4)
        '
        'pnlsearch
        '
        Me.pnlsearch.BackColor = System.Drawing.Color.White
        Me.pnlsearch.Controls.Add(Me.chkfindcase)
        Me.pnlsearch.Controls.Add(Me.btnnone)
        Me.pnlsearch.Controls.Add(Me.btnall)
        Me.pnlsearch.Controls.Add(Me.Label4)
        Me.pnlsearch.Controls.Add(Me.cmbsearch)
        Me.pnlsearch.Controls.Add(Me.btnsearch)
        Me.pnlsearch.Controls.Add(Me.Label3)
        Me.pnlsearch.Controls.Add(Me.txtsearch)
        Me.pnlsearch.Controls.Add(Me.Label2)
        Me.pnlsearch.Controls.Add(Me.chkobjs)
        Me.pnlsearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlsearch.Location = New System.Drawing.Point(0, 47)
        Me.pnlsearch.Name = "pnlsearch"
        Me.pnlsearch.Size = New System.Drawing.Size(265, 271)
        Me.pnlsearch.TabIndex = 43
        '
        'chkfindcase
        '
        Me.chkfindcase.AutoSize = True
        Me.chkfindcase.Location = New System.Drawing.Point(9, 140)
        Me.chkfindcase.Name = "chkfindcase"
        Me.chkfindcase.Size = New System.Drawing.Size(127, 17)
        Me.chkfindcase.TabIndex = 10
        Me.chkfindcase.Text = "Search in upper case"
        Me.chkfindcase.UseVisualStyleBackColor = True
        '
        'btnnone
        '
        Me.btnnone.Location = New System.Drawing.Point(57, 467)
        Me.btnnone.Name = "btnnone"
        Me.btnnone.Size = New System.Drawing.Size(42, 23)
        Me.btnnone.TabIndex = 9
        Me.btnnone.Text = "None"
        Me.btnnone.UseVisualStyleBackColor = True
        '
        'btnall
        '
        Me.btnall.Location = New System.Drawing.Point(9, 467)
        Me.btnall.Name = "btnall"
        Me.btnall.Size = New System.Drawing.Size(42, 23)
        Me.btnall.TabIndex = 8
        Me.btnall.Text = "All"
        Me.btnall.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 97)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Find option:"
        '
        'cmbsearch
        '
        Me.cmbsearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbsearch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbsearch.FormattingEnabled = True
        Me.cmbsearch.Items.AddRange(New Object() {"Contains", "Starts with", "Ends with", "Equals"})
        Me.cmbsearch.Location = New System.Drawing.Point(9, 113)
        Me.cmbsearch.Name = "cmbsearch"
        Me.cmbsearch.Size = New System.Drawing.Size(245, 21)
        Me.cmbsearch.TabIndex = 6
        '
        'btnsearch
        '
        Me.btnsearch.Location = New System.Drawing.Point(9, 58)
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.Size = New System.Drawing.Size(61, 21)
        Me.btnsearch.TabIndex = 5
        Me.btnsearch.Text = "Find"
        Me.btnsearch.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 171)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Look in:"
        '
        'txtsearch
        '
        Me.txtsearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtsearch.Location = New System.Drawing.Point(9, 32)
        Me.txtsearch.Name = "txtsearch"
        Me.txtsearch.Size = New System.Drawing.Size(245, 20)
        Me.txtsearch.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Find what:"
        '
        'chkobjs
        '
        Me.chkobjs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkobjs.CheckOnClick = True
        Me.chkobjs.FormattingEnabled = True
        Me.chkobjs.Location = New System.Drawing.Point(9, 187)
        Me.chkobjs.Name = "chkobjs"
        Me.chkobjs.Size = New System.Drawing.Size(245, 259)
        Me.chkobjs.TabIndex = 1
        '
        'tvquery
        '
        Me.tvquery.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvquery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvquery.Indent = 12
        Me.tvquery.Location = New System.Drawing.Point(0, 47)
        Me.tvquery.Name = "tvquery"
        Me.tvquery.PathSeparator = "+"
        Me.tvquery.Size = New System.Drawing.Size(265, 271)
        Me.tvquery.TabIndex = 38
        '
        'tvfav
        '
        Me.tvfav.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tvfav.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvfav.Indent = 12
        Me.tvfav.Location = New System.Drawing.Point(0, 47)
        Me.tvfav.Name = "tvfav"
        Me.tvfav.Size = New System.Drawing.Size(265, 271)
        Me.tvfav.TabIndex = 32
        '
        'cmbdbs
        '
        Me.cmbdbs.BackColor = System.Drawing.SystemColors.Window
        Me.cmbdbs.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbdbs.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmbdbs.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdbs.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbdbs.Location = New System.Drawing.Point(0, 26)
        Me.cmbdbs.Name = "cmbdbs"
        Me.cmbdbs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbdbs.Size = New System.Drawing.Size(265, 21)
        Me.cmbdbs.TabIndex = 32
        Me.cmbdbs.TabStop = False
        Me.cmbdbs.Visible = False
        '
        'pnltv
        '
        Me.pnltv.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnltv.Controls.Add(Me.txtfilters)
        Me.pnltv.Controls.Add(Me.tstv)
        Me.pnltv.Controls.Add(Me.lbltv)
        Me.pnltv.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnltv.Location = New System.Drawing.Point(0, 0)
        Me.pnltv.Name = "pnltv"
        Me.pnltv.Size = New System.Drawing.Size(265, 26)
        Me.pnltv.TabIndex = 42
        '
        'tstv
        '
        Me.tstv.BackColor = System.Drawing.Color.Transparent
        Me.tstv.Dock = System.Windows.Forms.DockStyle.Right
        Me.tstv.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstv.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1})
        Me.tstv.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tstv.Location = New System.Drawing.Point(238, 0)
        Me.tstv.Name = "tstv"
        Me.tstv.Padding = New System.Windows.Forms.Padding(1)
        Me.tstv.Size = New System.Drawing.Size(27, 26)
        Me.tstv.TabIndex = 2
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 21)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'lbltv
        '
        Me.lbltv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltv.AutoEllipsis = True
        Me.lbltv.BackColor = System.Drawing.Color.Transparent
        Me.lbltv.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltv.ForeColor = System.Drawing.Color.White
        Me.lbltv.Location = New System.Drawing.Point(2, 6)
        Me.lbltv.Name = "lbltv"
        Me.lbltv.Size = New System.Drawing.Size(231, 22)
        Me.lbltv.TabIndex = 0
        Me.lbltv.Text = "Database"
        '
        'tsexp
        '
        Me.tsexp.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsexp.Location = New System.Drawing.Point(0, 318)
        Me.tsexp.Name = "tsexp"
        Me.tsexp.Size = New System.Drawing.Size(265, 25)
        Me.tsexp.TabIndex = 41
        Me.tsexp.Text = "ToolStrip1"
        '
        'sc2
        '
        Me.sc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc2.Location = New System.Drawing.Point(0, 0)
        Me.sc2.Name = "sc2"
        '
        'sc2.Panel1
        '
        Me.sc2.Panel1.Controls.Add(Me.pnlAdmin)
        '
        'sc2.Panel2
        '
        Me.sc2.Panel2.Controls.Add(Me.pnldet)
        Me.sc2.Size = New System.Drawing.Size(507, 345)
        Me.sc2.SplitterDistance = 321
        Me.sc2.TabIndex = 0
        '
        'pnlAdmin
        '
        Me.pnlAdmin.BackColor = System.Drawing.Color.White
        Me.pnlAdmin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlAdmin.Controls.Add(Me.sctab)
        Me.pnlAdmin.Controls.Add(Me.tsadmin)
        Me.pnlAdmin.Controls.Add(Me.cmbtab)
        Me.pnlAdmin.Controls.Add(Me.pnlobjlist)
        Me.pnlAdmin.Controls.Add(Me.lbltabs)
        Me.pnlAdmin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlAdmin.Location = New System.Drawing.Point(0, 0)
        Me.pnlAdmin.Name = "pnlAdmin"
        Me.pnlAdmin.Size = New System.Drawing.Size(321, 345)
        Me.pnlAdmin.TabIndex = 35
        '
        'sctab
        '
        Me.sctab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sctab.Location = New System.Drawing.Point(0, 47)
        Me.sctab.Name = "sctab"
        Me.sctab.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sctab.Panel1
        '
        Me.sctab.Panel1.Controls.Add(Me.xgtab)
        Me.sctab.Panel1.Controls.Add(Me.lblxgtab)
        '
        'sctab.Panel2
        '
        Me.sctab.Panel2.Controls.Add(Me.xctab)
        Me.sctab.Panel2Collapsed = True
        Me.sctab.Size = New System.Drawing.Size(319, 253)
        Me.sctab.SplitterDistance = 167
        Me.sctab.TabIndex = 39
        '
        'xgtab
        '
        Me.xgtab.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xgtab.ContextMenuStrip = Me.menObjList
        Me.xgtab.DataRowTemplate = Me.xgtab_drt
        Me.xgtab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgtab.FixedHeaderRows.Add(Me.xgtab_colmgr)
        Me.xgtab.Location = New System.Drawing.Point(0, 0)
        Me.xgtab.Name = "xgtab"
        Me.xgtab.RowSelectorPane.Visible = False
        Me.xgtab.Size = New System.Drawing.Size(319, 253)
        Me.xgtab.TabIndex = 36
        Me.xgtab.Trimming = System.Drawing.StringTrimming.EllipsisCharacter
        '
        'menObjList
        '
        Me.menObjList.Name = "menObjList"
        Me.menObjList.Size = New System.Drawing.Size(61, 4)
        '
        'xctab
        '
        Me.xctab.BackColor = System.Drawing.SystemColors.Control
        Me.xctab.Background = CType(resources.GetObject("xctab.Background"), Xceed.Chart.Standard.Background)
        Me.xctab.Charts = CType(resources.GetObject("xctab.Charts"), Xceed.Chart.Core.ChartCollection)
        Me.xctab.ContextMenuStrip = Me.conchart
        Me.xctab.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xctab.InteractivityOperations = CType(resources.GetObject("xctab.InteractivityOperations"), Xceed.Chart.Core.InteractivityOperationsCollection)
        Me.xctab.Labels = CType(resources.GetObject("xctab.Labels"), Xceed.Chart.Standard.ChartLabelCollection)
        Me.xctab.Legends = CType(resources.GetObject("xctab.Legends"), Xceed.Chart.Core.LegendCollection)
        Me.xctab.Location = New System.Drawing.Point(0, 0)
        Me.xctab.Name = "xctab"
        Me.xctab.Settings = CType(resources.GetObject("xctab.Settings"), Xceed.Chart.Core.Settings)
        Me.xctab.Size = New System.Drawing.Size(150, 46)
        Me.xctab.TabIndex = 0
        Me.xctab.Text = "ChartControl1"
        Me.xctab.Watermarks = CType(resources.GetObject("xctab.Watermarks"), Xceed.Chart.Standard.WatermarkCollection)
        '
        'conchart
        '
        Me.conchart.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menchartref, Me.menchartrefdb, Me.menchartopen, Me.menchdata, Me.menchartsave, Me.menchartsaveas, Me.menchartprint, Me.menchartex})
        Me.conchart.Name = "conchart"
        Me.conchart.Size = New System.Drawing.Size(262, 180)
        '
        'menchartref
        '
        Me.menchartref.Name = "menchartref"
        Me.menchartref.Size = New System.Drawing.Size(261, 22)
        Me.menchartref.Text = "Refresh Data"
        '
        'menchartrefdb
        '
        Me.menchartrefdb.Name = "menchartrefdb"
        Me.menchartrefdb.Size = New System.Drawing.Size(261, 22)
        Me.menchartrefdb.Text = "Refresh Data (against this database)"
        '
        'menchartopen
        '
        Me.menchartopen.Name = "menchartopen"
        Me.menchartopen.Size = New System.Drawing.Size(261, 22)
        Me.menchartopen.Text = "View/edit chart in Chart window"
        '
        'menchdata
        '
        Me.menchdata.Name = "menchdata"
        Me.menchdata.Size = New System.Drawing.Size(261, 22)
        Me.menchdata.Text = "Show Data Values"
        '
        'menchartsave
        '
        Me.menchartsave.Name = "menchartsave"
        Me.menchartsave.Size = New System.Drawing.Size(261, 22)
        Me.menchartsave.Text = "Save"
        '
        'menchartsaveas
        '
        Me.menchartsaveas.Name = "menchartsaveas"
        Me.menchartsaveas.Size = New System.Drawing.Size(261, 22)
        Me.menchartsaveas.Text = "Save As..."
        '
        'menchartprint
        '
        Me.menchartprint.Name = "menchartprint"
        Me.menchartprint.Size = New System.Drawing.Size(261, 22)
        Me.menchartprint.Text = "Print"
        '
        'menchartex
        '
        Me.menchartex.Name = "menchartex"
        Me.menchartex.Size = New System.Drawing.Size(261, 22)
        Me.menchartex.Text = "Export"
        '
        'tsadmin
        '
        Me.tsadmin.ContextMenuStrip = Me.conAdmin
        Me.tsadmin.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tsadmin.Location = New System.Drawing.Point(0, 300)
        Me.tsadmin.Name = "tsadmin"
        Me.tsadmin.Size = New System.Drawing.Size(319, 25)
        Me.tsadmin.TabIndex = 35
        Me.tsadmin.Text = "ToolStrip1"
        '
        'conAdmin
        '
        Me.conAdmin.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.conAdmin.Name = "conAdmin"
        Me.conAdmin.Size = New System.Drawing.Size(115, 92)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripMenuItem1.Tag = "t"
        Me.ToolStripMenuItem1.Text = "Top"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripMenuItem2.Tag = "l"
        Me.ToolStripMenuItem2.Text = "Left"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripMenuItem3.Tag = "r"
        Me.ToolStripMenuItem3.Text = "Right"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(114, 22)
        Me.ToolStripMenuItem4.Tag = "b"
        Me.ToolStripMenuItem4.Text = "Bottom"
        '
        'cmbtab
        '
        Me.cmbtab.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmbtab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbtab.FormattingEnabled = True
        Me.cmbtab.Location = New System.Drawing.Point(0, 26)
        Me.cmbtab.Name = "cmbtab"
        Me.cmbtab.Size = New System.Drawing.Size(319, 21)
        Me.cmbtab.TabIndex = 34
        Me.cmbtab.TabStop = False
        '
        'pnlobjlist
        '
        Me.pnlobjlist.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlobjlist.Controls.Add(Me.lblobj)
        Me.pnlobjlist.Controls.Add(Me.txtfilter)
        Me.pnlobjlist.Controls.Add(Me.tsobj)
        Me.pnlobjlist.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlobjlist.Location = New System.Drawing.Point(0, 0)
        Me.pnlobjlist.Name = "pnlobjlist"
        Me.pnlobjlist.Size = New System.Drawing.Size(319, 26)
        Me.pnlobjlist.TabIndex = 37
        '
        'lblobj
        '
        Me.lblobj.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblobj.AutoEllipsis = True
        Me.lblobj.BackColor = System.Drawing.Color.Transparent
        Me.lblobj.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblobj.ForeColor = System.Drawing.Color.White
        Me.lblobj.Location = New System.Drawing.Point(2, 6)
        Me.lblobj.Name = "lblobj"
        Me.lblobj.Size = New System.Drawing.Size(150, 19)
        Me.lblobj.TabIndex = 32
        Me.lblobj.Text = "Object List"
        '
        'tsobj
        '
        Me.tsobj.BackColor = System.Drawing.Color.Transparent
        Me.tsobj.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsobj.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsobj.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2})
        Me.tsobj.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsobj.Location = New System.Drawing.Point(292, 0)
        Me.tsobj.Name = "tsobj"
        Me.tsobj.Padding = New System.Windows.Forms.Padding(1)
        Me.tsobj.Size = New System.Drawing.Size(27, 26)
        Me.tsobj.TabIndex = 34
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 21)
        Me.ToolStripButton2.Text = "ToolStripButton2"
        '
        'lbltabs
        '
        Me.lbltabs.BackColor = System.Drawing.SystemColors.Control
        Me.lbltabs.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltabs.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbltabs.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbltabs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbltabs.Location = New System.Drawing.Point(0, 325)
        Me.lbltabs.Name = "lbltabs"
        Me.lbltabs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbltabs.Size = New System.Drawing.Size(319, 18)
        Me.lbltabs.TabIndex = 31
        '
        'pnldet
        '
        Me.pnldet.BackColor = System.Drawing.Color.White
        Me.pnldet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnldet.Controls.Add(Me.scdata)
        Me.pnldet.Controls.Add(Me.cmbdata)
        Me.pnldet.Controls.Add(Me.pnlobjdet)
        Me.pnldet.Controls.Add(Me.lbldata)
        Me.pnldet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnldet.Location = New System.Drawing.Point(0, 0)
        Me.pnldet.Name = "pnldet"
        Me.pnldet.Size = New System.Drawing.Size(182, 345)
        Me.pnldet.TabIndex = 36
        '
        'scdata
        '
        Me.scdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scdata.Location = New System.Drawing.Point(0, 47)
        Me.scdata.Name = "scdata"
        Me.scdata.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'scdata.Panel1
        '
        Me.scdata.Panel1.Controls.Add(Me.xgdata)
        Me.scdata.Panel1.Controls.Add(Me.ec)
        '
        'scdata.Panel2
        '
        Me.scdata.Panel2.Controls.Add(Me.xcdata)
        Me.scdata.Panel2Collapsed = True
        Me.scdata.Size = New System.Drawing.Size(180, 275)
        Me.scdata.SplitterDistance = 122
        Me.scdata.TabIndex = 45
        '
        'xgdata
        '
        Me.xgdata.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.xgdata.ContextMenuStrip = Me.menobjdet
        Me.xgdata.DataRowTemplate = Me.xgdata_drt
        Me.xgdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgdata.FixedHeaderRows.Add(Me.xgdata_colmgr)
        Me.xgdata.Location = New System.Drawing.Point(0, 0)
        Me.xgdata.Name = "xgdata"
        Me.xgdata.RowSelectorPane.Visible = False
        Me.xgdata.Size = New System.Drawing.Size(180, 275)
        Me.xgdata.TabIndex = 34
        Me.xgdata.Trimming = System.Drawing.StringTrimming.EllipsisCharacter
        '
        'menobjdet
        '
        Me.menobjdet.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem5})
        Me.menobjdet.Name = "menobjdet"
        Me.menobjdet.Size = New System.Drawing.Size(182, 26)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(181, 22)
        Me.ToolStripMenuItem5.Text = "ToolStripMenuItem5"
        '
        'ec
        '
        Me.ec.CodeSnipptSize = New System.Drawing.Size(100, 100)
        Me.ec.Configurator = Config1
        Me.ec.ContextMenuStrip = Me.cm
        Me.ec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ec.IndicatorMarginBackColor = System.Drawing.Color.Empty
        Me.ec.LineNumbersFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ec.Location = New System.Drawing.Point(0, 0)
        Me.ec.Name = "ec"
        Me.ec.ReadOnly = True
        Me.ec.RenderRightToLeft = False
        Me.ec.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ec.ShowHorizontalSplitters = False
        Me.ec.ShowVerticalSplitters = False
        Me.ec.Size = New System.Drawing.Size(180, 275)
        Me.ec.StatusBarSettings.CoordsPanel.Width = 140
        Me.ec.StatusBarSettings.EncodingPanel.Width = 89
        Me.ec.StatusBarSettings.FileNamePanel.Width = 100
        Me.ec.StatusBarSettings.InsertPanel.Width = 33
        Me.ec.StatusBarSettings.Offcie2007ColorScheme = CType(0, Syncfusion.Windows.Forms.Office2007Theme)
        Me.ec.StatusBarSettings.Offcie2010ColorScheme = CType(0, Syncfusion.Windows.Forms.Office2010Theme)
        Me.ec.StatusBarSettings.StatusPanel.Width = 70
        Me.ec.StatusBarSettings.TextPanel.AutoSize = True
        Me.ec.StatusBarSettings.TextPanel.Width = 6
        Me.ec.StatusBarSettings.VisualStyle = CType(0, Syncfusion.Windows.Forms.Tools.Controls.StatusBar.VisualStyle)
        Me.ec.TabIndex = 35
        Me.ec.Text = ""
        Me.ec.UseXPStyleBorder = True
        Me.ec.VisualColumn = 1
        '
        'cm
        '
        Me.cm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mencmselall, Me.mencmcopy, Me.mencmfind, Me.mencmfindn, Me.mencmwrap, Me.mencmprint, Me.mencmsave, Me.mencmformat, Me.menxml, Me.men72})
        Me.cm.Name = "cm"
        Me.cm.Size = New System.Drawing.Size(188, 224)
        '
        'mencmselall
        '
        Me.mencmselall.Name = "mencmselall"
        Me.mencmselall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mencmselall.Size = New System.Drawing.Size(187, 22)
        Me.mencmselall.Tag = "Selall"
        Me.mencmselall.Text = "Select all"
        '
        'mencmcopy
        '
        Me.mencmcopy.Name = "mencmcopy"
        Me.mencmcopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mencmcopy.Size = New System.Drawing.Size(187, 22)
        Me.mencmcopy.Tag = "Copy"
        Me.mencmcopy.Text = "Copy"
        '
        'mencmfind
        '
        Me.mencmfind.Name = "mencmfind"
        Me.mencmfind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mencmfind.Size = New System.Drawing.Size(187, 22)
        Me.mencmfind.Tag = "findtxt"
        Me.mencmfind.Text = "Find"
        '
        'mencmfindn
        '
        Me.mencmfindn.Name = "mencmfindn"
        Me.mencmfindn.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.mencmfindn.Size = New System.Drawing.Size(187, 22)
        Me.mencmfindn.Tag = "findnext"
        Me.mencmfindn.Text = "Find next"
        '
        'mencmwrap
        '
        Me.mencmwrap.CheckOnClick = True
        Me.mencmwrap.Name = "mencmwrap"
        Me.mencmwrap.Size = New System.Drawing.Size(187, 22)
        Me.mencmwrap.Tag = "wrap"
        Me.mencmwrap.Text = "Word wrap"
        '
        'mencmprint
        '
        Me.mencmprint.Name = "mencmprint"
        Me.mencmprint.Size = New System.Drawing.Size(187, 22)
        Me.mencmprint.Tag = "Print"
        Me.mencmprint.Text = "Print"
        '
        'mencmsave
        '
        Me.mencmsave.Name = "mencmsave"
        Me.mencmsave.Size = New System.Drawing.Size(187, 22)
        Me.mencmsave.Tag = "save"
        Me.mencmsave.Text = "Copy to file"
        '
        'mencmformat
        '
        Me.mencmformat.Name = "mencmformat"
        Me.mencmformat.Size = New System.Drawing.Size(187, 22)
        Me.mencmformat.Tag = "format"
        Me.mencmformat.Text = "Format SQL"
        '
        'menxml
        '
        Me.menxml.Name = "menxml"
        Me.menxml.Size = New System.Drawing.Size(187, 22)
        Me.menxml.Tag = "xml"
        Me.menxml.Text = "Show in XML Viewer"
        '
        'men72
        '
        Me.men72.Name = "men72"
        Me.men72.Size = New System.Drawing.Size(187, 22)
        Me.men72.Text = "Show as 72-byte lines"
        '
        'xcdata
        '
        Me.xcdata.BackColor = System.Drawing.SystemColors.Control
        Me.xcdata.Background = CType(resources.GetObject("xcdata.Background"), Xceed.Chart.Standard.Background)
        Me.xcdata.Charts = CType(resources.GetObject("xcdata.Charts"), Xceed.Chart.Core.ChartCollection)
        Me.xcdata.ContextMenuStrip = Me.conchart
        Me.xcdata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xcdata.InteractivityOperations = CType(resources.GetObject("xcdata.InteractivityOperations"), Xceed.Chart.Core.InteractivityOperationsCollection)
        Me.xcdata.Labels = CType(resources.GetObject("xcdata.Labels"), Xceed.Chart.Standard.ChartLabelCollection)
        Me.xcdata.Legends = CType(resources.GetObject("xcdata.Legends"), Xceed.Chart.Core.LegendCollection)
        Me.xcdata.Location = New System.Drawing.Point(0, 0)
        Me.xcdata.Name = "xcdata"
        Me.xcdata.Settings = CType(resources.GetObject("xcdata.Settings"), Xceed.Chart.Core.Settings)
        Me.xcdata.Size = New System.Drawing.Size(150, 46)
        Me.xcdata.TabIndex = 0
        Me.xcdata.Text = "ChartControl1"
        Me.xcdata.Watermarks = CType(resources.GetObject("xcdata.Watermarks"), Xceed.Chart.Standard.WatermarkCollection)
        '
        'cmbdata
        '
        Me.cmbdata.BackColor = System.Drawing.SystemColors.Window
        Me.cmbdata.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbdata.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmbdata.DropDownHeight = 300
        Me.cmbdata.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbdata.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbdata.IntegralHeight = False
        Me.cmbdata.Location = New System.Drawing.Point(0, 26)
        Me.cmbdata.Name = "cmbdata"
        Me.cmbdata.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbdata.Size = New System.Drawing.Size(180, 21)
        Me.cmbdata.TabIndex = 33
        Me.cmbdata.TabStop = False
        '
        'pnlobjdet
        '
        Me.pnlobjdet.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlobjdet.Controls.Add(Me.tsdet)
        Me.pnlobjdet.Controls.Add(Me.lbldet)
        Me.pnlobjdet.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlobjdet.Location = New System.Drawing.Point(0, 0)
        Me.pnlobjdet.Name = "pnlobjdet"
        Me.pnlobjdet.Size = New System.Drawing.Size(180, 26)
        Me.pnlobjdet.TabIndex = 43
        '
        'tsdet
        '
        Me.tsdet.BackColor = System.Drawing.Color.Transparent
        Me.tsdet.Dock = System.Windows.Forms.DockStyle.Right
        Me.tsdet.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsdet.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.tsdet.Location = New System.Drawing.Point(78, 0)
        Me.tsdet.Name = "tsdet"
        Me.tsdet.Padding = New System.Windows.Forms.Padding(1)
        Me.tsdet.Size = New System.Drawing.Size(102, 26)
        Me.tsdet.TabIndex = 35
        '
        'lbldet
        '
        Me.lbldet.AutoSize = True
        Me.lbldet.BackColor = System.Drawing.Color.Transparent
        Me.lbldet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldet.ForeColor = System.Drawing.Color.White
        Me.lbldet.Location = New System.Drawing.Point(3, 6)
        Me.lbldet.Name = "lbldet"
        Me.lbldet.Size = New System.Drawing.Size(92, 14)
        Me.lbldet.TabIndex = 0
        Me.lbldet.Text = "Object Details"
        '
        'lbldata
        '
        Me.lbldata.BackColor = System.Drawing.SystemColors.Control
        Me.lbldata.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbldata.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbldata.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lbldata.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbldata.Location = New System.Drawing.Point(0, 322)
        Me.lbldata.Name = "lbldata"
        Me.lbldata.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbldata.Size = New System.Drawing.Size(180, 21)
        Me.lbldata.TabIndex = 29
        '
        'img
        '
        Me.img.ImageStream = CType(resources.GetObject("img.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.img.TransparentColor = System.Drawing.Color.Transparent
        Me.img.Images.SetKeyName(0, "database")
        '
        'cmsdbatnew
        '
        Me.cmsdbatnew.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomizeMainToolbar})
        Me.cmsdbatnew.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.HorizontalStackWithOverflow
        Me.cmsdbatnew.Name = "cmsdbatnew"
        Me.cmsdbatnew.Size = New System.Drawing.Size(203, 26)
        '
        'CustomizeMainToolbar
        '
        Me.CustomizeMainToolbar.Name = "CustomizeMainToolbar"
        Me.CustomizeMainToolbar.Size = New System.Drawing.Size(202, 22)
        Me.CustomizeMainToolbar.Text = "Customize Main Toolbar"
        '
        'ts
        '
        Me.ts.ContextMenuStrip = Me.mentoolcustt
        Me.ts.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(811, 25)
        Me.ts.TabIndex = 45
        '
        'mentoolcustt
        '
        Me.mentoolcustt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mentoolcust})
        Me.mentoolcustt.Name = "ContextMenuStrip1"
        Me.mentoolcustt.Size = New System.Drawing.Size(131, 26)
        '
        'mentoolcust
        '
        Me.mentoolcust.Name = "mentoolcust"
        Me.mentoolcust.Size = New System.Drawing.Size(130, 22)
        Me.mentoolcust.Text = "Customize"
        '
        'mentoolstrip
        '
        Me.mentoolstrip.Name = "mentoolstrip"
        Me.mentoolstrip.Size = New System.Drawing.Size(61, 4)
        '
        'dbatab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(811, 456)
        Me.Controls.Add(Me.ts)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.sc1)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Location = New System.Drawing.Point(11, 0)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "dbatab"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "g"
        Me.Text = "Tables within Database"
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc1.ResumeLayout(False)
        Me.pnltv2.ResumeLayout(False)
        Me.pnltv2.PerformLayout()
        Me.pnlsearch.ResumeLayout(False)
        Me.pnlsearch.PerformLayout()
        Me.pnltv.ResumeLayout(False)
        Me.pnltv.PerformLayout()
        Me.tstv.ResumeLayout(False)
        Me.tstv.PerformLayout()
        Me.sc2.Panel1.ResumeLayout(False)
        Me.sc2.Panel2.ResumeLayout(False)
        CType(Me.sc2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc2.ResumeLayout(False)
        Me.pnlAdmin.ResumeLayout(False)
        Me.pnlAdmin.PerformLayout()
        Me.sctab.Panel1.ResumeLayout(False)
        Me.sctab.Panel1.PerformLayout()
        Me.sctab.Panel2.ResumeLayout(False)
        CType(Me.sctab, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sctab.ResumeLayout(False)
        CType(Me.xgtab, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgtab_drt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgtab_colmgr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.conchart.ResumeLayout(False)
        Me.conAdmin.ResumeLayout(False)
        Me.pnlobjlist.ResumeLayout(False)
        Me.pnlobjlist.PerformLayout()
        Me.tsobj.ResumeLayout(False)
        Me.tsobj.PerformLayout()
        Me.pnldet.ResumeLayout(False)
        Me.scdata.Panel1.ResumeLayout(False)
        Me.scdata.Panel2.ResumeLayout(False)
        CType(Me.scdata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.scdata.ResumeLayout(False)
        CType(Me.xgdata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menobjdet.ResumeLayout(False)
        CType(Me.xgdata_drt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.xgdata_colmgr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cm.ResumeLayout(False)
        Me.pnlobjdet.ResumeLayout(False)
        Me.pnlobjdet.PerformLayout()
        Me.cmsdbatnew.ResumeLayout(False)
        Me.mentoolcustt.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
