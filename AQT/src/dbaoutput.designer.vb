Partial Friend Class dbaoutput
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Private setExcelTypeOnLoad As Boolean = False

	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Public WithEvents chklobs As System.Windows.Forms.CheckBox
	Public WithEvents txtblob As System.Windows.Forms.TextBox
	Public WithEvents txtlobdir As System.Windows.Forms.TextBox
	Public WithEvents txtlobprefix As System.Windows.Forms.TextBox
	Public WithEvents Label19 As System.Windows.Forms.Label
	Public WithEvents Label20 As System.Windows.Forms.Label
	Public WithEvents Label21 As System.Windows.Forms.Label
	Public WithEvents frmlobs As System.Windows.Forms.GroupBox
	Public WithEvents chkreplace As System.Windows.Forms.CheckBox
	Public WithEvents chkheader As System.Windows.Forms.CheckBox
	Public WithEvents chkfilemode As System.Windows.Forms.CheckBox
	Public WithEvents comfile As System.Windows.Forms.Button
	Public WithEvents txtlimit As System.Windows.Forms.TextBox
	Public WithEvents comhcol As System.Windows.Forms.Button
	Public WithEvents optnul2 As System.Windows.Forms.RadioButton
	Public WithEvents optnul1 As System.Windows.Forms.RadioButton
	Public WithEvents optnul0 As System.Windows.Forms.RadioButton
	Public WithEvents FramePlus2 As System.Windows.Forms.GroupBox
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents Label9 As System.Windows.Forms.Label
	Public WithEvents frmgen As System.Windows.Forms.GroupBox
	Public WithEvents _chkrem_1 As System.Windows.Forms.CheckBox
	Public WithEvents _chkrem_0 As System.Windows.Forms.CheckBox
	Public WithEvents txtstring As System.Windows.Forms.TextBox
	Public WithEvents chkdelim As System.Windows.Forms.CheckBox
	Public WithEvents optdelim0 As System.Windows.Forms.RadioButton
	Public WithEvents optdelim1 As System.Windows.Forms.RadioButton
	Public WithEvents optdelim2 As System.Windows.Forms.RadioButton
	Public WithEvents txtdelim As System.Windows.Forms.TextBox
	Public WithEvents FramePlus7 As System.Windows.Forms.GroupBox
	Public WithEvents _frmopt_0 As System.Windows.Forms.GroupBox
	Public WithEvents comcol As System.Windows.Forms.Button
	Public WithEvents comabort As System.Windows.Forms.Button
	Public WithEvents chkcol As System.Windows.Forms.CheckBox
	Public WithEvents txttname As System.Windows.Forms.ComboBox
	Public WithEvents chktdate As System.Windows.Forms.CheckBox
	Public WithEvents txtmaxlen As System.Windows.Forms.TextBox
    Public WithEvents cmbinsertdelim As System.Windows.Forms.ComboBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label22 As System.Windows.Forms.Label
	Public WithEvents _frmopt_3 As System.Windows.Forms.GroupBox
	Public WithEvents chkxgendtd As System.Windows.Forms.CheckBox
	Public WithEvents txtxdtd As System.Windows.Forms.TextBox
	Public WithEvents cmbxmlf As System.Windows.Forms.ComboBox
	Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
	Public WithEvents _frmopt_1 As System.Windows.Forms.GroupBox
	Public WithEvents chkcontrol As System.Windows.Forms.CheckBox
	Public WithEvents chkfdelim As System.Windows.Forms.CheckBox
	Public WithEvents comctl As System.Windows.Forms.Button
	Public WithEvents txtctl As System.Windows.Forms.TextBox
	Public WithEvents _frmopt_2 As System.Windows.Forms.GroupBox
#End Region 
End Class
