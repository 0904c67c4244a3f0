Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Imports Xceed.Chart.Core
Imports Xceed.Chart.Standard

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Control fields of a designer-generated form are maintained by the Windows Forms designer.
    ''' Hand edits to these declarations may be replaced when the form is next saved there.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' These dialogs are Public so code outside the form can reach them. They are not WithEvents,
    ''' so their events cannot be bound with Handles.
    ''' </summary>
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog

    Dim lastinsert As String '. last inserted <string>
    Dim curr_change_no As Integer '. for undo/redo
    Dim max_change_no As Integer
    Dim bypass_hist As Boolean
    Dim changed_tablist As Boolean
    ''' <summary>
    ''' histno is Short, so it holds at most 32767.
    ''' </summary>
    Dim histno As Short
    Dim ctype_Renamed As String 'character, numeric, integer, etc.
    Dim lstvaltype As String 'D=date; C=char; N=num; blank=undefined
    Dim comvalsclicked As Boolean
    Dim tlist As String 'list of tables used in the FROM part of SELECT
    Dim slotno As Short 'for reloading indexing from encoded file
    Dim sql_syntax As Boolean
    Dim cols_sorted As Short 'used as true/false but has 2 possible true values
    Public dbasql_tab As QTab
    Public selected_col As QTabCol
    ''' <summary>
    ''' In VB.NET one As clause types every name in the list, so rownum, colno and debug_pos are all
    ''' Short and each holds at most 32767.
    ''' </summary>
    Dim rownum, colno, debug_pos As Short
    ''' <summary>
    ''' Every name in this list is Boolean and starts False, so wrapmode, linenumbers,
    ''' specialCharacter, Splitter and listboxesatbot are all off on a new form.
    ''' </summary>
    Dim wrapmode As Boolean
    Dim linenumbers As Boolean
    Dim Splitter As Boolean
    Dim listboxesatbot As Boolean
    Public listboxpos As Short
    Public showdata As Boolean
    Dim is_modified As Boolean
    Dim get_sql_text_partial As Boolean
    Dim dbtrans As Boolean 'transaction active
    Dim actions_dbg As AQTDBGroup
    Dim display_table_mode As Boolean
    Dim runningquery As Boolean
    Dim dbasql_return_parms As String
    ''' <summary>
    ''' Single keeps about seven significant digits, so larger values lose their fractional part.
    ''' </summary>
    Dim lastactivate As Single
    ''' <summary>
    ''' Microsoft.VisualBasic.Collection indexes from 1, not 0. This field stays Nothing until a New
    ''' Collection is assigned to it.
    ''' </summary>
    Dim addedkeywords As Collection
    ''' <summary>
    ''' Like addedkeywords, this is 1-based and Nothing until created.
    ''' </summary>
    Dim keywords_to_add As Collection
    Dim getvals_column_type As String
    Public window_renamed As String
    Dim text_prior_to_drop As String 'for dragging SQL from Query window to SQL window
    Public db As AQTDatabase
    Public dbasql_num As Short
    Public dbasql_cmbdbs_changed As Boolean

    Public dbasql_dbadata As dbadata
    ''' <summary>
    ''' Declared without WithEvents, so its events need AddHandler rather than a Handles clause.
    ''' </summary>
    Public sbutt As ToolStripButton

    ''' <summary>
    ''' Both names are String and begin as Nothing. VB's = treats Nothing as equal to "", but
    ''' reading .Length before either is set throws.
    ''' </summary>
    Public queryname_short, queryname As String
    Public querytime As String 'hh:mm:ss
    Public querytimemsg As Boolean 'true if query date error message has been displayed
    Public query_read_only As Boolean

    ''' <summary>
    ''' All six names are Integer because the As clause covers the whole list. Like those on the
    ''' next line, they start at 0 until set.
    ''' </summary>
    Public ed_sline, edpos, ed_eline, ed_lchar, ed_schar, ed_lines As Integer
    Public ed_currline, ed_currchar As Integer
    Public pass_where_sql As String
    Public button_id As String

    Public dbarow_Window_SQL As dbarownew 'for Edit by row window

    Private GridLoading As Boolean
    Private elap As String
    ''' <summary>
    ''' current_xg, like last_xg below, is Nothing until a grid is assigned, so code reading either
    ''' must allow for that.
    ''' </summary>
    Private current_xg As GridControl
    Private current_grdSel As GridSelection
    Private last_xg As GridControl
    Dim statsqlheight As Integer
    Dim show_hex_value As Boolean

    Dim IsInitialised As Boolean

    Dim toollist As String
    Dim default_toollist As String
    Dim toolbar_id As String
    Dim showcaption As Short

    'only for edit tool strips
    Dim toollist_edit As String
    Dim default_toollist_edit As String
    Dim toolbar_id_edit As String
    Dim showcaption_edit As Short

    ''' <summary>
    ''' These buttons are not declared WithEvents, so no Handles clause can bind to them. Their
    ''' events must be wired with AddHandler.
    ''' </summary>
    Dim abortbutton, pausebutton As ToolStripButton

    Dim QB As aqtQB
    ''' <summary>
    ''' Like the collections above, this is 1-based and Nothing until a Collection is assigned.
    ''' </summary>
    Dim keywordlist As Collection
    ''' <summary>
    ''' contextvals_coltype is Short while contextvals_collen is Integer, so only the length can go
    ''' past 32767.
    ''' </summary>
    Dim contextvals_coltype As Short
    Dim contextvals_collen As Integer

    Dim doing_manual_context_open As Boolean
    Dim opt_enable_rlmode_on_Ctrl_Shift As Boolean
    Dim keywordlistIntell As Collection


    Public retrieved_text As String
    Public retrieve_status As Boolean
    ''' <summary>
    ''' Typed Object so it can refer to any control. Its members are reachable only through a cast
    ''' or late binding.
    ''' </summary>
    Dim object_with_focus As Object
    Dim ContextType As ShowContextType
    Dim prevContextType As ShowContextType
    ''' <summary>
    ''' All three names are Boolean, since the As clause covers the list, and all start False.
    ''' </summary>
    Dim ShowSchemaDialog, DisplayFunction, EnquoteName As Boolean
    Dim ColumnName As String 'column name selected from context postion
    ''' <summary>
    ''' A Const is fixed at compile time, so this text cannot vary per form instance or be changed
    ''' at run time.
    ''' </summary>
    Const LSTMENU As String = "Add columns to SQL"
    Dim collist_tab As QTab
    Dim ecIsModified As Boolean
End Class
