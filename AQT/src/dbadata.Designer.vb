Partial Class dbadata
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.xgRel = New Xceed.Grid.GridControl
		Me.ConRel = New System.Windows.Forms.ContextMenuStrip(components)
		Me.menrelshow = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.menrelnew = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
		Me.conXgRelAll = New System.Windows.Forms.ToolStripMenuItem()
		Me.conXgRelCol = New System.Windows.Forms.ToolStripMenuItem()
		Me.conXgRelRow = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
		Me.menlinkg = New System.Windows.Forms.ToolStripMenuItem()
		Me.menlinkcalc = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
		Me.conXgRelCell = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
		Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
		Me.menrelref = New System.Windows.Forms.ToolStripMenuItem()
		Me.mencontot = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
		Me.menrelprint = New System.Windows.Forms.ToolStripMenuItem()
		Me.dataRowTemplate2 = New Xceed.Grid.DataRow
		Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow
		Me.comsel = New System.Windows.Forms.Button
		Me.chknew = New System.Windows.Forms.CheckBox
		Me.comrel = New System.Windows.Forms.Button
		Me.cmbrel = New System.Windows.Forms.ComboBox
		Me.Label1 = New System.Windows.Forms.Label
		Me.dlgSave = New System.Windows.Forms.SaveFileDialog
		Me.dlgFont = New System.Windows.Forms.FontDialog
		Me.dlgColor = New System.Windows.Forms.ColorDialog
		Me.dlgPrint = New System.Windows.Forms.PrintDialog
		Me.statinfo = New System.Windows.Forms.StatusStrip
		Me.statinfo1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.statinfo2 = New System.Windows.Forms.ToolStripStatusLabel
		Me.statinfo3 = New System.Windows.Forms.ToolStripStatusLabel
		Me.statinfo4 = New System.Windows.Forms.ToolStripStatusLabel
		Me.statinfo5 = New System.Windows.Forms.ToolStripStatusLabel
		Me.statinfo6 = New System.Windows.Forms.ToolStripStatusLabel
		Me.statinfo7 = New System.Windows.Forms.ToolStripStatusLabel
		Me.stattran = New System.Windows.Forms.ToolStripStatusLabel
		Me.dlgfontFont = New System.Windows.Forms.FontDialog
		Me.statmsg = New System.Windows.Forms.StatusStrip
		Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
		Me.lblmsg = New System.Windows.Forms.Label
		Me._mened_0 = New System.Windows.Forms.ToolStripMenuItem
		Me._mened_1 = New System.Windows.Forms.ToolStripMenuItem
		Me._mened_2 = New System.Windows.Forms.ToolStripMenuItem
		Me._menfr_0 = New System.Windows.Forms.ToolStripMenuItem
		Me.menhidecol = New System.Windows.Forms.ToolStripMenuItem
		Me.menundoh2 = New System.Windows.Forms.ToolStripMenuItem
		Me.menundoha2 = New System.Windows.Forms.ToolStripMenuItem
		Me._menrowu_0 = New System.Windows.Forms.ToolStripMenuItem
		Me._menrowu_1 = New System.Windows.Forms.ToolStripMenuItem
		Me._menrowu_2 = New System.Windows.Forms.ToolStripMenuItem
		Me._menrowu_3 = New System.Windows.Forms.ToolStripMenuItem
		Me._menrowu_4 = New System.Windows.Forms.ToolStripMenuItem
		Me._mensel_0 = New System.Windows.Forms.ToolStripMenuItem
		Me._mensel_1 = New System.Windows.Forms.ToolStripMenuItem
		Me._mensel_2 = New System.Windows.Forms.ToolStripMenuItem
		Me._menshowval_0 = New System.Windows.Forms.ToolStripMenuItem
		Me._menshowval_1 = New System.Windows.Forms.ToolStripMenuItem
		Me._menshowval_2 = New System.Windows.Forms.ToolStripMenuItem
		Me._s_1 = New System.Windows.Forms.ToolStripMenuItem
		Me._s_2 = New System.Windows.Forms.ToolStripMenuItem
		Me._s_3 = New System.Windows.Forms.ToolStripMenuItem
		Me._s_4 = New System.Windows.Forms.ToolStripMenuItem
		Me._s_5 = New System.Windows.Forms.ToolStripMenuItem
		Me._s_6 = New System.Windows.Forms.ToolStripMenuItem
		Me._s_7 = New System.Windows.Forms.ToolStripMenuItem
		Me._s_8 = New System.Windows.Forms.ToolStripMenuItem
		Me._s_9 = New System.Windows.Forms.ToolStripMenuItem
		Me._s_10 = New System.Windows.Forms.ToolStripMenuItem
		Me.o = New System.Windows.Forms.ToolStripSeparator
		Me.menufc = New System.Windows.Forms.ToolStripMenuItem
		Me.menufr = New System.Windows.Forms.ToolStripMenuItem
		Me.qv = New System.Windows.Forms.ToolStripSeparator
		Me.c = New System.Windows.Forms.ToolStripSeparator
		Me.q1 = New System.Windows.Forms.ToolStripSeparator
		Me.menc3 = New System.Windows.Forms.ToolStripMenuItem
		Me.D = New System.Windows.Forms.ToolStripSeparator
		Me.menfilt = New System.Windows.Forms.ToolStripMenuItem
		Me.xd = New System.Windows.Forms.ToolStripSeparator
		Me.menx = New System.Windows.Forms.ToolStripSeparator
		Me.menval = New System.Windows.Forms.ToolStripMenuItem
		Me.mensas = New System.Windows.Forms.ToolStripMenuItem
		Me.xs = New System.Windows.Forms.ToolStripSeparator
		Me.menvaddat = New System.Windows.Forms.ToolStripMenuItem
		Me.menole = New System.Windows.Forms.ToolStripMenuItem
		Me.xz = New System.Windows.Forms.ToolStripSeparator
		Me.mencopyfile = New System.Windows.Forms.ToolStripMenuItem
		Me.mencopy3 = New System.Windows.Forms.ToolStripMenuItem
		Me.menecopy = New System.Windows.Forms.ToolStripMenuItem
		Me.ii = New System.Windows.Forms.ToolStripSeparator
		Me.menpaste2 = New System.Windows.Forms.ToolStripMenuItem
		Me.menpastea2 = New System.Windows.Forms.ToolStripMenuItem
		Me.menapply2 = New System.Windows.Forms.ToolStripMenuItem
		Me.menrempend2 = New System.Windows.Forms.ToolStripMenuItem
		Me.jj = New System.Windows.Forms.ToolStripSeparator
		Me.menefr = New System.Windows.Forms.ToolStripMenuItem
		Me.menselcol = New System.Windows.Forms.ToolStripMenuItem
		Me.menselrow = New System.Windows.Forms.ToolStripMenuItem
		Me.mencop2 = New System.Windows.Forms.ToolStripMenuItem
		Me.mencellsum = New System.Windows.Forms.ToolStripMenuItem
		Me.mendelm = New System.Windows.Forms.ToolStripMenuItem
		Me.xgData = New Xceed.Grid.GridControl
		Me.dataRowTemplate1 = New Xceed.Grid.DataRow
		Me.GroupByRow1 = New Xceed.Grid.GroupByRow
		Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
		Me.InsertionRow1 = New Xceed.Grid.InsertionRow
		Me.conselmult = New System.Windows.Forms.ContextMenuStrip(components)
		Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
		Me.menhidecols = New System.Windows.Forms.ToolStripMenuItem()
		Me.menhiderows = New System.Windows.Forms.ToolStripMenuItem()
		Me.menunhiderows = New System.Windows.Forms.ToolStripMenuItem()
		Me.sc = New System.Windows.Forms.SplitContainer()
		Me.Panel1 = New System.Windows.Forms.Panel()
		Me.Panel3 = New System.Windows.Forms.Panel()
		Me.Panel2 = New System.Windows.Forms.Panel()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.SummaryRow1 = New Xceed.Grid.SummaryRow()
		Me.ts = New System.Windows.Forms.ToolStrip()
		Me.ConTS = New System.Windows.Forms.ContextMenuStrip(components)
		Me.Customize = New System.Windows.Forms.ToolStripMenuItem
		Me.conrowopt = New System.Windows.Forms.ContextMenuStrip(components)
		Me.menshowanother = New System.Windows.Forms.ToolStripMenuItem
		Me.cone = New System.Windows.Forms.ContextMenuStrip(components)
		Me.ConColOpt = New System.Windows.Forms.ContextMenuStrip(components)
		Me.Concolsel = New System.Windows.Forms.ToolStripMenuItem
		Me.ConColcopy = New System.Windows.Forms.ToolStripMenuItem
		Me.ConColsum = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
		Me.ConColf = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
		Me.ConColH = New System.Windows.Forms.ToolStripMenuItem
		Me.ConColHUndoLast = New System.Windows.Forms.ToolStripMenuItem
		Me.ConColHUndoAll = New System.Windows.Forms.ToolStripMenuItem
		Me.conselMultRel = New System.Windows.Forms.ContextMenuStrip(components)
		Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
		Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
		Me.conrow = New System.Windows.Forms.ContextMenuStrip(components)
		Me.menselrow2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
		Me.menhiderow = New System.Windows.Forms.ToolStripMenuItem()
		Me.menunhiderow = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
		Me.menrowhigh = New System.Windows.Forms.ToolStripMenuItem()
		Me.menrowunhighA = New System.Windows.Forms.ToolStripMenuItem()
		Me.menfile = New System.Windows.Forms.ToolStripMenuItem()
		Me.menconn = New System.Windows.Forms.ToolStripMenuItem()
		Me.menretrieve = New System.Windows.Forms.ToolStripMenuItem()
		Me.menopenxml = New System.Windows.Forms.ToolStripMenuItem()
		Me.menopenjson = New System.Windows.Forms.ToolStripMenuItem()
		Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
		Me.menexport = New System.Windows.Forms.ToolStripMenuItem()
		Me.menexgrid = New System.Windows.Forms.ToolStripMenuItem()
		Me.a = New System.Windows.Forms.ToolStripSeparator()
		Me.mensql = New System.Windows.Forms.ToolStripMenuItem()
		Me.mengui = New System.Windows.Forms.ToolStripMenuItem()
		Me.yt = New System.Windows.Forms.ToolStripSeparator()
		Me.menlock = New System.Windows.Forms.ToolStripMenuItem()
		Me.x = New System.Windows.Forms.ToolStripSeparator()
		Me.menprint = New System.Windows.Forms.ToolStripMenuItem()
		Me.menreport = New System.Windows.Forms.ToolStripMenuItem()
		Me.xr = New System.Windows.Forms.ToolStripSeparator()
		Me.menexit = New System.Windows.Forms.ToolStripMenuItem()
		Me.menedit = New System.Windows.Forms.ToolStripMenuItem()
		Me.menselall = New System.Windows.Forms.ToolStripMenuItem()
		Me.menselc = New System.Windows.Forms.ToolStripMenuItem()
		Me.menselr = New System.Windows.Forms.ToolStripMenuItem()
		Me.q2 = New System.Windows.Forms.ToolStripSeparator()
		Me.mencopy = New System.Windows.Forms.ToolStripMenuItem()
		Me.menfindtext = New System.Windows.Forms.ToolStripMenuItem()
		Me.menrefindtext = New System.Windows.Forms.ToolStripMenuItem()
		Me.xt = New System.Windows.Forms.ToolStripSeparator()
		Me.menfont = New System.Windows.Forms.ToolStripMenuItem()
		Me.menfontp = New System.Windows.Forms.ToolStripMenuItem()
		Me.menfontd = New System.Windows.Forms.ToolStripMenuItem()
		Me.menedata = New System.Windows.Forms.ToolStripMenuItem()
		Me.menemode = New System.Windows.Forms.ToolStripMenuItem()
		Me.aab = New System.Windows.Forms.ToolStripSeparator()
		Me.menpaste = New System.Windows.Forms.ToolStripMenuItem()
		Me.menpastea = New System.Windows.Forms.ToolStripMenuItem()
		Me.menapply = New System.Windows.Forms.ToolStripMenuItem()
		Me.menrempend = New System.Windows.Forms.ToolStripMenuItem()
		Me.vg = New System.Windows.Forms.ToolStripSeparator()
		Me.menepk = New System.Windows.Forms.ToolStripMenuItem()
		Me.menpk = New System.Windows.Forms.ToolStripMenuItem()
		Me.n = New System.Windows.Forms.ToolStripSeparator()
		Me.meneo = New System.Windows.Forms.ToolStripMenuItem()
		Me.menex = New System.Windows.Forms.ToolStripMenuItem()
		Me.menerdel = New System.Windows.Forms.ToolStripMenuItem()
		Me.meneby = New System.Windows.Forms.ToolStripMenuItem()
		Me.menl = New System.Windows.Forms.ToolStripMenuItem()
		Me.menlinkb = New System.Windows.Forms.ToolStripMenuItem()
		Me.menudr = New System.Windows.Forms.ToolStripMenuItem()
		Me.menview = New System.Windows.Forms.ToolStripMenuItem()
		Me.menrownumbers = New System.Windows.Forms.ToolStripMenuItem()
		Me.mengby = New System.Windows.Forms.ToolStripMenuItem()
		Me.menrh = New System.Windows.Forms.ToolStripMenuItem()
		Me.menfilterrow = New System.Windows.Forms.ToolStripMenuItem
		Me.menfixedsplit = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
		Me.mencolexp = New System.Windows.Forms.ToolStripMenuItem()
		Me.mentotals = New System.Windows.Forms.ToolStripMenuItem()
		Me.li = New System.Windows.Forms.ToolStripSeparator()
		Me.mendataformat = New System.Windows.Forms.ToolStripMenuItem()
		Me.menfontinc = New System.Windows.Forms.ToolStripMenuItem()
		Me.menfontdec = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
		Me.mencellhigh = New System.Windows.Forms.ToolStripMenuItem()
		Me.menlaysave = New System.Windows.Forms.ToolStripMenuItem()
		Me.menlayload = New System.Windows.Forms.ToolStripMenuItem()
		Me.menlaya = New System.Windows.Forms.ToolStripMenuItem()
		Me.ag = New System.Windows.Forms.ToolStripSeparator()
		Me.mentb = New System.Windows.Forms.ToolStripMenuItem()
		Me.mentbcust = New System.Windows.Forms.ToolStripMenuItem()
		Me.menshortcut = New System.Windows.Forms.ToolStripMenuItem()
		Me.xx = New System.Windows.Forms.ToolStripSeparator()
		Me.menexp0 = New System.Windows.Forms.ToolStripMenuItem()
		Me.menexp2 = New System.Windows.Forms.ToolStripMenuItem()
		Me.menexp1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.menexp3 = New System.Windows.Forms.ToolStripMenuItem()
		Me.qq = New System.Windows.Forms.ToolStripSeparator()
		Me.menvsql = New System.Windows.Forms.ToolStripMenuItem()
		Me.mencols = New System.Windows.Forms.ToolStripMenuItem()
		Me.menref0 = New System.Windows.Forms.ToolStripMenuItem()
		Me.menref1 = New System.Windows.Forms.ToolStripMenuItem()
		Me.menfilter = New System.Windows.Forms.ToolStripMenuItem
		Me.menqdiv = New System.Windows.Forms.ToolStripSeparator()
		Me.mengetmore = New System.Windows.Forms.ToolStripMenuItem()
		Me.mengetmoreR = New System.Windows.Forms.ToolStripMenuItem()
		Me.menqclose = New System.Windows.Forms.ToolStripMenuItem()
		Me.tsgrid = New System.Windows.Forms.ToolStripMenuItem()
		Me.menhidec = New System.Windows.Forms.ToolStripMenuItem()
		Me.menunhideL = New System.Windows.Forms.ToolStripMenuItem()
		Me.menunhideall = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
		Me.menhidenull = New System.Windows.Forms.ToolStripMenuItem()
		Me.menhidew = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
		Me.HideCurrentRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.UnHideAllRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
		Me.HighlightCurrentRowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.UnHighlightAllRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
		Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
		Me.menfindcol = New System.Windows.Forms.ToolStripMenuItem
		Me.mencolrefind = New System.Windows.Forms.ToolStripMenuItem
		Me.menrow = New System.Windows.Forms.ToolStripMenuItem()
		Me._menshowrow_0 = New System.Windows.Forms.ToolStripMenuItem()
		Me._menshowrow_1 = New System.Windows.Forms.ToolStripMenuItem()
		Me._menshowrow_2 = New System.Windows.Forms.ToolStripMenuItem()
		Me._menshowrow_3 = New System.Windows.Forms.ToolStripMenuItem()
		Me._menshowrow_4 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mengrid = New System.Windows.Forms.ToolStripMenuItem()
		Me.mencompare = New System.Windows.Forms.ToolStripMenuItem()
		Me.mencompa = New System.Windows.Forms.ToolStripMenuItem
		Me.mentranst = New System.Windows.Forms.ToolStripMenuItem()
		Me.mentrans = New System.Windows.Forms.ToolStripMenuItem()
		Me.q = New System.Windows.Forms.ToolStripSeparator()
		Me.mentransc = New System.Windows.Forms.ToolStripMenuItem()
		Me.mentransr = New System.Windows.Forms.ToolStripMenuItem()
		Me.ment = New System.Windows.Forms.ToolStripMenuItem()
		Me.menquery = New System.Windows.Forms.ToolStripMenuItem()
		Me.menpiv = New System.Windows.Forms.ToolStripMenuItem()
		Me.mentot = New System.Windows.Forms.ToolStripMenuItem()
		Me.aq = New System.Windows.Forms.ToolStripSeparator()
		Me.mencalc = New System.Windows.Forms.ToolStripMenuItem()
		Me.menoptions = New System.Windows.Forms.ToolStripMenuItem()
		Me.menhelpt = New System.Windows.Forms.ToolStripMenuItem()
		Me.menhelp = New System.Windows.Forms.ToolStripMenuItem()
		Me.z = New System.Windows.Forms.ToolStripSeparator()
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.Aqtserv1 = New AQT.aqtservice.aqtserv()
		CType(Me.xgRel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ConRel.SuspendLayout()
		CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.statinfo.SuspendLayout()
		Me.statmsg.SuspendLayout()
		CType(Me.xgData, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.InsertionRow1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.conselmult.SuspendLayout()
		CType(Me.sc, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.sc.Panel1.SuspendLayout()
		Me.sc.Panel2.SuspendLayout()
		Me.sc.SuspendLayout()
		Me.Panel1.SuspendLayout()
		Me.Panel3.SuspendLayout()
		Me.Panel2.SuspendLayout()
		CType(Me.SummaryRow1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.ConTS.SuspendLayout()
		Me.conrowopt.SuspendLayout()
		Me.cone.SuspendLayout()
		Me.ConColOpt.SuspendLayout()
		Me.conselMultRel.SuspendLayout()
		Me.conrow.SuspendLayout()
		Me.MainMenu1.SuspendLayout()
		Me.SuspendLayout()
		'
		'xgRel
		'
		Me.xgRel.ContextMenuStrip = Me.ConRel
		Me.xgRel.DataRowTemplate = Me.dataRowTemplate2
		Me.xgRel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.xgRel.FixedColumnSplitter.Visible = False
		Me.xgRel.FixedHeaderRows.Add(Me.ColumnManagerRow2)
		Me.xgRel.Location = New System.Drawing.Point(0, 30)
		Me.xgRel.Name = "xgRel"
		Me.xgRel.Size = New System.Drawing.Size(148, 14)
		Me.xgRel.TabIndex = 16
		'
		'ConRel
		'
		Me.ConRel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menrelshow, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.menrelnew, Me.ToolStripSeparator3, Me.conXgRelAll, Me.conXgRelCol, Me.conXgRelRow, Me.ToolStripSeparator16, Me.menlinkg, Me.menlinkcalc, Me.ToolStripSeparator4, Me.conXgRelCell, Me.ToolStripSeparator5, Me.ToolStripMenuItem10, Me.ToolStripSeparator6, Me.menrelref, Me.mencontot, Me.ToolStripSeparator7, Me.menrelprint})
		Me.ConRel.Name = "ConRel"
		Me.ConRel.Size = New System.Drawing.Size(259, 370)
		'
		'menrelshow
		'
		Me.menrelshow.Name = "menrelshow"
		Me.menrelshow.Size = New System.Drawing.Size(258, 22)
		Me.menrelshow.Text = "&Show Row Detail"
		'
		'ToolStripMenuItem2
		'
		Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
		Me.ToolStripMenuItem2.Size = New System.Drawing.Size(258, 22)
		Me.ToolStripMenuItem2.Text = "&Update Row"
		'
		'ToolStripMenuItem3
		'
		Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
		Me.ToolStripMenuItem3.Size = New System.Drawing.Size(258, 22)
		Me.ToolStripMenuItem3.Text = "&Delete Row"
		'
		'ToolStripMenuItem4
		'
		Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
		Me.ToolStripMenuItem4.Size = New System.Drawing.Size(258, 22)
		Me.ToolStripMenuItem4.Text = "Insert &another row just like this one"
		'
		'menrelnew
		'
		Me.menrelnew.Name = "menrelnew"
		Me.menrelnew.Size = New System.Drawing.Size(258, 22)
		Me.menrelnew.Text = "Insert &new row"
		'
		'ToolStripSeparator3
		'
		Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
		Me.ToolStripSeparator3.Size = New System.Drawing.Size(255, 6)
		'
		'conXgRelAll
		'
		Me.conXgRelAll.Name = "conXgRelAll"
		Me.conXgRelAll.Size = New System.Drawing.Size(258, 22)
		Me.conXgRelAll.Text = "Select All"
		'
		'conXgRelCol
		'
		Me.conXgRelCol.Name = "conXgRelCol"
		Me.conXgRelCol.Size = New System.Drawing.Size(258, 22)
		Me.conXgRelCol.Text = "Select Column"
		'
		'conXgRelRow
		'
		Me.conXgRelRow.Name = "conXgRelRow"
		Me.conXgRelRow.Size = New System.Drawing.Size(258, 22)
		Me.conXgRelRow.Text = "Select Row"
		'
		'ToolStripSeparator16
		'
		Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
		Me.ToolStripSeparator16.Size = New System.Drawing.Size(255, 6)
		'
		'menlinkg
		'
		Me.menlinkg.CheckOnClick = True
		Me.menlinkg.Name = "menlinkg"
		Me.menlinkg.Size = New System.Drawing.Size(258, 22)
		Me.menlinkg.Text = "Show Group-by Box"
		Me.menlinkg.Visible = False
		'
		'menlinkcalc
		'
		Me.menlinkcalc.Name = "menlinkcalc"
		Me.menlinkcalc.Size = New System.Drawing.Size(258, 22)
		Me.menlinkcalc.Text = "Do group calcs"
		Me.menlinkcalc.Visible = False
		'
		'ToolStripSeparator4
		'
		Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
		Me.ToolStripSeparator4.Size = New System.Drawing.Size(255, 6)
		Me.ToolStripSeparator4.Visible = False
		'
		'conXgRelCell
		'
		Me.conXgRelCell.Name = "conXgRelCell"
		Me.conXgRelCell.Size = New System.Drawing.Size(258, 22)
		Me.conXgRelCell.Text = "Copy cell"
		'
		'ToolStripSeparator5
		'
		Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
		Me.ToolStripSeparator5.Size = New System.Drawing.Size(255, 6)
		'
		'ToolStripMenuItem10
		'
		Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
		Me.ToolStripMenuItem10.Size = New System.Drawing.Size(258, 22)
		Me.ToolStripMenuItem10.Text = "&View"
		'
		'ToolStripSeparator6
		'
		Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
		Me.ToolStripSeparator6.Size = New System.Drawing.Size(255, 6)
		'
		'menrelref
		'
		Me.menrelref.Name = "menrelref"
		Me.menrelref.Size = New System.Drawing.Size(258, 22)
		Me.menrelref.Text = "Refresh"
		'
		'mencontot
		'
		Me.mencontot.Name = "mencontot"
		Me.mencontot.Size = New System.Drawing.Size(258, 22)
		Me.mencontot.Text = "Show Totals"
		'
		'ToolStripSeparator7
		'
		Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
		Me.ToolStripSeparator7.Size = New System.Drawing.Size(255, 6)
		'
		'menrelprint
		'
		Me.menrelprint.Name = "menrelprint"
		Me.menrelprint.Size = New System.Drawing.Size(258, 22)
		Me.menrelprint.Text = "Print"
		'
		'ColumnManagerRow2
		'
		Me.ColumnManagerRow2.AllowColumnReorder = False
		Me.ColumnManagerRow2.AllowSort = True
		'
		'comsel
		'
		Me.comsel.BackColor = System.Drawing.SystemColors.Control
		Me.comsel.Cursor = System.Windows.Forms.Cursors.Default
		Me.comsel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comsel.Location = New System.Drawing.Point(458, 4)
		Me.comsel.Name = "comsel"
		Me.comsel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comsel.Size = New System.Drawing.Size(26, 20)
		Me.comsel.TabIndex = 15
		Me.comsel.Text = "..."
		Me.comsel.UseVisualStyleBackColor = True
		'
		'chknew
		'
		Me.chknew.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.chknew.Cursor = System.Windows.Forms.Cursors.Default
		Me.chknew.ForeColor = System.Drawing.Color.White
		Me.chknew.Location = New System.Drawing.Point(756, 7)
		Me.chknew.Name = "chknew"
		Me.chknew.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chknew.Size = New System.Drawing.Size(67, 17)
		Me.chknew.TabIndex = 14
		Me.chknew.Text = "New"
		Me.chknew.UseVisualStyleBackColor = False
		'
		'comrel
		'
		Me.comrel.BackColor = System.Drawing.SystemColors.Control
		Me.comrel.Cursor = System.Windows.Forms.Cursors.Default
		Me.comrel.ForeColor = System.Drawing.SystemColors.ControlText
		Me.comrel.Location = New System.Drawing.Point(597, 5)
		Me.comrel.Name = "comrel"
		Me.comrel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.comrel.Size = New System.Drawing.Size(154, 20)
		Me.comrel.TabIndex = 13
		Me.comrel.Text = "Copy to another window"
		Me.comrel.UseVisualStyleBackColor = True
		'
		'cmbrel
		'
		Me.cmbrel.BackColor = System.Drawing.SystemColors.Window
		Me.cmbrel.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmbrel.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cmbrel.Location = New System.Drawing.Point(219, 4)
		Me.cmbrel.Name = "cmbrel"
		Me.cmbrel.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmbrel.Size = New System.Drawing.Size(233, 21)
		Me.cmbrel.TabIndex = 7
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
		Me.Label1.ForeColor = System.Drawing.Color.White
		Me.Label1.Location = New System.Drawing.Point(179, 8)
		Me.Label1.Name = "Label1"
		Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Label1.Size = New System.Drawing.Size(41, 17)
		Me.Label1.TabIndex = 9
		Me.Label1.Text = "Table"
		'
		'statinfo
		'
		Me.statinfo.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statinfo1, Me.statinfo2, Me.statinfo3, Me.statinfo4, Me.statinfo5, Me.statinfo6, Me.statinfo7, Me.stattran})
		Me.statinfo.Location = New System.Drawing.Point(0, 353)
		Me.statinfo.Name = "statinfo"
		Me.statinfo.Size = New System.Drawing.Size(706, 22)
		Me.statinfo.TabIndex = 1
		'
		'statinfo1
		'
		Me.statinfo1.AutoSize = False
		Me.statinfo1.BackColor = System.Drawing.SystemColors.Control
		Me.statinfo1.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.statinfo1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.statinfo1.Margin = New System.Windows.Forms.Padding(0)
		Me.statinfo1.Name = "statinfo1"
		Me.statinfo1.Size = New System.Drawing.Size(667, 22)
		Me.statinfo1.Spring = True
		Me.statinfo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'statinfo2
		'
		Me.statinfo2.BackColor = System.Drawing.Color.LightGreen
		Me.statinfo2.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.statinfo2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.statinfo2.Margin = New System.Windows.Forms.Padding(0)
		Me.statinfo2.Name = "statinfo2"
		Me.statinfo2.Size = New System.Drawing.Size(4, 22)
		Me.statinfo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'statinfo3
		'
		Me.statinfo3.BackColor = System.Drawing.SystemColors.Control
		Me.statinfo3.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.statinfo3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.statinfo3.Margin = New System.Windows.Forms.Padding(0)
		Me.statinfo3.Name = "statinfo3"
		Me.statinfo3.Size = New System.Drawing.Size(4, 22)
		Me.statinfo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'statinfo4
		'
		Me.statinfo4.BackColor = System.Drawing.SystemColors.Control
		Me.statinfo4.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.statinfo4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.statinfo4.Margin = New System.Windows.Forms.Padding(0)
		Me.statinfo4.Name = "statinfo4"
		Me.statinfo4.Size = New System.Drawing.Size(4, 22)
		Me.statinfo4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'statinfo5
		'
		Me.statinfo5.BackColor = System.Drawing.SystemColors.Control
		Me.statinfo5.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.statinfo5.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.statinfo5.Margin = New System.Windows.Forms.Padding(0)
		Me.statinfo5.Name = "statinfo5"
		Me.statinfo5.Size = New System.Drawing.Size(4, 22)
		Me.statinfo5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'statinfo6
		'
		Me.statinfo6.BackColor = System.Drawing.SystemColors.Control
		Me.statinfo6.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.statinfo6.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.statinfo6.Margin = New System.Windows.Forms.Padding(0)
		Me.statinfo6.Name = "statinfo6"
		Me.statinfo6.Size = New System.Drawing.Size(4, 22)
		Me.statinfo6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'statinfo7
		'
		Me.statinfo7.BackColor = System.Drawing.SystemColors.Control
		Me.statinfo7.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
				Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
		Me.statinfo7.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
		Me.statinfo7.Margin = New System.Windows.Forms.Padding(0)
		Me.statinfo7.Name = "statinfo7"
		Me.statinfo7.Size = New System.Drawing.Size(4, 22)
		Me.statinfo7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'stattran
		'
		Me.stattran.BackColor = System.Drawing.Color.Red
		Me.stattran.ForeColor = System.Drawing.Color.White
		Me.stattran.Name = "stattran"
		Me.stattran.Size = New System.Drawing.Size(101, 15)
		Me.stattran.Text = "Transaction Mode"
		Me.stattran.Visible = False
		'
		'statmsg
		'
		Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
		Me.statmsg.Location = New System.Drawing.Point(0, 375)
		Me.statmsg.Name = "statmsg"
		Me.statmsg.Size = New System.Drawing.Size(706, 22)
		Me.statmsg.TabIndex = 0
		'
		'ToolStripStatusLabel1
		'
		Me.ToolStripStatusLabel1.BackColor = System.Drawing.SystemColors.Control
		Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
		Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(691, 17)
		Me.ToolStripStatusLabel1.Spring = True
		Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'lblmsg
		'
		Me.lblmsg.BackColor = System.Drawing.Color.Transparent
		Me.lblmsg.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblmsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblmsg.ForeColor = System.Drawing.SystemColors.ActiveCaption
		Me.lblmsg.Location = New System.Drawing.Point(3, 0)
		Me.lblmsg.Name = "lblmsg"
		Me.lblmsg.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblmsg.Size = New System.Drawing.Size(593, 37)
		Me.lblmsg.TabIndex = 2
		Me.lblmsg.Text = "Processing query - please wait"
		Me.lblmsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'_mened_0
		'
		Me._mened_0.Name = "_mened_0"
		Me._mened_0.Size = New System.Drawing.Size(198, 22)
		Me._mened_0.Text = "Edit Cell"
		'
		'_mened_1
		'
		Me._mened_1.Name = "_mened_1"
		Me._mened_1.Size = New System.Drawing.Size(198, 22)
		Me._mened_1.Text = "Extended Edit"
		'
		'_mened_2
		'
		Me._mened_2.Name = "_mened_2"
		Me._mened_2.Size = New System.Drawing.Size(198, 22)
		Me._mened_2.Text = "Delete Row"
		'
		'_menfr_0
		'
		Me._menfr_0.Name = "_menfr_0"
		Me._menfr_0.Size = New System.Drawing.Size(343, 22)
		Me._menfr_0.Text = "Fix Column"
		'
		'menhidecol
		'
		Me.menhidecol.Name = "menhidecol"
		Me.menhidecol.Size = New System.Drawing.Size(343, 22)
		Me.menhidecol.Text = "Hide Column"
		'
		'menundoh2
		'
		Me.menundoh2.Name = "menundoh2"
		Me.menundoh2.Size = New System.Drawing.Size(343, 22)
		Me.menundoh2.Text = "Undo Last Hide Column"
		'
		'menundoha2
		'
		Me.menundoha2.Name = "menundoha2"
		Me.menundoha2.Size = New System.Drawing.Size(343, 22)
		Me.menundoha2.Text = "Undo All Hide Columns"
		'
		'_menrowu_0
		'
		Me._menrowu_0.Name = "_menrowu_0"
		Me._menrowu_0.Size = New System.Drawing.Size(343, 22)
		Me._menrowu_0.Text = "&Show Row Detail"
		'
		'_menrowu_1
		'
		Me._menrowu_1.Name = "_menrowu_1"
		Me._menrowu_1.Size = New System.Drawing.Size(343, 22)
		Me._menrowu_1.Text = "&Update Row"
		'
		'_menrowu_2
		'
		Me._menrowu_2.Name = "_menrowu_2"
		Me._menrowu_2.Size = New System.Drawing.Size(343, 22)
		Me._menrowu_2.Text = "&Delete Row"
		'
		'_menrowu_3
		'
		Me._menrowu_3.Name = "_menrowu_3"
		Me._menrowu_3.Size = New System.Drawing.Size(343, 22)
		Me._menrowu_3.Text = "Insert &another row just like this one"
		'
		'_menrowu_4
		'
		Me._menrowu_4.Name = "_menrowu_4"
		Me._menrowu_4.Size = New System.Drawing.Size(343, 22)
		Me._menrowu_4.Text = "Insert &new row"
		'
		'_mensel_0
		'
		Me._mensel_0.Name = "_mensel_0"
		Me._mensel_0.Size = New System.Drawing.Size(343, 22)
		Me._mensel_0.Text = "Select All"
		'
		'_mensel_1
		'
		Me._mensel_1.Name = "_mensel_1"
		Me._mensel_1.Size = New System.Drawing.Size(343, 22)
		Me._mensel_1.Text = "Select Column"
		'
		'_mensel_2
		'
		Me._mensel_2.Name = "_mensel_2"
		Me._mensel_2.Size = New System.Drawing.Size(343, 22)
		Me._mensel_2.Text = "Select Row"
		'
		'_menshowval_0
		'
		Me._menshowval_0.Name = "_menshowval_0"
		Me._menshowval_0.Size = New System.Drawing.Size(343, 22)
		Me._menshowval_0.Text = "Only show rows with this value"
		'
		'_menshowval_1
		'
		Me._menshowval_1.Name = "_menshowval_1"
		Me._menshowval_1.Size = New System.Drawing.Size(343, 22)
		Me._menshowval_1.Text = "Exclude rows with this value"
		'
		'_menshowval_2
		'
		Me._menshowval_2.Name = "_menshowval_2"
		Me._menshowval_2.Size = New System.Drawing.Size(343, 22)
		Me._menshowval_2.Text = "Display entire table"
		'
		'_s_1
		'
		Me._s_1.Name = "_s_1"
		Me._s_1.Size = New System.Drawing.Size(130, 22)
		Me._s_1.Text = "s1"
		'
		'_s_2
		'
		Me._s_2.Name = "_s_2"
		Me._s_2.Size = New System.Drawing.Size(130, 22)
		Me._s_2.Text = "s2"
		'
		'_s_3
		'
		Me._s_3.Name = "_s_3"
		Me._s_3.Size = New System.Drawing.Size(130, 22)
		Me._s_3.Text = "s3"
		'
		'_s_4
		'
		Me._s_4.Name = "_s_4"
		Me._s_4.Size = New System.Drawing.Size(130, 22)
		Me._s_4.Text = "s4"
		'
		'_s_5
		'
		Me._s_5.Name = "_s_5"
		Me._s_5.Size = New System.Drawing.Size(130, 22)
		Me._s_5.Text = "s5"
		'
		'_s_6
		'
		Me._s_6.Name = "_s_6"
		Me._s_6.Size = New System.Drawing.Size(130, 22)
		Me._s_6.Text = "s6"
		'
		'_s_7
		'
		Me._s_7.Name = "_s_7"
		Me._s_7.Size = New System.Drawing.Size(130, 22)
		Me._s_7.Text = "s7"
		'
		'_s_8
		'
		Me._s_8.Name = "_s_8"
		Me._s_8.Size = New System.Drawing.Size(130, 22)
		Me._s_8.Text = "s8"
		'
		'_s_9
		'
		Me._s_9.Name = "_s_9"
		Me._s_9.Size = New System.Drawing.Size(130, 22)
		Me._s_9.Text = "s9"
		'
		'_s_10
		'
		Me._s_10.Name = "_s_10"
		Me._s_10.Size = New System.Drawing.Size(130, 22)
		Me._s_10.Text = "s10"
		'
		'o
		'
		Me.o.Name = "o"
		Me.o.Size = New System.Drawing.Size(340, 6)
		'
		'menufc
		'
		Me.menufc.Name = "menufc"
		Me.menufc.Size = New System.Drawing.Size(343, 22)
		Me.menufc.Text = "UnFreeze all Columns"
		Me.menufc.Visible = False
		'
		'menufr
		'
		Me.menufr.Name = "menufr"
		Me.menufr.Size = New System.Drawing.Size(343, 22)
		Me.menufr.Text = "UnFreeze all Rows"
		Me.menufr.Visible = False
		'
		'qv
		'
		Me.qv.Name = "qv"
		Me.qv.Size = New System.Drawing.Size(340, 6)
		'
		'c
		'
		Me.c.Name = "c"
		Me.c.Size = New System.Drawing.Size(340, 6)
		'
		'q1
		'
		Me.q1.Name = "q1"
		Me.q1.Size = New System.Drawing.Size(340, 6)
		'
		'menc3
		'
		Me.menc3.Name = "menc3"
		Me.menc3.Size = New System.Drawing.Size(343, 22)
		Me.menc3.Text = "Copy cell"
		'
		'D
		'
		Me.D.Name = "D"
		Me.D.Size = New System.Drawing.Size(340, 6)
		'
		'menfilt
		'
		Me.menfilt.Name = "menfilt"
		Me.menfilt.Size = New System.Drawing.Size(343, 22)
		Me.menfilt.Text = "Search Table"
		'
		'xd
		'
		Me.xd.Name = "xd"
		Me.xd.Size = New System.Drawing.Size(340, 6)
		'
		'menx
		'
		Me.menx.Name = "menx"
		Me.menx.Size = New System.Drawing.Size(340, 6)
		'
		'menval
		'
		Me.menval.Name = "menval"
		Me.menval.Size = New System.Drawing.Size(343, 22)
		Me.menval.Text = "&View"
		'
		'mensas
		'
		Me.mensas.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._s_1, Me._s_2, Me._s_3, Me._s_4, Me._s_5, Me._s_6, Me._s_7, Me._s_8, Me._s_9, Me._s_10, Me.xs, Me.menvaddat})
		Me.mensas.Name = "mensas"
		Me.mensas.Size = New System.Drawing.Size(343, 22)
		Me.mensas.Text = "View as...."
		'
		'xs
		'
		Me.xs.Name = "xs"
		Me.xs.Size = New System.Drawing.Size(127, 6)
		'
		'menvaddat
		'
		Me.menvaddat.Name = "menvaddat"
		Me.menvaddat.Size = New System.Drawing.Size(130, 22)
		Me.menvaddat.Text = "Customize"
		'
		'menole
		'
		Me.menole.Name = "menole"
		Me.menole.Size = New System.Drawing.Size(343, 22)
		Me.menole.Text = "OLE Object"
		Me.menole.Visible = False
		'
		'xz
		'
		Me.xz.Name = "xz"
		Me.xz.Size = New System.Drawing.Size(340, 6)
		Me.xz.Visible = False
		'
		'mencopyfile
		'
		Me.mencopyfile.Name = "mencopyfile"
		Me.mencopyfile.Size = New System.Drawing.Size(343, 22)
		Me.mencopyfile.Text = "&Copy LOB File to ..."
		'
		'mencopy3
		'
		Me.mencopy3.Name = "mencopy3"
		Me.mencopy3.Size = New System.Drawing.Size(198, 22)
		Me.mencopy3.Text = "Copy Cell"
		'
		'menecopy
		'
		Me.menecopy.Name = "menecopy"
		Me.menecopy.Size = New System.Drawing.Size(198, 22)
		Me.menecopy.Text = "Copy from another row"
		'
		'ii
		'
		Me.ii.Name = "ii"
		Me.ii.Size = New System.Drawing.Size(195, 6)
		'
		'menpaste2
		'
		Me.menpaste2.Name = "menpaste2"
		Me.menpaste2.Size = New System.Drawing.Size(198, 22)
		Me.menpaste2.Text = "Paste"
		'
		'menpastea2
		'
		Me.menpastea2.Name = "menpastea2"
		Me.menpastea2.Size = New System.Drawing.Size(198, 22)
		Me.menpastea2.Text = "Paste as new rows"
		'
		'menapply2
		'
		Me.menapply2.Name = "menapply2"
		Me.menapply2.Size = New System.Drawing.Size(198, 22)
		Me.menapply2.Text = "Apply new rows"
		'
		'menrempend2
		'
		Me.menrempend2.Name = "menrempend2"
		Me.menrempend2.Size = New System.Drawing.Size(198, 22)
		Me.menrempend2.Text = "Remove new rows"
		'
		'jj
		'
		Me.jj.Name = "jj"
		Me.jj.Size = New System.Drawing.Size(195, 6)
		'
		'menefr
		'
		Me.menefr.Name = "menefr"
		Me.menefr.Size = New System.Drawing.Size(198, 22)
		Me.menefr.Text = "Fix Column"
		'
		'menselcol
		'
		Me.menselcol.Name = "menselcol"
		Me.menselcol.Size = New System.Drawing.Size(160, 22)
		Me.menselcol.Text = "Select Columns"
		'
		'menselrow
		'
		Me.menselrow.Name = "menselrow"
		Me.menselrow.Size = New System.Drawing.Size(160, 22)
		Me.menselrow.Text = "Select Rows"
		'
		'mencop2
		'
		Me.mencop2.Name = "mencop2"
		Me.mencop2.Size = New System.Drawing.Size(160, 22)
		Me.mencop2.Text = "Copy Cells"
		'
		'mencellsum
		'
		Me.mencellsum.Name = "mencellsum"
		Me.mencellsum.Size = New System.Drawing.Size(160, 22)
		Me.mencellsum.Text = "Sum Cell Values"
		Me.mencellsum.Visible = False
		'
		'mendelm
		'
		Me.mendelm.Name = "mendelm"
		Me.mendelm.Size = New System.Drawing.Size(160, 22)
		Me.mendelm.Text = "Delete Rows"
		'
		'xgData
		'
		Me.xgData.BorderStyle = System.Windows.Forms.BorderStyle.None
		Me.xgData.DataRowTemplate = Me.dataRowTemplate1
		Me.xgData.Dock = System.Windows.Forms.DockStyle.Fill
		Me.xgData.FixedColumnSplitter.Visible = False
		Me.xgData.FixedHeaderRows.Add(Me.GroupByRow1)
		Me.xgData.FixedHeaderRows.Add(Me.ColumnManagerRow1)
		Me.xgData.FixedHeaderRows.Add(Me.InsertionRow1)
		Me.xgData.Location = New System.Drawing.Point(0, 0)
		Me.xgData.Name = "xgData"
		Me.xgData.RowSelectorPane.Width = 30
		Me.xgData.Size = New System.Drawing.Size(704, 370)
		Me.xgData.TabIndex = 13
		Me.xgData.Trimming = System.Drawing.StringTrimming.Word
		Me.xgData.VerticalAlignment = Xceed.Grid.VerticalAlignment.Bottom
		'
		'GroupByRow1
		'
		Me.GroupByRow1.Visible = False
		'
		'ColumnManagerRow1
		'
		Me.ColumnManagerRow1.ShowFixedColumnSplitter = Xceed.Grid.ShowFixedColumnSplitter.AppendToColumnHeaders
		'
		'InsertionRow1
		'
		Me.InsertionRow1.BackColor = System.Drawing.Color.Yellow
		Me.InsertionRow1.Height = 20
		Me.InsertionRow1.ReadOnly = False
		Me.InsertionRow1.Visible = False
		'
		'conselmult
		'
		Me.conselmult.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselcol, Me.menselrow, Me.mencop2, Me.mencellsum, Me.mendelm, Me.ToolStripSeparator10, Me.menhidecols, Me.menhiderows, Me.menunhiderows})
		Me.conselmult.Name = "conselmult"
		Me.conselmult.Size = New System.Drawing.Size(161, 186)
		'
		'ToolStripSeparator10
		'
		Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
		Me.ToolStripSeparator10.Size = New System.Drawing.Size(157, 6)
		'
		'menhidecols
		'
		Me.menhidecols.Name = "menhidecols"
		Me.menhidecols.Size = New System.Drawing.Size(160, 22)
		Me.menhidecols.Text = "Hide Columns"
		'
		'menhiderows
		'
		Me.menhiderows.Name = "menhiderows"
		Me.menhiderows.Size = New System.Drawing.Size(160, 22)
		Me.menhiderows.Text = "Hide Rows"
		'
		'menunhiderows
		'
		Me.menunhiderows.Name = "menunhiderows"
		Me.menunhiderows.Size = New System.Drawing.Size(160, 22)
		Me.menunhiderows.Text = "UnHide all Rows"
		'
		'sc
		'
		Me.sc.BackColor = System.Drawing.Color.Transparent
		Me.sc.Location = New System.Drawing.Point(0, 25)
		Me.sc.Name = "sc"
		Me.sc.Orientation = System.Windows.Forms.Orientation.Horizontal
		'
		'sc.Panel1
		'
		Me.sc.Panel1.BackColor = System.Drawing.Color.Transparent
		Me.sc.Panel1.Controls.Add(Me.Panel1)
		'
		'sc.Panel2
		'
		Me.sc.Panel2.Controls.Add(Me.Panel3)
		Me.sc.Panel2Collapsed = True
		Me.sc.Size = New System.Drawing.Size(706, 372)
		Me.sc.SplitterDistance = 271
		Me.sc.TabIndex = 14
		'
		'Panel1
		'
		Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel1.Controls.Add(Me.xgData)
		Me.Panel1.Controls.Add(Me.lblmsg)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(706, 372)
		Me.Panel1.TabIndex = 14
		'
		'Panel3
		'
		Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.Panel3.Controls.Add(Me.xgRel)
		Me.Panel3.Controls.Add(Me.Panel2)
		Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
		Me.Panel3.Location = New System.Drawing.Point(0, 0)
		Me.Panel3.Name = "Panel3"
		Me.Panel3.Size = New System.Drawing.Size(150, 46)
		Me.Panel3.TabIndex = 17
		'
		'Panel2
		'
		Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
		Me.Panel2.Controls.Add(Me.Label2)
		Me.Panel2.Controls.Add(Me.chknew)
		Me.Panel2.Controls.Add(Me.comrel)
		Me.Panel2.Controls.Add(Me.comsel)
		Me.Panel2.Controls.Add(Me.Label1)
		Me.Panel2.Controls.Add(Me.cmbrel)
		Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel2.Location = New System.Drawing.Point(0, 0)
		Me.Panel2.Name = "Panel2"
		Me.Panel2.Size = New System.Drawing.Size(148, 30)
		Me.Panel2.TabIndex = 7
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.White
		Me.Label2.Location = New System.Drawing.Point(5, 6)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(116, 16)
		Me.Label2.TabIndex = 0
		Me.Label2.Text = "Related Tables"
		'
		'ts
		'
		Me.ts.ContextMenuStrip = Me.ConTS
		Me.ts.Location = New System.Drawing.Point(0, 0)
		Me.ts.Name = "ts"
		Me.ts.Size = New System.Drawing.Size(706, 25)
		Me.ts.TabIndex = 15
		Me.ts.Text = "ToolStrip1"
		'
		'ConTS
		'
		Me.ConTS.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Customize})
		Me.ConTS.Name = "ConTS"
		Me.ConTS.Size = New System.Drawing.Size(131, 26)
		'
		'Customize
		'
		Me.Customize.Name = "Customize"
		Me.Customize.Size = New System.Drawing.Size(130, 22)
		Me.Customize.Text = "Customize"
		'
		'conrowopt
		'
		Me.conrowopt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menrowu_0, Me._menrowu_1, Me._menrowu_2, Me._menrowu_3, Me._menrowu_4, Me.o, Me._menfr_0, Me.menufc, Me.menufr, Me.qv, Me.menhidecol, Me.menundoh2, Me.menundoha2, Me.c, Me._mensel_0, Me._mensel_1, Me._mensel_2, Me.q1, Me.menc3, Me.D, Me.menfilt, Me.xd, Me._menshowval_0, Me.menshowanother, Me._menshowval_1, Me._menshowval_2, Me.menx, Me.menval, Me.mensas, Me.menole, Me.xz, Me.mencopyfile})
		Me.conrowopt.Name = "conrowopt"
		Me.conrowopt.Size = New System.Drawing.Size(344, 580)
		'
		'menshowanother
		'
		Me.menshowanother.Name = "menshowanother"
		Me.menshowanother.Size = New System.Drawing.Size(343, 22)
		Me.menshowanother.Text = "Only show rows with this value (another condition)"
		'
		'cone
		'
		Me.cone.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mencopy3, Me._mened_0, Me._mened_1, Me.menecopy, Me._mened_2, Me.ii, Me.menpaste2, Me.menpastea2, Me.menapply2, Me.menrempend2, Me.jj, Me.menefr})
		Me.cone.Name = "cone"
		Me.cone.Size = New System.Drawing.Size(199, 236)
		'
		'ConColOpt
		'
		Me.ConColOpt.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Concolsel, Me.ConColcopy, Me.ConColsum, Me.ToolStripMenuItem9, Me.ToolStripSeparator1, Me.ConColf, Me.ToolStripSeparator2, Me.ConColH, Me.ConColHUndoLast, Me.ConColHUndoAll})
		Me.ConColOpt.Name = "ConColOpt"
		Me.ConColOpt.Size = New System.Drawing.Size(202, 192)
		'
		'Concolsel
		'
		Me.Concolsel.Name = "Concolsel"
		Me.Concolsel.Size = New System.Drawing.Size(201, 22)
		Me.Concolsel.Text = "Select Column"
		'
		'ConColcopy
		'
		Me.ConColcopy.Name = "ConColcopy"
		Me.ConColcopy.Size = New System.Drawing.Size(201, 22)
		Me.ConColcopy.Text = "Copy Column Values"
		'
		'ConColsum
		'
		Me.ConColsum.Name = "ConColsum"
		Me.ConColsum.Size = New System.Drawing.Size(201, 22)
		Me.ConColsum.Text = "Sum Column Values"
		'
		'ToolStripMenuItem9
		'
		Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
		Me.ToolStripMenuItem9.Size = New System.Drawing.Size(201, 22)
		Me.ToolStripMenuItem9.Text = "Sum All Column Values"
		'
		'ToolStripSeparator1
		'
		Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
		Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
		'
		'ConColf
		'
		Me.ConColf.Name = "ConColf"
		Me.ConColf.Size = New System.Drawing.Size(201, 22)
		Me.ConColf.Text = "Fix Column"
		'
		'ToolStripSeparator2
		'
		Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
		Me.ToolStripSeparator2.Size = New System.Drawing.Size(198, 6)
		'
		'ConColH
		'
		Me.ConColH.Name = "ConColH"
		Me.ConColH.Size = New System.Drawing.Size(201, 22)
		Me.ConColH.Text = "Hide Column"
		'
		'ConColHUndoLast
		'
		Me.ConColHUndoLast.Name = "ConColHUndoLast"
		Me.ConColHUndoLast.Size = New System.Drawing.Size(201, 22)
		Me.ConColHUndoLast.Text = "Undo Last Hide Column"
		'
		'ConColHUndoAll
		'
		Me.ConColHUndoAll.Name = "ConColHUndoAll"
		Me.ConColHUndoAll.Size = New System.Drawing.Size(201, 22)
		Me.ConColHUndoAll.Text = "Undo all Hide Columns"
		'
		'conselMultRel
		'
		Me.conselMultRel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8})
		Me.conselMultRel.Name = "conselmult"
		Me.conselMultRel.Size = New System.Drawing.Size(157, 70)
		'
		'ToolStripMenuItem6
		'
		Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
		Me.ToolStripMenuItem6.Size = New System.Drawing.Size(156, 22)
		Me.ToolStripMenuItem6.Text = "Select Columns"
		'
		'ToolStripMenuItem7
		'
		Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
		Me.ToolStripMenuItem7.Size = New System.Drawing.Size(156, 22)
		Me.ToolStripMenuItem7.Text = "Select Rows"
		'
		'ToolStripMenuItem8
		'
		Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
		Me.ToolStripMenuItem8.Size = New System.Drawing.Size(156, 22)
		Me.ToolStripMenuItem8.Text = "Copy Cells"
		'
		'conrow
		'
		Me.conrow.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselrow2, Me.ToolStripSeparator8, Me.menhiderow, Me.menunhiderow, Me.ToolStripSeparator9, Me.menrowhigh, Me.menrowunhighA})
		Me.conrow.Name = "conrow"
		Me.conrow.Size = New System.Drawing.Size(163, 126)
		'
		'menselrow2
		'
		Me.menselrow2.Name = "menselrow2"
		Me.menselrow2.Size = New System.Drawing.Size(162, 22)
		Me.menselrow2.Text = "Select Row"
		'
		'ToolStripSeparator8
		'
		Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
		Me.ToolStripSeparator8.Size = New System.Drawing.Size(159, 6)
		'
		'menhiderow
		'
		Me.menhiderow.Name = "menhiderow"
		Me.menhiderow.Size = New System.Drawing.Size(162, 22)
		Me.menhiderow.Text = "Hide Row"
		'
		'menunhiderow
		'
		Me.menunhiderow.Name = "menunhiderow"
		Me.menunhiderow.Size = New System.Drawing.Size(162, 22)
		Me.menunhiderow.Text = "UnHide All Rows"
		'
		'ToolStripSeparator9
		'
		Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
		Me.ToolStripSeparator9.Size = New System.Drawing.Size(159, 6)
		'
		'menrowhigh
		'
		Me.menrowhigh.Name = "menrowhigh"
		Me.menrowhigh.Size = New System.Drawing.Size(162, 22)
		Me.menrowhigh.Text = "Highlight Row"
		'
		'menrowunhighA
		'
		Me.menrowunhighA.Name = "menrowunhighA"
		Me.menrowunhighA.Size = New System.Drawing.Size(162, 22)
		Me.menrowunhighA.Text = "UnHighlight All"
		'
		'menfile
		'
		Me.menfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menconn, Me.menretrieve, Me.menopenxml, Me.menopenjson, Me.mensave, Me.menexport, Me.menexgrid, Me.a, Me.mensql, Me.mengui, Me.yt, Me.menlock, Me.x, Me.menprint, Me.menreport, Me.xr, Me.menexit})
		Me.menfile.MergeAction = System.Windows.Forms.MergeAction.Replace
		Me.menfile.MergeIndex = 1
		Me.menfile.Name = "menfile"
		Me.menfile.Size = New System.Drawing.Size(37, 20)
		Me.menfile.Text = "&File"
		'
		'menconn
		'
		Me.menconn.Name = "menconn"
		Me.menconn.Size = New System.Drawing.Size(356, 22)
		Me.menconn.Text = "New Database Connection"
		'
		'menretrieve
		'
		Me.menretrieve.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menretrieve.MergeIndex = 2
		Me.menretrieve.Name = "menretrieve"
		Me.menretrieve.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
		Me.menretrieve.Size = New System.Drawing.Size(356, 22)
		Me.menretrieve.Text = "&Open Saved Results"
		'
		'menopenxml
		'
		Me.menopenxml.Name = "menopenxml"
		Me.menopenxml.Size = New System.Drawing.Size(356, 22)
		Me.menopenxml.Text = "Open XML File"
		Me.menopenxml.Visible = False
		'
		'menopenjson
		'
		Me.menopenjson.Name = "menopenjson"
		Me.menopenjson.Size = New System.Drawing.Size(356, 22)
		Me.menopenjson.Text = "Open JSON file"
		Me.menopenjson.Visible = False
		'
		'mensave
		'
		Me.mensave.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.mensave.MergeIndex = 3
		Me.mensave.Name = "mensave"
		Me.mensave.Size = New System.Drawing.Size(356, 22)
		Me.mensave.Text = "&Save Results"
		'
		'menexport
		'
		Me.menexport.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menexport.MergeIndex = 4
		Me.menexport.Name = "menexport"
		Me.menexport.ShortcutKeys = System.Windows.Forms.Keys.F7
		Me.menexport.Size = New System.Drawing.Size(356, 22)
		Me.menexport.Text = "&Export Results"
		'
		'menexgrid
		'
		Me.menexgrid.Enabled = False
		Me.menexgrid.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menexgrid.MergeIndex = 5
		Me.menexgrid.Name = "menexgrid"
		Me.menexgrid.Size = New System.Drawing.Size(356, 22)
		Me.menexgrid.Text = "Export to Excel"
		Me.menexgrid.Visible = False
		'
		'a
		'
		Me.a.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.a.MergeIndex = 6
		Me.a.Name = "a"
		Me.a.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
		Me.a.Size = New System.Drawing.Size(353, 6)
		'
		'mensql
		'
		Me.mensql.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.mensql.MergeIndex = 7
		Me.mensql.Name = "mensql"
		Me.mensql.Size = New System.Drawing.Size(356, 22)
		Me.mensql.Text = "Edit SQL in SQL Window"
		'
		'mengui
		'
		Me.mengui.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.mengui.MergeIndex = 8
		Me.mengui.Name = "mengui"
		Me.mengui.Size = New System.Drawing.Size(356, 22)
		Me.mengui.Text = "Edit SQL in Query Builder"
		'
		'yt
		'
		Me.yt.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.yt.MergeIndex = 9
		Me.yt.Name = "yt"
		Me.yt.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
		Me.yt.Size = New System.Drawing.Size(353, 6)
		'
		'menlock
		'
		Me.menlock.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menlock.MergeIndex = 9
		Me.menlock.Name = "menlock"
		Me.menlock.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
		Me.menlock.Size = New System.Drawing.Size(356, 22)
		Me.menlock.Text = "&Lock Display (prevent from being overwritten)"
		'
		'x
		'
		Me.x.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.x.MergeIndex = 10
		Me.x.Name = "x"
		Me.x.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
		Me.x.Size = New System.Drawing.Size(353, 6)
		'
		'menprint
		'
		Me.menprint.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menprint.MergeIndex = 11
		Me.menprint.Name = "menprint"
		Me.menprint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
		Me.menprint.Size = New System.Drawing.Size(356, 22)
		Me.menprint.Text = "&Print Data"
		'
		'menreport
		'
		Me.menreport.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menreport.MergeIndex = 12
		Me.menreport.Name = "menreport"
		Me.menreport.Size = New System.Drawing.Size(356, 22)
		Me.menreport.Text = "Generate Report"
		'
		'xr
		'
		Me.xr.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.xr.MergeIndex = 13
		Me.xr.Name = "xr"
		Me.xr.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
		Me.xr.Size = New System.Drawing.Size(353, 6)
		'
		'menexit
		'
		Me.menexit.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menexit.MergeIndex = 14
		Me.menexit.Name = "menexit"
		Me.menexit.Size = New System.Drawing.Size(356, 22)
		Me.menexit.Text = "&Close"
		'
		'menedit
		'
		Me.menedit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menselall, Me.menselc, Me.menselr, Me.q2, Me.mencopy, Me.menfindtext, Me.menrefindtext, Me.xt, Me.menfont, Me.menfontp, Me.menfontd})
		Me.menedit.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menedit.MergeIndex = 2
		Me.menedit.Name = "menedit"
		Me.menedit.Size = New System.Drawing.Size(39, 20)
		Me.menedit.Text = "&Edit"
		'
		'menselall
		'
		Me.menselall.Name = "menselall"
		Me.menselall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
		Me.menselall.Size = New System.Drawing.Size(195, 22)
		Me.menselall.Text = "Select &All"
		'
		'menselc
		'
		Me.menselc.Name = "menselc"
		Me.menselc.Size = New System.Drawing.Size(195, 22)
		Me.menselc.Text = "Select C&olumns"
		'
		'menselr
		'
		Me.menselr.Name = "menselr"
		Me.menselr.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
		Me.menselr.Size = New System.Drawing.Size(195, 22)
		Me.menselr.Text = "Select &Rows"
		'
		'q2
		'
		Me.q2.Name = "q2"
		Me.q2.Size = New System.Drawing.Size(192, 6)
		'
		'mencopy
		'
		Me.mencopy.Name = "mencopy"
		Me.mencopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
		Me.mencopy.Size = New System.Drawing.Size(195, 22)
		Me.mencopy.Text = "&Copy cells"
		'
		'menfindtext
		'
		Me.menfindtext.Name = "menfindtext"
		Me.menfindtext.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
		Me.menfindtext.Size = New System.Drawing.Size(195, 22)
		Me.menfindtext.Text = "&Find ..."
		'
		'menrefindtext
		'
		Me.menrefindtext.Name = "menrefindtext"
		Me.menrefindtext.ShortcutKeys = System.Windows.Forms.Keys.F3
		Me.menrefindtext.Size = New System.Drawing.Size(195, 22)
		Me.menrefindtext.Text = "Find &Next"
		'
		'xt
		'
		Me.xt.Name = "xt"
		Me.xt.Size = New System.Drawing.Size(192, 6)
		'
		'menfont
		'
		Me.menfont.Name = "menfont"
		Me.menfont.Size = New System.Drawing.Size(195, 22)
		Me.menfont.Text = "&Set Font"
		'
		'menfontp
		'
		Me.menfontp.Name = "menfontp"
		Me.menfontp.Size = New System.Drawing.Size(195, 22)
		Me.menfontp.Text = "Non-&Proportional Font"
		Me.menfontp.Visible = False
		'
		'menfontd
		'
		Me.menfontd.Name = "menfontd"
		Me.menfontd.Size = New System.Drawing.Size(195, 22)
		Me.menfontd.Text = "&Default Font"
		Me.menfontd.Visible = False
		'
		'menedata
		'
		Me.menedata.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menemode, Me.aab, Me.menpaste, Me.menpastea, Me.menapply, Me.menrempend, Me.vg, Me.menepk, Me.menpk, Me.n, Me.meneo, Me.menex, Me.menerdel, Me.meneby})
		Me.menedata.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menedata.MergeIndex = 3
		Me.menedata.Name = "menedata"
		Me.menedata.Size = New System.Drawing.Size(66, 20)
		Me.menedata.Text = "Edit Data"
		'
		'menemode
		'
		Me.menemode.Name = "menemode"
		Me.menemode.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
		Me.menemode.Size = New System.Drawing.Size(198, 22)
		Me.menemode.Text = "&Edit Mode"
		'
		'aab
		'
		Me.aab.Name = "aab"
		Me.aab.Size = New System.Drawing.Size(195, 6)
		'
		'menpaste
		'
		Me.menpaste.Name = "menpaste"
		Me.menpaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
		Me.menpaste.Size = New System.Drawing.Size(198, 22)
		Me.menpaste.Text = "&Paste cells"
		'
		'menpastea
		'
		Me.menpastea.Name = "menpastea"
		Me.menpastea.Size = New System.Drawing.Size(198, 22)
		Me.menpastea.Text = "Paste as new rows"
		'
		'menapply
		'
		Me.menapply.Name = "menapply"
		Me.menapply.Size = New System.Drawing.Size(198, 22)
		Me.menapply.Text = "Apply new rows"
		'
		'menrempend
		'
		Me.menrempend.Name = "menrempend"
		Me.menrempend.Size = New System.Drawing.Size(198, 22)
		Me.menrempend.Text = "Remove new rows"
		'
		'vg
		'
		Me.vg.Name = "vg"
		Me.vg.Size = New System.Drawing.Size(195, 6)
		'
		'menepk
		'
		Me.menepk.Name = "menepk"
		Me.menepk.Size = New System.Drawing.Size(198, 22)
		Me.menepk.Text = "Specify &Unique Key"
		'
		'menpk
		'
		Me.menpk.Name = "menpk"
		Me.menpk.Size = New System.Drawing.Size(198, 22)
		Me.menpk.Text = "Edit List of Unique Keys"
		'
		'n
		'
		Me.n.Name = "n"
		Me.n.Size = New System.Drawing.Size(195, 6)
		'
		'meneo
		'
		Me.meneo.Name = "meneo"
		Me.meneo.Size = New System.Drawing.Size(198, 22)
		Me.meneo.Text = "&Options"
		'
		'menex
		'
		Me.menex.Name = "menex"
		Me.menex.ShortcutKeys = System.Windows.Forms.Keys.F11
		Me.menex.Size = New System.Drawing.Size(198, 22)
		Me.menex.Text = "Extended Edit"
		'
		'menerdel
		'
		Me.menerdel.Name = "menerdel"
		Me.menerdel.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
		Me.menerdel.Size = New System.Drawing.Size(198, 22)
		Me.menerdel.Text = "Delete Row"
		'
		'meneby
		'
		Me.meneby.Enabled = False
		Me.meneby.Name = "meneby"
		Me.meneby.ShortcutKeys = System.Windows.Forms.Keys.F12
		Me.meneby.Size = New System.Drawing.Size(198, 22)
		Me.meneby.Text = "Cancel row update"
		'
		'menl
		'
		Me.menl.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menlinkb, Me.menudr})
		Me.menl.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menl.MergeIndex = 4
		Me.menl.Name = "menl"
		Me.menl.Size = New System.Drawing.Size(41, 20)
		Me.menl.Text = "&Link"
		'
		'menlinkb
		'
		Me.menlinkb.Name = "menlinkb"
		Me.menlinkb.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
		Me.menlinkb.Size = New System.Drawing.Size(233, 22)
		Me.menlinkb.Text = "Link to Related Tables"
		'
		'menudr
		'
		Me.menudr.Name = "menudr"
		Me.menudr.Size = New System.Drawing.Size(233, 22)
		Me.menudr.Text = "Edit List of Related Tables"
		'
		'menview
		'
		Me.menview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menrownumbers, Me.mengby, Me.menrh, Me.menfilterrow, Me.menfixedsplit, Me.ToolStripSeparator14, Me.mencolexp, Me.mentotals, Me.li, Me.mendataformat, Me.menfontinc, Me.menfontdec, Me.ToolStripSeparator17, Me.mencellhigh, Me.menlaysave, Me.menlayload, Me.menlaya, Me.ag, Me.mentb, Me.menshortcut, Me.xx, Me.menexp0, Me.menexp2, Me.menexp1, Me.menexp3, Me.qq, Me.menvsql, Me.mencols, Me.menref0, Me.menref1, Me.menfilter, Me.menqdiv, Me.mengetmore, Me.mengetmoreR, Me.menqclose})
		Me.menview.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menview.MergeIndex = 5
		Me.menview.Name = "menview"
		Me.menview.Size = New System.Drawing.Size(44, 20)
		Me.menview.Text = "&View"
		'
		'menrownumbers
		'
		Me.menrownumbers.Name = "menrownumbers"
		Me.menrownumbers.ShortcutKeys = System.Windows.Forms.Keys.F4
		Me.menrownumbers.Size = New System.Drawing.Size(259, 22)
		Me.menrownumbers.Text = "&Row Numbers"
		'
		'mengby
		'
		Me.mengby.Name = "mengby"
		Me.mengby.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
		Me.mengby.Size = New System.Drawing.Size(259, 22)
		Me.mengby.Text = "&Group-by Box"
		'
		'menrh
		'
		Me.menrh.Name = "menrh"
		Me.menrh.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
		Me.menrh.Size = New System.Drawing.Size(259, 22)
		Me.menrh.Text = "&Variable Row Height"
		'
		'menfilterrow
		'
		Me.menfilterrow.Name = "menfilterrow"
		Me.menfilterrow.Size = New System.Drawing.Size(259, 22)
		Me.menfilterrow.Text = "Show Filter Row"
		'
		'menfixedsplit
		'
		Me.menfixedsplit.CheckOnClick = True
		Me.menfixedsplit.Name = "menfixedsplit"
		Me.menfixedsplit.Size = New System.Drawing.Size(259, 22)
		Me.menfixedsplit.Text = "Show fixed-column splitter"
		'
		'ToolStripSeparator14
		'
		Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
		Me.ToolStripSeparator14.Size = New System.Drawing.Size(256, 6)
		'
		'mencolexp
		'
		Me.mencolexp.CheckOnClick = True
		Me.mencolexp.Name = "mencolexp"
		Me.mencolexp.Size = New System.Drawing.Size(259, 22)
		Me.mencolexp.Text = "Use column expressions as headers"
		'
		'mentotals
		'
		Me.mentotals.Name = "mentotals"
		Me.mentotals.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
		Me.mentotals.Size = New System.Drawing.Size(259, 22)
		Me.mentotals.Text = "Totals"
		'
		'li
		'
		Me.li.Name = "li"
		Me.li.Size = New System.Drawing.Size(256, 6)
		'
		'mendataformat
		'
		Me.mendataformat.Name = "mendataformat"
		Me.mendataformat.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
		Me.mendataformat.Size = New System.Drawing.Size(259, 22)
		Me.mendataformat.Text = "Amend Layout"
		'
		'menfontinc
		'
		Me.menfontinc.Name = "menfontinc"
		Me.menfontinc.ShortcutKeyDisplayString = ""
		Me.menfontinc.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
		Me.menfontinc.Size = New System.Drawing.Size(259, 22)
		Me.menfontinc.Text = "Increase Font"
		'
		'menfontdec
		'
		Me.menfontdec.Name = "menfontdec"
		Me.menfontdec.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
		Me.menfontdec.Size = New System.Drawing.Size(259, 22)
		Me.menfontdec.Text = "Decrease Font"
		'
		'ToolStripSeparator17
		'
		Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
		Me.ToolStripSeparator17.Size = New System.Drawing.Size(256, 6)
		'
		'mencellhigh
		'
		Me.mencellhigh.Name = "mencellhigh"
		Me.mencellhigh.Size = New System.Drawing.Size(259, 22)
		Me.mencellhigh.Text = "Highlight Cells"
		'
		'menlaysave
		'
		Me.menlaysave.Name = "menlaysave"
		Me.menlaysave.Size = New System.Drawing.Size(259, 22)
		Me.menlaysave.Text = "Save Layout"
		'
		'menlayload
		'
		Me.menlayload.Name = "menlayload"
		Me.menlayload.Size = New System.Drawing.Size(259, 22)
		Me.menlayload.Text = "Load Layout"
		'
		'menlaya
		'
		Me.menlaya.Name = "menlaya"
		Me.menlaya.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
		Me.menlaya.Size = New System.Drawing.Size(259, 22)
		Me.menlaya.Text = "Apply Layout"
		'
		'ag
		'
		Me.ag.Name = "ag"
		Me.ag.Size = New System.Drawing.Size(256, 6)
		'
		'mentb
		'
		Me.mentb.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mentbcust})
		Me.mentb.Name = "mentb"
		Me.mentb.Size = New System.Drawing.Size(259, 22)
		Me.mentb.Text = "Toolbar"
		'
		'mentbcust
		'
		Me.mentbcust.Name = "mentbcust"
		Me.mentbcust.Size = New System.Drawing.Size(130, 22)
		Me.mentbcust.Text = "Customize"
		'
		'menshortcut
		'
		Me.menshortcut.Name = "menshortcut"
		Me.menshortcut.Size = New System.Drawing.Size(259, 22)
		Me.menshortcut.Text = "Customize Shortcut keys"
		'
		'xx
		'
		Me.xx.Name = "xx"
		Me.xx.Size = New System.Drawing.Size(256, 6)
		'
		'menexp0
		'
		Me.menexp0.Name = "menexp0"
		Me.menexp0.Size = New System.Drawing.Size(259, 22)
		Me.menexp0.Text = "Collapse Rows"
		'
		'menexp2
		'
		Me.menexp2.Name = "menexp2"
		Me.menexp2.Size = New System.Drawing.Size(259, 22)
		Me.menexp2.Text = "Collapse All"
		'
		'menexp1
		'
		Me.menexp1.Name = "menexp1"
		Me.menexp1.Size = New System.Drawing.Size(259, 22)
		Me.menexp1.Text = "Expand Rows"
		'
		'menexp3
		'
		Me.menexp3.Name = "menexp3"
		Me.menexp3.Size = New System.Drawing.Size(259, 22)
		Me.menexp3.Text = "Expand All"
		'
		'qq
		'
		Me.qq.Name = "qq"
		Me.qq.Size = New System.Drawing.Size(256, 6)
		'
		'menvsql
		'
		Me.menvsql.Name = "menvsql"
		Me.menvsql.Size = New System.Drawing.Size(259, 22)
		Me.menvsql.Text = "SQL Text"
		'
		'mencols
		'
		Me.mencols.Name = "mencols"
		Me.mencols.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
		Me.mencols.Size = New System.Drawing.Size(259, 22)
		Me.mencols.Text = "&Column info"
		'
		'menref0
		'
		Me.menref0.Name = "menref0"
		Me.menref0.ShortcutKeys = System.Windows.Forms.Keys.F5
		Me.menref0.Size = New System.Drawing.Size(259, 22)
		Me.menref0.Text = "&Refresh data"
		'
		'menref1
		'
		Me.menref1.Name = "menref1"
		Me.menref1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
		Me.menref1.Size = New System.Drawing.Size(259, 22)
		Me.menref1.Text = "Full R&efresh"
		'
		'menfilter
		'
		Me.menfilter.Name = "menfilter"
		Me.menfilter.Size = New System.Drawing.Size(259, 22)
		Me.menfilter.Text = "&Find rows"
		Me.menfilter.Visible = False
		'
		'menqdiv
		'
		Me.menqdiv.Name = "menqdiv"
		Me.menqdiv.Size = New System.Drawing.Size(256, 6)
		'
		'mengetmore
		'
		Me.mengetmore.Name = "mengetmore"
		Me.mengetmore.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
		Me.mengetmore.Size = New System.Drawing.Size(259, 22)
		Me.mengetmore.Text = "Get More Rows (append)"
		'
		'mengetmoreR
		'
		Me.mengetmoreR.Name = "mengetmoreR"
		Me.mengetmoreR.Size = New System.Drawing.Size(259, 22)
		Me.mengetmoreR.Text = "Get More Rows (replace)"
		'
		'menqclose
		'
		Me.menqclose.Name = "menqclose"
		Me.menqclose.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
		Me.menqclose.Size = New System.Drawing.Size(259, 22)
		Me.menqclose.Text = "Close Query"
		'
		'tsgrid
		'
		Me.tsgrid.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhidec, Me.menunhideL, Me.menunhideall, Me.ToolStripSeparator13, Me.menhidenull, Me.menhidew, Me.ToolStripSeparator11, Me.HideCurrentRowToolStripMenuItem, Me.UnHideAllRowsToolStripMenuItem, Me.ToolStripSeparator12, Me.HighlightCurrentRowToolStripMenuItem, Me.UnHighlightAllRowsToolStripMenuItem, Me.ToolStripSeparator15, Me.menfindcol, Me.mencolrefind})
		Me.tsgrid.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.tsgrid.MergeIndex = 6
		Me.tsgrid.Name = "tsgrid"
		Me.tsgrid.ShortcutKeys = System.Windows.Forms.Keys.None
		Me.tsgrid.Size = New System.Drawing.Size(41, 20)
		Me.tsgrid.Text = "&Grid"
		'
		'menhidec
		'
		Me.menhidec.Name = "menhidec"
		Me.menhidec.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
		Me.menhidec.Size = New System.Drawing.Size(344, 22)
		Me.menhidec.Text = "Hide Current Column"
		'
		'menunhideL
		'
		Me.menunhideL.Name = "menunhideL"
		Me.menunhideL.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
		Me.menunhideL.Size = New System.Drawing.Size(344, 22)
		Me.menunhideL.Text = "UnHide Last Column"
		'
		'menunhideall
		'
		Me.menunhideall.Name = "menunhideall"
		Me.menunhideall.Size = New System.Drawing.Size(344, 22)
		Me.menunhideall.Text = "UnHide All Columns"
		'
		'ToolStripSeparator13
		'
		Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
		Me.ToolStripSeparator13.Size = New System.Drawing.Size(341, 6)
		'
		'menhidenull
		'
		Me.menhidenull.Name = "menhidenull"
		Me.menhidenull.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
		Me.menhidenull.Size = New System.Drawing.Size(344, 22)
		Me.menhidenull.Text = "Hide all Null Columns"
		'
		'menhidew
		'
		Me.menhidew.Name = "menhidew"
		Me.menhidew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
		Me.menhidew.Size = New System.Drawing.Size(344, 22)
		Me.menhidew.Text = "Hide all Columns where..."
		'
		'ToolStripSeparator11
		'
		Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
		Me.ToolStripSeparator11.Size = New System.Drawing.Size(341, 6)
		'
		'HideCurrentRowToolStripMenuItem
		'
		Me.HideCurrentRowToolStripMenuItem.Name = "HideCurrentRowToolStripMenuItem"
		Me.HideCurrentRowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
		Me.HideCurrentRowToolStripMenuItem.Size = New System.Drawing.Size(344, 22)
		Me.HideCurrentRowToolStripMenuItem.Text = "Hide Row"
		'
		'UnHideAllRowsToolStripMenuItem
		'
		Me.UnHideAllRowsToolStripMenuItem.Name = "UnHideAllRowsToolStripMenuItem"
		Me.UnHideAllRowsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.F5 Or System.Windows.Forms.Keys.Shift), System.Windows.Forms.Keys)
		Me.UnHideAllRowsToolStripMenuItem.Size = New System.Drawing.Size(344, 22)
		Me.UnHideAllRowsToolStripMenuItem.Text = "UnHide all Rows"
		'
		'ToolStripSeparator12
		'
		Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
		Me.ToolStripSeparator12.Size = New System.Drawing.Size(341, 6)
		'
		'HighlightCurrentRowToolStripMenuItem
		'
		Me.HighlightCurrentRowToolStripMenuItem.Name = "HighlightCurrentRowToolStripMenuItem"
		Me.HighlightCurrentRowToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
		Me.HighlightCurrentRowToolStripMenuItem.Size = New System.Drawing.Size(344, 22)
		Me.HighlightCurrentRowToolStripMenuItem.Text = "Highlight / UnHighlight Current Row"
		'
		'UnHighlightAllRowsToolStripMenuItem
		'
		Me.UnHighlightAllRowsToolStripMenuItem.Name = "UnHighlightAllRowsToolStripMenuItem"
		Me.UnHighlightAllRowsToolStripMenuItem.Size = New System.Drawing.Size(344, 22)
		Me.UnHighlightAllRowsToolStripMenuItem.Text = "UnHighlight all Rows"
		'
		'ToolStripSeparator15
		'
		Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
		Me.ToolStripSeparator15.Size = New System.Drawing.Size(341, 6)
		'
		'menfindcol
		'
		Me.menfindcol.Name = "menfindcol"
		Me.menfindcol.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
		Me.menfindcol.Size = New System.Drawing.Size(344, 22)
		Me.menfindcol.Text = "Find Column"
		'
		'mencolrefind
		'
		Me.mencolrefind.Name = "mencolrefind"
		Me.mencolrefind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
		Me.mencolrefind.Size = New System.Drawing.Size(344, 22)
		Me.mencolrefind.Text = "Find Next Column"
		'
		'menrow
		'
		Me.menrow.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menshowrow_0, Me._menshowrow_1, Me._menshowrow_2, Me._menshowrow_3, Me._menshowrow_4})
		Me.menrow.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menrow.MergeIndex = 7
		Me.menrow.Name = "menrow"
		Me.menrow.Size = New System.Drawing.Size(42, 20)
		Me.menrow.Text = "&Row"
		'
		'_menshowrow_0
		'
		Me._menshowrow_0.Name = "_menshowrow_0"
		Me._menshowrow_0.ShortcutKeys = System.Windows.Forms.Keys.F2
		Me._menshowrow_0.Size = New System.Drawing.Size(181, 22)
		Me._menshowrow_0.Text = "&Show Row Detail"
		'
		'_menshowrow_1
		'
		Me._menshowrow_1.Name = "_menshowrow_1"
		Me._menshowrow_1.Size = New System.Drawing.Size(181, 22)
		Me._menshowrow_1.Text = "&Update mode"
		'
		'_menshowrow_2
		'
		Me._menshowrow_2.Name = "_menshowrow_2"
		Me._menshowrow_2.Size = New System.Drawing.Size(181, 22)
		Me._menshowrow_2.Text = "&Delete mode"
		'
		'_menshowrow_3
		'
		Me._menshowrow_3.Name = "_menshowrow_3"
		Me._menshowrow_3.Size = New System.Drawing.Size(181, 22)
		Me._menshowrow_3.Text = "&Insert dup"
		'
		'_menshowrow_4
		'
		Me._menshowrow_4.Name = "_menshowrow_4"
		Me._menshowrow_4.Size = New System.Drawing.Size(181, 22)
		Me._menshowrow_4.Text = "Insert &new"
		'
		'mengrid
		'
		Me.mengrid.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mencompare, Me.mencompa})
		Me.mengrid.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.mengrid.MergeIndex = 8
		Me.mengrid.Name = "mengrid"
		Me.mengrid.Size = New System.Drawing.Size(68, 20)
		Me.mengrid.Text = "&Compare"
		'
		'mencompare
		'
		Me.mencompare.Name = "mencompare"
		Me.mencompare.Size = New System.Drawing.Size(219, 22)
		Me.mencompare.Text = "To &Saved Results"
		'
		'mencompa
		'
		Me.mencompa.Name = "mencompa"
		Me.mencompa.Size = New System.Drawing.Size(219, 22)
		Me.mencompa.Text = "To &Another Results Window"
		'
		'mentranst
		'
		Me.mentranst.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mentrans, Me.q, Me.mentransc, Me.mentransr})
		Me.mentranst.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.mentranst.MergeIndex = 9
		Me.mentranst.Name = "mentranst"
		Me.mentranst.Size = New System.Drawing.Size(79, 20)
		Me.mentranst.Text = "&Transaction"
		'
		'mentrans
		'
		Me.mentrans.Name = "mentrans"
		Me.mentrans.Size = New System.Drawing.Size(149, 22)
		Me.mentrans.Text = "Begin Trans"
		'
		'q
		'
		Me.q.Name = "q"
		Me.q.Size = New System.Drawing.Size(146, 6)
		'
		'mentransc
		'
		Me.mentransc.Name = "mentransc"
		Me.mentransc.Size = New System.Drawing.Size(149, 22)
		Me.mentransc.Text = "&Commit Trans"
		'
		'mentransr
		'
		Me.mentransr.Name = "mentransr"
		Me.mentransr.Size = New System.Drawing.Size(149, 22)
		Me.mentransr.Text = "&Rollback Trans"
		'
		'ment
		'
		Me.ment.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menquery, Me.menpiv, Me.mentot, Me.aq, Me.mencalc})
		Me.ment.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.ment.MergeIndex = 10
		Me.ment.Name = "ment"
		Me.ment.Size = New System.Drawing.Size(46, 20)
		Me.ment.Text = "Too&ls"
		'
		'menquery
		'
		Me.menquery.Name = "menquery"
		Me.menquery.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
		Me.menquery.Size = New System.Drawing.Size(216, 22)
		Me.menquery.Text = "&Search Table"
		'
		'menpiv
		'
		Me.menpiv.Name = "menpiv"
		Me.menpiv.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys)
		Me.menpiv.Size = New System.Drawing.Size(216, 22)
		Me.menpiv.Text = "&Pivot"
		'
		'mentot
		'
		Me.mentot.Name = "mentot"
		Me.mentot.Size = New System.Drawing.Size(216, 22)
		Me.mentot.Text = "Totals"
		Me.mentot.Visible = False
		'
		'aq
		'
		Me.aq.Name = "aq"
		Me.aq.Size = New System.Drawing.Size(213, 6)
		'
		'mencalc
		'
		Me.mencalc.Name = "mencalc"
		Me.mencalc.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
		Me.mencalc.Size = New System.Drawing.Size(216, 22)
		Me.mencalc.Text = "Group Calculations"
		'
		'menoptions
		'
		Me.menoptions.MergeAction = System.Windows.Forms.MergeAction.Insert
		Me.menoptions.MergeIndex = 11
		Me.menoptions.Name = "menoptions"
		Me.menoptions.Size = New System.Drawing.Size(61, 20)
		Me.menoptions.Text = "&Options"
		'
		'menhelpt
		'
		Me.menhelpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhelp, Me.z})
		Me.menhelpt.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
		Me.menhelpt.MergeIndex = 100
		Me.menhelpt.Name = "menhelpt"
		Me.menhelpt.Size = New System.Drawing.Size(44, 20)
		Me.menhelpt.Text = "&Help"
		'
		'menhelp
		'
		Me.menhelp.MergeAction = System.Windows.Forms.MergeAction.Replace
		Me.menhelp.Name = "menhelp"
		Me.menhelp.ShortcutKeys = System.Windows.Forms.Keys.F1
		Me.menhelp.Size = New System.Drawing.Size(118, 22)
		Me.menhelp.Text = "H&elp"
		'
		'z
		'
		Me.z.Name = "z"
		Me.z.Size = New System.Drawing.Size(115, 6)
		'
		'MainMenu1
		'
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfile, Me.menedit, Me.menedata, Me.menl, Me.menview, Me.tsgrid, Me.menrow, Me.mengrid, Me.mentranst, Me.ment, Me.menoptions, Me.menhelpt})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 25)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Size = New System.Drawing.Size(706, 24)
		Me.MainMenu1.TabIndex = 11
		Me.MainMenu1.Visible = False
		'
		'Aqtserv1
		'
		Me.Aqtserv1.Credentials = Nothing
		Me.Aqtserv1.Url = "http://host.example/aqtserv/aqtservice.asmx"
		Me.Aqtserv1.UseDefaultCredentials = False
		'
		'dbadata
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(706, 397)
		Me.Controls.Add(Me.statinfo)
		Me.Controls.Add(Me.statmsg)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.sc)
		Me.Controls.Add(Me.ts)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.ForeColor = System.Drawing.SystemColors.InfoText
		Me.Location = New System.Drawing.Point(116, 89)
		Me.MainMenuStrip = Me.MainMenu1
		Me.Name = "dbadata"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
		Me.Tag = "g"
		Me.Text = "Query Results"
		CType(Me.xgRel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ConRel.ResumeLayout(False)
		CType(Me.dataRowTemplate2, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ColumnManagerRow2, System.ComponentModel.ISupportInitialize).EndInit()
		Me.statinfo.ResumeLayout(False)
		Me.statinfo.PerformLayout()
		Me.statmsg.ResumeLayout(False)
		Me.statmsg.PerformLayout()
		CType(Me.xgData, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.dataRowTemplate1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ColumnManagerRow1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.InsertionRow1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.conselmult.ResumeLayout(False)
		Me.sc.Panel1.ResumeLayout(False)
		Me.sc.Panel2.ResumeLayout(False)
		CType(Me.sc, System.ComponentModel.ISupportInitialize).EndInit()
		Me.sc.ResumeLayout(False)
		Me.Panel1.ResumeLayout(False)
		Me.Panel3.ResumeLayout(False)
		Me.Panel2.ResumeLayout(False)
		Me.Panel2.PerformLayout()
		CType(Me.SummaryRow1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ConTS.ResumeLayout(False)
		Me.conrowopt.ResumeLayout(False)
		Me.cone.ResumeLayout(False)
		Me.ConColOpt.ResumeLayout(False)
		Me.conselMultRel.ResumeLayout(False)
		Me.conrow.ResumeLayout(False)
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
#End Region 
End Class
