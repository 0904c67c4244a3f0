' Edits the list of SQLState codes that count as successful execution, held in the shared
' opt_errcodes. Loading shows the current list, OK normalizes it, stores it and saves it under
' Options/ErrCodes, and Cancel closes with no change.
Option Strict Off
Option Explicit On
Friend Class dbalogcode
	Inherits System.Windows.Forms.Form
	
	
	
	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		Me.Close()
	End Sub
	
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
		' Strips every space and upper-cases the text, so " 23000, s0002" becomes "23000,S0002".
		opt_errcodes = UCase(Replace(txtcodes.Text, " ", String.Empty))
		Save_Setting("Options", "ErrCodes", opt_errcodes, False, False, False)
		Me.Close()
	End Sub
	
	Private Sub dbalogcode_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		initialise_form(Me, False)
		Label1.Text = "You can specify a number of error codes that represent successful execution. When these are encountered, the script will continue running." & vbNewLine & "In the box below, enter a list of SQLState codes, separated by commas. The SQLState is given as the first part of error messages." & vbNewLine & "Example: 23000,S0002"
		txtcodes.Text = opt_errcodes
	End Sub
End Class
