' Lets the user pick another open data window: on load it lists the other MDI children named
' dbadata, excluding the form passed in through the shared dbacompform_f, and OK stores the chosen
' form back into that same variable.
Imports VB = Microsoft.VisualBasic
Friend Class dbacompform
	
	Dim form_array() As Form
	Public f As dbadata
	
	Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
		Me.Close()
	End Sub
	
	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		' List positions match form_array slots because each form was stored at the index of its
		' just-added list entry.
		If lstform.SelectedIndex >= 0 Then dbacompform_f = form_array(lstform.SelectedIndex)
		Me.Close()
	End Sub
	
	Private Sub dbacompform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		On Error Resume Next
		Dim count As Short
		
		initialise_form(Me, False)
		lstform.Items.Clear()
		
		count = 0
		Dim frm As System.Windows.Forms.Form
		For	Each frm In dbamdi.MdiChildren
			count = count + 1
		Next frm
		
		' Sized from the count of all MDI children, so every matching form has a slot.
		ReDim form_array(count)
		For	Each frm In dbamdi.MdiChildren
			If frm.Name = "dbadata" Then
				If Not (frm.Handle.ToInt32 = dbacompform_f.Handle.ToInt32) Then
					Dim bt As System.Windows.Forms.ToolStripItem
					bt = dbamdi.GetButtonFromForm(frm)
					If Not bt Is Nothing Then
						lstform.Items.Add(bt.Text)
						form_array(lstform.Items.Count - 1) = frm
					End If
				End If
			End If
		Next frm
		' Cleared so that cancelling, or closing without a selection, leaves the result as
		' Nothing.
		dbacompform_f = Nothing
	End Sub
	
	Private Sub lstform_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstform.SelectedIndexChanged
        ' OK is turned on once any item is selected.
        comok.Enabled = True
	End Sub
End Class
