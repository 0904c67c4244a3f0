Option Strict Off
Option Explicit On
Friend Class dbawin
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Holds the MDI children in the same order as the lstwin entries, so index w in the list and
	''' in this array refer to the same window.
	''' </summary>
	Private form_array() As System.Windows.Forms.Form
	''' <summary>
	''' Window the dialog was opened for; its entry is pre-checked on load, and the data-window
	''' selection leaves it unchecked.
	''' </summary>
	Public f As System.Windows.Forms.Form
	''' <summary>
	''' Value passed to dbamdi.LayoutMdi and set by the three opttile options: 0 cascades, 1 tiles
	''' horizontally, 2 tiles vertically, and it stays 0 if no option fires.
	''' </summary>
	Private tilemode As Short
	''' <summary>
	''' Set by the caller before the form loads; "tile" arranges the checked windows, and any other
	''' value closes them on OK.
	''' </summary>
	Public Mode As String

	''' <summary>
	''' Checks every list entry whose window has the form name for this index and unchecks the rest;
	''' for example, index 2 checks only "dbadata" windows. An index outside 0 to 3 leaves formtype
	''' empty, so no window matches.
	''' </summary>
	Private Sub SelectFormType(ByVal index As Integer)
		On Error GoTo comalld_click_Error

		Dim w As Short
		Dim formtype As String
		formtype = ""

		Select Case index
			Case 0
				formtype = "dbatab"
			Case 1
				formtype = "dbasql"
			Case 2
				formtype = "dbadata"
			Case 3
				formtype = "dbagui"

		End Select

		For w = 0 To lstwin.Items.Count - 1
			If Not form_array(w) Is Nothing Then
				If form_array(w).Name = formtype Then
					Call lstwin.SetItemChecked(w, True)
				Else
					Call lstwin.SetItemChecked(w, False)
				End If
			End If
		Next w

		Exit Sub
comalld_click_Error: 
		Call err_msg_simple("comalld", Err.Description, "")

	End Sub

	Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
		Me.Close()
	End Sub

	Private Sub comok_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comok.Click
		On Error GoTo comok_Click_Error

		Dim w As Short
		Dim c As System.Windows.Forms.Form
        c = Nothing
		Dim tf As Boolean
		' In tile mode, checked windows are restored and the others minimised; otherwise checked
		' windows are closed and unchecked "dbasql" windows are minimised.
		tf = Mode = "tile"

		For w = 0 To lstwin.Items.Count - 1
			If Not form_array(w) Is Nothing Then
				If lstwin.GetItemChecked(w) = False Then
					If tf Then
						form_array(w).WindowState = System.Windows.Forms.FormWindowState.Minimized
					Else
						If c Is Nothing Then
							c = form_array(w)
						End If
						If form_array(w).Name = "dbasql" Then form_array(w).WindowState = System.Windows.Forms.FormWindowState.Minimized
					End If
				Else
					If tf Then
						form_array(w).WindowState = System.Windows.Forms.FormWindowState.Normal
						c = form_array(w)
					Else
						'close the form
						form_array(w).Close()
					End If
				End If
			End If
		Next w

		If tf Then
            ' Runs after the loop so the layout uses only the windows that were just restored;
            ' minimised children keep their minimised state.
            dbamdi.LayoutMdi(tilemode)
		End If

		Me.Close()

		Exit Sub

comok_Click_Error: 
        MsgBox("Error at comok_click: " & Err.Description)
    End Sub

    Private Sub dbawin_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		On Error GoTo dbawin_Load_Error

		Dim formtype As String
		Dim w, arrindex As Short

		Call initialise_form(Me, False)

		' Sized from the child count at load time, so it must be filled before any button reads
		' it.
		ReDim form_array(0 To dbamdi.MdiChildren.Length)

		formtype = Mode
		Select Case formtype
			Case "tile"
				Me.Text = "Tile Selected Windows"
				Label1.Text = "This window allows you to Tile particular windows. The others will be minimised."
				' The tile-style options are only shown in tile mode, so tilemode keeps its
				' default in close mode.
				FramePlus1.Visible = True
			Case "close"
				Me.Text = "Close Selected Windows"
				Label1.Text = "Select the Windows you wish to close"
				FramePlus1.Visible = False
			Case Else
		End Select

		lstwin.Items.Clear()
		arrindex = -1
		arrindex = 0

		Dim frm As System.Windows.Forms.Form

		' Each child is added to the list and to form_array at the same index, so the checked
		' flags in lstwin map directly onto the windows.
		For Each frm In dbamdi.MdiChildren
			With frm
				lstwin.Items.Add(frm.Text)
				form_array(arrindex) = frm
				If Not f Is Nothing Then
					' Handles are compared so that only the entry for f starts checked.
					If frm.Handle.ToInt32 = f.Handle.ToInt32 Then
						lstwin.SetItemChecked(lstwin.Items.Count - 1, True)
					End If
				End If
				arrindex = arrindex + 1
			End With
		Next 

		' Fills the database combo; picking an entry then checks the windows bound to that
		' database.
		Call load_cmbdbs(cmbdbs, Nothing)

		Exit Sub
dbawin_Load_Error: 
        MsgBox("Error loading info: " & Err.Description)
        If philc Then MsgBox("Form name is: " & dbamdi.MdiChildren(w).Name)
    End Sub

    ''' <summary>
    ''' Checks every entry.
    ''' </summary>
    Private Sub _comall_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comall_0.Click
        Dim w As Short

        For w = 0 To lstwin.Items.Count - 1
            Call lstwin.SetItemChecked(w, True)
        Next w
    End Sub

    ''' <summary>
    ''' Unchecks every entry.
    ''' </summary>
    Private Sub _comall_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comall_1.Click
        Dim w As Short

        For w = 0 To lstwin.Items.Count - 1
            Call lstwin.SetItemChecked(w, False)
        Next w
    End Sub

    Private Sub _comalld_0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comalld_0.Click
        SelectFormType(0)
    End Sub

    Private Sub _comalld_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comalld_1.Click
        SelectFormType(1)
    End Sub

    Private Sub _comalld_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _comalld_2.Click
        SelectFormType(2)
    End Sub

    Private Sub _opttile_0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _opttile_0.CheckedChanged
        tilemode = 0
    End Sub

    Private Sub _opttile_1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _opttile_1.CheckedChanged
        tilemode = 1
    End Sub

    Private Sub _opttile_2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _opttile_2.CheckedChanged
        tilemode = 2
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SelectFormType(3)
    End Sub

    ''' <summary>
    ''' Checks only the windows whose db equals the selected AQTDatabase. Window types not tested
    ''' below stay unchecked. If nothing is selected, reading itmobje.Data throws, the empty Catch
    ''' absorbs it, and the checks stay as they were.
    ''' </summary>
    Private Sub cmbdbs_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbdbs.SelectedIndexChanged
        Try
            Dim itmtext As String
            Dim selecteddb As AQTDatabase
            Dim itmobje As ListItemObj
            itmtext = cmbdbs.Text
            itmobje = cmbdbs.SelectedItem
            selecteddb = itmobje.Data
            Dim w As Short
            Dim extype As Boolean
            Dim c As System.Windows.Forms.Form

            For w = 0 To lstwin.Items.Count - 1
                If Not form_array(w) Is Nothing Then
                    extype = False
                    c = form_array(w)
                    ' Each window class exposes its own db member, so the cast must match the
                    ' runtime type before the comparison.
                    If TypeOf c Is dbachart Then
                        extype = Object.Equals(CType(c, dbachart).db, selecteddb)
                    ElseIf TypeOf c Is dbadata Then
                        extype = Object.Equals(CType(c, dbadata).db, selecteddb)
                    ElseIf TypeOf c Is dbasql Then
                        extype = Object.Equals(CType(c, dbasql).db, selecteddb)
                    ElseIf TypeOf c Is dbagui Then
                        extype = Object.Equals(CType(c, dbagui).db, selecteddb)
                    ElseIf TypeOf c Is admmon Then
                        extype = Object.Equals(CType(c, admmon).db, selecteddb)
                    ElseIf TypeOf c Is dbatab Then
                        extype = Object.Equals(CType(c, dbatab).db, selecteddb)
                    End If

                    Call lstwin.SetItemChecked(w, extype)
                End If
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks every "dbadata" window except f and unchecks all others. With three data windows, one
    ''' of them being f, two entries end up checked.
    ''' </summary>
    Private Sub comseldataX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles comseldataX.Click
        On Error GoTo comseldataX_Error

        Dim w As Short

        For w = 0 To lstwin.Items.Count - 1
            If Not form_array(w) Is Nothing Then
                If form_array(w).Name = "dbadata" Then
                    Call lstwin.SetItemChecked(w, Not Object.Equals(form_array(w), f))
                Else
                    Call lstwin.SetItemChecked(w, False)
                End If
            End If
        Next w

        Exit Sub

comseldataX_Error:
        Call err_msg_simple("comseldataX", Err.Description, "")
    End Sub
End Class
