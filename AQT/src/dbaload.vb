' Declares the controls and private state of a Windows Forms dialog named dbaload. The state
' includes two AQTDatabase handles, Excel objects reached through both COM interop and Syncfusion
' XlsIO, arrays and collections for column data, and several Boolean flags. No field has an
' initializer, so each starts at its type's default.
Imports System.Windows.Forms.MessageBox
Imports Microsoft.office.interop
Imports Xceed.Grid
Imports Xceed.Grid.Environment
Imports System.data.SqlClient
Imports Syncfusion.XlsIO
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class dbaload
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents lets methods attach to these controls through Handles clauses, and assigning a
    ''' new object to such a field moves those handlers to the new object.
    ''' </summary>
    Friend WithEvents comrefresh As System.Windows.Forms.Button
    Friend WithEvents _comsel_1 As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents _frm_2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents _frm_3 As System.Windows.Forms.GroupBox
    Friend WithEvents _ss_TabPage0 As System.Windows.Forms.TabPage
    Friend WithEvents comreset As System.Windows.Forms.Button
    Friend WithEvents _comabove_0 As System.Windows.Forms.Button
    Friend WithEvents _comabove_2 As System.Windows.Forms.Button
    Friend WithEvents Comdef As System.Windows.Forms.Button
    Friend WithEvents _comssel_0 As System.Windows.Forms.Button
    Friend WithEvents _comssel_1 As System.Windows.Forms.Button
    Friend WithEvents _ss_TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents FramePlus1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkreview As System.Windows.Forms.CheckBox
    Friend WithEvents txttspace As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtcomm As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents FramePlus3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents chktruncR As System.Windows.Forms.CheckBox
    Friend WithEvents chktrunc As System.Windows.Forms.CheckBox
    Friend WithEvents chkrtrim As System.Windows.Forms.CheckBox
    Friend WithEvents gpdelim As System.Windows.Forms.GroupBox
    Friend WithEvents rbdelim3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbdelim2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbdelim1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbdelim0 As System.Windows.Forms.RadioButton
    Friend WithEvents chkremcom As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Dim at class level makes a field Private, and both database fields start as Nothing, so each
    ''' must be assigned before use.
    ''' </summary>
    Dim db As AQTDatabase
    Dim source_db As AQTDatabase

    Dim filetype As Short

    Dim reloading_combo As Boolean
    ''' <summary>
    ''' Arrays declared with empty parentheses are Nothing until a ReDim or assignment, so reading
    ''' their length or an element before then throws.
    ''' </summary>
    Dim full_typelist() As String
    Dim null_list() As String
    Dim do_not_load_tab_cols As Boolean
    Dim source_data() As String
    Dim source_headings() As String
    Dim source_coltype() As String
    Dim source_nulls() As Boolean
    ''' <summary>
    ''' Short holds at most 32767, which caps this count and the other Short counters.
    ''' </summary>
    Dim source_data_size As Short
    Dim table_name_changed As Boolean
    ''' <summary>
    ''' Boolean fields start False.
    ''' </summary>
    Dim setting_up As Boolean
    Dim something_changed As Boolean
    Dim redo_source_data As Boolean
    ''' <summary>
    ''' These are COM objects, so the Excel process they refer to can stay alive until they are
    ''' released, for example through Marshal from the InteropServices import.
    ''' </summary>
    Dim xw As Microsoft.office.interop.excel.workbook
    Dim xa As Microsoft.office.interop.excel.application
    Dim xs As Microsoft.office.interop.excel.worksheet
    ''' <summary>
    ''' Typed as Object, so member calls on it are late-bound and checked only at run time.
    ''' </summary>
    Dim lastcell As Object
    Dim num_source_cols As Short
    Dim create_table_mode As Boolean
    Dim scriptfile As String

    Dim mapping_items As Short
    Dim mapping_info() As String
    Dim mapping_changed As Boolean

    Dim doing_xgtab As Boolean
    Dim trSource As textrow

    Dim loading_grid As Boolean
    Dim loading_table_list As Boolean


    Dim excelEngine As Syncfusion.XlsIO.ExcelEngine
    Dim excelFile As Syncfusion.XlsIO.IWorkbook

    Dim disable_scrolling As Boolean

    ''' <summary>
    ''' Microsoft.VisualBasic.Collection indexes from 1 and accepts optional string keys, unlike
    ''' zero-based .NET lists.
    ''' </summary>
    Dim coltypes As Microsoft.VisualBasic.Collection
    Dim colfuncs As Microsoft.VisualBasic.Collection

    ''' <summary>
    ''' Starts as Nothing.
    ''' </summary>
    Dim prevnode As TreeNode

End Class
