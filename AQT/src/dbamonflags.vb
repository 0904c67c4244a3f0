' Shows and changes DB2 monitor switches through seven checkboxes. On load the boxes go into a
' collection in a fixed order, then a refresh runs the monitor-switch system query and ticks each
' box from the matching column of the first result row. Update asks for the instance name, builds
' an "update monitor switches using" command from every box's caption and state, and runs it after
' the user confirms.
Imports System.Runtime.InteropServices
Partial Friend Class dbamonflags
	Inherits System.Windows.Forms.Form

	Public db As AQTDatabase
	''' <summary>
	''' Filled in a fixed order at load and indexed from 1; refresh pairs query column i with item
	''' i, so this order must match the query's column order.
	''' </summary>
	Dim chkboxes As Collection

	Private Sub comclose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comclose.Click

		Me.Close()
		
	End Sub

	Private Sub Command1_Click()

	End Sub

	Private Sub comhelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comhelp.Click
		
		show_help(702)
		
	End Sub

	Private Sub comref_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comref.Click
		
		Dim sql As String
		Dim i As Short

		Try

			sql = Get_System_Query_Text(db, db.db_group.monitor_switches)
			disp_colinfo_array_new(db, sql, ToolStripStatusLabel1, Nothing, True, "", "", "", Nothing, Nothing, -1, "", False)

			' Columns beyond the box count are skipped; if there are fewer columns, the remaining
			' boxes keep their state.
			For i = 1 To query_results_cols
                If i <= chkboxes.Count Then
                    ' Only the exact text "1" ticks a box; any other value clears it.
                    CType(chkboxes.Item(i), CheckBox).Checked = query_results(1, i) = "1"
                End If
			Next i

		Catch ex As Exception

			err_msg_simple("dbamonflags > comref_click: ", ex.Message, "")

		End Try

	End Sub

	Private Sub comupd_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comupd.Click
		Dim command_text As String
		Dim extrmsg As String
		Dim sql As String
		Dim cb As CheckBox

		On Error GoTo err_handler

		command_text = ""
		extrmsg = "In order to set the monitor switches, AQT must attach to the Instance running your database. Please enter the instance name. This can be found by running the command 'List Node Directory' in a DB2 Command window"
		' The last instance used is offered as the default; cancelling or leaving it empty returns
		' "" and stops here.
		sql = InputBox(extrmsg, , db.db2_instance)

		If sql = "" Then Exit Sub

		db.db2_instance = UCase(sql)

		command_text = command_text & "update monitor switches using "
		For Each cb In chkboxes
			' Each box adds its caption followed by on or off, so the captions become the switch
			' names in the command.
			command_text = command_text & cb.Text & " " & IIf(cb.Checked, "on", "off") & " "
		Next cb

		If MsgBox("AQT is changing the Monitor Switches by opening a DB2 Command window. This change only remains in effect while this window is open. Please keep the DB2 Command window open until you no longer need these Monitor Switches.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
			Exit Sub
		End If

        ' Here sql holds the instance name entered above, not a query.
        run_db2_command(db, command_text, ToolStripStatusLabel1, False, sql, False)

		System.Windows.Forms.Cursor.Current = Cursors.Default

		Exit Sub
err_handler:

		Call err_msg_simple("comupd_Click", Err.Description, "")

	End Sub

	Private Sub dbamonflags_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		initialise_form(Me, False)
		
		chkboxes = New Collection
		chkboxes.Add(chkuow)
		chkboxes.Add(chkstmt)
		chkboxes.Add(chktab)
		chkboxes.Add(chkbp)
		chkboxes.Add(chklock)
		chkboxes.Add(chksort)
        chkboxes.Add(chktstamp)

		' Refreshes once at load so the boxes start from the current settings.
		comref_Click(comref, New System.EventArgs())
	End Sub
End Class
