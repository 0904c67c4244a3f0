Partial Class dbasign
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        showing_admin_buttons = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public WithEvents _optstype_2 As System.Windows.Forms.RadioButton
    Public WithEvents _optstype_1 As System.Windows.Forms.RadioButton
    Public WithEvents _optstype_0 As System.Windows.Forms.RadioButton
    Public WithEvents comcancel As System.Windows.Forms.Button
    Public WithEvents statmsg As System.Windows.Forms.StatusStrip
    Public WithEvents comhelp As System.Windows.Forms.Button
    Public WithEvents comexit As System.Windows.Forms.Button
    Public WithEvents comsign As System.Windows.Forms.Button
    Public WithEvents fpok As System.Windows.Forms.Panel
    Public WithEvents txtsys As System.Windows.Forms.TextBox
    Public WithEvents comoptions As System.Windows.Forms.Button
    Public WithEvents txtuid As System.Windows.Forms.TextBox
    Public WithEvents txtpass As System.Windows.Forms.TextBox
    Public WithEvents chkrpass As System.Windows.Forms.CheckBox
    Public WithEvents lbldirect As System.Windows.Forms.Label
    Public WithEvents Label14 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents fpsign As System.Windows.Forms.GroupBox
    Public WithEvents comset As System.Windows.Forms.Button
    Public WithEvents txtrecent As System.Windows.Forms.TextBox
    Public WithEvents chkprompt2 As System.Windows.Forms.CheckBox
    Public WithEvents chkshowpw As System.Windows.Forms.CheckBox
    Public WithEvents chkprompt As System.Windows.Forms.CheckBox
    Public WithEvents cmboracleuser As System.Windows.Forms.ComboBox
    Public WithEvents txtdbs As System.Windows.Forms.TextBox
    Public WithEvents chkdbs As System.Windows.Forms.CheckBox
    Public WithEvents chkpass As System.Windows.Forms.CheckBox
    Public WithEvents lblrecent As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents fpmore As System.Windows.Forms.GroupBox
    Public WithEvents chkconn As System.Windows.Forms.CheckBox
    Public WithEvents compurge As System.Windows.Forms.Button
    Public WithEvents comdesc As System.Windows.Forms.Button
    Public WithEvents _comman_1 As System.Windows.Forms.Button
    Public WithEvents _comconfig_3 As System.Windows.Forms.Button
    Public WithEvents _comconfig_2 As System.Windows.Forms.Button
    Public WithEvents fprec2 As System.Windows.Forms.Panel
    Public WithEvents _lvrecent_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvrecent_ColumnHeader_2 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvrecent_ColumnHeader_3 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvrecent_ColumnHeader_4 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvrecent_ColumnHeader_5 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvrecent_ColumnHeader_6 As System.Windows.Forms.ColumnHeader
    Public WithEvents _lvrecent_ColumnHeader_7 As System.Windows.Forms.ColumnHeader
    Public WithEvents lvrecent As System.Windows.Forms.ListView
    Public WithEvents fprec As System.Windows.Forms.GroupBox
    Public WithEvents txtfilter As System.Windows.Forms.TextBox
    Public WithEvents cmbtype As System.Windows.Forms.ComboBox
    Public WithEvents _comman_0 As System.Windows.Forms.Button
    Public WithEvents _comref_2 As System.Windows.Forms.Button
    Public WithEvents _comconfig_1 As System.Windows.Forms.Button
    Public WithEvents _comconfig_0 As System.Windows.Forms.Button
    Public WithEvents comnew As System.Windows.Forms.Button
    Public WithEvents _lvdbs_ColumnHeader_1 As System.Windows.Forms.ColumnHeader
End Class
