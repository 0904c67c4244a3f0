' Declares the field half of a designer-marked partial Windows Forms class and contains no
' methods. The fields are dialog and tooltip components, toolbar and menu items declared
' WithEvents, and many strings, flags, tree nodes, grid cells and configuration objects. Every
' field is per-instance state that the form's members share. Because the class is Friend, its
' Public fields can be reached only from code in the same assembly.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class dbatab
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These dialogs and the tooltip are Public fields, not properties, so any code in the assembly
    ''' can read or replace them directly. Nothing here creates them, so each stays Nothing until it
    ''' is assigned.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public dlgFont As System.Windows.Forms.FontDialog
    Public dlgColor As System.Windows.Forms.ColorDialog
    Public dlgPrint As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' WithEvents lets this class's procedures handle these items' events through Handles clauses.
    ''' Assigning a new object to the field detaches those handlers from the old object and attaches
    ''' them to the new one.
    ''' </summary>
    Friend WithEvents menfontd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' The fields from here on are plain state rather than WithEvents members. String, object and
    ''' TreeNode fields start as Nothing, Boolean fields start as False, and numeric fields start at
    ''' zero.
    ''' </summary>
    Private gridclicked As String
    Public db As AQTDatabase
    Public db_group As AQTDBGroup
    Private detail1_id As String
    Private detail2 As String
    Private detail3 As String
    Private detail2_id As String
    Public detail1 As String
    Private gotfocus_Renamed As Boolean
    Public switchdb As String
    Public selectednode As System.Windows.Forms.TreeNode
    Private selectedobjtype_node As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Short is 16-bit, so assigning a value outside -32768 to 32767 raises an overflow exception
    ''' when integer overflow checking is on, which is the Visual Basic default.
    ''' </summary>
    Public datamaxcol As Short
    Private current_objtype As String
    Private search_string As String
    Public sbutt As System.Windows.Forms.ToolStripButton
    Public button_id As String
    Private disp_tabcont As Boolean
    Private menu2_tabtype As Boolean
    Private blnDbatab_load As Boolean
    Private do_not_do_filter As Boolean
    Private has_tb2_items As Boolean
    Private show_adm As Boolean
    Private showpref As Boolean
    Private flexdata_queryno As Short
    Private doing_rowcolchange As Boolean
    Private txtfilter_hasfocus As Boolean
    Private changing_filter As Boolean
    Private changing_filterS As Boolean
    Public fav_displayed As Boolean
    Private fav_rebuild As Boolean
    Private explorer_displayed As Boolean
    Private objsearch_displayed As Boolean
    Private middle_grid_has_schema_name As Boolean
    Private xgtab_display As Short
    Private old_xgtab_display As Short
    Public middle_grid_display_type As Short
    Private query_displayed As Boolean
    Private loading_grid As Boolean
    Private xgtab_cell As Xceed.Grid.Cell
    Private xgdata_cell As Xceed.Grid.Cell
    Private tv_objtype As String
    Private tv_refreshing As Boolean
    Private tv_reloading As Boolean
    ''' <summary>
    ''' These configuration objects are Nothing until assigned. Code that reads their members before
    ''' then raises a NullReferenceException.
    ''' </summary>
    Public ObjTree As AQTCfgObjTree
    Public ObjList As AQTCfgObjList
    Public ObjListEntry As AQTCfgObjListEntry
    Private ObjDetail As AQTCfjObjDetail
    Private ObjDetailR As AQTCfjObjDetail
    Private ObjDetailEntry As AQTCfgObjDetailEntry
    Private xgtab_objtype As String
    Private xgdata_objtype As String
    Private menu2_otype As String
    Public Tname As String
    Public creator As String
    Public fullname As String
    Public tname_id As String
    Public creator_id As String
    Public tname_id2 As String
    Private cmbtab_Visible As Boolean
    Private selected_node As System.Windows.Forms.TreeNode
    Private toollist As String
    Private default_toollist As String
    Private toolbar_id As String
    Private showcaption As Short
    Private toollist_admin As String
    Private default_toollist_admin As String
    Private toolbar_id_admin As String
    Private showcaption_admin As Short
    Private dropdown_style_admin As Short
    Private toollist_exp As String
    Private toolbar_id_exp As String
    Private donotgetdata As Boolean
    Private xgtab_gridsel As GridSelection
    Private xgdata_gridsel As GridSelection
    Private tsexp_has_items As Boolean
    Private abortbutton As System.Windows.Forms.ToolStripButton
    Private pausebutton As System.Windows.Forms.ToolStripButton
    Private selected_chart As Xceed.Chart.ChartControl
    Private xcchart_showing_system_chart As Boolean
    Private Chart_not_found As String
    Private prevnode_tv As System.Windows.Forms.TreeNode
    Private prevnode_tvfav As System.Windows.Forms.TreeNode
    Private prevnode_tvquery As System.Windows.Forms.TreeNode
    ''' <summary>
    ''' Starts as Nothing, and displayrowheight starts at zero, until code assigns them.
    ''' </summary>
    Private displayfont As System.Drawing.Font
    Private displayrowheight As Integer
End Class
