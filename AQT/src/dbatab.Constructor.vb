' Holds the designer-declared menu, status strip and timer controls of this form, along with
' private flags for loading, resizing and grid sorting, plus a history collection. The constructor
' runs InitializeComponent, then attaches the form to dbamdi as its MDI parent, shows dbamdi, and
' only then calls Form_Initialize_Renamed. Dispose frees the designer's components container
' before handing off to the base form.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Friend Class dbatab
	Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Public WithEvents timdbs As System.Windows.Forms.Timer
    ''' <summary>
    ''' Declaring these WithEvents lets methods bind to their events with Handles clauses; each
    ''' stays Nothing until InitializeComponent assigns it in New.
    ''' </summary>
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Public WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menreconn As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menreconna As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents x2 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menprintm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menprintr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menfilet As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menscol As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mencopy As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menediot As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mendbex As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menfav As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menquery As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cs As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menreftv As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menrefm As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menreft As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents xt As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mentbcust As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mentb As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mv As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menfavadd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menfavmult As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menfavd As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents fo As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menfavp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menfavt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mentabfilt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mensql As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelp3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mendbshelp As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menhelpt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip

	''' <summary>
	''' New sets this True again before InitializeComponent, so it already reads True while the
	''' controls are being built.
	''' </summary>
	Private loading_form As Boolean = True
    Private already_doing_resize As Boolean = False
    Private grid_sorting As Boolean = False
    ''' <summary>
    ''' Dim at class level makes this field Private; a VB Collection indexes from 1, not 0.
    ''' </summary>
    Dim ExplorerHistory As New Collection
    Private oldpanelheight As Integer = 0

    Private windowname As String = "DatabaseExplorer"

    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()
        MyBase.New()
        Me.loading_form = True
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.MdiParent = dbamdi
        ' Assigning MdiParent throws ArgumentException unless dbamdi is an MDI container, and
        ' dbamdi is shown before Form_Initialize_Renamed runs.
        dbamdi.Show()
        Call Form_Initialize_Renamed()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, so managed components are released
        ' only then and not from finalization.
        If Disposing Then
            ' components stays Nothing when the designer created no component needing it, hence
            ' the check.
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, whatever the value of Disposing.
        MyBase.Dispose(Disposing)
    End Sub
End Class
