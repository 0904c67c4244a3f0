Imports Xceed.Grid
Imports Syncfusion.Edit.Windows
Imports System.Drawing.Printing
Imports System.Windows.Forms


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class dbaoutput
    Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' Like the two dialogs further down, this field is not WithEvents, so its events can only be
	''' hooked with AddHandler.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Declared without WithEvents, so no Handles clause can bind to this dialog's events. Any
	''' handler has to be attached with AddHandler.
	''' </summary>
	Public dlgFont As System.Windows.Forms.FontDialog
	Public dlgColor As System.Windows.Forms.ColorDialog
    Friend WithEvents btncmbdirx As Button
    Friend WithEvents pnldir As Panel

    ''' <summary>
    ''' Public and Nothing until assigned. Nothing in this file creates the instance, so it has to
    ''' be supplied before use.
    ''' </summary>
    Public db As AQTDatabase
    ''' <summary>
    ''' These public strings start as Nothing, not "". VB's = operator treats Nothing as equal to
    ''' "", but member calls on an unset value, such as .Length or .Trim, throw
    ''' NullReferenceException.
    ''' </summary>
    Public Tname As String  'name of table
    Public sql As String 'whole query
    Public queryname As String 'name of query (if opened)
    ''' <summary>
    ''' Starts at 0 until a caller sets it.
    ''' </summary>
    Public numcols As Integer 'number of columns being queried
    ''' <summary>
    ''' A class-level Dim is Private in VB. Booleans start False, so this reads as unchanged until
    ''' code inside the class sets it.
    ''' </summary>
    Dim changedsomething As Boolean 'did something change on the form?
    Dim setting_up As Boolean 'used while setting up grid
    Dim doing_nodeclick As Boolean
    ''' <summary>
    ''' Short holds only -32768 to 32767. Storing a larger Integer here raises OverflowException
    ''' under default overflow checking.
    ''' </summary>
    Private html_style_item As Short
    Private default_filename As String

    ''' <summary>
    ''' Nothing until a caller assigns it. A Microsoft.VisualBasic.Collection is indexed from 1, and
    ''' its string keys are compared without regard to case, so adding two keys that differ only in
    ''' case raises an error.
    ''' </summary>
    Public querycols As Microsoft.VisualBasic.Collection

    ''' <summary>
    ''' Nothing until the first assignment.
    ''' </summary>
    Private prevnode As TreeNode
    Private loading_grid As Boolean

    Public schema As String
    Public table As String
    Public showtables As Boolean
    Public filt As String

    ''' <summary>
    ''' Private, so only code inside this class can change it. It starts False.
    ''' </summary>
    Private running_export As Boolean

    Public export_options As ModExport.export_options_type
    ''' <summary>
    ''' Nothing until assigned, so reading it first needs a check for Nothing.
    ''' </summary>
    Dim selected_tablelist As Collection


End Class
