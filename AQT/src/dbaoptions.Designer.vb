Partial Class dbaoptions
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.comcancel = New System.Windows.Forms.Button
        Me.comsave = New System.Windows.Forms.Button
        Me.pict36 = New System.Windows.Forms.Panel
        Me.fpcols = New System.Windows.Forms.GroupBox
        Me.cmbcols = New System.Windows.Forms.ComboBox
        Me.fprows = New System.Windows.Forms.GroupBox
        Me.cmbrows = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.lblunreg = New System.Windows.Forms.Label
        Me.comhelp = New System.Windows.Forms.Button
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.dlgFont = New System.Windows.Forms.FontDialog
        Me.dlgColor = New System.Windows.Forms.ColorDialog
        Me.Comdef = New System.Windows.Forms.Button
        Me.tvopt = New System.Windows.Forms.TreeView
        Me.pict42 = New System.Windows.Forms.Panel
        Me.chksqlblocksel = New System.Windows.Forms.CheckBox
        Me.btnhighcolor = New System.Windows.Forms.Button
        Me.txthicolor = New System.Windows.Forms.TextBox
        Me.chkhighline = New System.Windows.Forms.CheckBox
        Me.chksyntcol = New System.Windows.Forms.CheckBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.txtcolg = New System.Windows.Forms.TextBox
        Me.Label60 = New System.Windows.Forms.Label
        Me.Label59 = New System.Windows.Forms.Label
        Me.txttabstop = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.btnsqlbc = New System.Windows.Forms.Button
        Me.txtbcolor = New System.Windows.Forms.TextBox
        Me.Label57 = New System.Windows.Forms.Label
        Me.FramePlus15 = New System.Windows.Forms.GroupBox
        Me.comsynreset2 = New System.Windows.Forms.Button
        Me.comsynap = New System.Windows.Forms.Button
        Me.comsynreset = New System.Windows.Forms.Button
        Me.chksyntit = New System.Windows.Forms.CheckBox
        Me.chksyntb = New System.Windows.Forms.CheckBox
        Me._comsyntc_1 = New System.Windows.Forms.Button
        Me._comsyntc_0 = New System.Windows.Forms.Button
        Me.txtsyntfor = New System.Windows.Forms.TextBox
        Me.lstsyntc = New System.Windows.Forms.ListBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.chksynttab = New System.Windows.Forms.CheckBox
        Me.txtsynts = New System.Windows.Forms.TextBox
        Me.chksynti = New System.Windows.Forms.CheckBox
        Me.txtsynfont = New System.Windows.Forms.TextBox
        Me.txtsynfs = New System.Windows.Forms.TextBox
        Me.comsyntf = New System.Windows.Forms.Button
        Me.chksynmbold = New System.Windows.Forms.CheckBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.pict48 = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtexqno = New System.Windows.Forms.TextBox
        Me.Label54 = New System.Windows.Forms.Label
        Me.txtexs = New System.Windows.Forms.TextBox
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.FramePlus8 = New System.Windows.Forms.GroupBox
        Me.comexpcr2 = New System.Windows.Forms.Button
        Me.comexpcr1 = New System.Windows.Forms.Button
        Me.txtidmscode = New System.Windows.Forms.TextBox
        Me.txtidmsplan = New System.Windows.Forms.TextBox
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label43 = New System.Windows.Forms.Label
        Me.pict39 = New System.Windows.Forms.Panel
        Me.txthex00 = New System.Windows.Forms.TextBox
        Me._chklay_1 = New System.Windows.Forms.CheckBox
        Me._chklay_0 = New System.Windows.Forms.CheckBox
        Me.txtunprint = New System.Windows.Forms.TextBox
        Me.FramePlus20 = New System.Windows.Forms.GroupBox
        Me.txthexmax = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.chkhexblank = New System.Windows.Forms.CheckBox
        Me.chkebcdic = New System.Windows.Forms.CheckBox
        Me._opt_bin_0 = New System.Windows.Forms.RadioButton
        Me._opt_bin_1 = New System.Windows.Forms.RadioButton
        Me._opt_bin_2 = New System.Windows.Forms.RadioButton
        Me.FramePlus19 = New System.Windows.Forms.GroupBox
        Me._opt_num_1 = New System.Windows.Forms.RadioButton
        Me._opt_num_0 = New System.Windows.Forms.RadioButton
        Me.chkunprint = New System.Windows.Forms.CheckBox
        Me.FramePlus18 = New System.Windows.Forms.GroupBox
        Me._txtdateformat_1 = New System.Windows.Forms.TextBox
        Me._txttimeformat_1 = New System.Windows.Forms.TextBox
        Me._Label4_1 = New System.Windows.Forms.Label
        Me._Label5_1 = New System.Windows.Forms.Label
        Me.FramePlus17 = New System.Windows.Forms.GroupBox
        Me._txttimeformat_0 = New System.Windows.Forms.TextBox
        Me._txtdateformat_0 = New System.Windows.Forms.TextBox
        Me._Label5_0 = New System.Windows.Forms.Label
        Me._Label4_0 = New System.Windows.Forms.Label
        Me.FramePlus16 = New System.Windows.Forms.GroupBox
        Me.lstnull = New System.Windows.Forms.ListBox
        Me.chkhex0 = New System.Windows.Forms.CheckBox
        Me.pict46 = New System.Windows.Forms.Panel
        Me.gbhexp = New System.Windows.Forms.GroupBox
        Me.chkhistexport = New System.Windows.Forms.CheckBox
        Me.txthistexport = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.FramePlus12 = New System.Windows.Forms.GroupBox
        Me.chkhistproc = New System.Windows.Forms.CheckBox
        Me.txthistproc = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.FramePlus10 = New System.Windows.Forms.GroupBox
        Me.txthistsql = New System.Windows.Forms.TextBox
        Me.Label87 = New System.Windows.Forms.Label
        Me.FramePlus11 = New System.Windows.Forms.GroupBox
        Me._chkhistsql_6 = New System.Windows.Forms.CheckBox
        Me._chkhistsql_5 = New System.Windows.Forms.CheckBox
        Me._chkhistsql_4 = New System.Windows.Forms.CheckBox
        Me._chkhistsql_3 = New System.Windows.Forms.CheckBox
        Me._chkhistsql_2 = New System.Windows.Forms.CheckBox
        Me._chkhistsql_1 = New System.Windows.Forms.CheckBox
        Me._chkhistsql_0 = New System.Windows.Forms.CheckBox
        Me.txthistname = New System.Windows.Forms.TextBox
        Me.chkhistdiff = New System.Windows.Forms.CheckBox
        Me.lblhist = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.pict32 = New System.Windows.Forms.Panel
        Me.cmbbitoption = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkdouble = New System.Windows.Forms.CheckBox
        Me.chkgridformatD = New System.Windows.Forms.CheckBox
        Me.chkzerotime = New System.Windows.Forms.CheckBox
        Me.chkoratstamp = New System.Windows.Forms.CheckBox
        Me.chknames4 = New System.Windows.Forms.CheckBox
        Me.chkgridformat = New System.Windows.Forms.CheckBox
        Me.chklen = New System.Windows.Forms.CheckBox
        Me.chkshowrowid = New System.Windows.Forms.CheckBox
        Me.chkrtrim = New System.Windows.Forms.CheckBox
        Me.lblcaption = New System.Windows.Forms.Label
        Me.pict45 = New System.Windows.Forms.Panel
        Me.FramePlus13 = New System.Windows.Forms.GroupBox
        Me.comunitf = New System.Windows.Forms.Button
        Me.txtunifs = New System.Windows.Forms.TextBox
        Me.txtunifont = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.chkunioracle = New System.Windows.Forms.CheckBox
        Me.chkunisql = New System.Windows.Forms.CheckBox
        Me.chkunisybase = New System.Windows.Forms.CheckBox
        Me.chksybaseASA = New System.Windows.Forms.CheckBox
        Me.chkunicode = New System.Windows.Forms.CheckBox
        Me.chkunicols = New System.Windows.Forms.CheckBox
        Me.pict38 = New System.Windows.Forms.Panel
        Me.txtloblength = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkxblobs = New System.Windows.Forms.CheckBox
        Me.chklobs = New System.Windows.Forms.CheckBox
        Me.fplobs = New System.Windows.Forms.GroupBox
        Me._chkblobs_0 = New System.Windows.Forms.CheckBox
        Me._chkblobs_1 = New System.Windows.Forms.CheckBox
        Me._chkblobs_2 = New System.Windows.Forms.CheckBox
        Me.lblunilob = New System.Windows.Forms.Label
        Me.pict37 = New System.Windows.Forms.Panel
        Me._chkwin_0 = New System.Windows.Forms.CheckBox
        Me._chkwin_1 = New System.Windows.Forms.CheckBox
        Me._chkwin_2 = New System.Windows.Forms.CheckBox
        Me.chksqlclear = New System.Windows.Forms.CheckBox
        Me.chklink = New System.Windows.Forms.CheckBox
        Me.lblunreg2 = New System.Windows.Forms.Label
        Me.pict34 = New System.Windows.Forms.Panel
        Me.btndeleteconfig = New System.Windows.Forms.Button
        Me.xgconfig = New Xceed.Grid.GridControl
        Me.drt = New Xceed.Grid.DataRow
        Me.cmr = New Xceed.Grid.ColumnManagerRow
        Me.comdown = New System.Windows.Forms.Button
        Me.comup = New System.Windows.Forms.Button
        Me.comconfig = New System.Windows.Forms.Button
        Me.txtdbscurr = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.pict40 = New System.Windows.Forms.Panel
        Me.chkaltcfg = New System.Windows.Forms.CheckBox
        Me.chksavefilters = New System.Windows.Forms.CheckBox
        Me.gbcache = New System.Windows.Forms.GroupBox
        Me.chkcacheO = New System.Windows.Forms.CheckBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.txtcachenum = New System.Windows.Forms.TextBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.chkcache = New System.Windows.Forms.CheckBox
        Me.Label84 = New System.Windows.Forms.Label
        Me.chkoradba = New System.Windows.Forms.CheckBox
        Me.chkfilter = New System.Windows.Forms.CheckBox
        Me.chksysnaming = New System.Windows.Forms.CheckBox
        Me.txtcache = New System.Windows.Forms.TextBox
        Me.chkfav = New System.Windows.Forms.CheckBox
        Me.FramePlus4 = New System.Windows.Forms.GroupBox
        Me._optcat_1 = New System.Windows.Forms.RadioButton
        Me._optcat_0 = New System.Windows.Forms.RadioButton
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.gbstyle = New System.Windows.Forms.GroupBox
        Me.comstyle2 = New System.Windows.Forms.Button
        Me.Label32 = New System.Windows.Forms.Label
        Me.comstylel3 = New System.Windows.Forms.Button
        Me.cmbstyleXR = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.comstylel2 = New System.Windows.Forms.Button
        Me.cmbstyleX = New System.Windows.Forms.ComboBox
        Me.FramePlus7 = New System.Windows.Forms.GroupBox
        Me.txtdbscript = New System.Windows.Forms.TextBox
        Me.comheaderF = New System.Windows.Forms.Button
        Me.Label49 = New System.Windows.Forms.Label
        Me.comdbdef = New System.Windows.Forms.Button
        Me.comheader = New System.Windows.Forms.Button
        Me.txtdbheight = New System.Windows.Forms.TextBox
        Me._comdbfont_2 = New System.Windows.Forms.Button
        Me.txtheader = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.txtdbfsize = New System.Windows.Forms.TextBox
        Me.txtdbfont = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.pict30 = New System.Windows.Forms.Panel
        Me.Label20 = New System.Windows.Forms.Label
        Me.chksyscolors = New System.Windows.Forms.CheckBox
        Me.chkrememberparms = New System.Windows.Forms.CheckBox
        Me.chkenabledl = New System.Windows.Forms.CheckBox
        Me.txtnumtabsearches = New System.Windows.Forms.TextBox
        Me.Label94 = New System.Windows.Forms.Label
        Me.txteditorargs = New System.Windows.Forms.TextBox
        Me.Label93 = New System.Windows.Forms.Label
        Me.chkencrypt = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkservername = New System.Windows.Forms.CheckBox
        Me.chkdbname = New System.Windows.Forms.CheckBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.txtdbtitle = New System.Windows.Forms.TextBox
        Me.chkrel = New System.Windows.Forms.CheckBox
        Me.chkqual = New System.Windows.Forms.CheckBox
        Me.ComEditor2 = New System.Windows.Forms.Button
        Me.comeditor = New System.Windows.Forms.Button
        Me.txteditor = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.chkgridsel = New System.Windows.Forms.CheckBox
        Me.chksaveopt = New System.Windows.Forms.CheckBox
        Me.FramePlus14 = New System.Windows.Forms.GroupBox
        Me._opt_back_2 = New System.Windows.Forms.RadioButton
        Me._opt_back_1 = New System.Windows.Forms.RadioButton
        Me._opt_back_0 = New System.Windows.Forms.RadioButton
        Me.chkprompt = New System.Windows.Forms.CheckBox
        Me.chkclose = New System.Windows.Forms.CheckBox
        Me.FramePlus27 = New System.Windows.Forms.GroupBox
        Me._optbuttcap_1 = New System.Windows.Forms.RadioButton
        Me._optbuttcap_0 = New System.Windows.Forms.RadioButton
        Me._Label42_2 = New System.Windows.Forms.Label
        Me.txtcaplen = New System.Windows.Forms.TextBox
        Me._Label42_1 = New System.Windows.Forms.Label
        Me.chkwingroup = New System.Windows.Forms.CheckBox
        Me._Label42_3 = New System.Windows.Forms.Label
        Me.pict44 = New System.Windows.Forms.Panel
        Me.chkedcheck = New System.Windows.Forms.CheckBox
        Me.FramePlus24 = New System.Windows.Forms.GroupBox
        Me._optenline_1 = New System.Windows.Forms.RadioButton
        Me._optenline_0 = New System.Windows.Forms.RadioButton
        Me.FramePlus23 = New System.Windows.Forms.GroupBox
        Me._chkepupd_2 = New System.Windows.Forms.CheckBox
        Me._chkepupd_1 = New System.Windows.Forms.CheckBox
        Me._chkepupd_0 = New System.Windows.Forms.CheckBox
        Me.chkedel = New System.Windows.Forms.CheckBox
        Me.pict43 = New System.Windows.Forms.Panel
        Me.comlockdisx = New System.Windows.Forms.Button
        Me.chkdisableexport = New System.Windows.Forms.CheckBox
        Me.comlockshowpwd = New System.Windows.Forms.Button
        Me.chkshowpwd = New System.Windows.Forms.CheckBox
        Me.cmbsharedqueries = New System.Windows.Forms.ComboBox
        Me.Label102 = New System.Windows.Forms.Label
        Me.comlockshared = New System.Windows.Forms.Button
        Me.chkmon = New System.Windows.Forms.CheckBox
        Me._comallowc_5 = New System.Windows.Forms.Button
        Me._comallowc_4 = New System.Windows.Forms.Button
        Me.chkodbc = New System.Windows.Forms.CheckBox
        Me.fpdriver = New System.Windows.Forms.GroupBox
        Me.lstdriver = New System.Windows.Forms.CheckedListBox
        Me.chkallows = New System.Windows.Forms.CheckBox
        Me._comallowc_0 = New System.Windows.Forms.Button
        Me.chkdrivers = New System.Windows.Forms.CheckBox
        Me._comallowc_1 = New System.Windows.Forms.Button
        Me.chkadmin = New System.Windows.Forms.CheckBox
        Me._comallowc_2 = New System.Windows.Forms.Button
        Me.chksavepw = New System.Windows.Forms.CheckBox
        Me._comallowc_3 = New System.Windows.Forms.Button
        Me.fpfixed = New System.Windows.Forms.GroupBox
        Me.txtfixed = New System.Windows.Forms.TextBox
        Me.pict31 = New System.Windows.Forms.Panel
        Me.chkoraclefix = New System.Windows.Forms.CheckBox
        Me.chkuseschemas = New System.Windows.Forms.CheckBox
        Me.chkteradatatop = New System.Windows.Forms.CheckBox
        Me.Label92 = New System.Windows.Forms.Label
        Me.chkteradatasample = New System.Windows.Forms.CheckBox
        Me.txtcult = New System.Windows.Forms.TextBox
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.cmbrecon = New System.Windows.Forms.ComboBox
        Me.Label81 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.txttimeout = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.chkcomquery = New System.Windows.Forms.CheckBox
        Me.chkquote = New System.Windows.Forms.CheckBox
        Me.chkparms = New System.Windows.Forms.CheckBox
        Me.chkoracrlf = New System.Windows.Forms.CheckBox
        Me.chkpostlimit = New System.Windows.Forms.CheckBox
        Me.chkfetch = New System.Windows.Forms.CheckBox
        Me.chkferr = New System.Windows.Forms.CheckBox
        Me.chkrowcount = New System.Windows.Forms.CheckBox
        Me.chkdefprep = New System.Windows.Forms.CheckBox
        Me.txtdisc = New System.Windows.Forms.TextBox
        Me.chkautocommit = New System.Windows.Forms.CheckBox
        Me.chklock = New System.Windows.Forms.CheckBox
        Me._Label23_3 = New System.Windows.Forms.Label
        Me._Label23_2 = New System.Windows.Forms.Label
        Me.pict35 = New System.Windows.Forms.Panel
        Me.FramePlus26 = New System.Windows.Forms.GroupBox
        Me.chkalwayssave = New System.Windows.Forms.CheckBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.txtsqlrecent = New System.Windows.Forms.TextBox
        Me.chkshowsaved = New System.Windows.Forms.CheckBox
        Me.chkautosave = New System.Windows.Forms.CheckBox
        Me.chkdialog = New System.Windows.Forms.CheckBox
        Me.chkquery = New System.Windows.Forms.CheckBox
        Me.fpsafe = New System.Windows.Forms.GroupBox
        Me.chksafer = New System.Windows.Forms.CheckBox
        Me.chksafe = New System.Windows.Forms.CheckBox
        Me._optsafeo_0 = New System.Windows.Forms.RadioButton
        Me._optsafeo_1 = New System.Windows.Forms.RadioButton
        Me.txtsafe = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.FramePlus3 = New System.Windows.Forms.GroupBox
        Me.chkdefaultsql = New System.Windows.Forms.CheckBox
        Me.chkparsesql = New System.Windows.Forms.CheckBox
        Me.chkcomm2 = New System.Windows.Forms.CheckBox
        Me.chksqlerr = New System.Windows.Forms.CheckBox
        Me.chkdisplaybutt = New System.Windows.Forms.CheckBox
        Me.chkcomm = New System.Windows.Forms.CheckBox
        Me.chktran = New System.Windows.Forms.CheckBox
        Me._chkmorerows_0 = New System.Windows.Forms.CheckBox
        Me.FramePlus2 = New System.Windows.Forms.GroupBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.chkmultb = New System.Windows.Forms.CheckBox
        Me._chkmult_0 = New System.Windows.Forms.CheckBox
        Me._chkmult_1 = New System.Windows.Forms.CheckBox
        Me.FramePlus1 = New System.Windows.Forms.GroupBox
        Me.cmbdelim = New System.Windows.Forms.ComboBox
        Me.lbldelim = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.pict33 = New System.Windows.Forms.Panel
        Me.btngotojob = New System.Windows.Forms.Button
        Me.comdefdir8 = New System.Windows.Forms.Button
        Me.comdirc8 = New System.Windows.Forms.Button
        Me.txtjobdir = New System.Windows.Forms.TextBox
        Me.lbljob1 = New System.Windows.Forms.Label
        Me.btngoshared = New System.Windows.Forms.Button
        Me.comdirc7 = New System.Windows.Forms.Button
        Me.txtshareddir = New System.Windows.Forms.TextBox
        Me.Label101 = New System.Windows.Forms.Label
        Me.comdefdir6 = New System.Windows.Forms.Button
        Me.comdirc6 = New System.Windows.Forms.Button
        Me.txtcachedir = New System.Windows.Forms.TextBox
        Me.lblcachedir = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.btngotostyle = New System.Windows.Forms.Button
        Me.comdefdir5 = New System.Windows.Forms.Button
        Me.comdirc5 = New System.Windows.Forms.Button
        Me.txtstyledir = New System.Windows.Forms.TextBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.btngotolayout = New System.Windows.Forms.Button
        Me.comdefdir4 = New System.Windows.Forms.Button
        Me.comdirc4 = New System.Windows.Forms.Button
        Me.txtlayoutdir = New System.Windows.Forms.TextBox
        Me.Label85 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.btngohist = New System.Windows.Forms.Button
        Me.btngosaved = New System.Windows.Forms.Button
        Me.btngodef = New System.Windows.Forms.Button
        Me.comdefdir3 = New System.Windows.Forms.Button
        Me.comdirc3 = New System.Windows.Forms.Button
        Me.txthistdir = New System.Windows.Forms.TextBox
        Me.comdefdir2 = New System.Windows.Forms.Button
        Me.comdefdir1 = New System.Windows.Forms.Button
        Me.comdirc2 = New System.Windows.Forms.Button
        Me.comdirc1 = New System.Windows.Forms.Button
        Me.comdefdir0 = New System.Windows.Forms.Button
        Me.comdirc0 = New System.Windows.Forms.Button
        Me.txtquerydir = New System.Windows.Forms.TextBox
        Me.txtcfgdir = New System.Windows.Forms.TextBox
        Me.txtdefdir = New System.Windows.Forms.TextBox
        Me._Label2_1 = New System.Windows.Forms.Label
        Me._Label2_0 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.pict41 = New System.Windows.Forms.Panel
        Me.Label52 = New System.Windows.Forms.Label
        Me.chkaudd = New System.Windows.Forms.CheckBox
        Me.chkaudq = New System.Windows.Forms.CheckBox
        Me.txtaudrow = New System.Windows.Forms.TextBox
        Me.txtaudcols = New System.Windows.Forms.TextBox
        Me.chkauds = New System.Windows.Forms.CheckBox
        Me.chkaudon = New System.Windows.Forms.CheckBox
        Me.txtauddir = New System.Windows.Forms.TextBox
        Me.comaud = New System.Windows.Forms.Button
        Me.txtaduf = New System.Windows.Forms.TextBox
        Me.comaudview = New System.Windows.Forms.Button
        Me._Label20_3 = New System.Windows.Forms.Label
        Me._Label20_2 = New System.Windows.Forms.Label
        Me._Label20_1 = New System.Windows.Forms.Label
        Me._Label20_0 = New System.Windows.Forms.Label
        Me.pict47 = New System.Windows.Forms.Panel
        Me.FramePlus9 = New System.Windows.Forms.GroupBox
        Me._optcan_2 = New System.Windows.Forms.RadioButton
        Me._optcan_1 = New System.Windows.Forms.RadioButton
        Me._optcan_0 = New System.Windows.Forms.RadioButton
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menimp = New System.Windows.Forms.ToolStripMenuItem()
        Me.menexpoptV = New System.Windows.Forms.ToolStripMenuItem()
        Me.menexp = New System.Windows.Forms.ToolStripMenuItem()
        Me.menexpall = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mennames = New System.Windows.Forms.ToolStripMenuItem()
        Me.ts2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mensave = New System.Windows.Forms.ToolStripMenuItem()
        Me.mendefault = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelpt = New System.Windows.Forms.ToolStripMenuItem()
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tc = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.TabPage7 = New System.Windows.Forms.TabPage
        Me.TabPage8 = New System.Windows.Forms.TabPage
        Me.TabPage9 = New System.Windows.Forms.TabPage
        Me.TabPage10 = New System.Windows.Forms.TabPage
        Me.TabPage11 = New System.Windows.Forms.TabPage
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.TabPage14 = New System.Windows.Forms.TabPage
        Me.TabPage15 = New System.Windows.Forms.TabPage
        Me.TabPage16 = New System.Windows.Forms.TabPage
        Me.TabPage17 = New System.Windows.Forms.TabPage
        Me.TabPage18 = New System.Windows.Forms.TabPage
        Me.TabPage19 = New System.Windows.Forms.TabPage
        Me.TabPage20 = New System.Windows.Forms.TabPage
        Me.TabPage21 = New System.Windows.Forms.TabPage
        Me.pict1393 = New System.Windows.Forms.Panel
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.btnass = New System.Windows.Forms.Button
        Me.gp3 = New System.Windows.Forms.GroupBox
        Me.Label56 = New System.Windows.Forms.Label
        Me.btnerrs = New System.Windows.Forms.Button
        Me.gpdbug = New System.Windows.Forms.GroupBox
        Me.btndebug = New System.Windows.Forms.Button
        Me.txtdbug = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.chkdebug = New System.Windows.Forms.CheckBox
        Me.comtrace = New System.Windows.Forms.Button
        Me.comdbugc = New System.Windows.Forms.Button
        Me.fptrace = New System.Windows.Forms.GroupBox
        Me.comtracclr = New System.Windows.Forms.Button
        Me.chkodbcon = New System.Windows.Forms.CheckBox
        Me.comov = New System.Windows.Forms.Button
        Me.txtotrc = New System.Windows.Forms.TextBox
        Me.comotrcf = New System.Windows.Forms.Button
        Me.Label29 = New System.Windows.Forms.Label
        Me.TabPage22 = New System.Windows.Forms.TabPage
        Me.pict1429 = New System.Windows.Forms.Panel
        Me.txtprof1 = New System.Windows.Forms.TextBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.lblprof = New System.Windows.Forms.Label
        Me.pnlprofb = New System.Windows.Forms.Panel
        Me.comprofsave = New System.Windows.Forms.Button
        Me.comprofup = New System.Windows.Forms.Button
        Me.comprofdown = New System.Windows.Forms.Button
        Me.comprofreset = New System.Windows.Forms.Button
        Me.comprofdel = New System.Windows.Forms.Button
        Me.Label37 = New System.Windows.Forms.Label
        Me.xgprof = New Xceed.Grid.GridControl
        Me.drtp = New Xceed.Grid.DataRow
        Me.cmrP = New Xceed.Grid.ColumnManagerRow
        Me.TabPage23 = New System.Windows.Forms.TabPage
        Me.picc1429 = New System.Windows.Forms.Panel
        Me.lblprofopt = New System.Windows.Forms.Label
        Me.pnlprofoptb = New System.Windows.Forms.Panel
        Me.comfont = New System.Windows.Forms.Button
        Me.comcolor = New System.Windows.Forms.Button
        Me.comporef = New System.Windows.Forms.Button
        Me.compodel = New System.Windows.Forms.Button
        Me.composave = New System.Windows.Forms.Button
        Me.xgprofopt = New Xceed.Grid.GridControl
        Me.drtO = New Xceed.Grid.DataRow
        Me.cmrO = New Xceed.Grid.ColumnManagerRow
        Me.Label46 = New System.Windows.Forms.Label
        Me.cmbprof = New System.Windows.Forms.ComboBox
        Me.TabPage24 = New System.Windows.Forms.TabPage
        Me.pict1426 = New System.Windows.Forms.Panel
        Me.chkintkey = New System.Windows.Forms.CheckBox
        Me.Label77 = New System.Windows.Forms.Label
        Me.chkintvals = New System.Windows.Forms.CheckBox
        Me._comsyned_0 = New System.Windows.Forms.Button
        Me.Label50 = New System.Windows.Forms.Label
        Me.txtintmax = New System.Windows.Forms.TextBox
        Me.chkintcol = New System.Windows.Forms.CheckBox
        Me.chkinttab = New System.Windows.Forms.CheckBox
        Me.TabPage25 = New System.Windows.Forms.TabPage
        Me.pict1394 = New System.Windows.Forms.Panel
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.chksqlcaption = New System.Windows.Forms.CheckBox
        Me.Label51 = New System.Windows.Forms.Label
        Me.TabPage26 = New System.Windows.Forms.TabPage
        Me.pict1392 = New System.Windows.Forms.Panel
        Me.TabPage27 = New System.Windows.Forms.TabPage
        Me.pict1427 = New System.Windows.Forms.Panel
        Me.chkdefqry = New System.Windows.Forms.CheckBox
        Me.chkassqry = New System.Windows.Forms.CheckBox
        Me.Label100 = New System.Windows.Forms.Label
        Me.btnassrem = New System.Windows.Forms.Button
        Me.chkdefxcf = New System.Windows.Forms.CheckBox
        Me.chkassxcf = New System.Windows.Forms.CheckBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Label70 = New System.Windows.Forms.Label
        Me.chkdefxls = New System.Windows.Forms.CheckBox
        Me.chkdefdbf = New System.Windows.Forms.CheckBox
        Me.chkdefmdb = New System.Windows.Forms.CheckBox
        Me.chkdefddl = New System.Windows.Forms.CheckBox
        Me.Label69 = New System.Windows.Forms.Label
        Me.Label68 = New System.Windows.Forms.Label
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label66 = New System.Windows.Forms.Label
        Me.Label65 = New System.Windows.Forms.Label
        Me.Label64 = New System.Windows.Forms.Label
        Me.Label63 = New System.Windows.Forms.Label
        Me.Label62 = New System.Windows.Forms.Label
        Me.chkdefsql = New System.Windows.Forms.CheckBox
        Me.btnassoc = New System.Windows.Forms.Button
        Me.chkassxl = New System.Windows.Forms.CheckBox
        Me.chkassdbf = New System.Windows.Forms.CheckBox
        Me.chkassddl = New System.Windows.Forms.CheckBox
        Me.chkasssql = New System.Windows.Forms.CheckBox
        Me.chkassacc = New System.Windows.Forms.CheckBox
        Me.TabPage28 = New System.Windows.Forms.TabPage
        Me.pict1428 = New System.Windows.Forms.Panel
        Me.txtadjcolwidth = New System.Windows.Forms.TextBox
        Me.Label99 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtfontscript = New System.Windows.Forms.TextBox
        Me.txtfontS = New System.Windows.Forms.TextBox
        Me.btnfontdef = New System.Windows.Forms.Button
        Me.btnfont = New System.Windows.Forms.Button
        Me.txtfont = New System.Windows.Forms.TextBox
        Me.Label80 = New System.Windows.Forms.Label
        Me.btndefh = New System.Windows.Forms.Button
        Me.txtcolorh = New System.Windows.Forms.TextBox
        Me.btncolorh = New System.Windows.Forms.Button
        Me.Label79 = New System.Windows.Forms.Label
        Me.btncfdef = New System.Windows.Forms.Button
        Me.txtcolorf = New System.Windows.Forms.TextBox
        Me.btncfback = New System.Windows.Forms.Button
        Me.Label78 = New System.Windows.Forms.Label
        Me.btnseldef = New System.Windows.Forms.Button
        Me.txtsel = New System.Windows.Forms.TextBox
        Me.btnselback = New System.Windows.Forms.Button
        Me.btnselfore = New System.Windows.Forms.Button
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.comstylef = New System.Windows.Forms.Button
        Me.cmbstyle = New System.Windows.Forms.ComboBox
        Me.comstylee = New System.Windows.Forms.Button
        Me.chkfixedsplit = New System.Windows.Forms.CheckBox
        Me.txtmaxcolwidth = New System.Windows.Forms.TextBox
        Me.txtmaxrowheight = New System.Windows.Forms.TextBox
        Me.txtminrowheight = New System.Windows.Forms.TextBox
        Me.chkdragsel = New System.Windows.Forms.CheckBox
        Me.chkrowid = New System.Windows.Forms.CheckBox
        Me.chkgrp = New System.Windows.Forms.CheckBox
        Me.chkshowv = New System.Windows.Forms.CheckBox
        Me._Label15_2 = New System.Windows.Forms.Label
        Me._Label15_1 = New System.Windows.Forms.Label
        Me._Label15_0 = New System.Windows.Forms.Label
        Me.TabPage29 = New System.Windows.Forms.TabPage
        Me.pict1517 = New System.Windows.Forms.Panel
        Me.chkmultresult = New System.Windows.Forms.CheckBox
        Me.chknoparms = New System.Windows.Forms.CheckBox
        Me.chkbindts = New System.Windows.Forms.CheckBox
        Me.chkuint = New System.Windows.Forms.CheckBox
        Me.chkmultenab = New System.Windows.Forms.CheckBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkgetall = New System.Windows.Forms.CheckBox
        Me.chkexecdirect = New System.Windows.Forms.CheckBox
        Me.chknative = New System.Windows.Forms.CheckBox
        Me.TabPage30 = New System.Windows.Forms.TabPage
        Me.pict1611 = New System.Windows.Forms.Panel
        Me.chkfks = New System.Windows.Forms.CheckBox
        Me.TabPage31 = New System.Windows.Forms.TabPage
        Me.pict1807 = New System.Windows.Forms.Panel
        Me.chkdlbox = New System.Windows.Forms.CheckBox
        Me.chkldlprompt = New System.Windows.Forms.CheckBox
        Me.comdldef = New System.Windows.Forms.Button
        Me.txtdlmode = New System.Windows.Forms.TextBox
        Me.Label98 = New System.Windows.Forms.Label
        Me.btndldir = New System.Windows.Forms.Button
        Me.Label97 = New System.Windows.Forms.Label
        Me.txtdldir = New System.Windows.Forms.TextBox
        Me.Label96 = New System.Windows.Forms.Label
        Me.txtdlprof = New System.Windows.Forms.TextBox
        Me.Label95 = New System.Windows.Forms.Label
        Me.pict36.SuspendLayout()
        Me.fpcols.SuspendLayout()
        Me.fprows.SuspendLayout()
        Me.pict42.SuspendLayout()
        Me.FramePlus15.SuspendLayout()
        Me.pict48.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FramePlus8.SuspendLayout()
        Me.pict39.SuspendLayout()
        Me.FramePlus20.SuspendLayout()
        Me.FramePlus19.SuspendLayout()
        Me.FramePlus18.SuspendLayout()
        Me.FramePlus17.SuspendLayout()
        Me.FramePlus16.SuspendLayout()
        Me.pict46.SuspendLayout()
        Me.gbhexp.SuspendLayout()
        Me.FramePlus12.SuspendLayout()
        Me.FramePlus10.SuspendLayout()
        Me.FramePlus11.SuspendLayout()
        Me.pict32.SuspendLayout()
        Me.pict45.SuspendLayout()
        Me.FramePlus13.SuspendLayout()
        Me.pict38.SuspendLayout()
        Me.fplobs.SuspendLayout()
        Me.pict37.SuspendLayout()
        Me.pict34.SuspendLayout()
        CType(Me.xgconfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pict40.SuspendLayout()
        Me.gbcache.SuspendLayout()
        Me.FramePlus4.SuspendLayout()
        Me.gbstyle.SuspendLayout()
        Me.FramePlus7.SuspendLayout()
        Me.pict30.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.FramePlus14.SuspendLayout()
        Me.FramePlus27.SuspendLayout()
        Me.pict44.SuspendLayout()
        Me.FramePlus24.SuspendLayout()
        Me.FramePlus23.SuspendLayout()
        Me.pict43.SuspendLayout()
        Me.fpdriver.SuspendLayout()
        Me.fpfixed.SuspendLayout()
        Me.pict31.SuspendLayout()
        Me.pict35.SuspendLayout()
        Me.FramePlus26.SuspendLayout()
        Me.fpsafe.SuspendLayout()
        Me.FramePlus3.SuspendLayout()
        Me.FramePlus2.SuspendLayout()
        Me.FramePlus1.SuspendLayout()
        Me.pict33.SuspendLayout()
        Me.pict41.SuspendLayout()
        Me.pict47.SuspendLayout()
        Me.FramePlus9.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        Me.tc.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        Me.TabPage13.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.TabPage15.SuspendLayout()
        Me.TabPage16.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.TabPage18.SuspendLayout()
        Me.TabPage19.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        Me.pict1393.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.gp3.SuspendLayout()
        Me.gpdbug.SuspendLayout()
        Me.fptrace.SuspendLayout()
        Me.TabPage22.SuspendLayout()
        Me.pict1429.SuspendLayout()
        Me.pnlprofb.SuspendLayout()
        CType(Me.xgprof, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drtp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmrP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage23.SuspendLayout()
        Me.picc1429.SuspendLayout()
        Me.pnlprofoptb.SuspendLayout()
        CType(Me.xgprofopt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.drtO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmrO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage24.SuspendLayout()
        Me.pict1426.SuspendLayout()
        Me.TabPage25.SuspendLayout()
        Me.pict1394.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage26.SuspendLayout()
        Me.pict1392.SuspendLayout()
        Me.TabPage27.SuspendLayout()
        Me.pict1427.SuspendLayout()
        Me.TabPage28.SuspendLayout()
        Me.pict1428.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TabPage29.SuspendLayout()
        Me.pict1517.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.pict1611.SuspendLayout()
        Me.TabPage31.SuspendLayout()
        Me.pict1807.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ToolTip1.IsBalloon = True
        '
        'comcancel
        '
        Me.comcancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comcancel.BackColor = System.Drawing.SystemColors.Control
        Me.comcancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.comcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comcancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comcancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comcancel.Location = New System.Drawing.Point(136, 624)
        Me.comcancel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comcancel.Name = "comcancel"
        Me.comcancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comcancel.Size = New System.Drawing.Size(77, 25)
        Me.comcancel.TabIndex = 1
        Me.comcancel.Text = "Cancel"
        Me.ToolTip1.SetToolTip(Me.comcancel, "Discard changes and close window")
        Me.comcancel.UseVisualStyleBackColor = True
        '
        'comsave
        '
        Me.comsave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comsave.BackColor = System.Drawing.SystemColors.Control
        Me.comsave.Cursor = System.Windows.Forms.Cursors.Default
        Me.comsave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comsave.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comsave.Location = New System.Drawing.Point(7, 624)
        Me.comsave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comsave.Name = "comsave"
        Me.comsave.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comsave.Size = New System.Drawing.Size(77, 25)
        Me.comsave.TabIndex = 0
        Me.comsave.Text = "OK"
        Me.ToolTip1.SetToolTip(Me.comsave, "Save Changes and close window")
        Me.comsave.UseVisualStyleBackColor = True
        '
        'pict36
        '
        Me.pict36.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict36.Controls.Add(Me.fpcols)
        Me.pict36.Controls.Add(Me.fprows)
        Me.pict36.Controls.Add(Me.Label8)
        Me.pict36.Controls.Add(Me.lblunreg)
        Me.pict36.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict36.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict36.Location = New System.Drawing.Point(12, 13)
        Me.pict36.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict36.Name = "pict36"
        Me.pict36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict36.Size = New System.Drawing.Size(467, 414)
        Me.pict36.TabIndex = 15
        Me.pict36.TabStop = True
        Me.pict36.Tag = "lim"
        '
        'fpcols
        '
        Me.fpcols.BackColor = System.Drawing.SystemColors.Control
        Me.fpcols.Controls.Add(Me.cmbcols)
        Me.fpcols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fpcols.Location = New System.Drawing.Point(163, 7)
        Me.fpcols.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fpcols.Name = "fpcols"
        Me.fpcols.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fpcols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fpcols.Size = New System.Drawing.Size(137, 164)
        Me.fpcols.TabIndex = 241
        Me.fpcols.TabStop = False
        Me.fpcols.Text = "Max Column Size"
        '
        'cmbcols
        '
        Me.cmbcols.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbcols.FormattingEnabled = True
        Me.cmbcols.Location = New System.Drawing.Point(8, 20)
        Me.cmbcols.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbcols.Name = "cmbcols"
        Me.cmbcols.Size = New System.Drawing.Size(116, 133)
        Me.cmbcols.TabIndex = 0
        '
        'fprows
        '
        Me.fprows.BackColor = System.Drawing.SystemColors.Control
        Me.fprows.Controls.Add(Me.cmbrows)
        Me.fprows.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fprows.Location = New System.Drawing.Point(8, 7)
        Me.fprows.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fprows.Name = "fprows"
        Me.fprows.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.fprows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fprows.Size = New System.Drawing.Size(132, 164)
        Me.fprows.TabIndex = 240
        Me.fprows.TabStop = False
        Me.fprows.Text = "Max Rows Displayed"
        '
        'cmbrows
        '
        Me.cmbrows.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.cmbrows.FormattingEnabled = True
        Me.cmbrows.Location = New System.Drawing.Point(10, 21)
        Me.cmbrows.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.cmbrows.Name = "cmbrows"
        Me.cmbrows.Size = New System.Drawing.Size(114, 137)
        Me.cmbrows.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(5, 193)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(274, 13)
        Me.Label8.TabIndex = 325
        Me.Label8.Text = "You can use LOB Options to display large column values"
        '
        'lblunreg
        '
        Me.lblunreg.BackColor = System.Drawing.Color.White
        Me.lblunreg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblunreg.ForeColor = System.Drawing.Color.Black
        Me.lblunreg.Location = New System.Drawing.Point(5, 238)
        Me.lblunreg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblunreg.Name = "lblunreg"
        Me.lblunreg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblunreg.Size = New System.Drawing.Size(443, 45)
        Me.lblunreg.TabIndex = 16
        Me.lblunreg.Text = "These parameters cannot be changed when you are running the Evaluation version of " & _
            "AQT."
        '
        'comhelp
        '
        Me.comhelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comhelp.BackColor = System.Drawing.SystemColors.Control
        Me.comhelp.Cursor = System.Windows.Forms.Cursors.Default
        Me.comhelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comhelp.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comhelp.Location = New System.Drawing.Point(382, 624)
        Me.comhelp.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comhelp.Name = "comhelp"
        Me.comhelp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comhelp.Size = New System.Drawing.Size(73, 25)
        Me.comhelp.TabIndex = 4
        Me.comhelp.Text = "Help"
        Me.comhelp.UseVisualStyleBackColor = True
        '
        'dlgFont
        '
        Me.dlgFont.Color = System.Drawing.Color.White
        '
        'Comdef
        '
        Me.Comdef.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Comdef.BackColor = System.Drawing.SystemColors.Control
        Me.Comdef.Cursor = System.Windows.Forms.Cursors.Default
        Me.Comdef.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Comdef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Comdef.Location = New System.Drawing.Point(255, 624)
        Me.Comdef.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.Comdef.Name = "Comdef"
        Me.Comdef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Comdef.Size = New System.Drawing.Size(73, 25)
        Me.Comdef.TabIndex = 2
        Me.Comdef.Text = "Defaults"
        Me.Comdef.UseVisualStyleBackColor = True
        Me.Comdef.Visible = False
        '
        'tvopt
        '
        Me.tvopt.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tvopt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tvopt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvopt.HideSelection = False
        Me.tvopt.Indent = 24
        Me.tvopt.Location = New System.Drawing.Point(7, 27)
        Me.tvopt.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.tvopt.Name = "tvopt"
        Me.tvopt.Size = New System.Drawing.Size(206, 586)
        Me.tvopt.TabIndex = 3
        '
        'pict42
        '
        Me.pict42.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pict42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pict42.Controls.Add(Me.chksqlblocksel)
        Me.pict42.Controls.Add(Me.btnhighcolor)
        Me.pict42.Controls.Add(Me.txthicolor)
        Me.pict42.Controls.Add(Me.chkhighline)
        Me.pict42.Controls.Add(Me.chksyntcol)
        Me.pict42.Controls.Add(Me.Label61)
        Me.pict42.Controls.Add(Me.txtcolg)
        Me.pict42.Controls.Add(Me.Label60)
        Me.pict42.Controls.Add(Me.Label59)
        Me.pict42.Controls.Add(Me.txttabstop)
        Me.pict42.Controls.Add(Me.Label58)
        Me.pict42.Controls.Add(Me.btnsqlbc)
        Me.pict42.Controls.Add(Me.txtbcolor)
        Me.pict42.Controls.Add(Me.Label57)
        Me.pict42.Controls.Add(Me.FramePlus15)
        Me.pict42.Controls.Add(Me.chksynttab)
        Me.pict42.Controls.Add(Me.txtsynts)
        Me.pict42.Controls.Add(Me.chksynti)
        Me.pict42.Controls.Add(Me.txtsynfont)
        Me.pict42.Controls.Add(Me.txtsynfs)
        Me.pict42.Controls.Add(Me.comsyntf)
        Me.pict42.Controls.Add(Me.chksynmbold)
        Me.pict42.Controls.Add(Me.Label22)
        Me.pict42.Controls.Add(Me.Label26)
        Me.pict42.Controls.Add(Me.Label27)
        Me.pict42.Cursor = System.Windows.Forms.Cursors.Default
        Me.pict42.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pict42.Location = New System.Drawing.Point(5, 3)
        Me.pict42.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.pict42.Name = "pict42"
        Me.pict42.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pict42.Size = New System.Drawing.Size(566, 538)
        Me.pict42.TabIndex = 81
        Me.pict42.TabStop = True
        Me.pict42.Tag = "synt"
        '
        'chksqlblocksel
        '
        Me.chksqlblocksel.AutoSize = True
        Me.chksqlblocksel.BackColor = System.Drawing.Color.White
        Me.chksqlblocksel.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksqlblocksel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksqlblocksel.Location = New System.Drawing.Point(346, 65)
        Me.chksqlblocksel.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksqlblocksel.Name = "chksqlblocksel"
        Me.chksqlblocksel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksqlblocksel.Size = New System.Drawing.Size(122, 17)
        Me.chksqlblocksel.TabIndex = 201
        Me.chksqlblocksel.Text = "Use Block Selection"
        Me.chksqlblocksel.UseVisualStyleBackColor = False
        Me.chksqlblocksel.Visible = False
        '
        'btnhighcolor
        '
        Me.btnhighcolor.Location = New System.Drawing.Point(209, 203)
        Me.btnhighcolor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnhighcolor.Name = "btnhighcolor"
        Me.btnhighcolor.Size = New System.Drawing.Size(30, 19)
        Me.btnhighcolor.TabIndex = 200
        Me.btnhighcolor.Text = "..."
        Me.btnhighcolor.UseVisualStyleBackColor = True
        '
        'txthicolor
        '
        Me.txthicolor.AcceptsReturn = True
        Me.txthicolor.BackColor = System.Drawing.SystemColors.Window
        Me.txthicolor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txthicolor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txthicolor.Location = New System.Drawing.Point(143, 203)
        Me.txthicolor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txthicolor.MaxLength = 0
        Me.txthicolor.Name = "txthicolor"
        Me.txthicolor.ReadOnly = True
        Me.txthicolor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txthicolor.Size = New System.Drawing.Size(58, 20)
        Me.txthicolor.TabIndex = 199
        '
        'chkhighline
        '
        Me.chkhighline.AutoSize = True
        Me.chkhighline.BackColor = System.Drawing.Color.Transparent
        Me.chkhighline.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkhighline.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkhighline.Location = New System.Drawing.Point(8, 203)
        Me.chkhighline.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chkhighline.Name = "chkhighline"
        Me.chkhighline.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkhighline.Size = New System.Drawing.Size(127, 17)
        Me.chkhighline.TabIndex = 198
        Me.chkhighline.Text = "Highlight Current Line"
        Me.chkhighline.UseVisualStyleBackColor = False
        '
        'chksyntcol
        '
        Me.chksyntcol.AutoSize = True
        Me.chksyntcol.BackColor = System.Drawing.Color.Transparent
        Me.chksyntcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.chksyntcol.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chksyntcol.Location = New System.Drawing.Point(4, 467)
        Me.chksyntcol.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.chksyntcol.Name = "chksyntcol"
        Me.chksyntcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chksyntcol.Size = New System.Drawing.Size(190, 17)
        Me.chksyntcol.TabIndex = 197
        Me.chksyntcol.Text = "Highlight Table and Column names"
        Me.chksyntcol.UseVisualStyleBackColor = False
        Me.chksyntcol.Visible = False
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.White
        Me.Label61.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label61.ForeColor = System.Drawing.Color.Blue
        Me.Label61.Location = New System.Drawing.Point(216, 147)
        Me.Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label61.Size = New System.Drawing.Size(276, 13)
        Me.Label61.TabIndex = 196
        Me.Label61.Text = "Enable on each SQL window with View > Column Guides"
        '
        'txtcolg
        '
        Me.txtcolg.Location = New System.Drawing.Point(111, 144)
        Me.txtcolg.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtcolg.Name = "txtcolg"
        Me.txtcolg.Size = New System.Drawing.Size(90, 20)
        Me.txtcolg.TabIndex = 195
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label60.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label60.Location = New System.Drawing.Point(5, 147)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label60.Size = New System.Drawing.Size(78, 13)
        Me.Label60.TabIndex = 194
        Me.Label60.Text = "Column Guides"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.White
        Me.Label59.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label59.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Blue
        Me.Label59.Location = New System.Drawing.Point(5, 173)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label59.Size = New System.Drawing.Size(323, 13)
        Me.Label59.TabIndex = 193
        Me.Label59.Text = "For the above 2 options,  enter a comma-separated list, eg. 5,15,25"
        '
        'txttabstop
        '
        Me.txttabstop.Location = New System.Drawing.Point(111, 120)
        Me.txttabstop.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txttabstop.Name = "txttabstop"
        Me.txttabstop.Size = New System.Drawing.Size(90, 20)
        Me.txttabstop.TabIndex = 192
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.White
        Me.Label58.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label58.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label58.Location = New System.Drawing.Point(5, 120)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label58.Size = New System.Drawing.Size(54, 13)
        Me.Label58.TabIndex = 191
        Me.Label58.Text = "Tab stops"
        '
        'btnsqlbc
        '
        Me.btnsqlbc.Location = New System.Drawing.Point(209, 87)
        Me.btnsqlbc.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.btnsqlbc.Name = "btnsqlbc"
        Me.btnsqlbc.Size = New System.Drawing.Size(30, 19)
        Me.btnsqlbc.TabIndex = 190
        Me.btnsqlbc.Text = "..."
        Me.btnsqlbc.UseVisualStyleBackColor = True
        '
        'txtbcolor
        '
        Me.txtbcolor.AcceptsReturn = True
        Me.txtbcolor.BackColor = System.Drawing.SystemColors.Window
        Me.txtbcolor.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtbcolor.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtbcolor.Location = New System.Drawing.Point(111, 90)
        Me.txtbcolor.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.txtbcolor.MaxLength = 0
        Me.txtbcolor.Name = "txtbcolor"
        Me.txtbcolor.ReadOnly = True
        Me.txtbcolor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtbcolor.Size = New System.Drawing.Size(90, 20)
        Me.txtbcolor.TabIndex = 189
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.White
        Me.Label57.Location = New System.Drawing.Point(5, 93)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(92, 13)
        Me.Label57.TabIndex = 187
        Me.Label57.Text = "Background Color"
        '
        'FramePlus15
        '
        Me.FramePlus15.AutoSize = True
        Me.FramePlus15.BackColor = System.Drawing.SystemColors.Control
        Me.FramePlus15.Controls.Add(Me.comsynreset2)
        Me.FramePlus15.Controls.Add(Me.comsynap)
        Me.FramePlus15.Controls.Add(Me.comsynreset)
        Me.FramePlus15.Controls.Add(Me.chksyntit)
        Me.FramePlus15.Controls.Add(Me.chksyntb)
        Me.FramePlus15.Controls.Add(Me._comsyntc_1)
        Me.FramePlus15.Controls.Add(Me._comsyntc_0)
        Me.FramePlus15.Controls.Add(Me.txtsyntfor)
        Me.FramePlus15.Controls.Add(Me.lstsyntc)
        Me.FramePlus15.Controls.Add(Me.Label25)
        Me.FramePlus15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FramePlus15.Location = New System.Drawing.Point(8, 230)
        Me.FramePlus15.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus15.Name = "FramePlus15"
        Me.FramePlus15.Padding = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.FramePlus15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FramePlus15.Size = New System.Drawing.Size(460, 231)
        Me.FramePlus15.TabIndex = 186
        Me.FramePlus15.TabStop = False
        Me.FramePlus15.Text = "Colors"
        '
        'comsynreset2
        '
        Me.comsynreset2.BackColor = System.Drawing.SystemColors.Control
        Me.comsynreset2.Cursor = System.Windows.Forms.Cursors.Default
        Me.comsynreset2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comsynreset2.Location = New System.Drawing.Point(195, 143)
        Me.comsynreset2.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.comsynreset2.Name = "comsynreset2"
        Me.comsynreset2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comsynreset2.Size = New System.Drawing.Size(155, 23)
        Me.comsynreset2.TabIndex = 202
        Me.comsynreset2.Text = "Reset all colors to Default"
        Me.comsynreset2.UseVisualStyleBackColor = True
        '
        'comsynap
        '
        Me.comsynap.BackColor = System.Drawing.SystemColors.Control
        Me.comsynap.Cursor = System.Windows.Forms.Cursors.Default
        InitializeComponentFormatAndHistory()
        InitializeComponentExplorerAndUnicode()
        InitializeComponentGeneralAndRights()
        InitializeComponentRunSqlAndFileDir()
        InitializeComponentTabsAndProfiles()
        InitializeComponentGridAndAdvanced()
        InitializeComponentRowUpdateAndDownload()
    End Sub
#End Region
End Class
