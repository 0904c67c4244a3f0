' Designer-held half of a Windows Forms form class that declares the form's dialogs, menu items,
' tool strips, image lists and help provider as fields, together with a few private state flags.
' The constructor assigns license keys for the Xceed grid and chart libraries, builds the controls
' through InitializeComponent, and then runs MDIForm_Initialize_Renamed, in that order. Any
' exception from these steps is reported in a message box instead of propagating. Dispose releases
' the components container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Friend Partial Class dbamdi
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Public, so code holding the form instance can reach these common dialogs directly.
    ''' </summary>
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public dlgOpen As System.Windows.Forms.OpenFileDialog
    Public dlgSave As System.Windows.Forms.SaveFileDialog
    Public dlgFont As System.Windows.Forms.FontDialog
    Public dlgColor As System.Windows.Forms.ColorDialog
    Public dlgPrint As System.Windows.Forms.PrintDialog
    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind event handlers to these items.
    ''' </summary>
    Public WithEvents menconnect As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menexitaqt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menfilet As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menopt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents x1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mnereg As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents x3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menab As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelpt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menwin As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menmoreopt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ss As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Friend limits these fields to the assembly, unlike the Public ones above.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents hlp As System.Windows.Forms.HelpProvider
    Friend WithEvents menwint As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts As System.Windows.Forms.ToolStrip
    Friend WithEvents menopt1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mencas As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menth As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mentv As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menst As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menwn As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menqs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mengotow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menforum As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menemail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imglAQT As System.Windows.Forms.ImageList
    Friend WithEvents menalign2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menalign3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ts3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mensess As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menrepos As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mengoto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tss3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents psd As System.Windows.Forms.PageSetupDialog
    Friend WithEvents menselclose As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents menbutD As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents menbut As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imagedbs As System.Windows.Forms.ImageList

    Public newtab As dbatab                            'just created  tab  yes no  when window is closed
    Public logoncount As Short

    ''' <summary>
    ''' Dim at class level makes these Private fields of the form.
    ''' </summary>
    Dim selected_form As System.Windows.Forms.Form    ' Selected child form
    Dim button_selected As ToolStripButton
    Dim keypress_Renamed As Boolean
    ''' <summary>
    ''' One As clause types both fields as Short.
    ''' </summary>
    Dim tbstyle, displaymode As Short
    Dim childwindowsmaximized As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' Construction never throws. After a failure the object is still created, possibly with
        ' only some controls built.
        Try
            ' The keys are assigned before InitializeComponent, so they are in place before any
            ' designer-created control from these libraries is constructed.
            Xceed.Grid.Licenser.LicenseKey = "<XCEED_GRID_LICENSE_KEY>"
            Xceed.Chart.Licenser.LicenseKey = "<XCEED_CHART_LICENSE_KEY>"
            InitializeComponent()
            ' Runs only after InitializeComponent has succeeded, so the controls it may use
            ' already exist.
            MDIForm_Initialize_Renamed()
        Catch ex As Exception
            ' Messages read as "dbamdi > New: " followed by the exception text, which identifies
            ' the failing class and method.
            MsgBox("dbamdi > New: " & ex.Message, MsgBoxStyle.OkOnly)
        End Try
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True for an explicit Dispose call and False when called from finalization.
        ' Managed components are released only in the True case.
        If Disposing Then
            ' components stays Nothing when no designer component needed a container, so it is
            ' checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs in both cases, so the form's own resources are always released.
        MyBase.Dispose(Disposing)
    End Sub

End Class
