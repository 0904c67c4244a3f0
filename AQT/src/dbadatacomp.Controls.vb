' Declares the fields and lifetime code of the dbadatacomp form: its Windows Forms controls, a
' pair of AQTDatabase slots, a pair of Boolean flags and a saved panel height. The constructor
' sets up the base Form and then calls InitializeComponent. Dispose frees the components container
' before handing off to the base Form. Many controls come in pairs whose names end in _0 and _1,
' such as _cmbdbs_0 and _cmbdbs_1. They are grouped under gbcomp, gbcompto, three FramePlus group
' boxes, three tab pages of the ss tab control, and frame1.
Partial Friend Class dbadatacomp
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        ' The base Form must be constructed before InitializeComponent runs, because the controls
        ' it creates are attached to this form.
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, so managed components are released
        ' only then and not during finalization.
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        ' The base Dispose runs in both cases, so the form's own handle and resources are freed
        ' whichever path called this method.
        MyBase.Dispose(Disposing)
    End Sub
    ''' <summary>
    ''' WithEvents lets methods elsewhere in the class attach to these controls' events through
    ''' Handles clauses. Being Public, the controls can also be reached from outside the form.
    ''' </summary>
    Public WithEvents _txtfilter_0 As System.Windows.Forms.TextBox
    Public WithEvents _txtpk_0 As System.Windows.Forms.TextBox
    Public WithEvents _compksel_0 As System.Windows.Forms.Button
    Public WithEvents _comsel_0 As System.Windows.Forms.Button
    Public WithEvents _cmbdbs_0 As System.Windows.Forms.ComboBox
    Public WithEvents _optcompfrom_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optcompfrom_1 As System.Windows.Forms.RadioButton
    Public WithEvents _lblfilter_0 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents _Label1_0 As System.Windows.Forms.Label
    Public WithEvents gbcomp As System.Windows.Forms.GroupBox
    Public WithEvents _txtfilter_1 As System.Windows.Forms.TextBox
    Public WithEvents _cmbdbs_1 As System.Windows.Forms.ComboBox
    Public WithEvents _comsel_1 As System.Windows.Forms.Button
    Public WithEvents _txtpk_1 As System.Windows.Forms.TextBox
    Public WithEvents _compksel_1 As System.Windows.Forms.Button
    Public WithEvents _optcompto_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optcompto_0 As System.Windows.Forms.RadioButton
    Public WithEvents _lblfilter_1 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents _Label1_1 As System.Windows.Forms.Label
    Public WithEvents _Label2_1 As System.Windows.Forms.Label
    Public WithEvents gbcompto As System.Windows.Forms.GroupBox
    Public WithEvents _txtgenfile_0 As System.Windows.Forms.TextBox
    Public WithEvents _comfsel_0 As System.Windows.Forms.Button
    Public WithEvents _optgen_0 As System.Windows.Forms.RadioButton
    Public WithEvents _optgen_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optgen_2 As System.Windows.Forms.RadioButton
    Public WithEvents _Label3_0 As System.Windows.Forms.Label
    Public WithEvents FramePlus1 As System.Windows.Forms.GroupBox
    Public WithEvents chkrshow As System.Windows.Forms.CheckBox
    Public WithEvents chkrep As System.Windows.Forms.CheckBox
    Public WithEvents _txtgenfile_1 As System.Windows.Forms.TextBox
    Public WithEvents _comfsel_1 As System.Windows.Forms.Button
    Public WithEvents combview As System.Windows.Forms.Button
    Public WithEvents _Label3_1 As System.Windows.Forms.Label
    Public WithEvents FramePlus2 As System.Windows.Forms.GroupBox
    Public WithEvents chkshowdiff As System.Windows.Forms.CheckBox
    Public WithEvents chkblobs As System.Windows.Forms.CheckBox
    Public WithEvents txtrows As System.Windows.Forms.TextBox
    Public WithEvents txtdiff As System.Windows.Forms.TextBox
    Public WithEvents chkcase As System.Windows.Forms.CheckBox
    Public WithEvents chknulls As System.Windows.Forms.CheckBox
    Public WithEvents chkscriptappend As System.Windows.Forms.CheckBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents FramePlus3 As System.Windows.Forms.GroupBox
    Public WithEvents _ss_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents _ss_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents _ss_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents ss As System.Windows.Forms.TabControl
    Public WithEvents comcomp As System.Windows.Forms.Button
    Public WithEvents comexit As System.Windows.Forms.Button
    Public WithEvents comabort As System.Windows.Forms.Button
    Public WithEvents comview As System.Windows.Forms.Button
    Public WithEvents comrunscript As System.Windows.Forms.Button
    Public WithEvents frame1 As System.Windows.Forms.Panel
    Public WithEvents menopen As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' In VB the number in Dim db(1) is the upper index and not the count, so this array has two
    ''' elements, 0 and 1.
    ''' </summary>
    Dim db(1) As AQTDatabase
    ''' <summary>
    ''' This array also has two entries, indexes 0 and 1, the same shape as db.
    ''' </summary>
    Dim compare_source_is_table(1) As Boolean

    ''' <summary>
    ''' Starts at zero.
    ''' </summary>
    Private oldpanelheight As Int32 = 0
#End Region 
End Class
