' Declares the control fields and form-level state of a Windows Forms dialog that is marked as
' designer-generated. The controls are grouped into panels, several named after a database
' product, and hold text boxes, combo boxes, list boxes and buttons. The form also has two list
' views with filter text boxes, a tool strip with drop-down menu items, a context menu and a
' status strip. Every control is a Friend WithEvents field, so handler methods with Handles
' clauses attach to whatever instance the field holds. The form-level variables hold sorters,
' flags, name arrays and Boolean state that event handlers share between calls.
Imports Xceed.Grid
Imports System.ComponentModel
Imports System.Data.SqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class dbaconnect2
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend lets any code in the assembly reach each control. WithEvents means that assigning a
    ''' new control to a field moves Handles-clause handlers from the old instance to the new one,
    ''' and a field left as Nothing raises no events.
    ''' </summary>
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each ListView has its own ColumnHeader fields: lvwall has Database, and lvrecent has
    ''' ColumnHeader1 and, further down, ColumnHeader2.
    ''' </summary>
    Friend WithEvents lvwall As System.Windows.Forms.ListView
    Friend WithEvents Database As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents chkrpass As System.Windows.Forms.CheckBox
    Friend WithEvents txtpwd As System.Windows.Forms.TextBox
    Friend WithEvents txtuser As System.Windows.Forms.TextBox
    Friend WithEvents txtdbs As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lvrecent As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btncan As System.Windows.Forms.Button
    Friend WithEvents btnsignon As System.Windows.Forms.Button
    ''' <summary>
    ''' Four filter TextBoxes are declared: txtfilter and txtfilterD here, and txtfilterR and
    ''' txtfilterRD further down. Each is a separate control, so any link between them comes from
    ''' handler code.
    ''' </summary>
    Friend WithEvents txtfilter As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Controls placed inside a Panel move, hide and enable together with it, so a whole group of
    ''' inputs can be switched through the panel field alone.
    ''' </summary>
    Friend WithEvents pnladv As System.Windows.Forms.Panel
    Friend WithEvents chksetpwd As System.Windows.Forms.CheckBox
    Friend WithEvents chkprompt2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkprompt As System.Windows.Forms.CheckBox
    Friend WithEvents chkpass As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' ToolStripStatusLabel1 is its own field, so code can set its text directly instead of looking
    ''' it up in the strip's Items collection.
    ''' </summary>
    Friend WithEvents ss As System.Windows.Forms.StatusStrip
    Friend WithEvents pb2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtfilterD As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmboracleuser As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents txtdbname As System.Windows.Forms.TextBox
    Friend WithEvents lbldbname As System.Windows.Forms.Label
    ''' <summary>
    ''' One ToolTip component can attach tip text to any number of controls, so a single field
    ''' serves the whole form.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbldbtype As System.Windows.Forms.Label
    Friend WithEvents lblver As System.Windows.Forms.Label
    Friend WithEvents pnldirect As System.Windows.Forms.Panel
    Friend WithEvents lstdrivers As System.Windows.Forms.ListBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents pnldbs As System.Windows.Forms.Panel
    Friend WithEvents pnlrec As System.Windows.Forms.Panel
    Friend WithEvents txtconn As System.Windows.Forms.TextBox
    Friend WithEvents pnldsn As System.Windows.Forms.Panel
    Friend WithEvents comdsnsel As System.Windows.Forms.Button
    Friend WithEvents txtdsndir As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents comsel As System.Windows.Forms.Button
    Friend WithEvents txtfname As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents pnlmain As System.Windows.Forms.Panel
    Friend WithEvents lstdsn As System.Windows.Forms.ListBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    ''' <summary>
    ''' Fields typed AQT.userlabel use a control type from the application's own namespace instead
    ''' of System.Windows.Forms. As WithEvents fields they expose whatever events that type
    ''' declares.
    ''' </summary>
    Friend WithEvents lblconn As AQT.userlabel
    Friend WithEvents lblacc As AQT.userlabel
    Friend WithEvents lbldsn As AQT.userlabel
    Friend WithEvents lblpurge As AQT.userlabel
    Friend WithEvents lbldeldb As AQT.userlabel
    Friend WithEvents lblodbcmgr As AQT.userlabel
    Friend WithEvents lblconfig As AQT.userlabel
    Friend WithEvents lblnew As AQT.userlabel
    Friend WithEvents pnlacc As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lstacc As System.Windows.Forms.ListBox
    Friend WithEvents txtacc As System.Windows.Forms.TextBox
    Friend WithEvents comselacc As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtconnacc As System.Windows.Forms.TextBox
    Friend WithEvents lblpurgeacc As AQT.userlabel
    Friend WithEvents chkconn As System.Windows.Forms.CheckBox
    Friend WithEvents lbladv As AQT.userlabel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents lbltype As System.Windows.Forms.Label
    Friend WithEvents lblrecdel As AQT.userlabel
    ''' <summary>
    ''' The drop-down button's menu items, from mennew through mendemo, and its separators are
    ''' separate fields, so handlers can enable, hide or respond to each item on its own.
    ''' </summary>
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents tshelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mennew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsoptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtrecent As System.Windows.Forms.TextBox
    Friend WithEvents btnset As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents menhelp1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menreg As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mensite As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menforum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menemail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menupd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menabout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mendemo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mendemos As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lbldelacc As AQT.userlabel
    Friend WithEvents lblpanelmsg As System.Windows.Forms.Label
    ''' <summary>
    ''' A ContextMenuStrip appears only on controls whose ContextMenuStrip property points to it.
    ''' Its items mensortrec, mendesc and mendescr are declared as separate fields.
    ''' </summary>
    Friend WithEvents cmrec As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mensortrec As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mendesc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents pbrec As System.Windows.Forms.PictureBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtfilterRD As System.Windows.Forms.TextBox
    Friend WithEvents txtfilterR As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents pbfiltR As System.Windows.Forms.PictureBox
    Friend WithEvents mendescr As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbldb2 As AQT.userlabel
    Friend WithEvents pnldb2 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents txtdb2db As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtdb2port As System.Windows.Forms.TextBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtdb2host As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents cmbdb2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents lbloracle As AQT.userlabel
    Friend WithEvents pnloracle As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents txtoraserv As System.Windows.Forms.TextBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents txtoraport As System.Windows.Forms.TextBox
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents txtorahost As System.Windows.Forms.TextBox
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents txtoratns As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents cmbora As System.Windows.Forms.ComboBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents lblother As AQT.userlabel
    Friend WithEvents pnlother As System.Windows.Forms.Panel
    Friend WithEvents pnlotherdb As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents btncloseother As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents pnlsqlserver As System.Windows.Forms.Panel
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents txtsqldbs As System.Windows.Forms.TextBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents txtsqlmach As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents cmbsqlserver As System.Windows.Forms.ComboBox
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents lblmysql As AQT.userlabel
    Friend WithEvents lblsqlserver As AQT.userlabel
    ''' <summary>
    ''' A CheckBox's Checked state is False unless the designer or code sets it.
    ''' </summary>
    Friend WithEvents chksqltrust As System.Windows.Forms.CheckBox
    Friend WithEvents lblsqlhint As System.Windows.Forms.Label
    Friend WithEvents pnlmysql As System.Windows.Forms.Panel
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents txtmysqlport As System.Windows.Forms.TextBox
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents txtmysqldbs As System.Windows.Forms.TextBox
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents txtmysqlhost As System.Windows.Forms.TextBox
    Friend WithEvents Label51 As System.Windows.Forms.Label
    Friend WithEvents cmbmysql As System.Windows.Forms.ComboBox
    Friend WithEvents Label52 As System.Windows.Forms.Label
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents txtdb2alias As System.Windows.Forms.TextBox
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label55 As System.Windows.Forms.Label
    ''' <summary>
    ''' btnshowconn is the last control field. The region below holds state that is not a control.
    ''' </summary>
    Friend WithEvents btnshowconn As System.Windows.Forms.Button

#Region "Form level vars"

    ''' <summary>
    ''' There is one sorter field per list view by name, and both are Nothing until assigned. A
    ''' ListView sorts through its ListViewItemSorter only after code stores an instance there.
    ''' </summary>
    Private lvdbs_so As ListViewColumnSorter
    Private lvrecent_so As ListViewColumnSorter

    ''' <summary>
    ''' String fields in this region start as Nothing. VB's = operator treats Nothing as equal to an
    ''' empty String, but calling a method on Nothing throws NullReferenceException.
    ''' </summary>
    Private sflags As String

    Private sqldbs As String

    ''' <summary>
    ''' Boolean fields such as SetPwd start as False, so each flag reads as unset until handler code
    ''' changes it.
    ''' </summary>
    Private SetPwd As Boolean

    ''' <summary>
    ''' This is fixed placeholder text. Because it is Const, its value is compiled into each place
    ''' it is used and cannot change at run time.
    ''' </summary>
    Private Const DISPLAY_PWD As String = "--Pwd hidden--"

    ''' <summary>
    ''' Reading this before any code sets it gives False.
    ''' </summary>
    Private signedonok As Boolean

    Private have_had_pwd_locked As Boolean 'to tell is the pwd has been set or not

    ''' <summary>
    ''' The array is declared without bounds, so it is Nothing until code creates it with ReDim or
    ''' an assignment. Reading Length or indexing it before then throws NullReferenceException.
    ''' </summary>
    Private datasources() As String

    ''' <summary>
    ''' This array is also Nothing until allocated. Its declaration does not tie its size to
    ''' datasources, so any pairing of the two arrays by index must be kept by the code that fills
    ''' them.
    ''' </summary>
    Private drivernames() As String

    ''' <summary>
    ''' This Short counter starts at 0 and ranges from -32768 to 32767. Going past 32767 throws
    ''' OverflowException when integer overflow checking is on, which is the VB default.
    ''' </summary>
    Private num_datasources As Short

    ''' <summary>
    ''' The field holds a reference to a Panel, not a copy, so changes made through it affect that
    ''' control on the form. It is Nothing until assigned.
    ''' </summary>
    Private pnl_moving As Panel

    ''' <summary>
    ''' filetype and selectiontype are plain Strings that keep their values between event calls for
    ''' as long as the form instance lives.
    ''' </summary>
    Private filetype As String

    Private selectiontype As String

    ''' <summary>
    ''' default_msg starts as Nothing, so code that shows it before assigning it shows no text.
    ''' </summary>
    Private default_msg As String


    ''' <summary>
    ''' This is the only Public field here, but the class is Friend, so it is still reachable only
    ''' from inside the same assembly. It starts as False.
    ''' </summary>
    Public dbamdi_subform As Boolean

    ''' <summary>
    ''' As a form-level field, this keeps its value across handler calls for the life of the form
    ''' instance, unlike a local variable, and starts as False.
    ''' </summary>
    Private haveshownpanelmsg As Boolean

#End Region

End Class
