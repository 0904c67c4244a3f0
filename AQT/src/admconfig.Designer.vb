<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class admconfig
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents menfile As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menedit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mensaveas As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menreload As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents tabmain As System.Windows.Forms.TabControl
    Public WithEvents tpact As System.Windows.Forms.TabPage
    Public WithEvents tpquery As System.Windows.Forms.TabPage
    Public WithEvents tpsquery As System.Windows.Forms.TabPage
    Public WithEvents tpddl As System.Windows.Forms.TabPage
    Public WithEvents tabdetail As System.Windows.Forms.TabControl
    Public WithEvents tpparm As System.Windows.Forms.TabPage
    Public WithEvents tpcols As System.Windows.Forms.TabPage
    Public WithEvents tpinfo As System.Windows.Forms.TabPage
    Public WithEvents tpqueries As System.Windows.Forms.TabPage
    Public WithEvents tpsql As System.Windows.Forms.TabPage
    Public WithEvents tpsect As System.Windows.Forms.TabPage
    Public WithEvents tpsub As System.Windows.Forms.TabPage
    Public WithEvents tprel As System.Windows.Forms.TabPage
    Public WithEvents tpmon As System.Windows.Forms.TabPage
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip
        Me.menfile = New System.Windows.Forms.ToolStripMenuItem
        Me.mengen = New System.Windows.Forms.ToolStripMenuItem
        Me.mensaveas = New System.Windows.Forms.ToolStripMenuItem
        Me.menreload = New System.Windows.Forms.ToolStripMenuItem
        Me.menexit = New System.Windows.Forms.ToolStripMenuItem
        Me.menedit = New System.Windows.Forms.ToolStripMenuItem
        Me.mencopy = New System.Windows.Forms.ToolStripMenuItem
        Me.statmsg = New System.Windows.Forms.StatusStrip
        Me.tsl = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.comadd = New System.Windows.Forms.Button
        Me.comdel = New System.Windows.Forms.Button
        Me.comup = New System.Windows.Forms.Button
        Me.comdown = New System.Windows.Forms.Button
        Me.dlgSave = New System.Windows.Forms.SaveFileDialog
        Me.tabmain = New System.Windows.Forms.TabControl
        Me.tpact = New System.Windows.Forms.TabPage
        Me.tpquery = New System.Windows.Forms.TabPage
        Me.tpsquery = New System.Windows.Forms.TabPage
        Me.tpddl = New System.Windows.Forms.TabPage
        Me.cmbotype = New System.Windows.Forms.ComboBox
        Me.tabdetail = New System.Windows.Forms.TabControl
        Me.tpparm = New System.Windows.Forms.TabPage
        Me.tpcols = New System.Windows.Forms.TabPage
        Me.tpinfo = New System.Windows.Forms.TabPage
        Me.tpqueries = New System.Windows.Forms.TabPage
        Me.tpsql = New System.Windows.Forms.TabPage
        Me.tpsect = New System.Windows.Forms.TabPage
        Me.tpsub = New System.Windows.Forms.TabPage
        Me.tprel = New System.Windows.Forms.TabPage
        Me.tpmon = New System.Windows.Forms.TabPage
        Me.txtquery = New System.Windows.Forms.TextBox
        Me.txtsquery = New System.Windows.Forms.TextBox
        Me.txtddl = New System.Windows.Forms.TextBox
        Me.xgact = New Xceed.Grid.GridControl
        Me.xgact_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow1 = New Xceed.Grid.ColumnManagerRow
        Me.xginfo = New Xceed.Grid.GridControl
        Me.xginfo_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow2 = New Xceed.Grid.ColumnManagerRow
        Me.xgquery = New Xceed.Grid.GridControl
        Me.xgquery_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow3 = New Xceed.Grid.ColumnManagerRow
        Me.xgsquery = New Xceed.Grid.GridControl
        Me.xgsquery_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow4 = New Xceed.Grid.ColumnManagerRow
        Me.xgddl = New Xceed.Grid.GridControl
        Me.xgddl_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow5 = New Xceed.Grid.ColumnManagerRow
        Me.xgparm = New Xceed.Grid.GridControl
        Me.dataRowTemplate1 = New Xceed.Grid.DataRow
        Me.ColumnManagerRow6 = New Xceed.Grid.ColumnManagerRow
        Me.xgmon = New Xceed.Grid.GridControl
        Me.xgmon_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow7 = New Xceed.Grid.ColumnManagerRow
        Me.xgcols = New Xceed.Grid.GridControl
        Me.xgcols_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow8 = New Xceed.Grid.ColumnManagerRow
        Me.xgqueries = New Xceed.Grid.GridControl
        Me.xgqueries_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow9 = New Xceed.Grid.ColumnManagerRow
        Me.xgsql = New Xceed.Grid.GridControl
        Me.xgsql_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow10 = New Xceed.Grid.ColumnManagerRow
        Me.xgsect = New Xceed.Grid.GridControl
        Me.xgsect_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow11 = New Xceed.Grid.ColumnManagerRow
        Me.xgsub = New Xceed.Grid.GridControl
        Me.xgsub_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow12 = New Xceed.Grid.ColumnManagerRow
        Me.xgrel = New Xceed.Grid.GridControl
        Me.xgrel_drt = New Xceed.Grid.DataRow
        Me.ColumnManagerRow13 = New Xceed.Grid.ColumnManagerRow
        Me.MainMenu1.SuspendLayout()
        Me.statmsg.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tabmain.SuspendLayout()
        Me.tabdetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.menfile, Me.menedit})
        Me.MainMenu1.Name = "MainMenu1"
        '
        'menfile
        '
        Me.menfile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mengen, Me.mensaveas, Me.menreload, Me.menexit})
        Me.menfile.Name = "menfile"
        Me.menfile.Text = "&File"
        '
        'menedit
        '
        Me.menedit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mencopy})
        Me.menedit.Name = "menedit"
        Me.menedit.Text = "&Edit"
        '
        'mengen
        '
        Me.mengen.Name = "mengen"
        Me.mengen.Text = "&Save"
        '
        'mensaveas
        '
        Me.mensaveas.Name = "mensaveas"
        Me.mensaveas.Text = "Save &As..."
        '
        'menreload
        '
        Me.menreload.Name = "menreload"
        Me.menreload.Text = "&Reload"
        '
        'menexit
        '
        Me.menexit.Name = "menexit"
        Me.menexit.Text = "E&xit"
        '
        'mencopy
        '
        Me.mencopy.Name = "mencopy"
        Me.mencopy.Text = "&Copy Parameters From Entry..."
        '
        'statmsg
        '
        Me.statmsg.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsl})
        Me.statmsg.Name = "statmsg"
        '
        'tsl
        '
        Me.tsl.Name = "tsl"
        Me.tsl.Spring = True
        Me.tsl.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.comadd)
        Me.Panel1.Controls.Add(Me.comdel)
        Me.Panel1.Controls.Add(Me.comup)
        Me.Panel1.Controls.Add(Me.comdown)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Enabled = False
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(984, 34)
        '
        'comadd
        '
        Me.comadd.Location = New System.Drawing.Point(6, 5)
        Me.comadd.Name = "comadd"
        Me.comadd.Size = New System.Drawing.Size(170, 24)
        Me.comadd.Text = "Add row"
        '
        'comdel
        '
        Me.comdel.Location = New System.Drawing.Point(182, 5)
        Me.comdel.Name = "comdel"
        Me.comdel.Size = New System.Drawing.Size(170, 24)
        Me.comdel.Text = "Delete row"
        '
        'comup
        '
        Me.comup.Location = New System.Drawing.Point(358, 5)
        Me.comup.Name = "comup"
        Me.comup.Size = New System.Drawing.Size(70, 24)
        Me.comup.Text = "Up"
        '
        'comdown
        '
        Me.comdown.Location = New System.Drawing.Point(434, 5)
        Me.comdown.Name = "comdown"
        Me.comdown.Size = New System.Drawing.Size(70, 24)
        Me.comdown.Text = "Down"
        '
        'tabmain
        '
        Me.tabmain.Controls.Add(Me.tpact)
        Me.tabmain.Controls.Add(Me.tpquery)
        Me.tabmain.Controls.Add(Me.tpsquery)
        Me.tabmain.Controls.Add(Me.tpddl)
        Me.tabmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabmain.Name = "tabmain"
        '
        'tpact
        '
        Me.tpact.Controls.Add(Me.tabdetail)
        Me.tpact.Controls.Add(Me.xgact)
        Me.tpact.Controls.Add(Me.cmbotype)
        Me.tpact.Name = "tpact"
        Me.tpact.Text = "Actions"
        '
        'cmbotype
        '
        Me.cmbotype.Dock = System.Windows.Forms.DockStyle.Top
        Me.cmbotype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbotype.Name = "cmbotype"
        '
        'tabdetail
        '
        Me.tabdetail.Controls.Add(Me.tpparm)
        Me.tabdetail.Controls.Add(Me.tpcols)
        Me.tabdetail.Controls.Add(Me.tpinfo)
        Me.tabdetail.Controls.Add(Me.tpqueries)
        Me.tabdetail.Controls.Add(Me.tpsql)
        Me.tabdetail.Controls.Add(Me.tpsect)
        Me.tabdetail.Controls.Add(Me.tpsub)
        Me.tabdetail.Controls.Add(Me.tprel)
        Me.tabdetail.Controls.Add(Me.tpmon)
        Me.tabdetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabdetail.Name = "tabdetail"
        '
        'tpparm
        '
        Me.tpparm.Controls.Add(Me.xgparm)
        Me.tpparm.Name = "tpparm"
        Me.tpparm.Text = "Parms"
        '
        'tpcols
        '
        Me.tpcols.Controls.Add(Me.xgcols)
        Me.tpcols.Name = "tpcols"
        Me.tpcols.Text = "Parms (Columns)"
        '
        'tpinfo
        '
        Me.tpinfo.Controls.Add(Me.xginfo)
        Me.tpinfo.Name = "tpinfo"
        Me.tpinfo.Text = "Info"
        '
        'tpqueries
        '
        Me.tpqueries.Controls.Add(Me.xgqueries)
        Me.tpqueries.Name = "tpqueries"
        Me.tpqueries.Text = "Queries"
        '
        'tpsql
        '
        Me.tpsql.Controls.Add(Me.xgsql)
        Me.tpsql.Name = "tpsql"
        Me.tpsql.Text = "SQL"
        '
        'tpsect
        '
        Me.tpsect.Controls.Add(Me.xgsect)
        Me.tpsect.Name = "tpsect"
        Me.tpsect.Text = "Sections"
        '
        'tpsub
        '
        Me.tpsub.Controls.Add(Me.xgsub)
        Me.tpsub.Name = "tpsub"
        Me.tpsub.Text = "SubObjects"
        '
        'tprel
        '
        Me.tprel.Controls.Add(Me.xgrel)
        Me.tprel.Name = "tprel"
        Me.tprel.Text = "Rels"
        '
        'tpmon
        '
        Me.tpmon.Controls.Add(Me.xgmon)
        Me.tpmon.Name = "tpmon"
        Me.tpmon.Text = "Monitor"
        '
        'tpquery
        '
        Me.tpquery.Controls.Add(Me.xgquery)
        Me.tpquery.Controls.Add(Me.txtquery)
        Me.tpquery.Name = "tpquery"
        Me.tpquery.Text = "Queries"
        '
        'txtquery
        '
        Me.txtquery.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtquery.Multiline = True
        Me.txtquery.Name = "txtquery"
        Me.txtquery.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtquery.Size = New System.Drawing.Size(976, 160)
        Me.txtquery.WordWrap = False
        '
        'tpsquery
        '
        Me.tpsquery.Controls.Add(Me.xgsquery)
        Me.tpsquery.Controls.Add(Me.txtsquery)
        Me.tpsquery.Name = "tpsquery"
        Me.tpsquery.Text = "SysQueries"
        '
        'txtsquery
        '
        Me.txtsquery.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtsquery.Multiline = True
        Me.txtsquery.Name = "txtsquery"
        Me.txtsquery.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtsquery.Size = New System.Drawing.Size(976, 160)
        Me.txtsquery.WordWrap = False
        '
        'tpddl
        '
        Me.tpddl.Controls.Add(Me.xgddl)
        Me.tpddl.Controls.Add(Me.txtddl)
        Me.tpddl.Name = "tpddl"
        Me.tpddl.Text = "DDL"
        '
        'txtddl
        '
        Me.txtddl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtddl.Multiline = True
        Me.txtddl.Name = "txtddl"
        Me.txtddl.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtddl.Size = New System.Drawing.Size(976, 160)
        Me.txtddl.WordWrap = False
        '
        'xgact
        '
        Me.xgact.DataRowTemplate = Me.xgact_drt
        Me.xgact.FixedHeaderRows.Add(Me.ColumnManagerRow1)
        Me.xgact.Dock = System.Windows.Forms.DockStyle.Top
        Me.xgact.Size = New System.Drawing.Size(976, 250)
        Me.xgact.Name = "xgact"
        '
        'xginfo
        '
        Me.xginfo.DataRowTemplate = Me.xginfo_drt
        Me.xginfo.FixedHeaderRows.Add(Me.ColumnManagerRow2)
        Me.xginfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xginfo.Name = "xginfo"
        '
        'xgquery
        '
        Me.xgquery.DataRowTemplate = Me.xgquery_drt
        Me.xgquery.FixedHeaderRows.Add(Me.ColumnManagerRow3)
        Me.xgquery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgquery.Name = "xgquery"
        '
        'xgsquery
        '
        Me.xgsquery.DataRowTemplate = Me.xgsquery_drt
        Me.xgsquery.FixedHeaderRows.Add(Me.ColumnManagerRow4)
        Me.xgsquery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgsquery.Name = "xgsquery"
        '
        'xgddl
        '
        Me.xgddl.DataRowTemplate = Me.xgddl_drt
        Me.xgddl.FixedHeaderRows.Add(Me.ColumnManagerRow5)
        Me.xgddl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgddl.Name = "xgddl"
        '
        'xgparm
        '
        Me.xgparm.DataRowTemplate = Me.dataRowTemplate1
        Me.xgparm.FixedHeaderRows.Add(Me.ColumnManagerRow6)
        Me.xgparm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgparm.Name = "xgparm"
        '
        'xgmon
        '
        Me.xgmon.DataRowTemplate = Me.xgmon_drt
        Me.xgmon.FixedHeaderRows.Add(Me.ColumnManagerRow7)
        Me.xgmon.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgmon.Name = "xgmon"
        '
        'xgcols
        '
        Me.xgcols.DataRowTemplate = Me.xgcols_drt
        Me.xgcols.FixedHeaderRows.Add(Me.ColumnManagerRow8)
        Me.xgcols.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgcols.Name = "xgcols"
        '
        'xgqueries
        '
        Me.xgqueries.DataRowTemplate = Me.xgqueries_drt
        Me.xgqueries.FixedHeaderRows.Add(Me.ColumnManagerRow9)
        Me.xgqueries.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgqueries.Name = "xgqueries"
        '
        'xgsql
        '
        Me.xgsql.DataRowTemplate = Me.xgsql_drt
        Me.xgsql.FixedHeaderRows.Add(Me.ColumnManagerRow10)
        Me.xgsql.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgsql.Name = "xgsql"
        '
        'xgsect
        '
        Me.xgsect.DataRowTemplate = Me.xgsect_drt
        Me.xgsect.FixedHeaderRows.Add(Me.ColumnManagerRow11)
        Me.xgsect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgsect.Name = "xgsect"
        '
        'xgsub
        '
        Me.xgsub.DataRowTemplate = Me.xgsub_drt
        Me.xgsub.FixedHeaderRows.Add(Me.ColumnManagerRow12)
        Me.xgsub.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgsub.Name = "xgsub"
        '
        'xgrel
        '
        Me.xgrel.DataRowTemplate = Me.xgrel_drt
        Me.xgrel.FixedHeaderRows.Add(Me.ColumnManagerRow13)
        Me.xgrel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.xgrel.Name = "xgrel"
        '
        'admconfig
        '
        Me.ClientSize = New System.Drawing.Size(984, 700)
        Me.Controls.Add(Me.tabmain)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.statmsg)
        Me.Controls.Add(Me.MainMenu1)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "admconfig"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administration Configuration"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.statmsg.ResumeLayout(False)
        Me.statmsg.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.tabdetail.ResumeLayout(False)
        Me.tabmain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
#End Region
End Class
