Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports Xceed.Grid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class dbagui
	Inherits System.Windows.Forms.Form

	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	''' <summary>
	''' ToolTip1 and the dialogs below are not WithEvents. Their events reach only handlers added
	''' with AddHandler.
	''' </summary>
	Public ToolTip1 As System.Windows.Forms.ToolTip
	''' <summary>
	''' Controls declared WithEvents can be wired with Handles clauses. Assigning a different
	''' control to one of these fields moves those handlers to the new instance and removes them
	''' from the old one, so reassigning a field also rewires its events.
	''' </summary>
	Public WithEvents comabort As System.Windows.Forms.Button
	''' <summary>
	''' A StatusStrip lays out its Items in order. A ToolStripStatusLabel field such as statmsg,
	''' statdb or statunion is shown only once it is in some strip's Items collection, and its Text
	''' can change at any time after that.
	''' </summary>
	Public WithEvents statmsgp As System.Windows.Forms.StatusStrip
	''' <summary>
	''' A PictureBox keeps whatever Image object is assigned to it. Assigning a new Image does not
	''' dispose the old one, so code that swaps images repeatedly has to dispose the old one itself.
	''' </summary>
	Public WithEvents Picture1 As System.Windows.Forms.PictureBox
	Public dlgOpen As System.Windows.Forms.OpenFileDialog
	Public dlgSave As System.Windows.Forms.SaveFileDialog
	''' <summary>
	''' A TabPage is shown only while it is in a TabControl's TabPages collection. Removing it from
	''' that collection hides it but keeps the object and its child controls, so it can be added
	''' back later.
	''' </summary>
	Public WithEvents _sstab_TabPage0 As System.Windows.Forms.TabPage
	Public WithEvents comjdel As System.Windows.Forms.Button
	Public WithEvents commodjoin As System.Windows.Forms.Button
	Public WithEvents comnewjoin As System.Windows.Forms.Button
	''' <summary>
	''' Children follow their Panel. When a Panel's Enabled or Visible is False, every control
	''' inside reports False for that property too, whatever value was set on the child.
	''' </summary>
	Public WithEvents frmjoin As System.Windows.Forms.Panel
	Public WithEvents comexpnew As System.Windows.Forms.Button
	Public WithEvents comexpr As System.Windows.Forms.Button
	Public WithEvents comdeltab As System.Windows.Forms.Button
	Public WithEvents comnewtab As System.Windows.Forms.Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents _sstab_TabPage1 As System.Windows.Forms.TabPage
	''' <summary>
	''' Checked is True for both the Checked and the Indeterminate state, so code that must tell
	''' them apart reads CheckState. A click reaches Indeterminate only when ThreeState is True.
	''' </summary>
	Public WithEvents chkdistinct As System.Windows.Forms.CheckBox
	Public WithEvents comselnone As System.Windows.Forms.Button
	Public WithEvents comselall As System.Windows.Forms.Button
	Public WithEvents frmsel As System.Windows.Forms.Panel
	''' <summary>
	''' SelectedIndex is -1 and SelectedItem is Nothing while nothing is selected, which includes an
	''' empty Items list. Reading Items(SelectedIndex) in that state raises
	''' ArgumentOutOfRangeException.
	''' </summary>
	Public WithEvents cmbtabs As System.Windows.Forms.ComboBox
	''' <summary>
	''' ItemCheck is raised before the item's state changes. Inside that handler, CheckedItems and
	''' GetItemChecked still report the old state, and the new state is in the event's NewValue.
	''' </summary>
	Public WithEvents lstcols As System.Windows.Forms.CheckedListBox
	Public WithEvents commodcol As System.Windows.Forms.Button
	Public WithEvents comdelcol As System.Windows.Forms.Button
	Public WithEvents comnewcol As System.Windows.Forms.Button
	Public WithEvents frmcols As System.Windows.Forms.Panel
	Public WithEvents _sstab_TabPage2 As System.Windows.Forms.TabPage
	''' <summary>
	''' Unlike most controls here, this button is Private, so other classes cannot reach it through
	''' the form. The same holds for _comlinb_0, _comlinb_1 and the _menjt items.
	''' </summary>
	Private WithEvents _comgroupexp_1 As System.Windows.Forms.Button
	''' <summary>
	''' When a RadioButton with AutoCheck True is checked, every other RadioButton with the same
	''' parent control is unchecked. Grouping therefore depends on the container each button is
	''' placed in, not on its name or numeric suffix.
	''' </summary>
	Public WithEvents _opthaving_1 As System.Windows.Forms.RadioButton
	Public WithEvents _opthaving_0 As System.Windows.Forms.RadioButton
	Public WithEvents frmhaving As System.Windows.Forms.GroupBox
	Public WithEvents chkwnum As System.Windows.Forms.CheckBox
	Public WithEvents comwnew As System.Windows.Forms.Button
	Public WithEvents comwdel As System.Windows.Forms.Button
	Public WithEvents comwmod As System.Windows.Forms.Button
	Public WithEvents txtwhere As System.Windows.Forms.TextBox
	Public WithEvents _sstab_TabPage3 As System.Windows.Forms.TabPage
	''' <summary>
	''' Setting a VScrollBar's Value outside Minimum to Maximum raises ArgumentOutOfRangeException.
	''' By dragging or clicking, a user can reach only Maximum - LargeChange + 1, for example 91
	''' when Maximum is 100 and LargeChange is 10.
	''' </summary>
	Public WithEvents vsoff1 As System.Windows.Forms.VScrollBar
	Public WithEvents vsoff0 As System.Windows.Forms.VScrollBar
	''' <summary>
	''' These TextBoxes hold text. With Option Strict Off, their Text can be assigned to a numeric
	''' variable or a scroll bar's Value without a cast, and text that is not a number raises
	''' InvalidCastException only at run time.
	''' </summary>
	Public WithEvents txtoff1 As System.Windows.Forms.TextBox
	Public WithEvents txtoff0 As System.Windows.Forms.TextBox
	Public WithEvents vstabid1 As System.Windows.Forms.VScrollBar
	Public WithEvents txttabid1 As System.Windows.Forms.TextBox
	''' <summary>
	''' The numeric suffix is just part of each name. _opttabid_0 to _opttabid_4 are five
	''' independent fields, so code that picks one by number has to map each number to its field
	''' itself.
	''' </summary>
	Public WithEvents _opttabid_4 As System.Windows.Forms.RadioButton
	Public WithEvents vstabid0 As System.Windows.Forms.VScrollBar
	Public WithEvents _opttabid_3 As System.Windows.Forms.RadioButton
	Public WithEvents _opttabid_0 As System.Windows.Forms.RadioButton
	Public WithEvents txttabid0 As System.Windows.Forms.TextBox
	Public WithEvents _opttabid_1 As System.Windows.Forms.RadioButton
	Public WithEvents _opttabid_2 As System.Windows.Forms.RadioButton
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents fpopt4 As System.Windows.Forms.GroupBox
	Private WithEvents _comlinb_0 As System.Windows.Forms.Button
	Private WithEvents _comlinb_1 As System.Windows.Forms.Button
	Public WithEvents _optbcol_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optbcol_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optbcol_2 As System.Windows.Forms.RadioButton
	Public WithEvents FramePlus3 As System.Windows.Forms.GroupBox
	Public WithEvents chkbon As System.Windows.Forms.CheckBox
	Public WithEvents chkbkey As System.Windows.Forms.CheckBox
	Public WithEvents chkbwhere As System.Windows.Forms.CheckBox
	Public WithEvents chkbtab As System.Windows.Forms.CheckBox
	Public WithEvents FramePlus2 As System.Windows.Forms.GroupBox
	Public WithEvents fpopt0 As System.Windows.Forms.GroupBox
	Public WithEvents _optkeycase_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optkeycase_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optkeycase_2 As System.Windows.Forms.RadioButton
	Public WithEvents FramePlus7 As System.Windows.Forms.GroupBox
	''' <summary>
	''' The order in which fields are declared has no effect on tab order, layout or grouping. Those
	''' come from the properties each control is given and from the parent it is added to.
	''' </summary>
	Public WithEvents _opttabcase_0 As System.Windows.Forms.RadioButton
	Public WithEvents _opttabcase_3 As System.Windows.Forms.RadioButton
	Public WithEvents _opttabcase_2 As System.Windows.Forms.RadioButton
	Public WithEvents _opttabcase_1 As System.Windows.Forms.RadioButton
	Public WithEvents FramePlus6 As System.Windows.Forms.GroupBox
	Public WithEvents _optcolcase_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optcolcase_3 As System.Windows.Forms.RadioButton
	Public WithEvents _optcolcase_2 As System.Windows.Forms.RadioButton
	Public WithEvents _optcolcase_1 As System.Windows.Forms.RadioButton
	Public WithEvents FramePlus5 As System.Windows.Forms.GroupBox
	Public WithEvents fpopt3 As System.Windows.Forms.GroupBox
	Public WithEvents _optgroupname_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optgroupname_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optgroupname_2 As System.Windows.Forms.RadioButton
	Public WithEvents FramePlus9 As System.Windows.Forms.GroupBox
	Public WithEvents _optordname_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optordname_1 As System.Windows.Forms.RadioButton
	Public WithEvents _optordname_2 As System.Windows.Forms.RadioButton
	Public WithEvents FramePlus8 As System.Windows.Forms.GroupBox
	Public WithEvents fpopt5 As System.Windows.Forms.GroupBox
	Public WithEvents chkselast As System.Windows.Forms.CheckBox
	Public WithEvents chkqual As System.Windows.Forms.CheckBox
	Public WithEvents chkqualcase As System.Windows.Forms.CheckBox
	Public WithEvents chksavepos As System.Windows.Forms.CheckBox
	Public WithEvents chknewcols As System.Windows.Forms.CheckBox
	Public WithEvents chksortcol As System.Windows.Forms.CheckBox
	Public WithEvents txtsqlheight As System.Windows.Forms.TextBox
	Public WithEvents txtsqlwidth As System.Windows.Forms.TextBox
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents fpopt1 As System.Windows.Forms.GroupBox
	''' <summary>
	''' SelectedNode is Nothing until a node is selected. AfterSelect is raised after the selection
	''' changes, including when code sets SelectedNode, so handlers run for changes made in code as
	''' well as for clicks.
	''' </summary>
	Public WithEvents tvopt As System.Windows.Forms.TreeView
	Public WithEvents comsave As System.Windows.Forms.Button
	Public WithEvents comdef As System.Windows.Forms.Button
	Public WithEvents _optinnerjoin_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optinnerjoin_1 As System.Windows.Forms.RadioButton
	Public WithEvents FramePlus4 As System.Windows.Forms.GroupBox
	Public WithEvents _optouterjoin_0 As System.Windows.Forms.RadioButton
	Public WithEvents _optouterjoin_1 As System.Windows.Forms.RadioButton
	Public WithEvents FramePlus1 As System.Windows.Forms.GroupBox
	Public WithEvents statmsg As System.Windows.Forms.ToolStripStatusLabel
	''' <summary>
	''' A SplitContainer always has exactly two panels, Panel1 and Panel2. Its FixedPanel setting
	''' decides which panel keeps its size when the container is resized.
	''' </summary>
	Public WithEvents sc As System.Windows.Forms.SplitContainer
	Public WithEvents pictgui As System.Windows.Forms.Panel
	''' <summary>
	''' A ContextMenuStrip opens when the user right-clicks a control whose ContextMenuStrip
	''' property points to it, or when code calls Show. Setting e.Cancel in its Opening handler
	''' keeps the menu closed.
	''' </summary>
	Public WithEvents menj As System.Windows.Forms.ContextMenuStrip
	Public WithEvents mentab As System.Windows.Forms.ContextMenuStrip
	Public WithEvents ts As System.Windows.Forms.ToolStrip
	Public WithEvents mentcust As System.Windows.Forms.ContextMenuStrip
	Public WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
	Public WithEvents Panel1 As System.Windows.Forms.Panel
	Public WithEvents comcoldown As System.Windows.Forms.Button
	Public WithEvents comcolup As System.Windows.Forms.Button
	Public WithEvents chksumm As System.Windows.Forms.CheckBox
	Public WithEvents comwdown As System.Windows.Forms.Button
	Public WithEvents comwup As System.Windows.Forms.Button
	Public WithEvents frmw As System.Windows.Forms.Panel
	Public WithEvents bscroll As System.Windows.Forms.Button
	''' <summary>
	''' Click on a ToolStripMenuItem is raised for both mouse and keyboard activation. When
	''' CheckOnClick is True, Checked flips before Click is raised, so a Click handler already sees
	''' the new value.
	''' </summary>
	Public WithEvents menaddr As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mentabe As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menconn As System.Windows.Forms.ToolStripMenuItem
	''' <summary>
	''' SelectedIndex is -1 while the control has no tab pages. Setting it from code raises
	''' SelectedIndexChanged just as a user's click does.
	''' </summary>
	Public WithEvents tc As System.Windows.Forms.TabControl
	Public WithEvents TabPage1 As System.Windows.Forms.TabPage
	''' <summary>
	''' One ContextMenuStrip can be assigned to several controls. Its SourceControl property then
	''' reports which control opened it, so item handlers can act on that control.
	''' </summary>
	Public WithEvents ConGrid As System.Windows.Forms.ContextMenuStrip
	Public WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents conXglAll As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents conXgCol As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents conXgRow As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents conXgCell As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents SumCellsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents CopyToDataDisplayWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mendispres As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menrevert As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents chkAS As System.Windows.Forms.CheckBox
	Public WithEvents menrefG As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menref As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menruna As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menshortcut As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents comexpqb As System.Windows.Forms.Button
	Public WithEvents comexpedqb As System.Windows.Forms.Button
	Public WithEvents mentotals As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menrename As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents chkQualCol As System.Windows.Forms.CheckBox
	Public WithEvents menrownum As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents menunprev As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menunnext As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents menunadd As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menunrem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents menunion As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents chktypes As System.Windows.Forms.CheckBox
	Public WithEvents chkdesc As System.Windows.Forms.CheckBox
	Public WithEvents chksortcols As System.Windows.Forms.CheckBox
	Public WithEvents mengby As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mencleargrids As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents menunsql As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents TabPage2 As System.Windows.Forms.TabPage
	Public WithEvents scunion As System.Windows.Forms.SplitContainer
	''' <summary>
	''' xgunion, xgtabs, xgjoins, xgunioncols, xgcols and xgwhere are six separate GridControl
	''' fields, each with its own rows, columns and events. A Handles clause naming one grid does
	''' not react to another grid unless that grid is listed too.
	''' </summary>
	Public WithEvents xgunion As Xceed.Grid.GridControl
	Public WithEvents ColumnManagerRow1 As Xceed.Grid.ColumnManagerRow
	Public WithEvents xgjoin_drt As Xceed.Grid.DataRow
	Public WithEvents ColumnManagerRow2 As Xceed.Grid.ColumnManagerRow
	Public WithEvents xgcols_drt As Xceed.Grid.DataRow
	Public WithEvents ColumnManagerRow3 As Xceed.Grid.ColumnManagerRow
	Public WithEvents cmrunion As Xceed.Grid.ColumnManagerRow
	Public WithEvents cmrunioncols As Xceed.Grid.ColumnManagerRow
	Public WithEvents xgwhere_drt As Xceed.Grid.DataRow
	Public WithEvents xgunion_drt As Xceed.Grid.DataRow
	Public WithEvents xgw_cmr As Xceed.Grid.ColumnManagerRow
	Public WithEvents xgtabs As Xceed.Grid.GridControl
	Public WithEvents xgjoins As Xceed.Grid.GridControl
	Public WithEvents xgtabs_drt As Xceed.Grid.DataRow
	Public WithEvents Panel2 As System.Windows.Forms.Panel
	Public WithEvents btnUnRBrakD As System.Windows.Forms.Button
	Public WithEvents btnUnRBrak As System.Windows.Forms.Button
	Public WithEvents btnUnLBrakD As System.Windows.Forms.Button
	Public WithEvents btnUnLBrakI As System.Windows.Forms.Button
	Public WithEvents btnUnDel As System.Windows.Forms.Button
	Public WithEvents btnUnAddFile As System.Windows.Forms.Button
	Public WithEvents btnUnAdd As System.Windows.Forms.Button
	Public WithEvents Label12 As System.Windows.Forms.Label
	Public WithEvents xgunioncols As Xceed.Grid.GridControl
	Public WithEvents Label13 As System.Windows.Forms.Label
	Public WithEvents lblunioncols As System.Windows.Forms.Label
	Public WithEvents statdb As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents statunion As System.Windows.Forms.ToolStripStatusLabel
	Public WithEvents btnundown As System.Windows.Forms.Button
	Public WithEvents btnunup As System.Windows.Forms.Button
	Public WithEvents btnungoto As System.Windows.Forms.Button
	Public WithEvents TabPage3 As System.Windows.Forms.TabPage
	''' <summary>
	''' CheckBoxes never clear one another, even when they share a parent. Checking chk_type_sel
	''' leaves chk_type_view, chk_type_selinto and chk_type_other as they were.
	''' </summary>
	Public WithEvents chk_type_other As System.Windows.Forms.CheckBox
	Public WithEvents chk_type_view As System.Windows.Forms.CheckBox
	Public WithEvents chk_type_sel As System.Windows.Forms.CheckBox
	Public WithEvents chk_type_selinto As System.Windows.Forms.CheckBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents chkviewcol As System.Windows.Forms.CheckBox
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents txtwrapper As System.Windows.Forms.TextBox
	Public WithEvents txtselinto As System.Windows.Forms.TextBox
	Public WithEvents txtviewname As System.Windows.Forms.TextBox
	Public WithEvents Label16 As System.Windows.Forms.Label
	Public WithEvents txttop As System.Windows.Forms.TextBox
	Public WithEvents chktop As System.Windows.Forms.CheckBox
	Public WithEvents chk_use_with As System.Windows.Forms.CheckBox
	Public WithEvents chkwith_collist As System.Windows.Forms.CheckBox
	Public WithEvents txtinitial As System.Windows.Forms.TextBox
	Public WithEvents Label11 As System.Windows.Forms.Label
	Public WithEvents txtfetch As System.Windows.Forms.TextBox
	Public WithEvents Label10 As System.Windows.Forms.Label
	Public WithEvents Label15 As System.Windows.Forms.Label
	Public WithEvents Label14 As System.Windows.Forms.Label
	''' <summary>
	''' A GroupBox draws a captioned border around its children. As a parent it also bounds
	''' RadioButton groups, so checking a button in one GroupBox never clears a button in another.
	''' </summary>
	Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents gpcomm As System.Windows.Forms.GroupBox
	Public WithEvents lblcomm As System.Windows.Forms.Label
	Public WithEvents txtcomm As System.Windows.Forms.TextBox
	Public WithEvents chkcomm As System.Windows.Forms.CheckBox
	Public WithEvents chkformcase As System.Windows.Forms.CheckBox
	Public WithEvents chkshowcorrelfirst As System.Windows.Forms.CheckBox
	Public WithEvents lblmsg As System.Windows.Forms.Label
	Public WithEvents chkcommacols As System.Windows.Forms.CheckBox
	Public WithEvents xgcols As Xceed.Grid.GridControl
	Public WithEvents xgwhere As Xceed.Grid.GridControl
	''' <summary>
	''' TextChanged is raised on each edit a user makes and also whenever code assigns a different
	''' Text, so a handler cannot tell typing from a programmatic change by the event alone.
	''' </summary>
	Public WithEvents txtcolfilter As System.Windows.Forms.TextBox
	Public WithEvents btneditwith As System.Windows.Forms.Button
	Public WithEvents btnresetwith As System.Windows.Forms.Button
	Public WithEvents chkallclause As System.Windows.Forms.CheckBox

	''' <summary>
	''' Visual Basic ignores case in identifiers, so QBall and qball are the same name.
	''' QBAll_current is a different field only because of its _current suffix.
	''' </summary>
	Private QBall As aqtQBall
	''' <summary>
	''' Short holds only -32768 to 32767. With Option Strict Off, an Integer can be assigned here
	''' without a cast, and a value out of range fails only at run time. For example, assigning
	''' 40000 raises an OverflowException. The same limit applies to querytabnum,
	''' newtab_querytabnum, dbagui_num and showcaption, and all of them start at 0.
	''' </summary>
	Private QBAll_current As Short
	
	''' <summary>
	''' A class-level Dim is Private in Visual Basic. These fields are reachable only from inside
	''' dbagui, unlike the Public fields declared around them.
	''' </summary>
	Dim sql_newsql As String
	''' <summary>
	''' QTab is also the type of dbagui_seltab and parent_QTab. These are three separate fields, so
	''' assigning one leaves the other two as they were.
	''' </summary>
	Dim sql_newtab As QTab
	
	Dim opt_chgtabs As Boolean
	
	Dim querytabnum As Short
	
	Dim selectedjoin As QJoin
	
	Public dbagui_num As Short
	
	''' <summary>
	''' These three fields start as False, 0 and 0 and are independent. The coordinates keep their
	''' last values after the flag changes unless code resets them.
	''' </summary>
	Dim mousedown_Renamed As Boolean
	Dim mousex As Integer
	Dim mousey As Integer
	Dim newtab_querytabnum As Short
	
	''' <summary>
	''' The class is Friend, so its Public members are visible throughout the assembly but not
	''' outside it. Renaming or retyping one affects every use of it anywhere in the assembly.
	''' </summary>
	Public queryname As String
	''' <summary>
	''' This value is held as a String, not a Date, so any comparison on it is textual. For example,
	''' "10:00" sorts before "9:00" as text.
	''' </summary>
	Public querytime As String
	''' <summary>
	''' This is a plain Public field, not a property, so any code in the assembly can change it and
	''' the form receives no notification of the change.
	''' </summary>
	Public query_read_only As Boolean
	
	Dim sql_syntax As Boolean

	Public dbasql_form As dbasql

	''' <summary>
	''' dbadata_form here and dbagui_dbadata further down share the type dbadata but are distinct
	''' fields. They may refer to the same object or to different ones, and assigning one never
	''' changes the other.
	''' </summary>
	Public dbadata_form As dbadata
	
	''' <summary>
	''' String fields start as Nothing rather than as an empty string. Len returns 0 for Nothing and
	''' the &amp; operator joins it as no text, but calling an instance method such as Trim on it
	''' raises NullReferenceException.
	''' </summary>
	Public query_source As String
	Public dbagui_seltab As QTab
	
	''' <summary>
	''' sql_startjoin, sql_startjoin_txtbox and sql_startjoin_form share a prefix but nothing ties
	''' them together. Code that finds one of them set cannot assume the other two are set as well.
	''' </summary>
	Public sql_startjoin As QTabCol
	Public sql_startjoin_txtbox As Label
	Public sql_startjoin_form As dbaguitab
	
	''' <summary>
	''' A Visual Basic Collection is 1-based, so the first item is at index 1 and index 0 raises an
	''' error. The field is Nothing until a Collection is created for it.
	''' </summary>
	Dim queryinfo_line_coll As Collection
	
	''' <summary>
	''' db here and rundb further down are two fields of the same type. They may point at one object
	''' or at two different ones, and reassigning either leaves the other unchanged.
	''' </summary>
	Public db As AQTDatabase
	Public dbsactive As Boolean
	Public dbname As String
	
	
	''' <summary>
	''' query_sql and sql_modified are plain fields. Assigning query_sql does not update
	''' sql_modified, so code that needs both kept in step has to set each one.
	''' </summary>
	Public query_sql As String
	Public sql_modified As Boolean
	
	Public viewowner As String
	
	''' <summary>
	''' sbutt, like abortbutton further down, is a ToolStripButton that is not declared WithEvents,
	''' so its Click can be handled only through AddHandler. The button appears only when it is in
	''' some strip's Items.
	''' </summary>
	Public sbutt As ToolStripButton
	
	Public coledit As Boolean
	
	Dim QB As aqtQB
	Dim Qopt As QOptions
	
	''' <summary>
	''' These Boolean flags start False and stay False until code sets them.
	''' </summary>
	Dim xgtabs_loading As Boolean
	Dim xgjoins_loading As Boolean
	Dim xgunion_loading As Boolean
	
	''' <summary>
	''' This editor is not declared WithEvents, so no Handles clause can target it. Any event
	''' handling for it must be attached with AddHandler, and detached again before the editor is
	''' replaced.
	''' </summary>
	Dim comb2 As Xceed.Editors.WinComboBox
	
	Dim lstcols_loading As Boolean
	Dim xgcols_loading As Boolean
	Dim xgwhere_loading As Boolean
	
	''' <summary>
	''' These footer rows are not WithEvents either. They stay Nothing until code assigns them, so
	''' any use before that raises a NullReferenceException.
	''' </summary>
	Dim xgcols_footer As Xceed.Grid.TextRow
	Dim xgwhere_footer As Xceed.Grid.TextRow
	
	Public button_id As String
	
	''' <summary>
	''' GridControl is a class, so assigning one of the grids to current_xg makes both fields refer
	''' to the same control. Changes made through either field affect that one grid.
	''' </summary>
	Dim current_xg As Xceed.Grid.GridControl
	Dim current_grdSel As GridSelection
	
	Dim colClick As Boolean
	
	Public dbarow_Window_GUI As dbarownew
	Public dbagui_dbadata As dbadata
	
	''' <summary>
	''' GridLoading is separate from the per-grid flags such as xgtabs_loading and xgcols_loading.
	''' Setting it changes none of them, and setting any of them leaves it as it was.
	''' </summary>
	Dim GridLoading As Boolean
	
	Dim DisplayQueryResultsOnThisWindow As Boolean
	
	Dim changing_checkedstate As Boolean
	''' <summary>
	''' Same 1-based indexing as queryinfo_line_coll; this field is also Nothing until created.
	''' </summary>
	Dim stmt_type_chkboxes As Collection
	
	Dim setting_options As Boolean
	
	''' <summary>
	''' Strings are immutable. Assigning default_toollist to toollist, or toollist to
	''' default_toollist, shares the current text, and a later assignment to either one never shows
	''' through the other.
	''' </summary>
	Dim toollist As String
	Dim default_toollist As String
	Dim passed_sql As String
	Dim toolbar_id As String
	Dim showcaption As Short
	
	''' <summary>
	''' Both fields start at 0, so reading back 0 cannot show whether the field was never set or was
	''' set to 0.
	''' </summary>
	Dim optsql_gui_width As Integer
	Dim optsql_gui_height As Integer
	Dim abortbutton As ToolStripButton
	Dim windowname As String
	''' <summary>
	''' This field has the same type as the form itself, so one dbagui can hold a reference to
	''' another. It is Nothing until assigned.
	''' </summary>
	Public parent_window As dbagui
	Public parent_QTab As QTab
	Public init_window As Boolean
	
	Public union_show_full_sql As Boolean
	
	Public rundb As AQTDatabase
	''' <summary>
	''' Despite its name, this field has the type dbaguitab, the same type as sql_startjoin_form,
	''' and not ToolTip like ToolTip1. Unlike sql_startjoin_form it is Private, so it is reachable
	''' only inside dbagui.
	''' </summary>
	Dim ToolTipForm As dbaguitab
End Class
