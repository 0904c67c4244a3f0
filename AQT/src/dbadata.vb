' Declares the fields of a designer-generated Windows Forms window. The first group holds its
' menus, context menus, toolbar, status labels, panels, split container and dialogs. The second
' holds the state the window keeps, with fields typed by query, database, grid and layout classes
' and many plain flags, counters and strings. The class declares no methods, so each field keeps
' its type's default (False, 0 or Nothing) until something assigns it. Controls declared
' WithEvents can have handlers bound by Handles clauses, while the others need AddHandler. Most
' state fields are Public, so any code that holds the form can read or change them directly.
Imports System
Imports aqtdbinterface
Imports System.Transactions
Imports System.Data
Imports System.Collections.Generic
Imports Xceed.Grid
Imports System.Drawing.Printing
Imports System.Management
Imports System.ComponentModel
Imports Xceed.Grid.Editors
Imports System.Linq
Imports Xceed.Grid.Reporting
Imports AQT.aqtservice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' These dialog fields are Public and lack WithEvents, so no Handles clause can bind to their
    ''' events; dlgFont and dlgfontFont are two separate FontDialog fields of the same type.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public dlgFont As System.Windows.Forms.FontDialog
    Public dlgColor As System.Windows.Forms.ColorDialog
    Public dlgPrint As System.Windows.Forms.PrintDialog
    Public dlgfontFont As System.Windows.Forms.FontDialog
    ''' <summary>
    ''' WithEvents lets a method bind to this field's events with a Handles clause, and assigning a
    ''' new object to the field moves those handlers to it, so replacing a control here also rewires
    ''' its handlers.
    ''' </summary>
    Friend WithEvents xs As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menvaddat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mensas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menole As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xz As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mencopyfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselcol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencop2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencellsum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mendelm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencopy3 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Three numbered items are kept as separate fields rather than an array, so a handler must
    ''' list each one in its Handles clause to receive events from all three.
    ''' </summary>
    Friend WithEvents _mened_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mened_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _mened_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menecopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ii As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menpaste2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menpastea2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menapply2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menrempend2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents jj As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menefr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents sc As System.Windows.Forms.SplitContainer
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents conselmult As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents conrowopt As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cone As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ConColOpt As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Concolsel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConColcopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConColsum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConColf As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ConColH As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConColHUndoLast As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConColHUndoAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConTS As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Customize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ConRel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menrelshow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents conXgRelAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conXgRelRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents conXgRelCell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menrelprint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conXgRelCol As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents conselMultRel As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menrelref As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencontot As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents stattran As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents conrow As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents menselrow2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menhiderow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menunhiderow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menrowhigh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menrowunhighA As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menhidecols As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menhiderows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menunhiderows As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menfile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menconn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menretrieve As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menexport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menexgrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mengui As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents yt As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menlock As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents x As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menprint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menreport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xr As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menedit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menselr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents q2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menfindtext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xt As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menfont As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menfontp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menfontd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menedata As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menemode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents aab As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menpaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menpastea As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menapply As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents vg As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menepk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menpk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents meneo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menex As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menerdel As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menl As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menudr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menview As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menrownumbers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mengby As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menrh As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menfilterrow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents li As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mendataformat As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menlaysave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menlayload As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ag As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mentb As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mentbcust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menshortcut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents xx As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents qq As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menvsql As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencols As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menref0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menref1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menfilter As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menqdiv As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mengetmore As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mengetmoreR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menqclose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsgrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menhidec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menunhideL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menunhideall As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menhidenull As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menhidew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HideCurrentRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnHideAllRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HighlightCurrentRowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UnHighlightAllRowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menrow As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Five numbered row items follow the same separate-field pattern as the _mened_ items, so each
    ''' needs its own Handles entry.
    ''' </summary>
    Friend WithEvents _menshowrow_0 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _menshowrow_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _menshowrow_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _menshowrow_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _menshowrow_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mengrid As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencompare As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mencompa As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mentranst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mentrans As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mentransc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mentransr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ment As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The only WithEvents field here whose type comes from the AQT.aqtservice namespace rather
    ''' than from Windows Forms.
    ''' </summary>
    Friend WithEvents Aqtserv1 As AQT.aqtservice.aqtserv
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menlinkg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menlinkcalc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menfontinc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menfontdec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator

    ''' <summary>
    ''' Dim at class level makes this field Private, like every other Dim field below.
    ''' </summary>
    Dim group_header_text As String

    ''' <summary>
    ''' A Microsoft.VisualBasic.Collection is 1-based and its string keys ignore case, so "A" and
    ''' "a" refer to the same entry, and adding a duplicate key raises an error.
    ''' </summary>
    Public cellhighlights As Microsoft.VisualBasic.Collection
    Public cellhighlight_onlyshow As Boolean
    ''' <summary>
    ''' An Integer, so the count can reach 2,147,483,647.
    ''' </summary>
    Public rows_read As Integer
    ''' <summary>
    ''' A Short, so it can hold values only up to 32,767, a narrower range than the Integer column
    ''' fields such as datacolno.
    ''' </summary>
    Public dbadata_colnum As Short
    Public db As AQTDatabase
    Public dbg As AQTDBGroup
    Public dbadata_dbname As String
    ''' <summary>
    ''' Starts False, so the first code that checks it sees that no handlers have been added yet.
    ''' </summary>
    Dim AddedEditHandlers As Boolean

    Public dbadata_sql As String
    ''' <summary>
    ''' This flag is stored apart from dbarow_window, so whether the flag is True and whether
    ''' dbarow_window is Nothing are independent, and code that opens or closes that window must
    ''' update both.
    ''' </summary>
    Public dbarow_window_open As Boolean
    Public dbarow_window As dbarownew
    Public showing_filter_window As Boolean
    Public aqtq As aqtquery
    Public more_rows As Boolean 'is true if an individual part of the result set (i.e. a page) is full
    ''' <summary>
    ''' An Integer starting at 0 until assigned.
    ''' </summary>
    Public startrow As Integer
    ''' <summary>
    ''' A Public field distinct from the Private hasfilter declared further down; the two names
    ''' differ only by an underscore and are set independently.
    ''' </summary>
    Public has_filter As Boolean
    ''' <summary>
    ''' Starts False.
    ''' </summary>
    Public fetching_data As Boolean
    Public dbadata_locked As Boolean
    Public dbadata_dbsactive As Boolean
    Public dbadata_dbasql As dbasql
    Public dbadata_dbagui As dbagui
    Public dbadata_rtime As String
    Public diagrec As String
    ''' <summary>
    ''' An Integer, while the similarly named colno is a Short and dbadata_colnum is also a Short,
    ''' so values copied between them can overflow the Short ones.
    ''' </summary>
    Public datacolno As Integer
    Dim queryname As String
    Dim querytime As String
    Public upd_mode As Boolean
    Public rowno As Integer
    ''' <summary>
    ''' Declared without WithEvents, so its Click events can only be received through AddHandler.
    ''' </summary>
    Public sbutt As System.Windows.Forms.ToolStripButton
    Public sqlsave_entry As String
    Public prev_val As String
    Public wclause As String
    Public twoColourGrid As Boolean
    ''' <summary>
    ''' All four query collections are Microsoft.VisualBasic.Collection, with 1-based indexes and
    ''' case-insensitive keys; the _rel pair are kept separate from querycols and queryparms.
    ''' </summary>
    Private querycols As Microsoft.VisualBasic.Collection
    Private querycols_rel As Microsoft.VisualBasic.Collection
    Private queryparms_rel As Microsoft.VisualBasic.Collection
    'Make queryparms public to check if it's time to empty contents of querywindow
    Public queryparms As Microsoft.VisualBasic.Collection
    Dim colno As Short
    ''' <summary>
    ''' An array declared without bounds stays Nothing until ReDim sizes it, so reading its Length
    ''' or an element before then fails.
    ''' </summary>
    Dim hidden_col_nums() As Short
    ''' <summary>
    ''' Held beside hidden_col_nums, so the same hidden columns can be tracked both as Short numbers
    ''' and in a keyed collection.
    ''' </summary>
    Public hidden_cols As Microsoft.VisualBasic.Collection
    Dim pivot_display As Boolean
    ''' <summary>
    ''' Like hidden_col_nums, this array is Nothing until ReDim sizes it.
    ''' </summary>
    Private collist_array() As collist_type
    Dim mult_result_sets As Boolean
    ''' <summary>
    ''' Two separate GridSelection fields, one with a Rel suffix matching the other _rel-named
    ''' fields.
    ''' </summary>
    Dim gridsel As GridSelection
    Dim gridselRel As GridSelection
    Dim QB As aqtQB
    Dim QOpt As QOptions
    Dim QBMainQuery As aqtQB
    Dim tab As QTab
    Public button_id As String
    Public aqtlic_coll As Collection   'holds any licensing errors for the button

    ''' <summary>
    ''' The groupcals fields are all Public, so any code can change the collection and its text and
    ''' display flags without going through this class.
    ''' </summary>
    Public groupcals As Collection
    Public groupcalsText As String
    Public groupcalsTxtRow As Boolean
    Public groupcalsShowWhenCollapsed As Boolean

    Dim applyingLayout As Boolean
    Public stylesheet As String

    Public reapply_colwidths_on_refresh As Boolean

    ''' <summary>
    ''' Neither button is WithEvents, so clicks on them reach handlers only through AddHandler.
    ''' </summary>
    Dim abortbutton As ToolStripButton
    Dim pausebutton As ToolStripButton

    ''' <summary>
    ''' A Private Boolean separate from the Public has_filter above; setting one leaves the other
    ''' unchanged.
    ''' </summary>
    Dim hasfilter As Boolean
    Dim oldpanelheight As Integer
    Dim xml_node_name As String
    ''' <summary>
    ''' A Short, so any accumulated change is limited to -32,768 through 32,767.
    ''' </summary>
    Dim font_change_amount As Short
    Dim dbadata_retrieved As Boolean
    Dim dbadata_caption As String
    Dim dbadata_elap As String
    Dim qinfo_Renamed As query_info
    Dim m_filterRow As FilterRow
    ''' <summary>
    ''' Starts False until something sets it.
    ''' </summary>
    Dim m_fillingGrid As Boolean
    Dim m_showGridFilter As Boolean

    'Used in show_related processing
    Dim show_related As Boolean
    ''' <summary>
    ''' Typed as dbadata, so it points at another instance of this same form class, or at Nothing
    ''' when unset.
    ''' </summary>
    Dim linked_form As dbadata
    ''' <summary>
    ''' An Integer starting at 0, which cannot be told apart from a real stored value of 0.
    ''' </summary>
    Dim lastrow_key As Integer

    Dim is_retrieved_display As Boolean

    'Used for saving and loading layouts
    Private layout_file As String
    ''' <summary>
    ''' Kept as its own string apart from layout_file, so the two file names can differ and each is
    ''' set separately.
    ''' </summary>
    Private layout_fileV8 As String
    Private default_layout As Boolean
    Private show_layout As Boolean
    ''' <summary>
    ''' Starts False and is distinct from default_layout and show_layout.
    ''' </summary>
    Dim have_applied_layout As Boolean

    'sql and data modification
    Private sql_done_split As Boolean
    ''' <summary>
    ''' These flags and the three sql_part strings start as False and Nothing, so code that joins
    ''' the parts before they are assigned joins Nothing values.
    ''' </summary>
    Private sql_changed_columns As Boolean
    Private sql_newquery As Boolean
    Private sql_part1 As String
    Private sql_part2 As String   'used only for group by and order by
    Private sql_part3 As String   'used only for group by and order by
    Private sql_where As String   'original where clause
    Dim added_keycol As Boolean 'Used to indicate that we needed to add a column to the query in order to update
    Dim allow_update As Boolean 'Used to indicate that table/columns selected can be updated in principal
    Dim sortcoltype As String
    Dim update_sql As String
    Dim srn As Boolean 'Show row numbers
    ''' <summary>
    ''' These Short counters and positions share the -32,768 to 32,767 range.
    ''' </summary>
    Dim ind_num As Short
    Dim got_colinfo As Boolean
    Dim slotno As Short
    Dim got_auto_cols As Boolean
    Dim auto_col_list As String
    Dim save_leftpos As Short

    Dim has_pending_changes As Boolean  'Used to track if there are existing "pending changes"

    Dim basemsg As String

    ''' <summary>
    ''' Starts False until something sets it.
    ''' </summary>
    Dim key_is_unique As Boolean
    Dim toollist As String
    Dim default_toollist As String
    Dim toolbar_id As String
    ''' <summary>
    ''' A Short defaults to 0, which is none of the 1, 2 or 3 codes listed for it, until something
    ''' assigns it.
    ''' </summary>
    Dim showcaption As Short   'Can be 1=never show caption, 2=always show caption, 3=only show caption if not maximized

    ''' <summary>
    ''' Integer positions, unlike the Short positions such as save_leftpos.
    ''' </summary>
    Dim sgRangeColPos As Integer
    Dim sgRangeRowPos As Integer

    Dim gridinfo As aqtsqlgridinfo
    Dim do_not_delete As Boolean
    ''' <summary>
    ''' Public Boolean, False until set.
    ''' </summary>
    Public grid_varh As Boolean
    Dim cell As Cell
    Dim currCellIndex As Integer 'index to keep track of current cell as rowend() is different from rowstart()
    Dim CancelEdit As Boolean
    Dim PasteRows As Boolean  'Indicates if copy/pasting multiple rows
    Dim ShowAllRowsOpt As Boolean  'Indicates if reset() has already been run on rowstart()
    Dim colClick As Boolean
    Dim FindHighlight As Boolean
    ''' <summary>
    ''' A Public Short, so at most 32,767 can be counted.
    ''' </summary>
    Public num_parms As Short
    Dim RowAdded As Boolean
    ''' <summary>
    ''' A generic Dictionary that is Nothing until created; with its default comparer the string
    ''' keys are case-sensitive, and Add with an existing key throws ArgumentException.
    ''' </summary>
    Dim values As System.Collections.Generic.Dictionary(Of String, Object)
    Dim rowinsert As Boolean
    Private m_textrow As TextRow
    ''' <summary>
    ''' Starts False until something sets it.
    ''' </summary>
    Dim DoingGetMoreRows As Boolean

    Dim HideAllColsWhere As String 'Used for context menu option 'Apply Group - Hide All Columns NOT in Group'

End Class
