' Declares the controls and private state of the Windows Forms form dbadatacomp, which pairs many
' of its inputs by a _0/_1 or 0/1 suffix: two table text boxes, two Xceed column grids, two order
' text boxes and two sets of grid-selection fields. Every control field is declared WithEvents, so
' methods of the class can attach to its events with Handles clauses. Partial lets this
' declaration combine with other declarations of dbadatacomp into one class, and all of them share
' the fields declared here. Option Strict Off permits late binding and implicit narrowing
' conversions, while Option Explicit On still requires each variable to be declared.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports Xceed.Grid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class dbadatacomp
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' ToolTip1 is Public while the other controls are Friend, but the class itself is Friend, so
    ''' in practice neither can be reached from outside the assembly.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents x As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mengprint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mensellall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mennonmatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mened As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menoptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menht As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menviewdata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xx As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' _s_1 through _s_10 are ten separate menu-item fields rather than elements of an array, so
    ''' the number in each name gives no indexed access; each item must be referenced or handled by
    ''' its own name.
    ''' </summary>
    Friend WithEvents _s_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _s_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _s_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _s_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _s_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _s_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _s_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _s_8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _s_9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _s_10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents vd As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mencust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menvas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mengrid As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' MainMenu1 is a MenuStrip and ContextMenuStrip1 a ContextMenuStrip; both can host the
    ''' ToolStripMenuItem fields declared above, and these declarations alone do not fix which strip
    ''' holds which item.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents frmcol As System.Windows.Forms.Panel
    ''' <summary>
    ''' The trailing _0 and _1 on these buttons mark the two sides of a pair; declaring _comref_1
    ''' before _comref_0 has no effect on behavior.
    ''' </summary>
    Friend WithEvents _cominsert_0 As System.Windows.Forms.Button
    Friend WithEvents _cominsert_1 As System.Windows.Forms.Button
    Friend WithEvents _comref_1 As System.Windows.Forms.Button
    Friend WithEvents frmcol2 As System.Windows.Forms.Panel
    Friend WithEvents _comref_0 As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents comviews As System.Windows.Forms.Button
    ''' <summary>
    ''' Side 0 has both a table box and a query box, while side 1 declares only a table box, so code
    ''' that treats the sides alike must account for that difference.
    ''' </summary>
    Friend WithEvents _txttable_0 As System.Windows.Forms.TextBox
    Friend WithEvents _txtquery_0 As System.Windows.Forms.TextBox
    Friend WithEvents _txttable_1 As System.Windows.Forms.TextBox
    Friend WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents fpdiff As System.Windows.Forms.GroupBox
    Friend WithEvents fptwo As System.Windows.Forms.GroupBox
    Friend WithEvents chktwopass As System.Windows.Forms.CheckBox
    Friend WithEvents chkgendiff As System.Windows.Forms.CheckBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txttwopassd As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents comdiffview As System.Windows.Forms.Button
    Friend WithEvents comdiffsel As System.Windows.Forms.Button
    Friend WithEvents txtdifffile As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chktstamp As System.Windows.Forms.CheckBox
    Friend WithEvents txtorder0 As System.Windows.Forms.TextBox
    Friend WithEvents txtorder1 As System.Windows.Forms.TextBox
    Friend WithEvents comhideg As System.Windows.Forms.Button
    Friend WithEvents comshowg As System.Windows.Forms.Button
    Friend WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblmsg As System.Windows.Forms.Label
    Friend WithEvents gpbomask As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tsmenuPrintRight As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencopy2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtnc As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents chk2parm As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' xgcols0 and xgcols1 are Xceed GridControl instances; together with the four ColumnManagerRow
    ''' fields and the two DataRow fields drt1 and drt2, they come from the Xceed.Grid import rather
    ''' than System.Windows.Forms.
    ''' </summary>
    Friend WithEvents xgcols1 As Xceed.Grid.GridControl
    Friend WithEvents drt2 As Xceed.Grid.DataRow
    Friend WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents xgcols0 As Xceed.Grid.GridControl
    Friend WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents ColumnManagerRow4 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents ColumnManagerRow3 As Xceed.Grid.ColumnManagerRow
    Friend WithEvents drt1 As Xceed.Grid.DataRow
    Friend WithEvents tpscript As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkgeninsert As System.Windows.Forms.CheckBox
    Friend WithEvents chkgenupddelinsert As System.Windows.Forms.CheckBox
    Friend WithEvents chkgenupd As System.Windows.Forms.CheckBox
    Friend WithEvents chkgendel As System.Windows.Forms.CheckBox
    Friend WithEvents fpsec As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The three view buttons and three gensep text boxes are numbered 0 to 2, and each button
    ''' pairs with the text box that has the same number.
    ''' </summary>
    Friend WithEvents comsepview_2 As System.Windows.Forms.Button
    Friend WithEvents comsepview_1 As System.Windows.Forms.Button
    Friend WithEvents comsepview_0 As System.Windows.Forms.Button
    Friend WithEvents txtgensep_2 As System.Windows.Forms.TextBox
    Friend WithEvents txtgensep_1 As System.Windows.Forms.TextBox
    Friend WithEvents txtgensep_0 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents chksep As System.Windows.Forms.CheckBox
    Friend WithEvents lblresync As System.Windows.Forms.Label
    Friend WithEvents cmbshowscript As System.Windows.Forms.ComboBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents menv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menshowD As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menshowA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mendet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mendet2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menexcel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbexcel As System.Windows.Forms.GroupBox
    Friend WithEvents txtxlsheet As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btnxlselfile As System.Windows.Forms.Button
    Friend WithEvents txtxlfile As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents chkxlwrite As System.Windows.Forms.CheckBox
    Friend WithEvents chkxldiff As System.Windows.Forms.CheckBox
    Friend WithEvents cmbxlformat As System.Windows.Forms.ComboBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents comxlview As System.Windows.Forms.Button
    Friend WithEvents chkseponly As System.Windows.Forms.CheckBox
    Friend WithEvents chk72 As System.Windows.Forms.CheckBox
    Friend WithEvents pnlcomp As System.Windows.Forms.Panel
    Friend WithEvents pnlcompto As System.Windows.Forms.Panel
#End Region 
    ''' <summary>
    ''' db1 and tname1 are Public, so other code in the assembly can set them on a form instance;
    ''' until something assigns them, db1 is Nothing and tname1 is Nothing rather than an empty
    ''' string.
    ''' </summary>
    Public db1 As AQTDatabase
    Public tname1 As String
    ''' <summary>
    ''' Dim at class level makes this field and those below Private; gen_sql_flag starts at 0 as a
    ''' Short.
    ''' </summary>
    Dim gen_sql_flag As Short
    Dim xgtext As String
    ''' <summary>
    ''' In VB.NET the As clause applies to every name in the list, so old_lobfileseq, lobfileseq1
    ''' and lobfileseq2 are all Short and all start at 0, with a maximum of 32767 before overflow.
    ''' </summary>
    Dim old_lobfileseq, lobfileseq1, lobfileseq2 As Short
    ''' <summary>
    ''' These Boolean fields all start as False, so any state they guard begins switched off until
    ''' code sets them.
    ''' </summary>
    Dim doingclick As Boolean
    Dim setting_up As Boolean
    ''' <summary>
    ''' gridwithfocus is an Integer that starts at 0, so 0 is its value before any code assigns it.
    ''' </summary>
    Dim gridwithfocus As Integer
    Dim running_compare As Boolean
    ''' <summary>
    ''' As with the Short fields, both names on each of these lines are GridSelection, giving four
    ''' separate fields, two for the column grids and two more for the xg pair; each is Nothing
    ''' until assigned.
    ''' </summary>
    Dim gridsel_xgcols0, gridsel_xgcols1 As GridSelection
    Dim gridsel_xg0, gridsel_xg1 As GridSelection
    ''' <summary>
    ''' disable_scroll starts as False like the other private flags.
    ''' </summary>
    Dim disable_scroll As Boolean
End Class
