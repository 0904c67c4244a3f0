Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing
Imports Syncfusion.Windows.Forms.Edit.Implementation.Config
Imports Syncfusion.Windows.Forms.Tools
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Windows.Forms


Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dbasql))
        Dim config1 As Syncfusion.Windows.Forms.Edit.Implementation.Config.Config = New Syncfusion.Windows.Forms.Edit.Implementation.Config.Config
        Me.mentc = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mentoolcustm = New System.Windows.Forms.ToolStripMenuItem
        Me.mentoolcuste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lstcol = New System.Windows.Forms.ListBox
        Me.comwhere = New System.Windows.Forms.Button
        Me.comvals = New System.Windows.Forms.Button
        Me.comconsts = New System.Windows.Forms.Button
        Me.comex = New System.Windows.Forms.Button
        Me.timlink = New System.Windows.Forms.Timer(Me.components)
        Me.imagesql = New System.Windows.Forms.ImageList(Me.components)
        Me.dlgOpen = New System.Windows.Forms.OpenFileDialog
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.statsql_s = New System.Windows.Forms.StatusStrip
        Me.statsql = New System.Windows.Forms.ToolStripStatusLabel
        Me._menbrak_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._menbrak_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mencase0 = New System.Windows.Forms.ToolStripMenuItem
        Me.mencase1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mencase2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencomm_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencomm_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencre_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._menfind_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._menfind_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._menfind_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._menlistbox_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._menlistbox_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._menlistbox_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._menrcols_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._menrcols_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._ment_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._ment_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._ment_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._ment_4 = New System.Windows.Forms.ToolStripMenuItem
        Me._ment_5 = New System.Windows.Forms.ToolStripMenuItem
        Me._ment_6 = New System.Windows.Forms.ToolStripMenuItem
        Me._ment_7 = New System.Windows.Forms.ToolStripMenuItem
        Me._ment_8 = New System.Windows.Forms.ToolStripMenuItem
        Me._ment_9 = New System.Windows.Forms.ToolStripMenuItem
        Me._ment_10 = New System.Windows.Forms.ToolStripMenuItem
        Me._mentbcust_0 = New System.Windows.Forms.ToolStripMenuItem
        Me._mentbcust_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.menfilt = New System.Windows.Forms.ToolStripMenuItem
        Me.menconn = New System.Windows.Forms.ToolStripMenuItem
        Me.menreconnect = New System.Windows.Forms.ToolStripMenuItem
        Me.sep1 = New System.Windows.Forms.ToolStripSeparator
        Me.menget = New System.Windows.Forms.ToolStripMenuItem
        Me.menreopen = New System.Windows.Forms.ToolStripMenuItem
        Me.mensave = New System.Windows.Forms.ToolStripMenuItem
        Me.mensaveas = New System.Windows.Forms.ToolStripMenuItem
        Me.menbatch = New System.Windows.Forms.ToolStripMenuItem
        Me.x3 = New System.Windows.Forms.ToolStripSeparator
        Me.menanother = New System.Windows.Forms.ToolStripMenuItem
        Me.menprint = New System.Windows.Forms.ToolStripMenuItem
        Me.xd = New System.Windows.Forms.ToolStripSeparator
        Me.menhist = New System.Windows.Forms.ToolStripMenuItem
        Me.g5 = New System.Windows.Forms.ToolStripSeparator
        Me.menedkey = New System.Windows.Forms.ToolStripMenuItem
        Me.menloadkey = New System.Windows.Forms.ToolStripMenuItem
        Me.xc = New System.Windows.Forms.ToolStripSeparator
        Me.x4 = New System.Windows.Forms.ToolStripSeparator
        Me.menexit = New System.Windows.Forms.ToolStripMenuItem
        Me.menedit = New System.Windows.Forms.ToolStripMenuItem
        Me.menundo = New System.Windows.Forms.ToolStripMenuItem
        Me.menredo = New System.Windows.Forms.ToolStripMenuItem
        Me.b = New System.Windows.Forms.ToolStripSeparator
        Me.mencut = New System.Windows.Forms.ToolStripMenuItem
        Me.mencopysel = New System.Windows.Forms.ToolStripMenuItem
        Me.menpastepos = New System.Windows.Forms.ToolStripMenuItem
        Me.men1 = New System.Windows.Forms.ToolStripSeparator
        Me.meneditor = New System.Windows.Forms.ToolStripMenuItem
        Me.menclear = New System.Windows.Forms.ToolStripMenuItem
        Me.menselall = New System.Windows.Forms.ToolStripMenuItem
        Me.mencopyall = New System.Windows.Forms.ToolStripMenuItem
        Me.mencopyR = New System.Windows.Forms.ToolStripMenuItem
        Me.menpasteall = New System.Windows.Forms.ToolStripMenuItem
        Me.dd = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mengoto = New System.Windows.Forms.ToolStripMenuItem
        Me.menstart = New System.Windows.Forms.ToolStripMenuItem
        Me.menend = New System.Windows.Forms.ToolStripMenuItem
        Me.menselwithin = New System.Windows.Forms.ToolStripMenuItem
        Me.c = New System.Windows.Forms.ToolStripSeparator
        Me.menformat = New System.Windows.Forms.ToolStripMenuItem
        Me.menrewrite = New System.Windows.Forms.ToolStripMenuItem
        Me.menunformat = New System.Windows.Forms.ToolStripMenuItem
        Me.menfullcols = New System.Windows.Forms.ToolStripMenuItem
        Me.menwrap60 = New System.Windows.Forms.ToolStripMenuItem
        Me.s1 = New System.Windows.Forms.ToolStripSeparator
        Me.menremc = New System.Windows.Forms.ToolStripMenuItem
        Me.a = New System.Windows.Forms.ToolStripSeparator
        Me.mencommb = New System.Windows.Forms.ToolStripMenuItem
        Me.menuncommb = New System.Windows.Forms.ToolStripMenuItem
        Me.s8 = New System.Windows.Forms.ToolStripSeparator
        Me.mencf = New System.Windows.Forms.ToolStripMenuItem
        Me.mencaset = New System.Windows.Forms.ToolStripMenuItem
        Me.mencr = New System.Windows.Forms.ToolStripMenuItem
        Me.menchars = New System.Windows.Forms.ToolStripMenuItem
        Me.menlr = New System.Windows.Forms.ToolStripMenuItem
        Me.menview = New System.Windows.Forms.ToolStripMenuItem
        Me.mendata = New System.Windows.Forms.ToolStripMenuItem
        Me.DisplayMultipeGridsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ClearAllGridsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.menlbox = New System.Windows.Forms.ToolStripMenuItem
        Me.menlistbn = New System.Windows.Forms.ToolStripMenuItem
        Me.mencolsort = New System.Windows.Forms.ToolStripMenuItem
        Me.menSplit = New System.Windows.Forms.ToolStripMenuItem
        Me.jj = New System.Windows.Forms.ToolStripSeparator
        Me.mentb = New System.Windows.Forms.ToolStripMenuItem
        Me.mencust = New System.Windows.Forms.ToolStripMenuItem
        Me.menshortcut = New System.Windows.Forms.ToolStripMenuItem
        Me.ff = New System.Windows.Forms.ToolStripSeparator
        Me.menline = New System.Windows.Forms.ToolStripMenuItem
        Me.mencolg = New System.Windows.Forms.ToolStripMenuItem
        Me.menwrap = New System.Windows.Forms.ToolStripMenuItem
        Me.menSpecial = New System.Windows.Forms.ToolStripMenuItem
        Me.menshowhex = New System.Windows.Forms.ToolStripMenuItem
        Me.x7 = New System.Windows.Forms.ToolStripSeparator
        Me.menbook = New System.Windows.Forms.ToolStripMenuItem
        Me.menbookn = New System.Windows.Forms.ToolStripMenuItem
        Me.menbookp = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.menoraout = New System.Windows.Forms.ToolStripMenuItem
        Me.menexpl3 = New System.Windows.Forms.ToolStripMenuItem
        Me.menresult = New System.Windows.Forms.ToolStripMenuItem
        Me.menproc2 = New System.Windows.Forms.ToolStripMenuItem
        Me.menint = New System.Windows.Forms.ToolStripMenuItem
        Me.menintkey = New System.Windows.Forms.ToolStripMenuItem
        Me.meninttab = New System.Windows.Forms.ToolStripMenuItem
        Me.menintcol = New System.Windows.Forms.ToolStripMenuItem
        Me.menintvals = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.menintopt = New System.Windows.Forms.ToolStripMenuItem
        Me.meninsert = New System.Windows.Forms.ToolStripMenuItem
        Me.mensubs = New System.Windows.Forms.ToolStripMenuItem
        Me.mencasestmt = New System.Windows.Forms.ToolStripMenuItem
        Me.menw = New System.Windows.Forms.ToolStripMenuItem
        Me.menrunt = New System.Windows.Forms.ToolStripMenuItem
        Me.menrunquery = New System.Windows.Forms.ToolStripMenuItem
        Me.menrunc = New System.Windows.Forms.ToolStripMenuItem
        Me.menrunall = New System.Windows.Forms.ToolStripMenuItem
        Me.menrunbrak = New System.Windows.Forms.ToolStripMenuItem
        Me.menruncur = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.menrefg = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.mendb2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mensynt = New System.Windows.Forms.ToolStripMenuItem
        Me.mensqlplus = New System.Windows.Forms.ToolStripMenuItem
        Me.mensqlmp = New System.Windows.Forms.ToolStripMenuItem
        Me.menchart = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.menexpl = New System.Windows.Forms.ToolStripMenuItem
        Me.menexplain2 = New System.Windows.Forms.ToolStripMenuItem
        Me.menout = New System.Windows.Forms.ToolStripMenuItem
        Me.menfile = New System.Windows.Forms.ToolStripMenuItem
        Me.menload = New System.Windows.Forms.ToolStripMenuItem
        Me.menwin = New System.Windows.Forms.ToolStripMenuItem
        Me.mantabh = New System.Windows.Forms.ToolStripMenuItem
        Me.mennewtab = New System.Windows.Forms.ToolStripMenuItem
        Me.menfilter = New System.Windows.Forms.ToolStripMenuItem
        Me.menexpand = New System.Windows.Forms.ToolStripMenuItem
        Me.tt = New System.Windows.Forms.ToolStripSeparator
        Me.menanalt = New System.Windows.Forms.ToolStripMenuItem
        Me.menrows = New System.Windows.Forms.ToolStripMenuItem
        Me.mendistinct = New System.Windows.Forms.ToolStripMenuItem
        Me.menanal = New System.Windows.Forms.ToolStripMenuItem
        Me.mendup = New System.Windows.Forms.ToolStripMenuItem
        Me.mencret = New System.Windows.Forms.ToolStripMenuItem
        Me.menddl = New System.Windows.Forms.ToolStripMenuItem
        Me.mengui = New System.Windows.Forms.ToolStripMenuItem
        Me.mentrans = New System.Windows.Forms.ToolStripMenuItem
        Me.menbegin = New System.Windows.Forms.ToolStripMenuItem
        Me.mencom = New System.Windows.Forms.ToolStripMenuItem
        Me.menroll = New System.Windows.Forms.ToolStripMenuItem
        Me.mentt = New System.Windows.Forms.ToolStripMenuItem
        Me.menparms = New System.Windows.Forms.ToolStripMenuItem
        Me.menparmr = New System.Windows.Forms.ToolStripMenuItem
        Me.mensumm = New System.Windows.Forms.ToolStripMenuItem
        Me.menopts = New System.Windows.Forms.ToolStripMenuItem
        Me.menhelpt = New System.Windows.Forms.ToolStripMenuItem
        Me.menhelp = New System.Windows.Forms.ToolStripMenuItem
        Me.x2 = New System.Windows.Forms.ToolStripSeparator
        Me.mendbs = New System.Windows.Forms.ToolStripMenuItem
        Me.sc1 = New System.Windows.Forms.SplitContainer
        Me.sc2 = New System.Windows.Forms.SplitContainer
        Me.pnlsql = New System.Windows.Forms.Panel
        Me.ec = New Syncfusion.Windows.Forms.Edit.EditControl
        Me.cmsql = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.pnllst = New System.Windows.Forms.Panel
        Me.ss = New System.Windows.Forms.TabControl
        Me._ss_TabPage0 = New System.Windows.Forms.TabPage
        Me.pansql = New System.Windows.Forms.Panel
        Me.lstsql = New System.Windows.Forms.ListBox
        Me.conkey = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menedkeywords = New System.Windows.Forms.ToolStripMenuItem
        Me.menreloadkey = New System.Windows.Forms.ToolStripMenuItem
        Me._ss_TabPage1 = New System.Windows.Forms.TabPage
        Me.pancol = New System.Windows.Forms.Panel
        Me.lsttab = New System.Windows.Forms.ComboBox
        Me.pictcols = New System.Windows.Forms.Panel
        Me.chktabid = New System.Windows.Forms.CheckBox
        Me.chkcomma = New System.Windows.Forms.CheckBox
        Me.txttabid = New System.Windows.Forms.TextBox
        Me.tsCol = New System.Windows.Forms.ToolStrip
        Me._ss_TabPage2 = New System.Windows.Forms.TabPage
        Me.panops = New System.Windows.Forms.Panel
        Me.lstop = New System.Windows.Forms.ListBox
        Me._ss_TabPage3 = New System.Windows.Forms.TabPage
        Me.panvals = New System.Windows.Forms.Panel
        Me.lstval = New System.Windows.Forms.ListBox
        Me.pictvals = New System.Windows.Forms.Panel
        Me.chktdate = New System.Windows.Forms.CheckBox
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.tcgrid = New System.Windows.Forms.TabControl
        Me.Picture2 = New System.Windows.Forms.Panel
        Me.comrunnew = New System.Windows.Forms.Button
        Me.comabort = New System.Windows.Forms.Button
        Me.comret = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ConGrid = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.menshowrow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.mennewrow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.conXglAll = New System.Windows.Forms.ToolStripMenuItem
        Me.conXgCol = New System.Windows.Forms.ToolStripMenuItem
        Me.conXgRow = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.menhidecol = New System.Windows.Forms.ToolStripMenuItem
        Me.menunhidecol = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.menrownum = New System.Windows.Forms.ToolStripMenuItem
        Me.mengby = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.conXgCell = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyCellValueToSQLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyColumnNameToSQLToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mencopygrid = New System.Windows.Forms.ToolStripMenuItem
        Me.mentotals = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.menref = New System.Windows.Forms.ToolStripMenuItem
        Me.menrevert = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.menrename = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ts = New System.Windows.Forms.ToolStrip
        Me.tsed = New System.Windows.Forms.ToolStrip
        Me._mencol_1 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencol_2 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencol_3 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencol_4 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencol_5 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencol_6 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencol_7 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencol_8 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencol_9 = New System.Windows.Forms.ToolStripMenuItem
        Me._mencol_10 = New System.Windows.Forms.ToolStripMenuItem
        Me.mencol = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmlstcol = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.cmtabs = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.statcol1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statcol2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statcol3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.statcol = New System.Windows.Forms.StatusStrip
        Me.statcol4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.stattran = New System.Windows.Forms.ToolStripStatusLabel
        Me.conselMultRel = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.menhidecolsm = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.mentc.SuspendLayout()
        Me.statsql_s.SuspendLayout()
        Me.MainMenu1.SuspendLayout()
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc1.Panel1.SuspendLayout()
        Me.sc1.Panel2.SuspendLayout()
        Me.sc1.SuspendLayout()
        CType(Me.sc2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.sc2.Panel1.SuspendLayout()
        Me.sc2.Panel2.SuspendLayout()
        Me.sc2.SuspendLayout()
        Me.pnlsql.SuspendLayout()
        CType(Me.ec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnllst.SuspendLayout()
        Me.ss.SuspendLayout()
        Me._ss_TabPage0.SuspendLayout()
        Me.pansql.SuspendLayout()
        Me.conkey.SuspendLayout()
        Me._ss_TabPage1.SuspendLayout()
        Me.pancol.SuspendLayout()
        Me.pictcols.SuspendLayout()
        Me._ss_TabPage2.SuspendLayout()
        Me.panops.SuspendLayout()
        Me._ss_TabPage3.SuspendLayout()
        Me.panvals.SuspendLayout()
        Me.pictvals.SuspendLayout()
        Me.Picture1.SuspendLayout()
        Me.Picture2.SuspendLayout()
        Me.ConGrid.SuspendLayout()
        Me.statcol.SuspendLayout()
        Me.conselMultRel.SuspendLayout()
        Me.SuspendLayout()
        '
        'mentc
        '
        Me.mentc.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mentoolcustm, Me.mentoolcuste})
        Me.mentc.Name = "mentoolcust"
        Me.mentc.Size = New System.Drawing.Size(202, 48)
        Me.mentc.Text = "Tb"
        '
        'mentoolcustm
        '
        Me.mentoolcustm.Name = "mentoolcustm"
        Me.mentoolcustm.Size = New System.Drawing.Size(201, 22)
        Me.mentoolcustm.Text = "Customize Main toolbar"
        '
        'mentoolcuste
        '
        Me.mentoolcuste.Name = "mentoolcuste"
        Me.mentoolcuste.Size = New System.Drawing.Size(201, 22)
        Me.mentoolcuste.Text = "Customise Edit toolbar"
        '
        'lstcol
        '
        Me.lstcol.BackColor = System.Drawing.SystemColors.Window
        Me.lstcol.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstcol.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstcol.Location = New System.Drawing.Point(5, 25)
        Me.lstcol.Name = "lstcol"
        Me.lstcol.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstcol.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstcol.Size = New System.Drawing.Size(269, 121)
        Me.lstcol.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.lstcol, "Double-click to add column to your SQL. Select multiple columns to add a list of " & _
                "column names.")
        '
        'comwhere
        '
        Me.comwhere.BackColor = System.Drawing.SystemColors.Control
        Me.comwhere.Cursor = System.Windows.Forms.Cursors.Default
        Me.comwhere.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comwhere.Location = New System.Drawing.Point(246, 0)
        Me.comwhere.Name = "comwhere"
        Me.comwhere.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comwhere.Size = New System.Drawing.Size(76, 24)
        Me.comwhere.TabIndex = 4
        Me.comwhere.Text = "Build Where"
        Me.ToolTip1.SetToolTip(Me.comwhere, "Build a Where clause")
        Me.comwhere.UseVisualStyleBackColor = True
        '
        'comvals
        '
        Me.comvals.BackColor = System.Drawing.SystemColors.Control
        Me.comvals.Cursor = System.Windows.Forms.Cursors.Default
        Me.comvals.Enabled = False
        Me.comvals.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comvals.Location = New System.Drawing.Point(0, 0)
        Me.comvals.Name = "comvals"
        Me.comvals.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comvals.Size = New System.Drawing.Size(76, 25)
        Me.comvals.TabIndex = 27
        Me.comvals.Text = "Get Values"
        Me.ToolTip1.SetToolTip(Me.comvals, "Get existing values for column")
        Me.comvals.UseVisualStyleBackColor = True
        '
        'comconsts
        '
        Me.comconsts.BackColor = System.Drawing.SystemColors.Control
        Me.comconsts.Cursor = System.Windows.Forms.Cursors.Default
        Me.comconsts.Enabled = False
        Me.comconsts.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comconsts.Location = New System.Drawing.Point(164, 0)
        Me.comconsts.Name = "comconsts"
        Me.comconsts.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comconsts.Size = New System.Drawing.Size(76, 25)
        Me.comconsts.TabIndex = 25
        Me.comconsts.Text = "Get Consts"
        Me.ToolTip1.SetToolTip(Me.comconsts, "Get constants for column data type")
        Me.comconsts.UseVisualStyleBackColor = True
        '
        'comex
        '
        Me.comex.BackColor = System.Drawing.SystemColors.Control
        Me.comex.Cursor = System.Windows.Forms.Cursors.Default
        Me.comex.Enabled = False
        Me.comex.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comex.Location = New System.Drawing.Point(82, 0)
        Me.comex.Name = "comex"
        Me.comex.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comex.Size = New System.Drawing.Size(76, 25)
        Me.comex.TabIndex = 26
        Me.comex.Text = "Ext Get Vals"
        Me.ToolTip1.SetToolTip(Me.comex, "Get values for column (extended dialog)")
        Me.comex.UseVisualStyleBackColor = True
        '
        'timlink
        '
        Me.timlink.Interval = 1000
        '
        'imagesql
        '
        Me.imagesql.ImageStream = CType(resources.GetObject("imagesql.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imagesql.TransparentColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.imagesql.Images.SetKeyName(0, "")
        Me.imagesql.Images.SetKeyName(1, "")
        Me.imagesql.Images.SetKeyName(2, "")
        Me.imagesql.Images.SetKeyName(3, "")
        Me.imagesql.Images.SetKeyName(4, "")
        Me.imagesql.Images.SetKeyName(5, "")
        Me.imagesql.Images.SetKeyName(6, "")
        Me.imagesql.Images.SetKeyName(7, "")
        Me.imagesql.Images.SetKeyName(8, "")
        '
        'statsql_s
        '
        Me.statsql_s.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statsql})
        Me.statsql_s.Location = New System.Drawing.Point(0, 457)
        Me.statsql_s.Name = "statsql_s"
        Me.statsql_s.Size = New System.Drawing.Size(891, 22)
        Me.statsql_s.TabIndex = 0
        '
        'statsql
        '
        Me.statsql.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.statsql.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statsql.Margin = New System.Windows.Forms.Padding(0)
        Me.statsql.Name = "statsql"
        Me.statsql.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.statsql.Size = New System.Drawing.Size(876, 22)
        Me.statsql.Spring = True
        Me.statsql.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_menbrak_0
        '
        Me._menbrak_0.Name = "_menbrak_0"
        Me._menbrak_0.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me._menbrak_0.Size = New System.Drawing.Size(272, 22)
        Me._menbrak_0.Tag = "brak"
        Me._menbrak_0.Text = "Find matching &bracket"
        '
        '_menbrak_1
        '
        Me._menbrak_1.Name = "_menbrak_1"
        Me._menbrak_1.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me._menbrak_1.Size = New System.Drawing.Size(272, 22)
        Me._menbrak_1.Tag = ""
        Me._menbrak_1.Text = "Select to &matching bracket"
        Me._menbrak_1.Visible = False
        '
        'mencase0
        '
        Me.mencase0.Name = "mencase0"
        Me.mencase0.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mencase0.Size = New System.Drawing.Size(174, 22)
        Me.mencase0.Tag = "lcase"
        Me.mencase0.Text = "Lower case"
        '
        'mencase1
        '
        Me.mencase1.Name = "mencase1"
        Me.mencase1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mencase1.Size = New System.Drawing.Size(174, 22)
        Me.mencase1.Tag = "ucase"
        Me.mencase1.Text = "Upper case"
        '
        'mencase2
        '
        Me.mencase2.Name = "mencase2"
        Me.mencase2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.M), System.Windows.Forms.Keys)
        Me.mencase2.Size = New System.Drawing.Size(174, 22)
        Me.mencase2.Tag = "ccase"
        Me.mencase2.Text = "Capitalize"
        '
        '_mencomm_0
        '
        Me._mencomm_0.Name = "_mencomm_0"
        Me._mencomm_0.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me._mencomm_0.Size = New System.Drawing.Size(272, 22)
        Me._mencomm_0.Tag = "comment"
        Me._mencomm_0.Text = "Co&mment Line"
        '
        '_mencomm_1
        '
        Me._mencomm_1.Name = "_mencomm_1"
        Me._mencomm_1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me._mencomm_1.Size = New System.Drawing.Size(272, 22)
        Me._mencomm_1.Tag = "uncomment"
        Me._mencomm_1.Text = "UnComme&nt Line"
        '
        '_mencre_0
        '
        Me._mencre_0.Name = "_mencre_0"
        Me._mencre_0.Size = New System.Drawing.Size(208, 22)
        Me._mencre_0.Text = "c"
        '
        '_menfind_0
        '
        Me._menfind_0.Name = "_menfind_0"
        Me._menfind_0.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me._menfind_0.Size = New System.Drawing.Size(272, 22)
        Me._menfind_0.Tag = "find"
        Me._menfind_0.Text = "&Find"
        '
        '_menfind_1
        '
        Me._menfind_1.Name = "_menfind_1"
        Me._menfind_1.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me._menfind_1.Size = New System.Drawing.Size(272, 22)
        Me._menfind_1.Tag = "findnext"
        Me._menfind_1.Text = "Find &next"
        '
        '_menfind_2
        '
        Me._menfind_2.Name = "_menfind_2"
        Me._menfind_2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me._menfind_2.Size = New System.Drawing.Size(272, 22)
        Me._menfind_2.Tag = "replace"
        Me._menfind_2.Text = "&Replace"
        '
        '_menlistbox_0
        '
        Me._menlistbox_0.Name = "_menlistbox_0"
        Me._menlistbox_0.Size = New System.Drawing.Size(140, 22)
        Me._menlistbox_0.Text = "Bottom"
        '
        '_menlistbox_1
        '
        Me._menlistbox_1.Name = "_menlistbox_1"
        Me._menlistbox_1.Size = New System.Drawing.Size(140, 22)
        Me._menlistbox_1.Text = "Right"
        '
        '_menlistbox_2
        '
        Me._menlistbox_2.Name = "_menlistbox_2"
        Me._menlistbox_2.Size = New System.Drawing.Size(140, 22)
        Me._menlistbox_2.Text = "None"
        '
        '_menrcols_0
        '
        Me._menrcols_0.Name = "_menrcols_0"
        Me._menrcols_0.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me._menrcols_0.Size = New System.Drawing.Size(270, 22)
        Me._menrcols_0.Text = "Build &Column List for Query Table"
        '
        '_menrcols_1
        '
        Me._menrcols_1.Name = "_menrcols_1"
        Me._menrcols_1.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me._menrcols_1.Size = New System.Drawing.Size(270, 22)
        Me._menrcols_1.Text = "&Display Query Table"
        '
        '_ment_1
        '
        Me._ment_1.Name = "_ment_1"
        Me._ment_1.Size = New System.Drawing.Size(270, 22)
        Me._ment_1.Text = "t1"
        '
        '_ment_2
        '
        Me._ment_2.Name = "_ment_2"
        Me._ment_2.Size = New System.Drawing.Size(270, 22)
        Me._ment_2.Text = "t2"
        '
        '_ment_3
        '
        Me._ment_3.Name = "_ment_3"
        Me._ment_3.Size = New System.Drawing.Size(270, 22)
        Me._ment_3.Text = "t3"
        '
        '_ment_4
        '
        Me._ment_4.Name = "_ment_4"
        Me._ment_4.Size = New System.Drawing.Size(270, 22)
        Me._ment_4.Text = "t4"
        '
        '_ment_5
        '
        Me._ment_5.Name = "_ment_5"
        Me._ment_5.Size = New System.Drawing.Size(270, 22)
        Me._ment_5.Text = "t5"
        '
        '_ment_6
        '
        Me._ment_6.Name = "_ment_6"
        Me._ment_6.Size = New System.Drawing.Size(270, 22)
        Me._ment_6.Text = "t6"
        '
        '_ment_7
        '
        Me._ment_7.Name = "_ment_7"
        Me._ment_7.Size = New System.Drawing.Size(270, 22)
        Me._ment_7.Text = "t7"
        '
        '_ment_8
        '
        Me._ment_8.Name = "_ment_8"
        Me._ment_8.Size = New System.Drawing.Size(270, 22)
        Me._ment_8.Text = "t8"
        '
        '_ment_9
        '
        Me._ment_9.Name = "_ment_9"
        Me._ment_9.Size = New System.Drawing.Size(270, 22)
        Me._ment_9.Text = "t9"
        '
        '_ment_10
        '
        Me._ment_10.Name = "_ment_10"
        Me._ment_10.Size = New System.Drawing.Size(270, 22)
        Me._ment_10.Text = "t10"
        '
        '_mentbcust_0
        '
        Me._mentbcust_0.Name = "_mentbcust_0"
        Me._mentbcust_0.Size = New System.Drawing.Size(201, 22)
        Me._mentbcust_0.Text = "Customize Main toolbar"
        '
        '_mentbcust_1
        '
        Me._mentbcust_1.Name = "_mentbcust_1"
        Me._mentbcust_1.Size = New System.Drawing.Size(201, 22)
        Me._mentbcust_1.Text = "Customize Edit toolbar"
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfilt, Me.menedit, Me.menview, Me.menint, Me.meninsert, Me.menrunt, Me.menout, Me.mantabh, Me.menanalt, Me.mencret, Me.mengui, Me.mentrans, Me.mentt, Me.menopts, Me.menhelpt})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(891, 24)
        Me.MainMenu1.TabIndex = 37
        Me.MainMenu1.Visible = False
        '
        'menfilt
        '
        Me.menfilt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menconn, Me.menreconnect, Me.sep1, Me.menget, Me.menreopen, Me.mensave, Me.mensaveas, Me.menbatch, Me.x3, Me.menanother, Me.menprint, Me.xd, Me.menhist, Me.g5, Me.menedkey, Me.menloadkey, Me.xc, Me.x4, Me.menexit})
        Me.menfilt.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.menfilt.MergeIndex = 1
        Me.menfilt.Name = "menfilt"
        Me.menfilt.Size = New System.Drawing.Size(37, 20)
        Me.menfilt.Text = "&File"
        '
        'menconn
        '
        Me.menconn.Name = "menconn"
        Me.menconn.Size = New System.Drawing.Size(261, 22)
        Me.menconn.Text = "New Database Connection"
        '
        'menreconnect
        '
        Me.menreconnect.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menreconnect.MergeIndex = 2
        Me.menreconnect.Name = "menreconnect"
        Me.menreconnect.Size = New System.Drawing.Size(261, 22)
        Me.menreconnect.Text = "Reconnect to database"
        '
        'sep1
        '
        Me.sep1.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.sep1.MergeIndex = 3
        Me.sep1.Name = "sep1"
        Me.sep1.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.sep1.Size = New System.Drawing.Size(258, 6)
        '
        'menget
        '
        Me.menget.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menget.MergeIndex = 4
        Me.menget.Name = "menget"
        Me.menget.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.menget.Size = New System.Drawing.Size(261, 22)
        Me.menget.Text = "&Open Query"
        '
        'menreopen
        '
        Me.menreopen.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menreopen.MergeIndex = 5
        Me.menreopen.Name = "menreopen"
        Me.menreopen.Size = New System.Drawing.Size(261, 22)
        Me.menreopen.Text = "&ReOpen Query"
        '
        'mensave
        '
        Me.mensave.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mensave.MergeIndex = 6
        Me.mensave.Name = "mensave"
        Me.mensave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mensave.Size = New System.Drawing.Size(261, 22)
        Me.mensave.Text = "&Save Query"
        '
        'mensaveas
        '
        Me.mensaveas.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mensaveas.MergeIndex = 7
        Me.mensaveas.Name = "mensaveas"
        Me.mensaveas.Size = New System.Drawing.Size(261, 22)
        Me.mensaveas.Text = "Save Query &As..."
        '
        'menbatch
        '
        Me.menbatch.Name = "menbatch"
        Me.menbatch.Size = New System.Drawing.Size(261, 22)
        Me.menbatch.Text = "Create batch script"
        Me.menbatch.Visible = False
        '
        'x3
        '
        Me.x3.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.x3.MergeIndex = 8
        Me.x3.Name = "x3"
        Me.x3.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.x3.Size = New System.Drawing.Size(258, 6)
        '
        'menanother
        '
        Me.menanother.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menanother.MergeIndex = 9
        Me.menanother.Name = "menanother"
        Me.menanother.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.menanother.Size = New System.Drawing.Size(261, 22)
        Me.menanother.Text = "Open another SQL &Window"
        '
        'menprint
        '
        Me.menprint.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menprint.MergeIndex = 10
        Me.menprint.Name = "menprint"
        Me.menprint.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.menprint.Size = New System.Drawing.Size(261, 22)
        Me.menprint.Text = "&Print SQL"
        '
        'xd
        '
        Me.xd.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.xd.MergeIndex = 11
        Me.xd.Name = "xd"
        Me.xd.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.xd.Size = New System.Drawing.Size(258, 6)
        '
        'menhist
        '
        Me.menhist.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menhist.MergeIndex = 12
        Me.menhist.Name = "menhist"
        Me.menhist.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.H), System.Windows.Forms.Keys)
        Me.menhist.Size = New System.Drawing.Size(261, 22)
        Me.menhist.Text = "SQL &History"
        '
        'g5
        '
        Me.g5.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.g5.MergeIndex = 13
        Me.g5.Name = "g5"
        Me.g5.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.g5.Size = New System.Drawing.Size(258, 6)
        '
        'menedkey
        '
        Me.menedkey.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menedkey.MergeIndex = 14
        Me.menedkey.Name = "menedkey"
        Me.menedkey.Size = New System.Drawing.Size(261, 22)
        Me.menedkey.Text = "Edit &Keywords"
        '
        'menloadkey
        '
        Me.menloadkey.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menloadkey.MergeIndex = 15
        Me.menloadkey.Name = "menloadkey"
        Me.menloadkey.Size = New System.Drawing.Size(261, 22)
        Me.menloadkey.Text = "Reload K&eywords"
        '
        'xc
        '
        Me.xc.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.xc.MergeIndex = 16
        Me.xc.Name = "xc"
        Me.xc.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.xc.Size = New System.Drawing.Size(258, 6)
        '
        'x4
        '
        Me.x4.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.x4.MergeIndex = 26
        Me.x4.Name = "x4"
        Me.x4.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        Me.x4.Size = New System.Drawing.Size(258, 6)
        '
        'menexit
        '
        Me.menexit.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menexit.MergeIndex = 27
        Me.menexit.Name = "menexit"
        Me.menexit.Size = New System.Drawing.Size(261, 22)
        Me.menexit.Text = "Close"
        '
        'menedit
        '
        Me.menedit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menundo, Me.menredo, Me.b, Me.mencut, Me.mencopysel, Me.menpastepos, Me.men1, Me.meneditor, Me.menclear, Me.menselall, Me.mencopyall, Me.mencopyR, Me.menpasteall, Me.dd, Me._menfind_0, Me._menfind_1, Me._menfind_2, Me.ToolStripSeparator1, Me.mengoto, Me.menstart, Me.menend, Me._menbrak_0, Me._menbrak_1, Me.menselwithin, Me.c, Me.menformat, Me.menrewrite, Me.menunformat, Me.menfullcols, Me.menwrap60, Me.s1, Me._mencomm_0, Me._mencomm_1, Me.menremc, Me.a, Me.mencommb, Me.menuncommb, Me.s8, Me.mencf, Me.mencaset, Me.mencr, Me.menchars, Me.menlr})
        Me.menedit.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menedit.MergeIndex = 2
        Me.menedit.Name = "menedit"
        Me.menedit.Size = New System.Drawing.Size(39, 20)
        Me.menedit.Text = "&Edit"
        '
        'menundo
        '
        Me.menundo.Name = "menundo"
        Me.menundo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.menundo.Size = New System.Drawing.Size(272, 22)
        Me.menundo.Tag = "undo"
        Me.menundo.Text = "&Undo"
        '
        'menredo
        '
        Me.menredo.Name = "menredo"
        Me.menredo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.menredo.Size = New System.Drawing.Size(272, 22)
        Me.menredo.Tag = "Redo"
        Me.menredo.Text = "&Redo"
        '
        'b
        '
        Me.b.Name = "b"
        Me.b.Size = New System.Drawing.Size(269, 6)
        '
        'mencut
        '
        Me.mencut.Name = "mencut"
        Me.mencut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mencut.Size = New System.Drawing.Size(272, 22)
        Me.mencut.Tag = "Cut"
        Me.mencut.Text = "Cu&t"
        '
        'mencopysel
        '
        Me.mencopysel.Name = "mencopysel"
        Me.mencopysel.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mencopysel.Size = New System.Drawing.Size(272, 22)
        Me.mencopysel.Tag = "Copy"
        Me.mencopysel.Text = "&Copy"
        '
        'menpastepos
        '
        Me.menpastepos.Name = "menpastepos"
        Me.menpastepos.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.menpastepos.Size = New System.Drawing.Size(272, 22)
        Me.menpastepos.Tag = "Paste"
        Me.menpastepos.Text = "&Paste"
        '
        'men1
        '
        Me.men1.Name = "men1"
        Me.men1.Size = New System.Drawing.Size(269, 6)
        '
        'meneditor
        '
        Me.meneditor.Name = "meneditor"
        Me.meneditor.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.meneditor.Size = New System.Drawing.Size(272, 22)
        Me.meneditor.Tag = "EditFile"
        Me.meneditor.Text = "&Edit SQL using editor"
        '
        'menclear
        '
        Me.menclear.Name = "menclear"
        Me.menclear.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys)
        Me.menclear.Size = New System.Drawing.Size(272, 22)
        Me.menclear.Tag = "cancel"
        Me.menclear.Text = "Clear te&xt"
        '
        'menselall
        '
        Me.menselall.Name = "menselall"
        Me.menselall.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.menselall.Size = New System.Drawing.Size(272, 22)
        Me.menselall.Tag = "selall"
        Me.menselall.Text = "Select &All"
        '
        'mencopyall
        '
        Me.mencopyall.Name = "mencopyall"
        Me.mencopyall.Size = New System.Drawing.Size(272, 22)
        Me.mencopyall.Tag = "copyall"
        Me.mencopyall.Text = "Cop&y all text"
        '
        'mencopyR
        '
        Me.mencopyR.Name = "mencopyR"
        Me.mencopyR.Size = New System.Drawing.Size(272, 22)
        Me.mencopyR.Tag = "copyrtf"
        Me.mencopyR.Text = "Copy as RTF"
        '
        'menpasteall
        '
        Me.menpasteall.Name = "menpasteall"
        Me.menpasteall.Size = New System.Drawing.Size(272, 22)
        Me.menpasteall.Tag = "pasteall"
        Me.menpasteall.Text = "Pas&te replacing all"
        '
        'dd
        '
        Me.dd.Name = "dd"
        Me.dd.Size = New System.Drawing.Size(269, 6)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(269, 6)
        '
        'mengoto
        '
        Me.mengoto.Name = "mengoto"
        Me.mengoto.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.I), System.Windows.Forms.Keys)
        Me.mengoto.Size = New System.Drawing.Size(272, 22)
        Me.mengoto.Tag = "goto"
        Me.mengoto.Text = "Goto L&ine"
        '
        'menstart
        '
        Me.menstart.Name = "menstart"
        Me.menstart.Size = New System.Drawing.Size(272, 22)
        Me.menstart.Tag = "gotostart"
        Me.menstart.Text = "Goto Start"
        '
        'menend
        '
        Me.menend.Name = "menend"
        Me.menend.Size = New System.Drawing.Size(272, 22)
        Me.menend.Tag = "gotoend"
        Me.menend.Text = "Goto End"
        '
        'menselwithin
        '
        Me.menselwithin.Name = "menselwithin"
        Me.menselwithin.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.menselwithin.Size = New System.Drawing.Size(272, 22)
        Me.menselwithin.Tag = "braksel"
        Me.menselwithin.Text = "Select within brackets"
        '
        'c
        '
        Me.c.Name = "c"
        Me.c.Size = New System.Drawing.Size(269, 6)
        '
        'menformat
        '
        Me.menformat.Name = "menformat"
        Me.menformat.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.menformat.Size = New System.Drawing.Size(272, 22)
        Me.menformat.Tag = "format"
        Me.menformat.Text = "Format SQL"
        '
        'menrewrite
        '
        Me.menrewrite.Name = "menrewrite"
        Me.menrewrite.ShortcutKeys = System.Windows.Forms.Keys.None
        Me.menrewrite.Size = New System.Drawing.Size(272, 22)
        Me.menrewrite.Tag = "rewrite"
        Me.menrewrite.Text = "ReWrite SQL"
        Me.menrewrite.Visible = False
        '
        'menunformat
        '
        Me.menunformat.Name = "menunformat"
        Me.menunformat.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.menunformat.Size = New System.Drawing.Size(272, 22)
        Me.menunformat.Tag = "unformat"
        Me.menunformat.Text = "Unformat SQL"
        '
        'menfullcols
        '
        Me.menfullcols.Name = "menfullcols"
        Me.menfullcols.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.menfullcols.Size = New System.Drawing.Size(272, 22)
        Me.menfullcols.Tag = "allcols"
        Me.menfullcols.Text = "Show Full Column List"
        '
        'menwrap60
        '
        Me.menwrap60.Name = "menwrap60"
        Me.menwrap60.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.menwrap60.Size = New System.Drawing.Size(272, 22)
        Me.menwrap60.Tag = "wrap60"
        Me.menwrap60.Text = "Wrap to 60 chars"
        '
        's1
        '
        Me.s1.Name = "s1"
        Me.s1.Size = New System.Drawing.Size(269, 6)
        '
        'menremc
        '
        Me.menremc.Name = "menremc"
        Me.menremc.Size = New System.Drawing.Size(272, 22)
        Me.menremc.Tag = "remcomment"
        Me.menremc.Text = "Remove Comments"
        '
        'a
        '
        Me.a.Name = "a"
        Me.a.Size = New System.Drawing.Size(269, 6)
        '
        'mencommb
        '
        Me.mencommb.Name = "mencommb"
        Me.mencommb.Size = New System.Drawing.Size(272, 22)
        Me.mencommb.Tag = "commb"
        Me.mencommb.Text = "Comment Selected Text"
        '
        'menuncommb
        '
        Me.menuncommb.Name = "menuncommb"
        Me.menuncommb.Size = New System.Drawing.Size(272, 22)
        Me.menuncommb.Tag = "uncommb"
        Me.menuncommb.Text = "UnComment Text"
        '
        's8
        '
        Me.s8.Name = "s8"
        Me.s8.Size = New System.Drawing.Size(269, 6)
        Me.s8.Visible = False
        '
        'mencf
        '
        Me.mencf.Name = "mencf"
        Me.mencf.Size = New System.Drawing.Size(272, 22)
        Me.mencf.Tag = "changefont"
        Me.mencf.Text = "Change Font"
        '
        'mencaset
        '
        Me.mencaset.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mencase0, Me.mencase1, Me.mencase2})
        Me.mencaset.Name = "mencaset"
        Me.mencaset.Size = New System.Drawing.Size(272, 22)
        Me.mencaset.Text = "Change Case"
        '
        'mencr
        '
        Me.mencr.Name = "mencr"
        Me.mencr.Size = New System.Drawing.Size(272, 22)
        Me.mencr.Tag = "convertlf"
        Me.mencr.Text = "Convert LF to CRLF"
        '
        'menchars
        '
        Me.menchars.Name = "menchars"
        Me.menchars.Size = New System.Drawing.Size(272, 22)
        Me.menchars.Tag = "invchars"
        Me.menchars.Text = "Remove invalid characters"
        '
        'menlr
        '
        Me.menlr.Name = "menlr"
        Me.menlr.Size = New System.Drawing.Size(272, 22)
        Me.menlr.Tag = "lr"
        Me.menlr.Text = "Right-to-Left mode"
        '
        'menview
        '
        Me.menview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mendata, Me.DisplayMultipeGridsToolStripMenuItem, Me.ClearAllGridsToolStripMenuItem, Me.ToolStripSeparator14, Me.menlbox, Me.mencolsort, Me.menSplit, Me.jj, Me.mentb, Me.mencust, Me.menshortcut, Me.ff, Me.menline, Me.mencolg, Me.menwrap, Me.menSpecial, Me.menshowhex, Me.x7, Me.menbook, Me.menbookn, Me.menbookp, Me.ToolStripSeparator11, Me.menoraout, Me.menexpl3, Me.menresult, Me.menproc2})
        Me.menview.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menview.MergeIndex = 3
        Me.menview.Name = "menview"
        Me.menview.Size = New System.Drawing.Size(44, 20)
        Me.menview.Text = "&View"
        '
        'mendata
        '
        Me.mendata.Name = "mendata"
        Me.mendata.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mendata.Size = New System.Drawing.Size(294, 22)
        Me.mendata.Text = "Data Grid"
        '
        'DisplayMultipeGridsToolStripMenuItem
        '
        Me.DisplayMultipeGridsToolStripMenuItem.Name = "DisplayMultipeGridsToolStripMenuItem"
        Me.DisplayMultipeGridsToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.DisplayMultipeGridsToolStripMenuItem.Text = "Display Multiple Grids"
        '
        'ClearAllGridsToolStripMenuItem
        '
        Me.ClearAllGridsToolStripMenuItem.Name = "ClearAllGridsToolStripMenuItem"
        Me.ClearAllGridsToolStripMenuItem.Size = New System.Drawing.Size(294, 22)
        Me.ClearAllGridsToolStripMenuItem.Text = "Clear all grids"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(291, 6)
        '
        'menlbox
        '
        Me.menlbox.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._menlistbox_0, Me._menlistbox_1, Me._menlistbox_2, Me.menlistbn})
        Me.menlbox.Name = "menlbox"
        Me.menlbox.Size = New System.Drawing.Size(294, 22)
        Me.menlbox.Text = "List Boxes"
        '
        'menlistbn
        '
        Me.menlistbn.Name = "menlistbn"
        Me.menlistbn.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.B), System.Windows.Forms.Keys)
        Me.menlistbn.Size = New System.Drawing.Size(140, 22)
        Me.menlistbn.Text = "Next"
        '
        'mencolsort
        '
        Me.mencolsort.Name = "mencolsort"
        Me.mencolsort.Size = New System.Drawing.Size(294, 22)
        Me.mencolsort.Text = "Show columns in alphabetic order"
        '
        'menSplit
        '
        Me.menSplit.Name = "menSplit"
        Me.menSplit.Size = New System.Drawing.Size(294, 22)
        Me.menSplit.Text = "Show Splitter"
        '
        'jj
        '
        Me.jj.Name = "jj"
        Me.jj.Size = New System.Drawing.Size(291, 6)
        '
        'mentb
        '
        Me.mentb.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me._mentbcust_0, Me._mentbcust_1})
        Me.mentb.Name = "mentb"
        Me.mentb.Size = New System.Drawing.Size(294, 22)
        Me.mentb.Text = "Toolbar"
        '
        'mencust
        '
        Me.mencust.Name = "mencust"
        Me.mencust.Size = New System.Drawing.Size(294, 22)
        Me.mencust.Text = "Customize colors"
        Me.mencust.Visible = False
        '
        'menshortcut
        '
        Me.menshortcut.Name = "menshortcut"
        Me.menshortcut.Size = New System.Drawing.Size(294, 22)
        Me.menshortcut.Text = "Customize Shortcut keys"
        '
        'ff
        '
        Me.ff.Name = "ff"
        Me.ff.Size = New System.Drawing.Size(291, 6)
        '
        'menline
        '
        Me.menline.Name = "menline"
        Me.menline.Size = New System.Drawing.Size(294, 22)
        Me.menline.Text = "Line Numbers"
        '
        'mencolg
        '
        Me.mencolg.Name = "mencolg"
        Me.mencolg.Size = New System.Drawing.Size(294, 22)
        Me.mencolg.Text = "Column Guides"
        '
        'menwrap
        '
        Me.menwrap.Name = "menwrap"
        Me.menwrap.Size = New System.Drawing.Size(294, 22)
        Me.menwrap.Text = "Line wrap"
        '
        'menSpecial
        '
        Me.menSpecial.Name = "menSpecial"
        Me.menSpecial.Size = New System.Drawing.Size(294, 22)
        Me.menSpecial.Text = "View Special Characters (spaces, tabs, etc)"
        '
        'menshowhex
        '
        Me.menshowhex.CheckOnClick = True
        Me.menshowhex.Name = "menshowhex"
        Me.menshowhex.Size = New System.Drawing.Size(294, 22)
        Me.menshowhex.Text = "Show ascii value of current character"
        '
        'x7
        '
        Me.x7.Name = "x7"
        Me.x7.Size = New System.Drawing.Size(291, 6)
        '
        'menbook
        '
        Me.menbook.Name = "menbook"
        Me.menbook.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.menbook.Size = New System.Drawing.Size(294, 22)
        Me.menbook.Text = "Toggle Bookmark"
        '
        'menbookn
        '
        Me.menbookn.Name = "menbookn"
        Me.menbookn.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys)
        Me.menbookn.Size = New System.Drawing.Size(294, 22)
        Me.menbookn.Text = "Next Bookmark"
        '
        'menbookp
        '
        Me.menbookp.Name = "menbookp"
        Me.menbookp.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.menbookp.Size = New System.Drawing.Size(294, 22)
        Me.menbookp.Text = "Previous Bookmark"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(291, 6)
        '
        'menoraout
        '
        Me.menoraout.Name = "menoraout"
        Me.menoraout.Size = New System.Drawing.Size(294, 22)
        Me.menoraout.Text = "Oracle DBMS Output"
        '
        'menexpl3
        '
        Me.menexpl3.Name = "menexpl3"
        Me.menexpl3.Size = New System.Drawing.Size(294, 22)
        Me.menexpl3.Text = "Explain Plan"
        '
        'menresult
        '
        Me.menresult.Name = "menresult"
        Me.menresult.Size = New System.Drawing.Size(294, 22)
        Me.menresult.Text = "Results Window"
        '
        'menproc2
        '
        Me.menproc2.Name = "menproc2"
        Me.menproc2.Size = New System.Drawing.Size(294, 22)
        Me.menproc2.Text = "Procedure Parameters"
        Me.menproc2.Visible = False
        '
        'menint
        '
        Me.menint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menintkey, Me.meninttab, Me.menintcol, Me.menintvals, Me.ToolStripSeparator17, Me.menintopt})
        Me.menint.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menint.MergeIndex = 4
        Me.menint.Name = "menint"
        Me.menint.Size = New System.Drawing.Size(77, 20)
        Me.menint.Text = "Intellisense"
        '
        'menintkey
        '
        Me.menintkey.Name = "menintkey"
        Me.menintkey.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.K), System.Windows.Forms.Keys)
        Me.menintkey.Size = New System.Drawing.Size(222, 22)
        Me.menintkey.Text = "Complete keyword"
        '
        'meninttab
        '
        Me.meninttab.Name = "meninttab"
        Me.meninttab.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.meninttab.Size = New System.Drawing.Size(222, 22)
        Me.meninttab.Text = "Show Table list"
        '
        'menintcol
        '
        Me.menintcol.Name = "menintcol"
        Me.menintcol.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.menintcol.Size = New System.Drawing.Size(222, 22)
        Me.menintcol.Text = "Show Column list"
        '
        'menintvals
        '
        Me.menintvals.Name = "menintvals"
        Me.menintvals.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.menintvals.Size = New System.Drawing.Size(222, 22)
        Me.menintvals.Text = "Show Column Values"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(219, 6)
        '
        'menintopt
        '
        Me.menintopt.Name = "menintopt"
        Me.menintopt.Size = New System.Drawing.Size(222, 22)
        Me.menintopt.Text = "Options"
        '
        'meninsert
        '
        Me.meninsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mensubs, Me.mencasestmt, Me.menw})
        Me.meninsert.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.meninsert.MergeIndex = 5
        Me.meninsert.Name = "meninsert"
        Me.meninsert.Size = New System.Drawing.Size(48, 20)
        Me.meninsert.Text = "Insert"
        '
        'mensubs
        '
        Me.mensubs.Name = "mensubs"
        Me.mensubs.Size = New System.Drawing.Size(201, 22)
        Me.mensubs.Text = "Column SubSelect"
        '
        'mencasestmt
        '
        Me.mencasestmt.Name = "mencasestmt"
        Me.mencasestmt.Size = New System.Drawing.Size(201, 22)
        Me.mencasestmt.Text = "Column Case statement"
        '
        'menw
        '
        Me.menw.Name = "menw"
        Me.menw.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.menw.Size = New System.Drawing.Size(201, 22)
        Me.menw.Text = "Where Clause"
        '
        'menrunt
        '
        Me.menrunt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menrunquery, Me.menrunc, Me.menrunall, Me.menrunbrak, Me.menruncur, Me.ToolStripSeparator15, Me.menrefg, Me.ToolStripSeparator7, Me.mendb2, Me.mensynt, Me.mensqlplus, Me.mensqlmp, Me.menchart, Me.ToolStripSeparator9, Me.menexpl, Me.menexplain2})
        Me.menrunt.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menrunt.MergeIndex = 6
        Me.menrunt.Name = "menrunt"
        Me.menrunt.Size = New System.Drawing.Size(40, 20)
        Me.menrunt.Text = "&Run"
        '
        'menrunquery
        '
        Me.menrunquery.Name = "menrunquery"
        Me.menrunquery.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.menrunquery.Size = New System.Drawing.Size(258, 22)
        Me.menrunquery.Text = "&Run SQL"
        '
        'menrunc
        '
        Me.menrunc.Name = "menrunc"
        Me.menrunc.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.menrunc.Size = New System.Drawing.Size(258, 22)
        Me.menrunc.Text = "Select &Current Statement"
        '
        'menrunall
        '
        Me.menrunall.Name = "menrunall"
        Me.menrunall.Size = New System.Drawing.Size(258, 22)
        Me.menrunall.Text = "Run as a &Single Statement"
        '
        'menrunbrak
        '
        Me.menrunbrak.Name = "menrunbrak"
        Me.menrunbrak.Size = New System.Drawing.Size(258, 22)
        Me.menrunbrak.Text = "Run within &Brackets"
        '
        'menruncur
        '
        Me.menruncur.Name = "menruncur"
        Me.menruncur.Size = New System.Drawing.Size(258, 22)
        Me.menruncur.Text = "Run to Cursor"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(255, 6)
        '
        'menrefg
        '
        Me.menrefg.Name = "menrefg"
        Me.menrefg.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.menrefg.Size = New System.Drawing.Size(258, 22)
        Me.menrefg.Text = "Refresh &Grid"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(255, 6)
        '
        'mendb2
        '
        Me.mendb2.Name = "mendb2"
        Me.mendb2.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.mendb2.Size = New System.Drawing.Size(258, 22)
        Me.mendb2.Text = "Run as &DB2 Command "
        '
        'mensynt
        '
        Me.mensynt.Name = "mensynt"
        Me.mensynt.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.mensynt.Size = New System.Drawing.Size(258, 22)
        Me.mensynt.Text = "Check Synta&x"
        '
        'mensqlplus
        '
        Me.mensqlplus.Name = "mensqlplus"
        Me.mensqlplus.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.mensqlplus.Size = New System.Drawing.Size(258, 22)
        Me.mensqlplus.Text = "Run using SQL*&PLUS"
        '
        'mensqlmp
        '
        Me.mensqlmp.Name = "mensqlmp"
        Me.mensqlmp.Size = New System.Drawing.Size(258, 22)
        Me.mensqlmp.Text = "Run in SQL/MP passthrough mode"
        '
        'menchart
        '
        Me.menchart.Name = "menchart"
        Me.menchart.Size = New System.Drawing.Size(258, 22)
        Me.menchart.Text = "&Chart SQL"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(255, 6)
        '
        'menexpl
        '
        Me.menexpl.Name = "menexpl"
        Me.menexpl.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.menexpl.Size = New System.Drawing.Size(258, 22)
        Me.menexpl.Text = "&Explain SQL"
        Me.menexpl.Visible = False
        '
        'menexplain2
        '
        Me.menexplain2.Name = "menexplain2"
        Me.menexplain2.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.menexplain2.Size = New System.Drawing.Size(258, 22)
        Me.menexplain2.Text = "Show Query Cost"
        '
        'menout
        '
        Me.menout.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfile, Me.menload, Me.menwin})
        Me.menout.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menout.MergeIndex = 7
        Me.menout.Name = "menout"
        Me.menout.Size = New System.Drawing.Size(53, 20)
        Me.menout.Text = "E&xport"
        '
        'menfile
        '
        Me.menfile.Name = "menfile"
        Me.menfile.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.menfile.Size = New System.Drawing.Size(198, 22)
        Me.menfile.Text = "Export to &File"
        '
        'menload
        '
        Me.menload.Name = "menload"
        Me.menload.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.menload.Size = New System.Drawing.Size(198, 22)
        Me.menload.Text = "Export to &Table"
        '
        'menwin
        '
        Me.menwin.Name = "menwin"
        Me.menwin.Size = New System.Drawing.Size(198, 22)
        Me.menwin.Text = "Export to &SQL Window"
        '
        'mantabh
        '
        Me.mantabh.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mennewtab, Me._menrcols_0, Me._menrcols_1, Me.menfilter, Me.menexpand, Me.tt, Me._ment_1, Me._ment_2, Me._ment_3, Me._ment_4, Me._ment_5, Me._ment_6, Me._ment_7, Me._ment_8, Me._ment_9, Me._ment_10})
        Me.mantabh.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mantabh.MergeIndex = 8
        Me.mantabh.Name = "mantabh"
        Me.mantabh.Size = New System.Drawing.Size(46, 20)
        Me.mantabh.Text = "Tab&le"
        '
        'mennewtab
        '
        Me.mennewtab.Name = "mennewtab"
        Me.mennewtab.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys)
        Me.mennewtab.Size = New System.Drawing.Size(270, 22)
        Me.mennewtab.Text = "S&witch to Another Table"
        '
        'menfilter
        '
        Me.menfilter.Name = "menfilter"
        Me.menfilter.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
                    Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.menfilter.Size = New System.Drawing.Size(270, 22)
        Me.menfilter.Text = "&Search Table"
        '
        'menexpand
        '
        Me.menexpand.Name = "menexpand"
        Me.menexpand.Size = New System.Drawing.Size(270, 22)
        Me.menexpand.Text = "Expand Columns"
        '
        'tt
        '
        Me.tt.Name = "tt"
        Me.tt.Size = New System.Drawing.Size(267, 6)
        '
        'menanalt
        '
        Me.menanalt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menrows, Me.mendistinct, Me.menanal, Me.mendup})
        Me.menanalt.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menanalt.MergeIndex = 9
        Me.menanalt.Name = "menanalt"
        Me.menanalt.Size = New System.Drawing.Size(60, 20)
        Me.menanalt.Text = "&Analyse"
        '
        'menrows
        '
        Me.menrows.Name = "menrows"
        Me.menrows.Size = New System.Drawing.Size(271, 22)
        Me.menrows.Text = "Number of &rows"
        '
        'mendistinct
        '
        Me.mendistinct.Enabled = False
        Me.mendistinct.Name = "mendistinct"
        Me.mendistinct.Size = New System.Drawing.Size(271, 22)
        Me.mendistinct.Text = "Number of &Distinct Values of Column"
        '
        'menanal
        '
        Me.menanal.Enabled = False
        Me.menanal.Name = "menanal"
        Me.menanal.Size = New System.Drawing.Size(271, 22)
        Me.menanal.Text = "&Analyse Column"
        '
        'mendup
        '
        Me.mendup.Enabled = False
        Me.mendup.Name = "mendup"
        Me.mendup.Size = New System.Drawing.Size(271, 22)
        Me.mendup.Text = "Duplicate &Values of Column"
        '
        'mencret
        '
        Me.mencret.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menddl, Me._mencre_0})
        Me.mencret.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mencret.MergeIndex = 10
        Me.mencret.Name = "mencret"
        Me.mencret.Size = New System.Drawing.Size(53, 20)
        Me.mencret.Text = "&Create"
        '
        'menddl
        '
        Me.menddl.Name = "menddl"
        Me.menddl.Size = New System.Drawing.Size(208, 22)
        Me.menddl.Text = "&Generate query table DDL"
        '
        'mengui
        '
        Me.mengui.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mengui.MergeIndex = 11
        Me.mengui.Name = "mengui"
        Me.mengui.Size = New System.Drawing.Size(81, 20)
        Me.mengui.Text = "&Build Query"
        '
        'mentrans
        '
        Me.mentrans.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menbegin, Me.mencom, Me.menroll})
        Me.mentrans.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mentrans.MergeIndex = 12
        Me.mentrans.Name = "mentrans"
        Me.mentrans.Size = New System.Drawing.Size(79, 20)
        Me.mentrans.Text = "&Transaction"
        '
        'menbegin
        '
        Me.menbegin.Name = "menbegin"
        Me.menbegin.Size = New System.Drawing.Size(149, 22)
        Me.menbegin.Text = "&Begin Trans"
        '
        'mencom
        '
        Me.mencom.Enabled = False
        Me.mencom.Name = "mencom"
        Me.mencom.Size = New System.Drawing.Size(149, 22)
        Me.mencom.Text = "&Commit Trans"
        '
        'menroll
        '
        Me.menroll.Enabled = False
        Me.menroll.Name = "menroll"
        Me.menroll.Size = New System.Drawing.Size(149, 22)
        Me.menroll.Text = "&Rollback Trans"
        '
        'mentt
        '
        Me.mentt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menparms, Me.menparmr, Me.mensumm})
        Me.mentt.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mentt.MergeIndex = 13
        Me.mentt.Name = "mentt"
        Me.mentt.Size = New System.Drawing.Size(46, 20)
        Me.mentt.Text = "&Tools"
        '
        'menparms
        '
        Me.menparms.Name = "menparms"
        Me.menparms.Size = New System.Drawing.Size(276, 22)
        Me.menparms.Text = "&Parameters"
        '
        'menparmr
        '
        Me.menparmr.Name = "menparmr"
        Me.menparmr.Size = New System.Drawing.Size(276, 22)
        Me.menparmr.Text = "&View SQL after parameter replacement"
        '
        'mensumm
        '
        Me.mensumm.Name = "mensumm"
        Me.mensumm.Size = New System.Drawing.Size(276, 22)
        Me.mensumm.Text = "Summarize Table"
        '
        'menopts
        '
        Me.menopts.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.menopts.MergeIndex = 14
        Me.menopts.Name = "menopts"
        Me.menopts.Size = New System.Drawing.Size(61, 20)
        Me.menopts.Text = "&Options"
        '
        'menhelpt
        '
        Me.menhelpt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menhelp, Me.x2, Me.mendbs})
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
        Me.menhelp.Size = New System.Drawing.Size(160, 22)
        Me.menhelp.Text = "H&elp"
        '
        'x2
        '
        Me.x2.Name = "x2"
        Me.x2.Size = New System.Drawing.Size(157, 6)
        '
        'mendbs
        '
        Me.mendbs.Name = "mendbs"
        Me.mendbs.Size = New System.Drawing.Size(160, 22)
        Me.mendbs.Text = "&Database Details"
        '
        'sc1
        '
        Me.sc1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sc1.BackColor = System.Drawing.Color.Transparent
        Me.sc1.Location = New System.Drawing.Point(4, 60)
        Me.sc1.Name = "sc1"
        Me.sc1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'sc1.Panel1
        '
        Me.sc1.Panel1.Controls.Add(Me.sc2)
        '
        'sc1.Panel2
        '
        Me.sc1.Panel2.Controls.Add(Me.Picture1)
        Me.sc1.Size = New System.Drawing.Size(875, 394)
        Me.sc1.SplitterDistance = 220
        Me.sc1.TabIndex = 38
        '
        'sc2
        '
        Me.sc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sc2.Location = New System.Drawing.Point(0, 0)
        Me.sc2.Name = "sc2"
        '
        'sc2.Panel1
        '
        Me.sc2.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.sc2.Panel1.Controls.Add(Me.pnlsql)
        '
        'sc2.Panel2
        '
        Me.sc2.Panel2.Controls.Add(Me.pnllst)
        Me.sc2.Size = New System.Drawing.Size(875, 220)
        Me.sc2.SplitterDistance = 570
        Me.sc2.TabIndex = 0
        '
        'pnlsql
        '
        Me.pnlsql.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlsql.Controls.Add(Me.ec)
        Me.pnlsql.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlsql.Location = New System.Drawing.Point(0, 0)
        Me.pnlsql.Name = "pnlsql"
        Me.pnlsql.Size = New System.Drawing.Size(570, 220)
        Me.pnlsql.TabIndex = 33
        '
        'ec
        '
        Me.ec.AllowDrop = True
        Me.ec.BackColor = System.Drawing.Color.Transparent
        Me.ec.CodeSnipptSize = New System.Drawing.Size(100, 100)
        Me.ec.Configurator = config1
        Me.ec.ContextMenuStrip = Me.cmsql
        Me.ec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ec.IndicatorMarginBackColor = System.Drawing.Color.Empty
        Me.ec.LineNumbersFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.ec.Location = New System.Drawing.Point(0, 0)
        Me.ec.Name = "ec"
        Me.ec.RenderRightToLeft = False
        Me.ec.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ec.Size = New System.Drawing.Size(568, 218)
        Me.ec.StatusBarSettings.CoordsPanel.Width = 140
        Me.ec.StatusBarSettings.EncodingPanel.Width = 89
        Me.ec.StatusBarSettings.FileNamePanel.Width = 100
        Me.ec.StatusBarSettings.InsertPanel.Width = 33
        Me.ec.StatusBarSettings.Offcie2007ColorScheme = Syncfusion.Windows.Forms.Office2007Theme.Blue
        Me.ec.StatusBarSettings.Offcie2010ColorScheme = Syncfusion.Windows.Forms.Office2010Theme.Blue
        Me.ec.StatusBarSettings.StatusPanel.Width = 70
        Me.ec.StatusBarSettings.TextPanel.AutoSize = True
        Me.ec.StatusBarSettings.TextPanel.Width = 6
        Me.ec.StatusBarSettings.VisualStyle = Syncfusion.Windows.Forms.Tools.Controls.StatusBar.VisualStyle.Default
        Me.ec.TabIndex = 32
        Me.ec.Text = ""
        Me.ec.UseXPStyleBorder = True
        Me.ec.VisualColumn = 1
        '
        'cmsql
        '
        Me.cmsql.Name = "cmsql"
        Me.cmsql.Size = New System.Drawing.Size(61, 4)
        '
        'pnllst
        '
        Me.pnllst.BackColor = System.Drawing.SystemColors.Control
        Me.pnllst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnllst.Controls.Add(Me.ss)
        Me.pnllst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnllst.Location = New System.Drawing.Point(0, 0)
        Me.pnllst.Name = "pnllst"
        Me.pnllst.Size = New System.Drawing.Size(301, 220)
        Me.pnllst.TabIndex = 11
        '
        'ss
        '
        Me.ss.Controls.Add(Me._ss_TabPage0)
        Me.ss.Controls.Add(Me._ss_TabPage1)
        Me.ss.Controls.Add(Me._ss_TabPage2)
        Me.ss.Controls.Add(Me._ss_TabPage3)
        Me.ss.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ss.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ss.ItemSize = New System.Drawing.Size(42, 17)
        Me.ss.Location = New System.Drawing.Point(0, 0)
        Me.ss.Name = "ss"
        Me.ss.Padding = New System.Drawing.Point(2, 2)
        Me.ss.SelectedIndex = 0
        Me.ss.Size = New System.Drawing.Size(299, 218)
        Me.ss.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.ss.TabIndex = 10
        '
        '_ss_TabPage0
        '
        Me._ss_TabPage0.Controls.Add(Me.pansql)
        Me._ss_TabPage0.Location = New System.Drawing.Point(4, 21)
        Me._ss_TabPage0.Name = "_ss_TabPage0"
        Me._ss_TabPage0.Size = New System.Drawing.Size(291, 193)
        Me._ss_TabPage0.TabIndex = 0
        Me._ss_TabPage0.Text = "Keywords"
        '
        'pansql
        '
        Me.pansql.Controls.Add(Me.lstsql)
        Me.pansql.Location = New System.Drawing.Point(3, 3)
        Me.pansql.Name = "pansql"
        Me.pansql.Size = New System.Drawing.Size(354, 327)
        Me.pansql.TabIndex = 14
        '
        'lstsql
        '
        Me.lstsql.BackColor = System.Drawing.SystemColors.Window
        Me.lstsql.ContextMenuStrip = Me.conkey
        Me.lstsql.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstsql.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstsql.Location = New System.Drawing.Point(5, 0)
        Me.lstsql.Name = "lstsql"
        Me.lstsql.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstsql.Size = New System.Drawing.Size(245, 160)
        Me.lstsql.TabIndex = 13
        '
        'conkey
        '
        Me.conkey.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menedkeywords, Me.menreloadkey})
        Me.conkey.Name = "conkey"
        Me.conkey.Size = New System.Drawing.Size(165, 48)
        '
        'menedkeywords
        '
        Me.menedkeywords.Name = "menedkeywords"
        Me.menedkeywords.Size = New System.Drawing.Size(164, 22)
        Me.menedkeywords.Text = "Edit Keyword"
        '
        'menreloadkey
        '
        Me.menreloadkey.Name = "menreloadkey"
        Me.menreloadkey.Size = New System.Drawing.Size(164, 22)
        Me.menreloadkey.Text = "Reload Keywords"
        '
        '_ss_TabPage1
        '
        Me._ss_TabPage1.Controls.Add(Me.pancol)
        Me._ss_TabPage1.Controls.Add(Me.tsCol)
        Me._ss_TabPage1.Location = New System.Drawing.Point(4, 21)
        Me._ss_TabPage1.Name = "_ss_TabPage1"
        Me._ss_TabPage1.Size = New System.Drawing.Size(291, 193)
        Me._ss_TabPage1.TabIndex = 1
        Me._ss_TabPage1.Text = "Cols"
        '
        'pancol
        '
        Me.pancol.BackColor = System.Drawing.SystemColors.Control
        Me.pancol.Controls.Add(Me.lsttab)
        Me.pancol.Controls.Add(Me.lstcol)
        Me.pancol.Controls.Add(Me.pictcols)
        Me.pancol.Location = New System.Drawing.Point(6, 28)
        Me.pancol.Name = "pancol"
        Me.pancol.Size = New System.Drawing.Size(354, 302)
        Me.pancol.TabIndex = 37
        '
        'lsttab
        '
        Me.lsttab.BackColor = System.Drawing.SystemColors.Window
        Me.lsttab.Cursor = System.Windows.Forms.Cursors.Default
        Me.lsttab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lsttab.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lsttab.Location = New System.Drawing.Point(5, 2)
        Me.lsttab.Name = "lsttab"
        Me.lsttab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lsttab.Size = New System.Drawing.Size(207, 21)
        Me.lsttab.TabIndex = 33
        Me.lsttab.TabStop = False
        '
        'pictcols
        '
        Me.pictcols.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pictcols.BackColor = System.Drawing.SystemColors.Control
        Me.pictcols.Controls.Add(Me.chktabid)
        Me.pictcols.Controls.Add(Me.chkcomma)
        Me.pictcols.Controls.Add(Me.txttabid)
        Me.pictcols.Cursor = System.Windows.Forms.Cursors.Default
        Me.pictcols.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pictcols.Location = New System.Drawing.Point(5, 275)
        Me.pictcols.Name = "pictcols"
        Me.pictcols.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pictcols.Size = New System.Drawing.Size(341, 24)
        Me.pictcols.TabIndex = 28
        Me.pictcols.TabStop = True
        '
        'chktabid
        '
        Me.chktabid.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chktabid.BackColor = System.Drawing.SystemColors.Control
        Me.chktabid.Checked = True
        Me.chktabid.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chktabid.Cursor = System.Windows.Forms.Cursors.Default
        Me.chktabid.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chktabid.Location = New System.Drawing.Point(0, 0)
        Me.chktabid.Name = "chktabid"
        Me.chktabid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chktabid.Size = New System.Drawing.Size(93, 20)
        Me.chktabid.TabIndex = 29
        Me.chktabid.Text = "Add table-id"
        Me.chktabid.UseVisualStyleBackColor = True
        '
        'chkcomma
        '
        Me.chkcomma.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkcomma.BackColor = System.Drawing.SystemColors.Control
        Me.chkcomma.Checked = True
        Me.chkcomma.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkcomma.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkcomma.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkcomma.Location = New System.Drawing.Point(184, 2)
        Me.chkcomma.Name = "chkcomma"
        Me.chkcomma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkcomma.Size = New System.Drawing.Size(113, 19)
        Me.chkcomma.TabIndex = 17
        Me.chkcomma.Text = "Add comma"
        Me.chkcomma.UseVisualStyleBackColor = True
        Me.chkcomma.Visible = False
        '
        'txttabid
        '
        Me.txttabid.AcceptsReturn = True
        Me.txttabid.BackColor = System.Drawing.SystemColors.Window
        Me.txttabid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txttabid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txttabid.Location = New System.Drawing.Point(112, 0)
        Me.txttabid.MaxLength = 0
        Me.txttabid.Name = "txttabid"
        Me.txttabid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txttabid.Size = New System.Drawing.Size(57, 20)
        Me.txttabid.TabIndex = 21
        '
        'tsCol
        '
        Me.tsCol.Dock = System.Windows.Forms.DockStyle.None
        Me.tsCol.Location = New System.Drawing.Point(0, 0)
        Me.tsCol.Name = "tsCol"
        Me.tsCol.Size = New System.Drawing.Size(111, 25)
        Me.tsCol.TabIndex = 36
        Me.tsCol.Text = "ToolStrip1"
        '
        '_ss_TabPage2
        '
        Me._ss_TabPage2.Controls.Add(Me.panops)
        Me._ss_TabPage2.Location = New System.Drawing.Point(4, 21)
        Me._ss_TabPage2.Name = "_ss_TabPage2"
        Me._ss_TabPage2.Size = New System.Drawing.Size(291, 193)
        Me._ss_TabPage2.TabIndex = 2
        Me._ss_TabPage2.Text = "Ops"
        '
        'panops
        '
        Me.panops.Controls.Add(Me.lstop)
        Me.panops.Location = New System.Drawing.Point(3, 3)
        Me.panops.Name = "panops"
        Me.panops.Size = New System.Drawing.Size(354, 327)
        Me.panops.TabIndex = 20
        '
        'lstop
        '
        Me.lstop.BackColor = System.Drawing.SystemColors.Window
        Me.lstop.ContextMenuStrip = Me.conkey
        Me.lstop.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstop.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstop.Location = New System.Drawing.Point(5, 0)
        Me.lstop.Name = "lstop"
        Me.lstop.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstop.Size = New System.Drawing.Size(243, 173)
        Me.lstop.TabIndex = 19
        '
        '_ss_TabPage3
        '
        Me._ss_TabPage3.Controls.Add(Me.panvals)
        Me._ss_TabPage3.Location = New System.Drawing.Point(4, 21)
        Me._ss_TabPage3.Name = "_ss_TabPage3"
        Me._ss_TabPage3.Size = New System.Drawing.Size(291, 193)
        Me._ss_TabPage3.TabIndex = 3
        Me._ss_TabPage3.Text = "Vals"
        '
        'panvals
        '
        Me.panvals.Controls.Add(Me.lstval)
        Me.panvals.Controls.Add(Me.pictvals)
        Me.panvals.Location = New System.Drawing.Point(0, 0)
        Me.panvals.Name = "panvals"
        Me.panvals.Size = New System.Drawing.Size(295, 280)
        Me.panvals.TabIndex = 33
        '
        'lstval
        '
        Me.lstval.BackColor = System.Drawing.SystemColors.Window
        Me.lstval.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstval.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstval.Location = New System.Drawing.Point(5, 14)
        Me.lstval.Name = "lstval"
        Me.lstval.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstval.Size = New System.Drawing.Size(271, 186)
        Me.lstval.TabIndex = 31
        '
        'pictvals
        '
        Me.pictvals.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pictvals.Controls.Add(Me.comvals)
        Me.pictvals.Controls.Add(Me.comconsts)
        Me.pictvals.Controls.Add(Me.chktdate)
        Me.pictvals.Controls.Add(Me.comex)
        Me.pictvals.Controls.Add(Me.comwhere)
        Me.pictvals.Location = New System.Drawing.Point(5, 156)
        Me.pictvals.Name = "pictvals"
        Me.pictvals.Size = New System.Drawing.Size(326, 48)
        Me.pictvals.TabIndex = 32
        '
        'chktdate
        '
        Me.chktdate.AutoSize = True
        Me.chktdate.BackColor = System.Drawing.SystemColors.Control
        Me.chktdate.Cursor = System.Windows.Forms.Cursors.Default
        Me.chktdate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chktdate.Location = New System.Drawing.Point(0, 31)
        Me.chktdate.Name = "chktdate"
        Me.chktdate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chktdate.Size = New System.Drawing.Size(98, 17)
        Me.chktdate.TabIndex = 24
        Me.chktdate.Text = "Add TO_DATE"
        Me.chktdate.UseVisualStyleBackColor = True
        Me.chktdate.Visible = False
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.SystemColors.Control
        Me.Picture1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Picture1.Controls.Add(Me.tcgrid)
        Me.Picture1.Controls.Add(Me.Picture2)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(875, 170)
        Me.Picture1.TabIndex = 2
        Me.Picture1.TabStop = True
        Me.Picture1.Visible = False
        '
        'tcgrid
        '
        Me.tcgrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tcgrid.Location = New System.Drawing.Point(0, 0)
        Me.tcgrid.Name = "tcgrid"
        Me.tcgrid.SelectedIndex = 0
        Me.tcgrid.ShowToolTips = True
        Me.tcgrid.Size = New System.Drawing.Size(873, 168)
        Me.tcgrid.TabIndex = 34
        '
        'Picture2
        '
        Me.Picture2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Picture2.BackColor = System.Drawing.SystemColors.Control
        Me.Picture2.Controls.Add(Me.comrunnew)
        Me.Picture2.Controls.Add(Me.comabort)
        Me.Picture2.Controls.Add(Me.comret)
        Me.Picture2.Controls.Add(Me.Label2)
        Me.Picture2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture2.Location = New System.Drawing.Point(2, 123)
        Me.Picture2.Name = "Picture2"
        Me.Picture2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture2.Size = New System.Drawing.Size(845, 46)
        Me.Picture2.TabIndex = 5
        Me.Picture2.TabStop = True
        '
        'comrunnew
        '
        Me.comrunnew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comrunnew.BackColor = System.Drawing.SystemColors.Control
        Me.comrunnew.Cursor = System.Windows.Forms.Cursors.Default
        Me.comrunnew.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comrunnew.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comrunnew.Location = New System.Drawing.Point(5, 6)
        Me.comrunnew.Name = "comrunnew"
        Me.comrunnew.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comrunnew.Size = New System.Drawing.Size(89, 33)
        Me.comrunnew.TabIndex = 41
        Me.comrunnew.Text = "Run"
        Me.comrunnew.UseVisualStyleBackColor = True
        '
        'comabort
        '
        Me.comabort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comabort.BackColor = System.Drawing.SystemColors.Control
        Me.comabort.Cursor = System.Windows.Forms.Cursors.Default
        Me.comabort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.comabort.Enabled = False
        Me.comabort.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comabort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comabort.Location = New System.Drawing.Point(122, 6)
        Me.comabort.Name = "comabort"
        Me.comabort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comabort.Size = New System.Drawing.Size(89, 33)
        Me.comabort.TabIndex = 34
        Me.comabort.Text = "Abort"
        Me.comabort.UseVisualStyleBackColor = True
        '
        'comret
        '
        Me.comret.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.comret.BackColor = System.Drawing.SystemColors.Control
        Me.comret.Cursor = System.Windows.Forms.Cursors.Default
        Me.comret.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.comret.ForeColor = System.Drawing.SystemColors.ControlText
        Me.comret.Location = New System.Drawing.Point(252, 6)
        Me.comret.Name = "comret"
        Me.comret.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.comret.Size = New System.Drawing.Size(89, 33)
        Me.comret.TabIndex = 7
        Me.comret.Text = "Ret"
        Me.comret.UseVisualStyleBackColor = True
        Me.comret.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(422, 248)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(313, 21)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "(double-click to add column to SQL)"
        '
        'ConGrid
        '
        Me.ConGrid.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menshowrow, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.mennewrow, Me.ToolStripSeparator3, Me.conXglAll, Me.conXgCol, Me.conXgRow, Me.ToolStripMenuItem10, Me.ToolStripSeparator18, Me.menhidecol, Me.menunhidecol, Me.ToolStripSeparator4, Me.menrownum, Me.mengby, Me.ToolStripSeparator8, Me.conXgCell, Me.CopyCellValueToSQLToolStripMenuItem, Me.CopyColumnNameToSQLToolStripMenuItem, Me.ToolStripSeparator5, Me.mencopygrid, Me.mentotals, Me.ToolStripSeparator6, Me.menref, Me.menrevert, Me.ToolStripSeparator13, Me.menrename, Me.ToolStripSeparator12, Me.PrintToolStripMenuItem})
        Me.ConGrid.Name = "ConRel"
        Me.ConGrid.Size = New System.Drawing.Size(259, 536)
        '
        'menshowrow
        '
        Me.menshowrow.Name = "menshowrow"
        Me.menshowrow.Size = New System.Drawing.Size(258, 22)
        Me.menshowrow.Text = "&Show Row Detail"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(258, 22)
        Me.ToolStripMenuItem4.Text = "&Update Row"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(258, 22)
        Me.ToolStripMenuItem5.Text = "&Delete Row"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(258, 22)
        Me.ToolStripMenuItem6.Text = "Insert &another row just like this one"
        '
        'mennewrow
        '
        Me.mennewrow.Name = "mennewrow"
        Me.mennewrow.Size = New System.Drawing.Size(258, 22)
        Me.mennewrow.Text = "Insert &new row"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(255, 6)
        '
        'conXglAll
        '
        Me.conXglAll.Name = "conXglAll"
        Me.conXglAll.Size = New System.Drawing.Size(258, 22)
        Me.conXglAll.Text = "Select All"
        '
        'conXgCol
        '
        Me.conXgCol.Name = "conXgCol"
        Me.conXgCol.Size = New System.Drawing.Size(258, 22)
        Me.conXgCol.Text = "Select Column"
        '
        'conXgRow
        '
        Me.conXgRow.Name = "conXgRow"
        Me.conXgRow.Size = New System.Drawing.Size(258, 22)
        Me.conXgRow.Text = "Select Row"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(258, 22)
        Me.ToolStripMenuItem10.Text = "&View"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(255, 6)
        '
        'menhidecol
        '
        Me.menhidecol.Name = "menhidecol"
        Me.menhidecol.Size = New System.Drawing.Size(258, 22)
        Me.menhidecol.Text = "Hide Column"
        '
        'menunhidecol
        '
        Me.menunhidecol.Name = "menunhidecol"
        Me.menunhidecol.Size = New System.Drawing.Size(258, 22)
        Me.menunhidecol.Text = "UnHide all Columns"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(255, 6)
        '
        'menrownum
        '
        Me.menrownum.Name = "menrownum"
        Me.menrownum.Size = New System.Drawing.Size(258, 22)
        Me.menrownum.Text = "Show Row Numbers"
        '
        'mengby
        '
        Me.mengby.Name = "mengby"
        Me.mengby.Size = New System.Drawing.Size(258, 22)
        Me.mengby.Text = "Show Group-By Box"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(255, 6)
        '
        'conXgCell
        '
        Me.conXgCell.Name = "conXgCell"
        Me.conXgCell.Size = New System.Drawing.Size(258, 22)
        Me.conXgCell.Text = "Copy cell"
        '
        'CopyCellValueToSQLToolStripMenuItem
        '
        Me.CopyCellValueToSQLToolStripMenuItem.Name = "CopyCellValueToSQLToolStripMenuItem"
        Me.CopyCellValueToSQLToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.CopyCellValueToSQLToolStripMenuItem.Text = "Copy cell value to SQL"
        '
        'CopyColumnNameToSQLToolStripMenuItem
        '
        Me.CopyColumnNameToSQLToolStripMenuItem.Name = "CopyColumnNameToSQLToolStripMenuItem"
        Me.CopyColumnNameToSQLToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.CopyColumnNameToSQLToolStripMenuItem.Text = "Copy column name to SQL"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(255, 6)
        '
        'mencopygrid
        '
        Me.mencopygrid.Name = "mencopygrid"
        Me.mencopygrid.Size = New System.Drawing.Size(258, 22)
        Me.mencopygrid.Text = "Copy to Data Display window"
        '
        'mentotals
        '
        Me.mentotals.Name = "mentotals"
        Me.mentotals.Size = New System.Drawing.Size(258, 22)
        Me.mentotals.Text = "Show Totals"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(255, 6)
        '
        'menref
        '
        Me.menref.Name = "menref"
        Me.menref.Size = New System.Drawing.Size(258, 22)
        Me.menref.Text = "Refresh Grid"
        '
        'menrevert
        '
        Me.menrevert.Name = "menrevert"
        Me.menrevert.Size = New System.Drawing.Size(258, 22)
        Me.menrevert.Text = "Revert to this SQL"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(255, 6)
        '
        'menrename
        '
        Me.menrename.Name = "menrename"
        Me.menrename.Size = New System.Drawing.Size(258, 22)
        Me.menrename.Text = "Rename Tab"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(255, 6)
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(258, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'ts
        '
        Me.ts.ContextMenuStrip = Me.mentc
        Me.ts.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ts.Location = New System.Drawing.Point(0, 0)
        Me.ts.Name = "ts"
        Me.ts.Size = New System.Drawing.Size(891, 25)
        Me.ts.TabIndex = 39
        Me.ts.Text = "ts"
        '
        'tsed
        '
        Me.tsed.ContextMenuStrip = Me.mentc
        Me.tsed.GripMargin = New System.Windows.Forms.Padding(0)
        Me.tsed.Location = New System.Drawing.Point(0, 25)
        Me.tsed.Name = "tsed"
        Me.tsed.Size = New System.Drawing.Size(891, 25)
        Me.tsed.TabIndex = 40
        Me.tsed.Text = "tsed"
        '
        '_mencol_1
        '
        Me._mencol_1.Name = "_mencol_1"
        Me._mencol_1.Size = New System.Drawing.Size(103, 22)
        Me._mencol_1.Text = "x1"
        '
        '_mencol_2
        '
        Me._mencol_2.Name = "_mencol_2"
        Me._mencol_2.Size = New System.Drawing.Size(103, 22)
        Me._mencol_2.Text = "x2"
        '
        '_mencol_3
        '
        Me._mencol_3.Name = "_mencol_3"
        Me._mencol_3.Size = New System.Drawing.Size(103, 22)
        Me._mencol_3.Text = "x3"
        '
        '_mencol_4
        '
        Me._mencol_4.Name = "_mencol_4"
        Me._mencol_4.Size = New System.Drawing.Size(103, 22)
        Me._mencol_4.Text = "x4"
        '
        '_mencol_5
        '
        Me._mencol_5.Name = "_mencol_5"
        Me._mencol_5.Size = New System.Drawing.Size(103, 22)
        Me._mencol_5.Text = "x5"
        '
        '_mencol_6
        '
        Me._mencol_6.Name = "_mencol_6"
        Me._mencol_6.Size = New System.Drawing.Size(103, 22)
        Me._mencol_6.Text = "x6"
        '
        '_mencol_7
        '
        Me._mencol_7.Name = "_mencol_7"
        Me._mencol_7.Size = New System.Drawing.Size(103, 22)
        Me._mencol_7.Text = "x7"
        '
        '_mencol_8
        '
        Me._mencol_8.Name = "_mencol_8"
        Me._mencol_8.Size = New System.Drawing.Size(103, 22)
        Me._mencol_8.Text = "x8"
        '
        '_mencol_9
        '
        Me._mencol_9.Name = "_mencol_9"
        Me._mencol_9.Size = New System.Drawing.Size(103, 22)
        Me._mencol_9.Text = "x9"
        '
        '_mencol_10
        '
        Me._mencol_10.Name = "_mencol_10"
        Me._mencol_10.Size = New System.Drawing.Size(103, 22)
        Me._mencol_10.Text = "x10"
        '
        'mencol
        '
        Me.mencol.Name = "ContextMenuStrip1"
        Me.mencol.Size = New System.Drawing.Size(61, 4)
        '
        'cmlstcol
        '
        Me.cmlstcol.Name = "ContextMenuStrip1"
        Me.cmlstcol.Size = New System.Drawing.Size(61, 4)
        '
        'cmtabs
        '
        Me.cmtabs.Name = "cmtabs"
        Me.cmtabs.Size = New System.Drawing.Size(61, 4)
        '
        'statcol1
        '
        Me.statcol1.AutoSize = False
        Me.statcol1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.statcol1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statcol1.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.statcol1.Margin = New System.Windows.Forms.Padding(0)
        Me.statcol1.Name = "statcol1"
        Me.statcol1.Size = New System.Drawing.Size(134, 22)
        Me.statcol1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statcol2
        '
        Me.statcol2.AutoSize = False
        Me.statcol2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.statcol2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statcol2.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.statcol2.Margin = New System.Windows.Forms.Padding(0)
        Me.statcol2.Name = "statcol2"
        Me.statcol2.Size = New System.Drawing.Size(121, 22)
        Me.statcol2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statcol3
        '
        Me.statcol3.AutoSize = False
        Me.statcol3.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.statcol3.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statcol3.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.statcol3.Margin = New System.Windows.Forms.Padding(0)
        Me.statcol3.Name = "statcol3"
        Me.statcol3.Size = New System.Drawing.Size(617, 22)
        Me.statcol3.Spring = True
        Me.statcol3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'statcol
        '
        Me.statcol.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.statcol.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statcol1, Me.statcol2, Me.statcol3, Me.statcol4, Me.stattran})
        Me.statcol.Location = New System.Drawing.Point(0, 479)
        Me.statcol.Name = "statcol"
        Me.statcol.Size = New System.Drawing.Size(891, 22)
        Me.statcol.TabIndex = 2
        '
        'statcol4
        '
        Me.statcol4.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statcol4.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.statcol4.Name = "statcol4"
        Me.statcol4.Size = New System.Drawing.Size(4, 17)
        '
        'stattran
        '
        Me.stattran.BackColor = System.Drawing.Color.Red
        Me.stattran.ForeColor = System.Drawing.Color.White
        Me.stattran.Name = "stattran"
        Me.stattran.Size = New System.Drawing.Size(101, 15)
        Me.stattran.Text = "Transaction Mode"
        '
        'conselMultRel
        '
        Me.conselMultRel.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.menhidecolsm, Me.ToolStripSeparator2, Me.ToolStripMenuItem8, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripSeparator10, Me.ToolStripMenuItem9})
        Me.conselMultRel.Name = "conselmult"
        Me.conselMultRel.Size = New System.Drawing.Size(223, 170)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(222, 22)
        Me.ToolStripMenuItem1.Text = "Select Columns"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(222, 22)
        Me.ToolStripMenuItem2.Text = "Select Rows"
        '
        'menhidecolsm
        '
        Me.menhidecolsm.Name = "menhidecolsm"
        Me.menhidecolsm.Size = New System.Drawing.Size(222, 22)
        Me.menhidecolsm.Text = "Hide Columns"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(219, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(222, 22)
        Me.ToolStripMenuItem8.Text = "Copy Cells"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(222, 22)
        Me.ToolStripMenuItem11.Text = "Copy cell values to SQL"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(222, 22)
        Me.ToolStripMenuItem12.Text = "Copy column names to SQL"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(219, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(222, 22)
        Me.ToolStripMenuItem9.Text = "Sum Cells"
        '
        'dbasql
        '
        Me.AcceptButton = Me.comrunnew
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CancelButton = Me.comabort
        Me.ClientSize = New System.Drawing.Size(891, 501)
        Me.Controls.Add(Me.tsed)
        Me.Controls.Add(Me.ts)
        Me.Controls.Add(Me.sc1)
        Me.Controls.Add(Me.statsql_s)
        Me.Controls.Add(Me.statcol)
        Me.Controls.Add(Me.MainMenu1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Location = New System.Drawing.Point(115, 50)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "dbasql"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.WindowsDefaultBounds
        Me.Tag = "g"
        Me.Text = "Run SQL"
        Me.mentc.ResumeLayout(False)
        Me.statsql_s.ResumeLayout(False)
        Me.statsql_s.PerformLayout()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.sc1.Panel1.ResumeLayout(False)
        Me.sc1.Panel2.ResumeLayout(False)
        CType(Me.sc1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc1.ResumeLayout(False)
        Me.sc2.Panel1.ResumeLayout(False)
        Me.sc2.Panel2.ResumeLayout(False)
        CType(Me.sc2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.sc2.ResumeLayout(False)
        Me.pnlsql.ResumeLayout(False)
        CType(Me.ec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnllst.ResumeLayout(False)
        Me.ss.ResumeLayout(False)
        Me._ss_TabPage0.ResumeLayout(False)
        Me.pansql.ResumeLayout(False)
        Me.conkey.ResumeLayout(False)
        Me._ss_TabPage1.ResumeLayout(False)
        Me._ss_TabPage1.PerformLayout()
        Me.pancol.ResumeLayout(False)
        Me.pictcols.ResumeLayout(False)
        Me.pictcols.PerformLayout()
        Me._ss_TabPage2.ResumeLayout(False)
        Me.panops.ResumeLayout(False)
        Me._ss_TabPage3.ResumeLayout(False)
        Me.panvals.ResumeLayout(False)
        Me.pictvals.ResumeLayout(False)
        Me.pictvals.PerformLayout()
        Me.Picture1.ResumeLayout(False)
        Me.Picture2.ResumeLayout(False)
        Me.ConGrid.ResumeLayout(False)
        Me.statcol.ResumeLayout(False)
        Me.statcol.PerformLayout()
        Me.conselMultRel.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
