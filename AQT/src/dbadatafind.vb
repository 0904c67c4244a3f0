' Search dialog that swaps state with the program through shared variables: on load it fills both
' boxes from datasearch_string and datasearch2_string, sets datasearch_return to 0 and checks the
' button for datasearch_style. OK saves the trimmed texts and returns 1, Show all returns 2, and
' Cancel leaves 0.
Option Strict Off
Option Explicit On
#Region "Imports statements"
Imports VB = Microsoft.VisualBasic
#End Region
Friend Class dbadatafind
	Inherits System.Windows.Forms.Form
	
	
	Private Sub comcancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcancel.Click
		
		Me.Close()
		
	End Sub
	
	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		
		datasearch_string = Trim(txtsearch.Text)
		datasearch2_string = Trim(txtsearch2.Text)
		' A value of 1 marks an OK close; Cancel or closing the window keeps the 0 set on load.
		datasearch_return = 1
		
		Me.Close()
		
	End Sub
	
	Private Sub comshowall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comshowall.Click
		
		datasearch_return = 2
		
		Me.Close()
		
	End Sub
	
	Private Sub dbadatafind_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
		On Error Resume Next
		txtsearch.Focus()
		
	End Sub
	
	Private Sub dbadatafind_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		initialise_form(Me, False)

		txtsearch.Text = datasearch_string
		txtsearch2.Text = datasearch2_string
		datasearch_return = 0
		' Checking the button can raise CheckedChanged, which sets the label text and enables or
		' disables the second box.
		optsearch(datasearch_style).Checked = True
		On Error Resume Next
		txtsearch.Focus()

	End Sub
	
	Private Sub optsearch_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _optsearch_0.CheckedChanged, _optsearch_1.CheckedChanged, _optsearch_2.CheckedChanged
		'set selection type
		If eventSender.Checked Then
			' Each button's Tag holds its style index; Val gives 0 for a non-numeric tag.
			Dim Index As Short = Val(eventSender.tag)
			' The setting is saved only on a real change, so re-checking the loaded style writes
			' nothing.
			If datasearch_style <> Index Then
				Save_Setting("Options", "searchstyle", CStr(Index), False, False, False)
			End If
			datasearch_style = Index
			If Index = 0 Then
				Label1.Text = "Find cells that contain"
			Else
				Label1.Text = "Find rows that contain"
			End If
			Label2.Enabled = Index > 0
			txtsearch2.Enabled = Index > 0
		End If
	End Sub
	
	Private Function optsearch(ByVal index As Short) As System.Windows.Forms.RadioButton
		Select Case index
			Case 0 : Return _optsearch_0
			Case 1 : Return _optsearch_1
			' Any index other than 0 or 1 maps here, so style 5 selects _optsearch_2.
			Case Else : Return _optsearch_2
		End Select
	End Function
End Class
