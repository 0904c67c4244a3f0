' Holds the state and construction of a Windows Forms window that is hosted inside dbamdi as an
' MDI child. Its fields are a fixed-size undo-redo history, a few per-window flags and strings,
' and the menu, status-strip, timer and image-list controls that InitializeComponent creates. The
' constructor builds the controls first, then parents the form into dbamdi and shows it. Only
' after that does it run Form_Initialize_Renamed and subscribe cm_FillMenu to the MenuFill event.
' Dispose frees the designer's component container only on an explicit dispose, then always defers
' to the base form.
Partial Friend Class dbasql
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An upper bound of 20 gives 21 Hist slots, indices 0 through 20, fixed when the form is
    ''' created.
    ''' </summary>
    Dim undo_hist(20) As Hist 'undo-redo stack  

    Dim specialCharacter As Boolean = False

    Private showMultipleGrids As Boolean = True

    ''' <summary>
    ''' Public and defaulting to "SQL", so other code can read or rename the label this window goes
    ''' by.
    ''' </summary>
    Public windowname As String = "SQL"

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on it work before
    ''' anything assigns it.
    ''' </summary>
    Public ContextUserList As String = ""

    Private loading_form As Boolean = True

    Private colClick As Boolean = False

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Set after InitializeComponent so the controls already exist when the form joins dbamdi's
        ' client area; WinForms throws if dbamdi is not an MDI container.
        MdiParent = dbamdi
        ' Makes sure the parent frame is visible, so this child has a window to appear in.
        dbamdi.Show()

        ' Runs after parenting, so its setup can rely on the controls and MdiParent already being
        ' in place.
        Form_Initialize_Renamed()

        ' Subscribed last, once the form is fully built, so every MenuFill raised from here on
        ' reaches cm_FillMenu on this instance.
        AddHandler ec.MenuFill, AddressOf cm_FillMenu

    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)

        ' Disposing is True for an explicit Dispose call and False when called from the finalizer,
        ' where managed objects must be left alone.
        If Disposing Then
            ' components stays Nothing when the designer added no components that need disposing.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Reached on both paths, so the base form always releases its window handle and child
        ' controls.
        MyBase.Dispose(Disposing)
    End Sub

    ''' <summary>
    ''' WithEvents lets handlers declared with Handles clauses attach when the designer assigns this
    ''' field, and re-attach if it is reassigned.
    ''' </summary>
    Public WithEvents timlink As System.Windows.Forms.Timer
    Public WithEvents comwhere As System.Windows.Forms.Button
    Public WithEvents imagesql As System.Windows.Forms.ImageList
    Public WithEvents statsql As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents statsql_s As System.Windows.Forms.StatusStrip
    Public WithEvents menreconnect As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripSeparator items like this one only draw dividers between groups of menu items.
    ''' </summary>
    Public WithEvents sep1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menget As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menreopen As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mensave As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mensaveas As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents x3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menanother As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menprint As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents xd As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menhist As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents g5 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menedkey As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menloadkey As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents xc As System.Windows.Forms.ToolStripSeparator
    Public WithEvents x4 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menexit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menfilt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menundo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menredo As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents b As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mencut As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mencopysel As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menpastepos As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents men1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents meneditor As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menclear As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menselall As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mencopyall As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menpasteall As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents dd As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menfind_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menfind_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menfind_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mengoto As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menbrak_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menbrak_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents c As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menformat As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menunformat As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents s1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mencomm_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mencomm_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents a As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mencommb As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menuncommb As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents s8 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mencf As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mencase0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mencase1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mencase2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mencaset As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mencr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menedit As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mendata As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menlistbox_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menlistbox_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menlistbox_2 As System.Windows.Forms.ToolStripMenuItem
End Class
