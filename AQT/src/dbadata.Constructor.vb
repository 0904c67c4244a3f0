' Sets up a data display form that is a child window of the MDI form dbamdi. It declares the
' form's state fields and its WithEvents controls. The constructor builds the controls, attaches
' the form to dbamdi and shows that parent, then runs Form_Initialize_Renamed. Dispose releases
' the components container before the base form tears down.
Imports Xceed.Grid
Imports Xceed.Grid.Editors
Imports System.Windows.Forms.ToolStripStatusLabel
Imports System.Drawing.Color
Imports System.Windows.Forms
Imports System
Imports System.Data.OleDb
Imports System.ComponentModel.ToolboxItemAttribute

Partial Friend Class dbadata
    Inherits System.Windows.Forms.Form

    Dim dbadata_refresh As Boolean = False
    ''' <summary>
    ''' Starts True at construction, so code that reads it before it is reset sees the form as still
    ''' loading.
    ''' </summary>
    Dim loading_form As Boolean = True
    Dim is_external_file As Boolean = False
    ''' <summary>
    ''' A VB bound of 40 gives 41 slots, indices 0 through 40; the same holds for ind_name.
    ''' </summary>
    Dim key_column(40) As Column
    Dim ind_name(40) As String
    Dim searchcol As String = ""
    ''' <summary>
    ''' Each form instance gets its own Xceed SpacerRow, created when the field initialisers run,
    ''' before the constructor body.
    ''' </summary>
    Private m_spacerRow As SpacerRow = New SpacerRow()
    Dim scrolling As Boolean = False
    Public CloseForm As Boolean = False
    Dim windowname As String = "DataDisplay"
    Public InsertPasteRows As Boolean = False

    ''' <summary>
    ''' Because these are WithEvents, any Handles clauses on them follow whatever control is
    ''' assigned, so reassigning a field moves its event wiring with it.
    ''' </summary>
    Public WithEvents comsel As System.Windows.Forms.Button
    Public WithEvents chknew As System.Windows.Forms.CheckBox
    Public WithEvents comrel As System.Windows.Forms.Button
    Public WithEvents cmbrel As System.Windows.Forms.ComboBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents statinfo1 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents statinfo2 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents statinfo3 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents statinfo4 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents statinfo5 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents statinfo6 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents statinfo7 As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents statinfo As System.Windows.Forms.StatusStrip
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Public WithEvents lblmsg As System.Windows.Forms.Label
    Public WithEvents _menrowu_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menrowu_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menrowu_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menrowu_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menrowu_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents o As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menfr_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menufc As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menufr As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents qv As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menhidecol As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menundoh2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menundoha2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents c As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _mensel_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mensel_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _mensel_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents q1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menc3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents D As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menfilt As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents xd As System.Windows.Forms.ToolStripSeparator
    Public WithEvents _menshowval_0 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menshowval_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _menshowval_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents menx As System.Windows.Forms.ToolStripSeparator
    Public WithEvents menval As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _s_1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _s_2 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _s_3 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _s_4 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _s_5 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _s_6 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _s_7 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _s_8 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _s_9 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents _s_10 As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' The debugger steps over this constructor and Dispose unless set to include non-user code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Public Sub New()

        InitializeComponent()
        ' Setting MdiParent throws ArgumentException unless dbamdi is an MDI container, so that
        ' form must be set up as one.
        MdiParent = dbamdi
        ' Calling Show makes the MDI parent visible, so a child created while the parent is hidden
        ' still has a window to appear in.
        dbamdi.Show()

        ' Runs only after the controls exist and the MDI parent is set, so it can rely on both.
        Form_Initialize_Renamed()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True when called through Dispose and False from the finalizer; only in the
        ' first case are managed components released.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base call always runs, on either path, so the form's own handle and resources are
        ' freed.
        MyBase.Dispose(Disposing)
    End Sub

End Class
