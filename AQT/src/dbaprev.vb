Option Strict Off
Option Explicit On
Partial Friend Class dbaprev
	Inherits System.Windows.Forms.Form
	
	'db
	Public db As AQTDatabase
	''' <summary>
	''' Only checked for being empty when the form loads; an empty value brings up a note asking the
	''' user to add the table name to the SQL by hand.
	''' </summary>
	Public dbaprev_tabname As String
	
	''' <summary>
	''' The calling form: after a run that reports a commit, its unsaved-changes flag is cleared and
	''' its caption is refreshed.
	''' </summary>
	Public f As dbarownew
	''' <summary>
	''' SQL passed in by the caller; it fills the preview on load and again on Reset.
	''' </summary>
	Public sql_text As String
	
	Private Sub comabort_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comabort.Click
		' Sets the abort flag; comabort is also handed to do_sql_new when the SQL runs.
		abort = True
	End Sub
	
	Private Sub comcan_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles comcan.Click
		Me.Close()
	End Sub
	
	Private Sub dbaprev_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		initialise_form(Me, False)
		' Any Chr(0) is shown as '^', so SQL that is run, saved or copied from the preview holds
		' '^' in its place.
		If InStr(sql_text, Chr(0)) > 0 Then
			txtprev.Text = Replace(sql_text, Chr(0), "^")
			statmsg.Text = "Note: data contains hex0 characters, which have been replaced with '^'"
		Else
			txtprev.Text = sql_text
		End If
		Me.Text = "Preview SQL - " & db.Name
		
		If dbaprev_tabname = "" Then
			MsgBox("Note: unable to determine the name of the table you are changing. " & "Add this manually to your SQL.")
		End If
		
		Call init_menubar(MainMenu1)
	End Sub
	
	Public Sub menexit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menexit.Click
		Me.Close()
	End Sub
	
	Public Sub menget_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menget.Click
		On Error GoTo ErrorHandler
		Dim valid As Boolean
		Dim tsql As String
		
		tsql = ""
		
		' opt.dialog(db) picks between the standard open-file dialog and the dbasave form in read
		' mode "R".
		If opt.dialog(db) = True Then
			Me.dlgOpen.Filter = ("SQL Files (*.sql)|*.sql|Text Files (*.txt)|*.txt|All Files (*.*)|*.*")
			Me.dlgSave.Filter = ("SQL Files (*.sql)|*.sql|Text Files (*.txt)|*.txt|All Files (*.*)|*.*")
			Me.dlgOpen.FileName = ""
			Me.dlgSave.FileName = ""
			Me.dlgOpen.FilterIndex = 1
			Me.dlgSave.FilterIndex = 1
			If Me.dlgOpen.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
			Me.dlgSave.FileName = Me.dlgOpen.FileName
			dbasave_fname = Me.dlgOpen.FileName
			dbasave_runfromfile = False
		Else
			dbasave_fname = ""
			dbasave.smode = "R"
			dbasave.db = db
			dbasave.ShowDialog()
			' dbasave_ok being False means the user cancelled, so the preview is left as it was.
			If dbasave_ok = False Then Exit Sub
		End If
		
		' The file dialog path always sets dbasave_runfromfile to False, so it always reads the
		' chosen file with query_read.
		If dbasave_runfromfile Then
			txtprev.Text = dbasave.retrieved_text
		Else
			' query_read fills tsql and valid; the preview is replaced only when valid is True, so
			' a failed read leaves the current text.
			Call query_read(dbasave_fname, True, tsql, valid, False, Nothing)
			If valid Then
				txtprev.Text = tsql
			End If
		End If
		
		Exit Sub
' Any error ends the method with no message shown.
ErrorHandler: 
		
	End Sub
	
	Private Sub menrun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles menrun.Click
		
		
		On Error GoTo ErrorHandler
		
		Dim comm As Boolean
		Dim msg As String = ""
		Dim ews, ewf As Short
		Dim cmd As String = ""
		Dim etn As Integer
		comm = False
		
		
		statmsg.Text = "Running SQL..."
		
		' Splits the preview on CRLF into the shared words array, with words_count holding the
		' number of lines.
		Call splitup_line(txtprev.Text, vbCrLf, True, False)
		
		' Each line that isaqtcomm recognises runs on its own; the first line that isn't one is
		' joined with all later lines into one command. Setting ews to words_count then ends the
		' outer loop. Example: lines A (recognised), B, C run as A, then B+CRLF+C.
		For ews = 1 To words_count
			cmd = ""
			If isaqtcomm(words(ews)) Then
				cmd = words(ews)
			Else
				For ewf = ews To words_count
					cmd = concat(cmd, words(ewf), vbCrLf)
					ews = words_count
				Next ewf
			End If
			' Row and column limits come from the options for this db; comm and msg are read after
			' the loop, so msg shows the result of the last call.
			Call do_sql_new(db, cmd, opt.maxrows(db), opt.maxcol(db), Nothing, "N", comm, msg, etn, False, statmsg, comabort, Nothing, False, False, False, False, True, Nothing, Nothing, False, False, 1, False, 1, True, False, False, False, True, False, False, False, Nothing, False, False, Nothing, "", Nothing, Nothing, Nothing, Nothing, Nothing, "", Nothing)
		Next ews
		
		statmsg.Text = Replace(msg, vbCrLf, " ")
		' The transaction prompt appears only when the option is on, a transaction is open and
		' rows were updated.
		If db IsNot Nothing And opt.prompt_tran.value Then
			If db.dbobj.InTransaction And db.dbobj.NumRowsUpdated > 0 Then
				Call MsgBox(do_msg(4, db))
			End If
			
		End If
		statmsg.Text = Replace(msg, vbCrLf, " ")
		' Clears the unsaved-changes flag on the calling form only when do_sql_new reports a
		' commit.
		If comm = True Then
			f.has_made_changes = False
			f.set_caption()
		End If
		
		
		Exit Sub
ErrorHandler: 
		' Errors are reported with the method name and the error description.
		Call err_msg_simple("menrun_Click", Err.Description, "")
		
	End Sub
	
	Public Sub mensave_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mensave.Click
		On Error GoTo ErrorHandler
		
		' Clearing the name makes the save dialog open with an empty file name.
		dbasave_fname = ""
		' Takes the text before any dialog opens, so the save writes what was shown when Save was
		' picked.
		savesql = txtprev.Text
		
		
		If opt.dialog(db) = True Then
			Me.dlgOpen.Filter = ("SQL Files (*.sql)|*.sql|Text Files (*.txt)|*.txt|All Files (*.*)|*.*")
			Me.dlgSave.Filter = ("SQL Files (*.sql)|*.sql|Text Files (*.txt)|*.txt|All Files (*.*)|*.*")
			Me.dlgOpen.FileName = dbasave_fname
			Me.dlgSave.FileName = dbasave_fname
			Me.dlgOpen.FilterIndex = 1
			Me.dlgSave.FilterIndex = 1
			If Me.dlgSave.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub
			Me.dlgOpen.FileName = Me.dlgSave.FileName
			dbasave_fname = Me.dlgOpen.FileName
		Else
			' Mode "S" opens dbasave for saving; it sets dbasave_fname and dbasave_ok.
			dbasave.smode = "S"
			dbasave.db = db
			dbasave.ShowDialog()
			If dbasave_ok = False Then Exit Sub
		End If
		' Writes the captured text to the chosen file name.
		Call query_save(dbasave_fname, "", savesql, False, True, True, False)
		
		
		Exit Sub
ErrorHandler: 
		
	End Sub
	
	Public Sub mereset_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mereset.Click
		' Reloads sql_text as passed in, without the Chr(0) replacement done on load.
		txtprev.Text = sql_text
	End Sub
	
	
	Private Sub statmsg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles statmsg.Click
		' Only texts longer than 20 characters open in a message box.
		If Len(statmsg.Text) > 20 Then
			' Shows the full status text in a message box.
			msg_box((statmsg.Text), Me, "", True, False, False, False, Nothing, False, Nothing, False, 0, False, False, "", False)
			
		End If
		
	End Sub
	
	Private Sub statmsg_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles statmsg.TextChanged
		' Recolours the status strip whenever its text changes.
		set_toolstrip_color(statmsg)
		
	End Sub
	
	Private Sub mencopysql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mencopysql.Click
		Dim getsqlform As dbasql
		
		' Any failure here is skipped and the remaining steps still run.
		On Error Resume Next
		
		getsqlform = dbamdi.getsqlform(False, True)
		
		
		' If check_file_save returns True, the copy stops and the preview form stays open.
		If getsqlform.check_file_save Then
			Exit Sub
		End If
		
		With getsqlform
			' Passes the preview text and this form's database to the SQL window.
			.setvars(txtprev.Text, db, "", "", "", "", "", False, True, True, 0, False, True)
			
		End With
		
		Call Me.Close()
		' Lets this form finish closing before the SQL window is shown and activated.
		System.Windows.Forms.Application.DoEvents()
		
		getsqlform.Show()
		getsqlform.Activate()
	End Sub
End Class
