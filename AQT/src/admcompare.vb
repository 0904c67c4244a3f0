Option Strict Off
Option Explicit On
Imports Xceed.Grid
Imports Xceed.Editors
Imports Syncfusion.Windows.Forms.Edit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class admcompare
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' ToolTip1 and dlgSave are Public and declared without WithEvents, so their events cannot be
    ''' bound with Handles clauses and must be wired with AddHandler if needed.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    ''' <summary>
    ''' Because these controls are declared WithEvents, methods of this class can attach to their
    ''' events through Handles clauses.
    ''' </summary>
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents FramePlus1 As System.Windows.Forms.GroupBox
    Friend WithEvents comcomp As System.Windows.Forms.Button
    Friend WithEvents comabort As System.Windows.Forms.Button
    Friend WithEvents comclose As System.Windows.Forms.Button
    Friend WithEvents frame1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents FramePlus2 As System.Windows.Forms.GroupBox
    Friend WithEvents comfsel As System.Windows.Forms.Button
    Friend WithEvents comview As System.Windows.Forms.Button
    Friend WithEvents chkrptdiffs As System.Windows.Forms.CheckBox
    Friend WithEvents chkrptd As System.Windows.Forms.CheckBox
    Friend WithEvents chkrpts As System.Windows.Forms.CheckBox
    Friend WithEvents fprptGB As System.Windows.Forms.GroupBox
    Friend WithEvents chkcols As System.Windows.Forms.CheckBox
    Friend WithEvents chkcase As System.Windows.Forms.CheckBox
    Friend WithEvents FramePlus3 As System.Windows.Forms.GroupBox
    Friend WithEvents tbopts As System.Windows.Forms.TabPage
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbltit As System.Windows.Forms.Label
    Friend WithEvents tbresults As System.Windows.Forms.TabPage
    Friend WithEvents statmsg As System.Windows.Forms.StatusStrip
    Friend WithEvents menfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menprint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menht As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mendiff As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    ''' <summary>
    ''' fprpt is a CheckBox, separate from the fprptGB GroupBox declared above despite the similar
    ''' name.
    ''' </summary>
    Friend WithEvents fprpt As System.Windows.Forms.CheckBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menopen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menclose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menbatch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbresync As System.Windows.Forms.TabPage
    Friend WithEvents gb As System.Windows.Forms.GroupBox
    Friend WithEvents btnviewresync As System.Windows.Forms.Button
    Friend WithEvents btnselresync As System.Windows.Forms.Button
    Friend WithEvents txtresync As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents optresync3 As System.Windows.Forms.RadioButton
    Friend WithEvents optresync2 As System.Windows.Forms.RadioButton
    Friend WithEvents optresync1 As System.Windows.Forms.RadioButton
    Friend WithEvents gp2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkresyncD As System.Windows.Forms.CheckBox
    Friend WithEvents chkresyncC As System.Windows.Forms.CheckBox
    Friend WithEvents btnnone As System.Windows.Forms.Button
    Friend WithEvents btnall As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbresync As System.Windows.Forms.ComboBox
    Friend WithEvents lblchg As System.Windows.Forms.Label
    Friend WithEvents btngoto As System.Windows.Forms.Button
    Friend WithEvents btngotoR As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

	''' <summary>
	''' Dim at class level declares Private fields, so this and the fields below are visible only
	''' inside admcompare and its other partial parts. String fields hold Nothing until they are
	''' assigned.
	''' </summary>
	Dim objname As String
	Dim disp_objname As String
	Dim objname_plural As String
	
	''' <summary>
	''' In VB the number in the declaration is the upper bound, so this and each array below hold
	''' two elements, at indexes 0 and 1.
	''' </summary>
	Dim adm(1) As admobj
	
	Dim db(1) As AQTDatabase
	Dim dbg(1) As AQTDBGroup
	''' <summary>
	''' Short limits each entry to the range -32768 to 32767.
	''' </summary>
	Dim action_number(1) As Short
	Dim creator(1) As String
	Dim Tname(1) As String
	Dim creator_id(1) As String
	Dim tname_id(1) As String
	
	
	''' <summary>
	''' Boolean fields start as False until set.
	''' </summary>
	Dim schemamode As Boolean
	Dim dbname As String
	
	Dim has_schema As Boolean
	Dim old_dbg As AQTDBGroup
	Dim setting_up As Boolean
	Dim doing_compare As Boolean
	Dim report_file As String
	Dim gridselResults As GridSelection
	Dim gridselDetail As GridSelection
	Dim gridselSub As GridSelection
	
	Dim gridLoading As Boolean
	Dim xgresultsLoading As Boolean
	Dim objcomp As aqtobjcomp
	''' <summary>
	''' A VB Collection is indexed from 1, not 0, and holds Nothing until an instance is assigned.
	''' </summary>
	Dim compare_objects_list As Collection
	''' <summary>
	''' Declared without bounds, this array is Nothing until a ReDim or an assignment gives it
	''' elements, so reading it before that raises an error.
	''' </summary>
	Dim compare_obj() As admobj
	
	''' <summary>
	''' These two fields start as Nothing and hold no grid or selection until assigned.
	''' </summary>
	Dim selected_grid As Xceed.Grid.GridControl
	Dim selected_gridsel As GridSelection
	
#Region "Compare Defaults and AutoSave filename"
	Dim DefaultFilename As String 'default filename
	''' <summary>
	''' As a Private Const, this key is fixed when compiled and cannot be reassigned at run time.
	''' </summary>
	Private Const COMPAUTOSAVE As String = "ObjCompAutoSaveOpen" 'Autosave filename key
#End Region
End Class
