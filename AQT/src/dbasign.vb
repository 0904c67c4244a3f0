' Declares a Windows form's dialogs, tooltip, panels and input controls, plus private state fields
' for the rest of the class; it holds only declarations and no behavior.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class dbasign
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public dlgFont As System.Windows.Forms.FontDialog
    Public dlgColor As System.Windows.Forms.ColorDialog
    Public dlgPrint As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' WithEvents lets Handles clauses bind event handlers to these controls; the plain Public
    ''' dialog fields above cannot be bound that way.
    ''' </summary>
    Friend WithEvents fpnew As System.Windows.Forms.Panel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents panconn As System.Windows.Forms.Panel
    Friend WithEvents chksetpwd As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Dim at class level means Private, so these fields are shared across every partial part of
    ''' this class but hidden outside it.
    ''' </summary>
    Dim sflags, sqldbs As String
    Dim do_not_scroll_on_change As Boolean
    Dim pwd_checked As Short 'will store 0 for unchecked, 1 for checked and 2 for changed
    Dim have_had_pwd_locked As Boolean

    Dim filetype As String 'faster to keep these in memory instead of going to dbgeneral string functions
    Dim showing_admin_buttons As Boolean
    Dim showing_advanced As Boolean
    Dim fpmore_height As Integer
    ''' <summary>
    ''' Declared without bounds, these arrays stay Nothing until ReDim or assignment sizes them.
    ''' </summary>
    Dim datasources() As String
    Dim drivernames() As String
    Dim num_datasources As Short
    Dim signedonok As Boolean
    Dim lvdbs_so, lvrecent_so As ListViewColumnSorter
    Dim SetPwd As Boolean
End Class
